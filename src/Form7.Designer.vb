<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.LG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Krit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12,9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(456,30)
        Me.Label1.Text = "Positionen, die einem Kriterium entsprechen (Leistungsgruppe, Kurztext enthält, Einheit; leer = jede), erhalten gleiche Preise."
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LG, Me.Krit, Me.EH})
        Me.DataGridView1.Location = New System.Drawing.Point(12,42)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(456,180)
        '
        'LG
        '
        Me.LG.HeaderText = "LG"
        Me.LG.Name = "LG"
        Me.LG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LG.Width = 60
        '
        'Krit
        '
        Me.Krit.HeaderText = "Kurztext enthält"
        Me.Krit.Name = "Krit"
        Me.Krit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Krit.Width = 250
        '
        'EH
        '
        Me.EH.HeaderText = "EH"
        Me.EH.Name = "EH"
        Me.EH.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.EH.Width = 60
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(312,232)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75,23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(393,232)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75,23)
        Me.Cancel_Button.Text = "Abbrechen"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 267)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spezialkriterien"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents LG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Krit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EH As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
