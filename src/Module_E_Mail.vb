Module Module_E_Mail
  Public Function OpenEmail(ByVal EmailAddress As String,
                            Optional ByVal Subject As String = "",
                            Optional ByVal Body As String = "") As Boolean

    Dim oSuccess As Boolean = True
    Dim sMail As String = EmailAddress

    ' Case-insensitive check, so an existing "MAILTO:" prefix is not doubled.
    If Not LCase(Left(sMail, 7)) = "mailto:" Then
      sMail = "mailto:" & sMail
    End If

    If Not Subject = "" Then
      sMail = sMail & "?subject=" & Uri.EscapeDataString(Subject)
    End If

    If Not Body = "" Then
      ' Only the first query parameter gets "?", so a body after a subject joins with "&".
      sMail = sMail & IIf(Subject = "", "?", "&")
      sMail = sMail & "body=" & Uri.EscapeDataString(Body)
    End If

    Try
      Process.Start("xdg-open", """" & sMail & """")
    Catch
      oSuccess = False
    End Try

    Return oSuccess
  End Function

  ''' <summary>
  ''' The current user's account name.
  ''' </summary>
  Public Function AccountsUser() As String
    Return Environment.UserName
  End Function

  ''' <summary>
  ''' The user's mail identity as the account gives it: user name @ domain name.
  ''' </summary>
  Public Function EMAILUser() As String
    Return Environment.UserName & "@" & Environment.UserDomainName
  End Function

  ''' <summary>
  ''' Writes the stored REGSET values to a text file in the temp folder and hands its text to the
  ''' mail program.
  ''' </summary>
  Public Sub TextDatei_schreiben_senden()
    Dim Text As String = ""
    Using Schluessel As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Dialog_Ausgabe.REGSETSchluessel)
      For Nr As Integer = 1 To 5
        Text = Text & Nr & "=" & CStr(Schluessel.GetValue(CStr(Nr), "")) & vbCrLf
      Next
    End Using
    My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\Kalk_REGSET.txt", Text, False)
    OpenEmail("software@ing-beispiel.example", "Kalk001", Text)
  End Sub

End Module
