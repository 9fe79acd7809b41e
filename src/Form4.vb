Public Class Form4

    ''' <summary>
    ''' The button's DialogResult closes only a dialog; the B2063 long text shows Form4 modeless,
    ''' so the button closes the window itself.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
