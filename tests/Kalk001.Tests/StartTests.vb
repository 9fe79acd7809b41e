''' <summary>
''' Checks start-up state after NeuesForm1: three 24-column grids with VA01 as column 12 of the
''' third, the license label, values written under a current-user registry key (license year,
''' current year, user name), and the shell open command registered for Kalk001.VD files.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_LaedtFormMitDreiGridsUndLizenz()
        Dim f As Form1 = NeuesForm1()

        Assert.Equal(24, f.DataGridView1.ColumnCount)
        Assert.Equal(24, f.DataGridView2.ColumnCount)
        Assert.Equal(24, f.DataGridView3.ColumnCount)
        Assert.Equal("VA01", f.DataGridView3.Columns(12).Name)
        Assert.Equal("Lizenz bis: 2024", f.Label2.Text)
        ' OpenSubKey returns Nothing when the key is missing, so a missing key fails the test with
        ' a NullReferenceException rather than an assertion message.
        Using Schluessel = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Kalk001.Dialog_Ausgabe.REGSETSchluessel)
            Assert.Equal("2024", Schluessel.GetValue("1"))
            Assert.Equal(Now.ToString("yyyy"), Schluessel.GetValue("2"))
            Assert.Equal(Environment.UserName, Schluessel.GetValue("5"))
        End Using
        Using Schluessel = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Classes\Kalk001.VD\shell\open\command")
            ' GetValue("") reads the key's default value; the executable path and %1 are each
            ' quoted so paths containing spaces arrive as single arguments.
            Assert.Equal("""" & Application.ExecutablePath & """ ""%1""", Schluessel.GetValue(""))
        End Using
    End Sub

End Class
