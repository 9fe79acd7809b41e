Public Class Dialog_Befehlseingabe

    ''' <summary>
    ''' Runs one of Form1's actions that have no control of their own. An unknown command is
    ''' reported and the dialog stays open.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Select Case Trim(TextBox1.Text)
            Case "Spalten_ausblenden"
                Form1.SpaltenAusblendenToolStripMenuItem_Click(sender, e)
            Case "Alle_Spalten_einblenden"
                Form1.SpaltenEinblendenToolStripMenuItem_Click(sender, e)
            Case "MIN_Summe"
                Form1.Button1_Click(sender, e)
            Case Else
                MsgBox("Unbekannter Befehl: " & TextBox1.Text, MsgBoxStyle.Exclamation, "Unbekannter Befehl")
                Me.DialogResult = DialogResult.None
        End Select
    End Sub

End Class
