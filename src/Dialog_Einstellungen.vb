Imports Microsoft.Win32

Public Class Dialog_Einstellungen

    Public Sub MIN_AUSEIN()
        Throw New NotImplementedException("Issue 7")
    End Sub

    ''' <summary>
    ''' Registers the file type Endung for this program in the current user's registry: the class
    ''' key with its description, the default icon and the open command with the file as argument.
    ''' </summary>
    Public Sub Registerfile(ByVal Endung As String, ByVal Beschreibung As String, ByVal ExePfad As String, ByVal IconPfad As String)
        Dim Klasse As String = "Kalk001" & Endung
        Using Schluessel As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Classes\" & Endung)
            Schluessel.SetValue("", Klasse)
        End Using
        Using Schluessel As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Classes\" & Klasse)
            Schluessel.SetValue("", Beschreibung)
            Schluessel.CreateSubKey("DefaultIcon").SetValue("", IconPfad)
            Schluessel.CreateSubKey("shell\open\command").SetValue("", """" & ExePfad & """ ""%1""")
        End Using
    End Sub

End Class
