Imports Microsoft.Win32

Public Class Dialog_Ausgabe

    ''' <summary>
    ''' Key of the program's own values in the current user's registry.
    ''' </summary>
    Public Const REGSETSchluessel As String = "Software\Kalk001\REGSET"

    ''' <summary>
    ''' Stores Wert as value Nr (1 Lizenzjahr, 2 laufendes Jahr, 3 Jahr der Datei, 4 E-Mail,
    ''' 5 Benutzerkonto) under the program's key.
    ''' </summary>
    Public Sub SchreibenREGSET_Jahr(ByVal Nr As Integer, ByVal Wert As String)
        Using Schluessel As RegistryKey = Registry.CurrentUser.CreateSubKey(REGSETSchluessel)
            Schluessel.SetValue(CStr(Nr), Wert)
        End Using
    End Sub

    ''' <summary>
    ''' Shows which variant goes out (the column of grid 1's current cell, as the exporters take
    ''' it) and in which format.
    ''' </summary>
    Private Sub Dialog_Ausgabe_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label1.Text = "Variante: " & Form1.DataGridView1.Columns(Form1.DataGridView1.CurrentCellAddress.X).Name & vbNewLine & vbNewLine &
            "Format: ÖNORM " & If(My.Settings.AB2063 = "B", "B2063", "A2063 / " & Mid(My.Settings.AB2063, 2))
    End Sub

    ''' <summary>
    ''' Writes the offer file with the exporter of the loaded format; Cancel writes nothing.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Select Case My.Settings.AB2063
            Case "B" : Export_B2063()
            Case "A2009" : Export_A2063_2009()
            Case "A2015" : Export_A2063_2015()
            Case "A2021" : Export_A2063_2021()
        End Select
    End Sub

End Class
