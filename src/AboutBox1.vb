Public Class AboutBox1

    ' The texts are set on creation, not on Load: Form9_update reads Label2 of a box never shown.
    Public Sub New()
        InitializeComponent()
        Label1.Text = My.Application.Info.Title
        Label2.Text = "Version " & My.Application.Info.Version.ToString
        Label3.Text = My.Application.Info.Copyright
    End Sub

    ' Show() opens the box modeless, where the button's DialogResult alone does not close it.
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
