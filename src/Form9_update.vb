' Fills the update window on load: when a network is reported, a text file is fetched by FTP into
' the user's Documents folder and shown in RichTextBox1, otherwise a fixed notice is shown, and
' both paths show the installed version taken from the about box. The link labels pass their
' targets to xdg-open, which opens them in the desktop's default program.
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.Windows.Forms


Public Class Form9_update


    Public Sub Form9_update_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Vers As String = AboutBox1.Label2.Text

        ' GetIsNetworkAvailable only reports that some interface is up, so the download can still
        ' fail and is wrapped in Try.
        If (NetworkInterface.GetIsNetworkAvailable() = True) Then
            Try
                Dim TextFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\update.txt"
                ' No progress UI is shown, the timeout is 100000 milliseconds and an existing file
                ' of the same name is overwritten.
                My.Computer.Network.DownloadFile("ftp://ftp.ing-beispiel.example/httpdocs/ing-beispiel.example/Update/update.txt", TextFile, "<FTP_USER>", "<FTP_PASSWORD>", False, 100000, True)

                Using r = New StreamReader(TextFile)
                    RichTextBox1.Text = r.ReadToEnd
                    TextBox1.Text = "Ihre installierte " & Vers
                End Using

            Catch ex As Exception
                ' Any failure in download or reading ends here, leaving both text boxes as they
                ' were.
                MsgBox("Es ist ein Fehler aufgetreten." & vbLf & _
                "Möglicherweise besteht keine aktive Internetverbindung")
            End Try
        Else
            RichTextBox1.Text = "Die angeforderten Informationen können nur bei aktiver Internetverbindung abgerufen werden."
            TextBox1.Text = "Ihre installierte " & Vers
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("xdg-open", "http://www.ing-beispiel.example/download/V-Dat.zip")
    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("xdg-open", "http://www.ing-beispiel.example")
    End Sub
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("xdg-open", "Mailto:software@ing-beispiel.example")

    End Sub
End Class
