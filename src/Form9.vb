Imports System.Windows.Forms


Public Class Form9

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Label1.Text = "Bitte warten..."
        ' The whole form is disabled so the button cannot be pressed twice during a run. It is
        ' enabled again only to be closed, as Mono does not close a disabled form.
        Me.Enabled = False
        If RadioButton1.Checked Then
            Module_Billigstpreis.Calc_Min()
        End If
        If RadioButton2.Checked Then
            Module_Billigstpreis.Calc_Max()
        End If
        If RadioButton3.Checked Then
            Module_Billigstpreis.Calc_Mid()
        End If


        Me.Enabled = True
        Me.Close()

    End Sub

    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RadioButton1.Checked = True
    End Sub
End Class
