Public Class Dialog_SpaltenNamen

    ''' <summary>
    ''' Asks for the new name of variant column ColumnIndex and gives it to that column in all
    ''' three grids: saves and exports read grid 1's names, prints grid 3's. An empty name is
    ''' refused and nothing changes.
    ''' </summary>
    Public Sub Start_Spaltenname(ByVal ColumnIndex As Integer)
        TextBox1.Text = Form1.DataGridView3.Columns(ColumnIndex).Name
        If ShowDialog() <> DialogResult.OK Then Exit Sub
        If Trim(TextBox1.Text) = "" Then
            MsgBox("Der Name der Variante darf nicht leer sein!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Form1.DataGridView1.Columns(ColumnIndex).Name = Trim(TextBox1.Text)
        Form1.DataGridView2.Columns(ColumnIndex).Name = Trim(TextBox1.Text)
        Form1.DataGridView3.Columns(ColumnIndex).Name = Trim(TextBox1.Text)
        ' The headers show the names. Mono repaints a renamed header only when asked to.
        Form1.DataGridView1.Invalidate() : Form1.DataGridView2.Invalidate() : Form1.DataGridView3.Invalidate()
    End Sub

End Class
