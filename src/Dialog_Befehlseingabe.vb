Public Class Dialog_Befehlseingabe

    ''' <summary>
    ''' Runs one of Form1's actions that have no control of their own. An unknown command is
    ''' reported and the dialog stays open. The OK button has no DialogResult of its own, as Mono
    ''' closes a dialog as soon as its DialogResult is set; a known command sets it here.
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
                Exit Sub
        End Select
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
