<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Einstellungen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.PropertyGrid2 = New System.Windows.Forms.PropertyGrid()
        Me.SuspendLayout()
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12,15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120,20)
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(140,15)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(200,17)
        Me.HScrollBar1.Minimum = 1
        Me.HScrollBar1.Maximum = 12
        Me.HScrollBar1.LargeChange = 1
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(12,45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(250,20)
        Me.CheckBox1.Text = "Autoscroll, Zeilen über der aktuellen:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(270,45)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(70,20)
        Me.NumericUpDown1.Minimum = 1
        Me.NumericUpDown1.Maximum = 15
        Me.NumericUpDown1.Value = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12,78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150,20)
        Me.Label1.Text = "Drucker:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(170,75)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(530,20)
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(12,105)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(250,20)
        Me.CheckBox2.Text = "Automatisch speichern, alle Minuten:"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(270,105)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(70,20)
        Me.NumericUpDown2.Minimum = 1
        Me.NumericUpDown2.Maximum = 600
        Me.NumericUpDown2.Value = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12,138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150,20)
        Me.Label2.Text = "Startordner Import:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(170,135)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(530,20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12,168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150,20)
        Me.Label3.Text = "Startordner Projekte:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(170,165)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(530,20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12,198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150,20)
        Me.Label4.Text = "Startordner Export:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(170,195)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(530,20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12,228)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250,20)
        Me.Label5.Text = "Zeilenhöhe Zwischenpositionen (Suchen):"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(270,225)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(70,20)
        Me.NumericUpDown3.Maximum = 100
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Location = New System.Drawing.Point(12,258)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(340,300)
        Me.PropertyGrid1.ToolbarVisible = False
        '
        'PropertyGrid2
        '
        Me.PropertyGrid2.Location = New System.Drawing.Point(360,258)
        Me.PropertyGrid2.Name = "PropertyGrid2"
        Me.PropertyGrid2.Size = New System.Drawing.Size(340,300)
        Me.PropertyGrid2.ToolbarVisible = False
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(544,570)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75,23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(625,570)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75,23)
        Me.Cancel_Button.Text = "Abbrechen"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Dialog_Einstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 605)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumericUpDown3)
        Me.Controls.Add(Me.PropertyGrid1)
        Me.Controls.Add(Me.PropertyGrid2)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "Dialog_Einstellungen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents PropertyGrid2 As System.Windows.Forms.PropertyGrid
End Class
