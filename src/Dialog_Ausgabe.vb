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

End Class
