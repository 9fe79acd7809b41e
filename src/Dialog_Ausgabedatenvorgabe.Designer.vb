<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Ausgabedatenvorgabe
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxAngebotsabgabe = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxExportVARName = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExportDatum = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExportBauvorhaben = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExportFreitext = New System.Windows.Forms.CheckBox()
        Me.TextBoxExportFreitext = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxBieterlücke = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxProjektFreitextVor = New System.Windows.Forms.CheckBox()
        Me.TextBoxProjektFreitextVor = New System.Windows.Forms.TextBox()
        Me.CheckBoxProjektDatum = New System.Windows.Forms.CheckBox()
        Me.CheckBoxProjektBauvorhaben = New System.Windows.Forms.CheckBox()
        Me.CheckBoxProjektFreitextNach = New System.Windows.Forms.CheckBox()
        Me.TextBoxProjektFreitextNach = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Angebotsabgabe (Datum):"
        '
        'TextBoxAngebotsabgabe
        '
        Me.TextBoxAngebotsabgabe.Location = New System.Drawing.Point(160, 12)
        Me.TextBoxAngebotsabgabe.Name = "TextBoxAngebotsabgabe"
        Me.TextBoxAngebotsabgabe.Size = New System.Drawing.Size(100, 20)
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Controls.Add(Me.CheckBoxExportVARName)
        Me.GroupBox1.Controls.Add(Me.CheckBoxExportDatum)
        Me.GroupBox1.Controls.Add(Me.CheckBoxExportBauvorhaben)
        Me.GroupBox1.Controls.Add(Me.CheckBoxExportFreitext)
        Me.GroupBox1.Controls.Add(Me.TextBoxExportFreitext)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxBieterlücke)
        Me.GroupBox1.Size = New System.Drawing.Size(341, 150)
        Me.GroupBox1.Text = "Dateiname Export"
        '
        'CheckBoxExportVARName
        '
        Me.CheckBoxExportVARName.AutoSize = True
        Me.CheckBoxExportVARName.Location = New System.Drawing.Point(10, 20)
        Me.CheckBoxExportVARName.Name = "CheckBoxExportVARName"
        Me.CheckBoxExportVARName.Text = "Variantenname"
        '
        'CheckBoxExportDatum
        '
        Me.CheckBoxExportDatum.AutoSize = True
        Me.CheckBoxExportDatum.Location = New System.Drawing.Point(10, 43)
        Me.CheckBoxExportDatum.Name = "CheckBoxExportDatum"
        Me.CheckBoxExportDatum.Text = "Datum Angebotsabgabe"
        '
        'CheckBoxExportBauvorhaben
        '
        Me.CheckBoxExportBauvorhaben.AutoSize = True
        Me.CheckBoxExportBauvorhaben.Location = New System.Drawing.Point(10, 66)
        Me.CheckBoxExportBauvorhaben.Name = "CheckBoxExportBauvorhaben"
        Me.CheckBoxExportBauvorhaben.Text = "Name Bauvorhaben"
        '
        'CheckBoxExportFreitext
        '
        Me.CheckBoxExportFreitext.AutoSize = True
        Me.CheckBoxExportFreitext.Location = New System.Drawing.Point(10, 89)
        Me.CheckBoxExportFreitext.Name = "CheckBoxExportFreitext"
        Me.CheckBoxExportFreitext.Text = "Freitext:"
        '
        'TextBoxExportFreitext
        '
        Me.TextBoxExportFreitext.Location = New System.Drawing.Point(148, 87)
        Me.TextBoxExportFreitext.Name = "TextBoxExportFreitext"
        Me.TextBoxExportFreitext.Size = New System.Drawing.Size(180, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Bieterlücke:"
        '
        'TextBoxBieterlücke
        '
        Me.TextBoxBieterlücke.Location = New System.Drawing.Point(148, 115)
        Me.TextBoxBieterlücke.Name = "TextBoxBieterlücke"
        Me.TextBoxBieterlücke.Size = New System.Drawing.Size(180, 20)
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(12, 205)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Controls.Add(Me.CheckBoxProjektFreitextVor)
        Me.GroupBox2.Controls.Add(Me.TextBoxProjektFreitextVor)
        Me.GroupBox2.Controls.Add(Me.CheckBoxProjektDatum)
        Me.GroupBox2.Controls.Add(Me.CheckBoxProjektBauvorhaben)
        Me.GroupBox2.Controls.Add(Me.CheckBoxProjektFreitextNach)
        Me.GroupBox2.Controls.Add(Me.TextBoxProjektFreitextNach)
        Me.GroupBox2.Size = New System.Drawing.Size(341, 150)
        Me.GroupBox2.Text = "Dateiname Projekt"
        '
        'CheckBoxProjektFreitextVor
        '
        Me.CheckBoxProjektFreitextVor.AutoSize = True
        Me.CheckBoxProjektFreitextVor.Location = New System.Drawing.Point(10, 20)
        Me.CheckBoxProjektFreitextVor.Name = "CheckBoxProjektFreitextVor"
        Me.CheckBoxProjektFreitextVor.Text = "Freitext vorne:"
        '
        'TextBoxProjektFreitextVor
        '
        Me.TextBoxProjektFreitextVor.Location = New System.Drawing.Point(148, 18)
        Me.TextBoxProjektFreitextVor.Name = "TextBoxProjektFreitextVor"
        Me.TextBoxProjektFreitextVor.Size = New System.Drawing.Size(180, 20)
        '
        'CheckBoxProjektDatum
        '
        Me.CheckBoxProjektDatum.AutoSize = True
        Me.CheckBoxProjektDatum.Location = New System.Drawing.Point(10, 43)
        Me.CheckBoxProjektDatum.Name = "CheckBoxProjektDatum"
        Me.CheckBoxProjektDatum.Text = "Datum Angebotsabgabe"
        '
        'CheckBoxProjektBauvorhaben
        '
        Me.CheckBoxProjektBauvorhaben.AutoSize = True
        Me.CheckBoxProjektBauvorhaben.Location = New System.Drawing.Point(10, 66)
        Me.CheckBoxProjektBauvorhaben.Name = "CheckBoxProjektBauvorhaben"
        Me.CheckBoxProjektBauvorhaben.Text = "Name Bauvorhaben"
        '
        'CheckBoxProjektFreitextNach
        '
        Me.CheckBoxProjektFreitextNach.AutoSize = True
        Me.CheckBoxProjektFreitextNach.Location = New System.Drawing.Point(10, 89)
        Me.CheckBoxProjektFreitextNach.Name = "CheckBoxProjektFreitextNach"
        Me.CheckBoxProjektFreitextNach.Text = "Freitext hinten:"
        '
        'TextBoxProjektFreitextNach
        '
        Me.TextBoxProjektFreitextNach.Location = New System.Drawing.Point(148, 87)
        Me.TextBoxProjektFreitextNach.Name = "TextBoxProjektFreitextNach"
        Me.TextBoxProjektFreitextNach.Size = New System.Drawing.Size(180, 20)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(197, 370)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75,23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(278, 370)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75,23)
        Me.Cancel_Button.Text = "Abbrechen"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Dialog_Ausgabedatenvorgabe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 405)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxAngebotsabgabe)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "Dialog_Ausgabedatenvorgabe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ausgabedatenvorgabe"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAngebotsabgabe As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxExportVARName As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExportDatum As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExportBauvorhaben As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExportFreitext As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxExportFreitext As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBieterlücke As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxProjektFreitextVor As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxProjektFreitextVor As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxProjektDatum As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxProjektBauvorhaben As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxProjektFreitextNach As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxProjektFreitextNach As System.Windows.Forms.TextBox
End Class
