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
      sMail = sMail & "?subject=" & Subject
    End If

    If Not Body = "" Then
      ' Only the first query parameter gets "?", so a body after a subject joins with "&".
      sMail = sMail & IIf(Subject = "", "?", "&")
      sMail = sMail & "body=" & Body
    End If

    Try
      Process.Start(sMail)
    Catch
      oSuccess = False
    End Try

    Return oSuccess
  End Function

End Module
