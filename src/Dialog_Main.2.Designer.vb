Partial Class Dialog_Main
    Inherits System.Windows.Forms.Form



    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_Main))
        Me.HScrollBar11.TabIndex = 6
        Me.HScrollBar11.Value = 85
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(109, 31)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(19, 16)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "%"
        Me.TextBox40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox40.Location = New System.Drawing.Point(59, 29)
        Me.TextBox40.MaxLength = 4
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.ReadOnly = True
        Me.TextBox40.Size = New System.Drawing.Size(44, 20)
        Me.TextBox40.TabIndex = 4
        Me.TextBox40.TabStop = False
        Me.TextBox40.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(17, 30)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(32, 16)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "Max"
        Me.HScrollBar12.LargeChange = 1
        Me.HScrollBar12.Location = New System.Drawing.Point(133, 29)
        Me.HScrollBar12.Maximum = 300
        Me.HScrollBar12.Name = "HScrollBar12"
        Me.HScrollBar12.Size = New System.Drawing.Size(52, 20)
        Me.HScrollBar12.TabIndex = 2
        Me.HScrollBar12.Value = 115
        Me.GroupBox17.Controls.Add(Me.Label48)
        Me.GroupBox17.Controls.Add(Me.TextBox41)
        Me.GroupBox17.Controls.Add(Me.Label49)
        Me.GroupBox17.Controls.Add(Me.HScrollBar13)
        Me.GroupBox17.Controls.Add(Me.Label50)
        Me.GroupBox17.Controls.Add(Me.TextBox42)
        Me.GroupBox17.Controls.Add(Me.Label51)
        Me.GroupBox17.Controls.Add(Me.HScrollBar14)
        Me.GroupBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.Location = New System.Drawing.Point(14, 28)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(206, 94)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "PRA1 (Lohn)"
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(109, 61)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(19, 16)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "%"
        Me.TextBox41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox41.Location = New System.Drawing.Point(59, 59)
        Me.TextBox41.MaxLength = 4
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.ReadOnly = True
        Me.TextBox41.Size = New System.Drawing.Size(44, 20)
        Me.TextBox41.TabIndex = 8
        Me.TextBox41.TabStop = False
        Me.TextBox41.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(17, 60)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 16)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Min"
        Me.HScrollBar13.LargeChange = 1
        Me.HScrollBar13.Location = New System.Drawing.Point(133, 59)
        Me.HScrollBar13.Maximum = 300
        Me.HScrollBar13.Name = "HScrollBar13"
        Me.HScrollBar13.Size = New System.Drawing.Size(52, 20)
        Me.HScrollBar13.TabIndex = 6
        Me.HScrollBar13.Value = 85
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(109, 31)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(19, 16)
        Me.Label50.TabIndex = 5
        Me.Label50.Text = "%"
        Me.TextBox42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox42.Location = New System.Drawing.Point(59, 29)
        Me.TextBox42.MaxLength = 4
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.ReadOnly = True
        Me.TextBox42.Size = New System.Drawing.Size(44, 20)
        Me.TextBox42.TabIndex = 4
        Me.TextBox42.TabStop = False
        Me.TextBox42.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(17, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 16)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "Max"
        Me.HScrollBar14.LargeChange = 1
        Me.HScrollBar14.Location = New System.Drawing.Point(133, 29)
        Me.HScrollBar14.Maximum = 300
        Me.HScrollBar14.Name = "HScrollBar14"
        Me.HScrollBar14.Size = New System.Drawing.Size(52, 20)
        Me.HScrollBar14.TabIndex = 2
        Me.HScrollBar14.Value = 125
        Me.GroupBox18.Controls.Add(Me.RadioButton15)
        Me.GroupBox18.Controls.Add(Me.RadioButton16)
        Me.GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(442, 28)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(189, 94)
        Me.GroupBox18.TabIndex = 11
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Gesperrte Positionen mitrechnen"
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Checked = True
        Me.RadioButton15.Location = New System.Drawing.Point(16, 62)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(135, 17)
        Me.RadioButton15.TabIndex = 1
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "Nein (Grundeinstellung)"
        Me.RadioButton15.UseVisualStyleBackColor = True
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(16, 29)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton16.TabIndex = 0
        Me.RadioButton16.Text = "Ja"
        Me.RadioButton16.UseVisualStyleBackColor = True
        Me.GroupBox19.Controls.Add(Me.ProgressBar3)
        Me.GroupBox19.Controls.Add(Me.Label52)
        Me.GroupBox19.Controls.Add(Me.Label53)
        Me.GroupBox19.Controls.Add(Me.TextBox43)
        Me.GroupBox19.Controls.Add(Me.Label54)
        Me.GroupBox19.Controls.Add(Me.TextBox44)
        Me.GroupBox19.Controls.Add(Me.Label55)
        Me.GroupBox19.Controls.Add(Me.Label56)
        Me.GroupBox19.Controls.Add(Me.TextBox45)
        Me.GroupBox19.Controls.Add(Me.Label57)
        Me.GroupBox19.Controls.Add(Me.HScrollBar15)
        Me.GroupBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(8, 151)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(640, 89)
        Me.GroupBox19.TabIndex = 10
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Summe Vorgabe"
        Me.ProgressBar3.Location = New System.Drawing.Point(368, 44)
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(60, 22)
        Me.ProgressBar3.TabIndex = 12
        Me.ProgressBar3.Visible = False
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(455, 28)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(80, 13)
        Me.Label52.TabIndex = 11
        Me.Label52.Text = "Vorgabesumme"
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(210, 28)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(51, 13)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "Zuschlag"
        Me.TextBox43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox43.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox43.Location = New System.Drawing.Point(456, 44)
        Me.TextBox43.MaxLength = 4
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ReadOnly = True
        Me.TextBox43.Size = New System.Drawing.Size(175, 22)
        Me.TextBox43.TabIndex = 9
        Me.TextBox43.TabStop = False
        Me.TextBox43.Text = "Vorgabesumme"
        Me.TextBox43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(434, 47)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(14, 16)
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "="
        Me.TextBox44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox44.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox44.Location = New System.Drawing.Point(213, 44)
        Me.TextBox44.MaxLength = 4
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.ReadOnly = True
        Me.TextBox44.Size = New System.Drawing.Size(60, 22)
        Me.TextBox44.TabIndex = 7
        Me.TextBox44.TabStop = False
        Me.TextBox44.Text = "0"
        Me.TextBox44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(192, 47)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(14, 16)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "+"
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(279, 47)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(19, 16)
        Me.Label56.TabIndex = 5
        Me.Label56.Text = "%"
        Me.TextBox45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox45.Location = New System.Drawing.Point(11, 44)
        Me.TextBox45.MaxLength = 20
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.ReadOnly = True
        Me.TextBox45.Size = New System.Drawing.Size(175, 22)
        Me.TextBox45.TabIndex = 4
        Me.TextBox45.TabStop = False
        Me.TextBox45.Text = "Basissumme"
        Me.TextBox45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(8, 28)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(32, 13)
        Me.Label57.TabIndex = 3
        Me.Label57.Text = "Basis"
        Me.HScrollBar15.LargeChange = 1
        Me.HScrollBar15.Location = New System.Drawing.Point(302, 44)
        Me.HScrollBar15.Maximum = 200
        Me.HScrollBar15.Name = "HScrollBar15"
        Me.HScrollBar15.Size = New System.Drawing.Size(52, 22)
        Me.HScrollBar15.TabIndex = 2
        Me.Button11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button11.Location = New System.Drawing.Point(498, 249)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(150, 40)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "Durchrechnen"
        Me.Button11.UseVisualStyleBackColor = False
        Me.Button12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button12.Location = New System.Drawing.Point(324, 249)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(150, 40)
        Me.Button12.TabIndex = 0
        Me.Button12.Text = "Abbrechen"
        Me.Button12.UseVisualStyleBackColor = False
        Me.TabPage8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage8.Controls.Add(Me.Label58)
        Me.TabPage8.Controls.Add(Me.GroupBox20)
        Me.TabPage8.Controls.Add(Me.Button13)
        Me.TabPage8.Controls.Add(Me.Button14)
        Me.TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(655, 298)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "Import B2063"
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(17, 264)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(82, 25)
        Me.Label58.TabIndex = 3
        Me.Label58.Text = "          "
        Me.GroupBox20.Controls.Add(Me.Label59)
        Me.GroupBox20.Controls.Add(Me.Label60)
        Me.GroupBox20.Controls.Add(Me.Label61)
        Me.GroupBox20.Controls.Add(Me.Label62)
        Me.GroupBox20.Controls.Add(Me.TextBox46)
        Me.GroupBox20.Controls.Add(Me.TextBox47)
        Me.GroupBox20.Controls.Add(Me.TextBox48)
        Me.GroupBox20.Controls.Add(Me.TextBox49)
        Me.GroupBox20.Controls.Add(Me.RadioButton17)
        Me.GroupBox20.Controls.Add(Me.TextBox50)
        Me.GroupBox20.Controls.Add(Me.TextBox51)
        Me.GroupBox20.Controls.Add(Me.TextBox52)
        Me.GroupBox20.Controls.Add(Me.TextBox53)
        Me.GroupBox20.Controls.Add(Me.TextBox54)
        Me.GroupBox20.Controls.Add(Me.TextBox55)
        Me.GroupBox20.Controls.Add(Me.TextBox56)
        Me.GroupBox20.Controls.Add(Me.TextBox57)
        Me.GroupBox20.Controls.Add(Me.RadioButton18)
        Me.GroupBox20.Controls.Add(Me.RadioButton19)
        Me.GroupBox20.Controls.Add(Me.CheckBox2)
        Me.GroupBox20.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(640, 210)
        Me.GroupBox20.TabIndex = 2
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Importeinstellungen"
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(591, 28)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(24, 13)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "EH"
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(473, 28)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 13)
        Me.Label60.TabIndex = 21
        Me.Label60.Text = "Kurztext"
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(377, 28)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(28, 13)
        Me.Label61.TabIndex = 20
        Me.Label61.Text = "Pos"
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(338, 28)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(23, 13)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "LG"
        Me.TextBox46.Location = New System.Drawing.Point(590, 91)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.ReadOnly = True
        Me.TextBox46.Size = New System.Drawing.Size(25, 20)
        Me.TextBox46.TabIndex = 19
        Me.TextBox46.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox47.Location = New System.Drawing.Point(425, 90)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.ReadOnly = True
        Me.TextBox47.Size = New System.Drawing.Size(159, 20)
        Me.TextBox47.TabIndex = 18
        Me.TextBox47.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox48.Location = New System.Drawing.Point(367, 90)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.ReadOnly = True
        Me.TextBox48.Size = New System.Drawing.Size(52, 20)
        Me.TextBox48.TabIndex = 16
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox49.Location = New System.Drawing.Point(336, 90)
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.ReadOnly = True
        Me.TextBox49.Size = New System.Drawing.Size(25, 20)
        Me.TextBox49.TabIndex = 15
        Me.TextBox49.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(27, 93)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(156, 17)
        Me.RadioButton17.TabIndex = 14
        Me.RadioButton17.Text = "Vergeleich Kurztext EH"
        Me.RadioButton17.UseVisualStyleBackColor = True
        Me.TextBox50.Location = New System.Drawing.Point(590, 68)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.ReadOnly = True
        Me.TextBox50.Size = New System.Drawing.Size(25, 20)
        Me.TextBox50.TabIndex = 13
        Me.TextBox50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox51.Location = New System.Drawing.Point(425, 67)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.ReadOnly = True
        Me.TextBox51.Size = New System.Drawing.Size(159, 20)
        Me.TextBox51.TabIndex = 12
        Me.TextBox51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox52.Location = New System.Drawing.Point(367, 67)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.ReadOnly = True
        Me.TextBox52.Size = New System.Drawing.Size(52, 20)
        Me.TextBox52.TabIndex = 10
        Me.TextBox52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox53.Location = New System.Drawing.Point(336, 67)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.ReadOnly = True
        Me.TextBox53.Size = New System.Drawing.Size(25, 20)
        Me.TextBox53.TabIndex = 9
        Me.TextBox53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox54.Location = New System.Drawing.Point(590, 45)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.ReadOnly = True
        Me.TextBox54.Size = New System.Drawing.Size(25, 20)
        Me.TextBox54.TabIndex = 8
        Me.TextBox54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox55.Location = New System.Drawing.Point(425, 44)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ReadOnly = True
        Me.TextBox55.Size = New System.Drawing.Size(159, 20)
        Me.TextBox55.TabIndex = 7
        Me.TextBox55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox56.Location = New System.Drawing.Point(367, 44)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ReadOnly = True
        Me.TextBox56.Size = New System.Drawing.Size(52, 20)
        Me.TextBox56.TabIndex = 5
        Me.TextBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox57.Location = New System.Drawing.Point(336, 44)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.ReadOnly = True
        Me.TextBox57.Size = New System.Drawing.Size(25, 20)
        Me.TextBox57.TabIndex = 4
        Me.TextBox57.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Location = New System.Drawing.Point(27, 70)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(181, 17)
        Me.RadioButton18.TabIndex = 2
        Me.RadioButton18.Text = "Vergeleich Pos Kurztext EH"
        Me.RadioButton18.UseVisualStyleBackColor = True
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Checked = True
        Me.RadioButton19.Location = New System.Drawing.Point(27, 47)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(201, 17)
        Me.RadioButton19.TabIndex = 1
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "Vergeleich LG Pos Kurztext EH"
        Me.RadioButton19.UseVisualStyleBackColor = True
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(27, 154)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(306, 17)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.Text = "Vorhandene nicht gesperrte Preise überschreiben"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.Button13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button13.Location = New System.Drawing.Point(498, 249)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(150, 40)
        Me.Button13.TabIndex = 1
        Me.Button13.Text = "Datei öffnen"
        Me.Button13.UseVisualStyleBackColor = False
        Me.Button14.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button14.Location = New System.Drawing.Point(324, 249)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(150, 40)
        Me.Button14.TabIndex = 0
        Me.Button14.Text = "Abbrechen"
        Me.Button14.UseVisualStyleBackColor = False
        Me.TabPage9.BackColor = System.Drawing.Color.LemonChiffon
        Me.TabPage9.Controls.Add(Me.GroupBox21)
        Me.TabPage9.Controls.Add(Me.GroupBox22)
        Me.TabPage9.Controls.Add(Me.Button15)
        Me.TabPage9.Controls.Add(Me.Button16)
        Me.TabPage9.Controls.Add(Me.Label66)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(655, 298)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Löschen"
        Me.GroupBox21.Controls.Add(Me.Label63)
        Me.GroupBox21.Controls.Add(Me.Label64)
        Me.GroupBox21.Controls.Add(Me.Label65)
        Me.GroupBox21.Controls.Add(Me.ComboBox4)
        Me.GroupBox21.Controls.Add(Me.ComboBox5)
        Me.GroupBox21.Controls.Add(Me.ComboBox6)
        Me.GroupBox21.Location = New System.Drawing.Point(312, 27)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(335, 170)
        Me.GroupBox21.TabIndex = 6
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Gruppen löschen"
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(11, 125)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(21, 13)
        Me.Label63.TabIndex = 8
        Me.Label63.Text = "LG"
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(9, 82)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(23, 13)
        Me.Label64.TabIndex = 8
        Me.Label64.Text = "OG"
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(9, 36)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(23, 13)
        Me.Label65.TabIndex = 7
        Me.Label65.Text = "HG"
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"HG"})
        Me.ComboBox4.Location = New System.Drawing.Point(40, 33)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(285, 21)
        Me.ComboBox4.TabIndex = 3
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"HG"})
        Me.ComboBox5.Location = New System.Drawing.Point(40, 121)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(285, 21)
        Me.ComboBox5.TabIndex = 5
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"HG"})
        Me.ComboBox6.Location = New System.Drawing.Point(40, 77)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(285, 21)
        Me.ComboBox6.TabIndex = 4
        Me.GroupBox22.Controls.Add(Me.RadioButton20)
        Me.GroupBox22.Controls.Add(Me.RadioButton21)
        Me.GroupBox22.Controls.Add(Me.RadioButton22)
        Me.GroupBox22.Controls.Add(Me.RadioButton23)
        Me.GroupBox22.Location = New System.Drawing.Point(8, 27)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(298, 170)
        Me.GroupBox22.TabIndex = 4
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Löschoptionen"
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(13, 125)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(225, 17)
        Me.RadioButton20.TabIndex = 3
        Me.RadioButton20.TabStop = True
        Me.RadioButton20.Text = "Gruppenweise löschen (einschl. gesperrte)"
        Me.RadioButton20.UseVisualStyleBackColor = True
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(13, 94)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(213, 17)
        Me.RadioButton21.TabIndex = 2
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "Gruppenweise löschen (ohne gesperrte)"
        Me.RadioButton21.UseVisualStyleBackColor = True
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Location = New System.Drawing.Point(13, 63)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(226, 17)
        Me.RadioButton22.TabIndex = 1
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "Alle Positionen löschen (einschl. gesperrte)"
        Me.RadioButton22.UseVisualStyleBackColor = True
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(13, 32)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(214, 17)
        Me.RadioButton23.TabIndex = 0
        Me.RadioButton23.TabStop = True
        Me.RadioButton23.Text = "Alle Positionen löschen (ohne gesperrte)"
        Me.RadioButton23.UseVisualStyleBackColor = True
        Me.Button15.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button15.Location = New System.Drawing.Point(498, 249)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(150, 40)
        Me.Button15.TabIndex = 3
        Me.Button15.Text = "Löschen"
        Me.Button15.UseVisualStyleBackColor = False
        Me.Button16.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button16.Location = New System.Drawing.Point(324, 249)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(150, 40)
        Me.Button16.TabIndex = 2
        Me.Button16.Text = "Abbrechen"
        Me.Button16.UseVisualStyleBackColor = False
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(17, 264)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(68, 25)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "        "
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(655, 298)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "Linear Rechnen"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.GroupBox23.Controls.Add(Me.Label67)
        Me.GroupBox23.Controls.Add(Me.Label68)
        Me.GroupBox23.Controls.Add(Me.Label69)
        Me.GroupBox23.Controls.Add(Me.ComboBox7)
        Me.GroupBox23.Controls.Add(Me.ComboBox8)
        Me.GroupBox23.Controls.Add(Me.ComboBox9)
        Me.GroupBox23.Location = New System.Drawing.Point(312, 27)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(335, 170)
        Me.GroupBox23.TabIndex = 6
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Gruppen löschen"
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(11, 125)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(21, 13)
        Me.Label67.TabIndex = 8
        Me.Label67.Text = "LG"
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(9, 82)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(23, 13)
        Me.Label68.TabIndex = 8
        Me.Label68.Text = "OG"
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(9, 36)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(23, 13)
        Me.Label69.TabIndex = 7
        Me.Label69.Text = "HG"
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"HG"})
        Me.ComboBox7.Location = New System.Drawing.Point(40, 33)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(285, 21)
        Me.ComboBox7.TabIndex = 3
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"HG"})
        Me.ComboBox8.Location = New System.Drawing.Point(40, 121)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(285, 21)
        Me.ComboBox8.TabIndex = 5
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Items.AddRange(New Object() {"HG"})
        Me.ComboBox9.Location = New System.Drawing.Point(40, 77)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(285, 21)
        Me.ComboBox9.TabIndex = 4
        Me.GroupBox24.Controls.Add(Me.RadioButton24)
        Me.GroupBox24.Controls.Add(Me.RadioButton25)
        Me.GroupBox24.Controls.Add(Me.RadioButton26)
        Me.GroupBox24.Controls.Add(Me.RadioButton27)
        Me.GroupBox24.Location = New System.Drawing.Point(8, 27)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(298, 170)
        Me.GroupBox24.TabIndex = 4
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Löschoptionen"
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Location = New System.Drawing.Point(13, 125)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(225, 17)
        Me.RadioButton24.TabIndex = 3
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "Gruppenweise löschen (einschl. gesperrte)"
        Me.RadioButton24.UseVisualStyleBackColor = True
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(13, 94)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(213, 17)
        Me.RadioButton25.TabIndex = 2
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.Text = "Gruppenweise löschen (ohne gesperrte)"
        Me.RadioButton25.UseVisualStyleBackColor = True
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Location = New System.Drawing.Point(13, 63)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(226, 17)
        Me.RadioButton26.TabIndex = 1
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "Alle Positionen löschen (einschl. gesperrte)"
        Me.RadioButton26.UseVisualStyleBackColor = True
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(13, 32)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(214, 17)
        Me.RadioButton27.TabIndex = 0
        Me.RadioButton27.TabStop = True
        Me.RadioButton27.Text = "Alle Positionen löschen (ohne gesperrte)"
        Me.RadioButton27.UseVisualStyleBackColor = True
        Me.Button17.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button17.Location = New System.Drawing.Point(498, 249)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(150, 40)
        Me.Button17.TabIndex = 3
        Me.Button17.Text = "Löschen"
        Me.Button17.UseVisualStyleBackColor = False
        Me.Button18.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button18.Location = New System.Drawing.Point(324, 249)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(150, 40)
        Me.Button18.TabIndex = 2
        Me.Button18.Text = "Abbrechen"
        Me.Button18.UseVisualStyleBackColor = False
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(17, 264)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(68, 25)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "        "
        Me.TabPage6.BackColor = System.Drawing.Color.NavajoWhite
        Me.TabPage6.Controls.Add(Me.Label152)
        Me.TabPage6.Controls.Add(Me.Label151)
        Me.TabPage6.Controls.Add(Me.RadioButton44)
        Me.TabPage6.Controls.Add(Me.RadioButton45)
        Me.TabPage6.Controls.Add(Me.Label83)
        Me.TabPage6.Controls.Add(Me.Label84)
        Me.TabPage6.Controls.Add(Me.Label82)
        Me.TabPage6.Controls.Add(Me.Button26)
        Me.TabPage6.Controls.Add(Me.Label81)
        Me.TabPage6.Controls.Add(Me.Label80)
        Me.TabPage6.Controls.Add(Me.Button22)
        Me.TabPage6.Controls.Add(Me.HScrollBar19)
        Me.TabPage6.Controls.Add(Me.Button21)
        Me.TabPage6.Controls.Add(Me.HScrollBar18)
        Me.TabPage6.Controls.Add(Me.Label79)
        Me.TabPage6.Controls.Add(Me.RadioButton36)
        Me.TabPage6.Controls.Add(Me.RadioButton34)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(891, 317)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Runden"
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.Black
        Me.Label152.Location = New System.Drawing.Point(235, 78)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(594, 13)
        Me.Label152.TabIndex = 13
        Me.Label152.Text = "Preise < 0,10 > 0 werden auf 0,10, Preise >0,10 <1,00 werden auf 1 Dezimale, Prei" & _
    "se >1,00 werden auf 0 Dezimale gerundet"
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.Black
        Me.Label151.Location = New System.Drawing.Point(297, 33)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(430, 13)
        Me.Label151.TabIndex = 12
        Me.Label151.Text = "Preise < 0,10 >0 werden auf 0,10 gerundet. Preise >0,10 werden auf 1 Dezimale ger" & _
    "undet"
        Me.RadioButton44.AutoSize = True
        Me.RadioButton44.Checked = True
        Me.RadioButton44.ForeColor = System.Drawing.Color.Black
        Me.RadioButton44.Location = New System.Drawing.Point(24, 31)
        Me.RadioButton44.Name = "RadioButton44"
        Me.RadioButton44.Size = New System.Drawing.Size(258, 17)
        Me.RadioButton44.TabIndex = 11
        Me.RadioButton44.TabStop = True
        Me.RadioButton44.Text = "Rundung Rest 1 Dezimalstelle (Standard)"
        Me.RadioButton44.UseVisualStyleBackColor = True
        Me.RadioButton45.AutoSize = True
        Me.RadioButton45.ForeColor = System.Drawing.Color.Black
        Me.RadioButton45.Location = New System.Drawing.Point(24, 76)
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton45.Size = New System.Drawing.Size(199, 17)
        Me.RadioButton45.TabIndex = 10
        Me.RadioButton45.Text = "Rundung Rest 0 Dezimalstelle "
        Me.RadioButton45.UseVisualStyleBackColor = True
        Me.Label83.AutoSize = True
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Location = New System.Drawing.Point(306, 123)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(89, 13)
        Me.Label83.TabIndex = 9
        Me.Label83.Text = "Schwellenwert"
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(523, 131)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(347, 39)
        Me.Label84.TabIndex = 4
        Me.Label84.Text = resources.GetString("Label84.Text")
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(306, 168)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(89, 13)
        Me.Label82.TabIndex = 4
        Me.Label82.Text = "Schwellenwert"
        Me.Button26.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button26.Location = New System.Drawing.Point(444, 268)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(110, 40)
        Me.Button26.TabIndex = 4
        Me.Button26.Text = "Hilfe"
        Me.Button26.UseVisualStyleBackColor = False
        Me.Label81.AutoSize = True
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(403, 123)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(14, 13)
        Me.Label81.TabIndex = 8
        Me.Label81.Text = "1"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label80.AutoSize = True
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(403, 168)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(14, 13)
        Me.Label80.TabIndex = 7
        Me.Label80.Text = "1"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button22.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button22.Location = New System.Drawing.Point(562, 268)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(150, 40)
        Me.Button22.TabIndex = 2
        Me.Button22.Text = "EP runden"
        Me.Button22.UseVisualStyleBackColor = False
        Me.HScrollBar19.LargeChange = 1
        Me.HScrollBar19.Location = New System.Drawing.Point(445, 121)
        Me.HScrollBar19.Minimum = 1
        Me.HScrollBar19.Name = "HScrollBar19"
        Me.HScrollBar19.Size = New System.Drawing.Size(55, 16)
        Me.HScrollBar19.TabIndex = 6
        Me.HScrollBar19.Value = 1
        Me.Button21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button21.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button21.Location = New System.Drawing.Point(720, 268)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(150, 40)
        Me.Button21.TabIndex = 1
        Me.Button21.Text = "Abbrechen"
        Me.Button21.UseVisualStyleBackColor = False
        Me.HScrollBar18.LargeChange = 1
        Me.HScrollBar18.Location = New System.Drawing.Point(445, 166)
        Me.HScrollBar18.Minimum = 1
        Me.HScrollBar18.Name = "HScrollBar18"
        Me.HScrollBar18.Size = New System.Drawing.Size(55, 16)
        Me.HScrollBar18.TabIndex = 5
        Me.HScrollBar18.Value = 1
        Me.Label79.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(17, 283)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(89, 25)
        Me.Label79.TabIndex = 0
        Me.Label79.Text = "           "
        Me.RadioButton36.AutoSize = True
        Me.RadioButton36.ForeColor = System.Drawing.Color.Black
        Me.RadioButton36.Location = New System.Drawing.Point(24, 166)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.Size = New System.Drawing.Size(274, 17)
        Me.RadioButton36.TabIndex = 4
        Me.RadioButton36.Text = "Dynamische Rundung Rest 0 Dezimalstellen"
        Me.RadioButton36.UseVisualStyleBackColor = True
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.ForeColor = System.Drawing.Color.Black
        Me.RadioButton34.Location = New System.Drawing.Point(24, 121)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(271, 17)
        Me.RadioButton34.TabIndex = 2
        Me.RadioButton34.Text = "Dynamische Rundung Rest 1 Dezimalstelle "
        Me.RadioButton34.UseVisualStyleBackColor = True
        Me.TabPage11.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage11.Controls.Add(Me.Label150)
        Me.TabPage11.Controls.Add(Me.Label149)
        Me.TabPage11.Controls.Add(Me.Label148)
        Me.TabPage11.Controls.Add(Me.Label146)
        Me.TabPage11.Controls.Add(Me.Label147)
        Me.TabPage11.Controls.Add(Me.Label145)
        Me.TabPage11.Controls.Add(Me.Label144)
        Me.TabPage11.Controls.Add(Me.Label143)
        Me.TabPage11.Controls.Add(Me.Label142)
        Me.TabPage11.Controls.Add(Me.ListView1)
        Me.TabPage11.Controls.Add(Me.GroupBox43)
        Me.TabPage11.Controls.Add(Me.Button25)
        Me.TabPage11.Controls.Add(Me.GroupBox26)
        Me.TabPage11.Controls.Add(Me.Button19)
        Me.TabPage11.Controls.Add(Me.Button20)
        Me.TabPage11.Controls.Add(Me.Label74)
        Me.TabPage11.ForeColor = System.Drawing.Color.Black
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(891, 317)
        Me.TabPage11.TabIndex = 4
        Me.TabPage11.Text = "Linear rechnen"
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(316, 262)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(0, 13)
        Me.Label150.TabIndex = 20
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.Black
        Me.Label149.Location = New System.Drawing.Point(436, 228)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(41, 13)
        Me.Label149.TabIndex = 19
        Me.Label149.Text = "bis Pos"
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.Black
        Me.Label148.Location = New System.Drawing.Point(436, 196)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(49, 13)
        Me.Label148.TabIndex = 18
        Me.Label148.Text = "von Pos."
        Me.Label146.BackColor = System.Drawing.Color.Silver
        Me.Label146.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.Black
        Me.Label146.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label146.Location = New System.Drawing.Point(851, 225)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(30, 23)
        Me.Label146.TabIndex = 18
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label147.BackColor = System.Drawing.Color.Silver
        Me.Label147.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.Black
        Me.Label147.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label147.Location = New System.Drawing.Point(851, 193)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(30, 23)
        Me.Label147.TabIndex = 17
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label145.BackColor = System.Drawing.Color.Silver
        Me.Label145.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.Black
        Me.Label145.Location = New System.Drawing.Point(492, 225)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(62, 23)
        Me.Label145.TabIndex = 16
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label144.BackColor = System.Drawing.Color.Silver
        Me.Label144.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.Black
        Me.Label144.Location = New System.Drawing.Point(492, 193)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(62, 23)
        Me.Label144.TabIndex = 15
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label143.BackColor = System.Drawing.Color.Silver
        Me.Label143.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.Color.Black
        Me.Label143.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label143.Location = New System.Drawing.Point(560, 225)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(285, 23)
        Me.Label143.TabIndex = 14
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label142.BackColor = System.Drawing.Color.Silver
        Me.Label142.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.Black
        Me.Label142.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label142.Location = New System.Drawing.Point(560, 193)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(285, 23)
        Me.Label142.TabIndex = 13
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ListView1.AutoArrange = False
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Enabled = False
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.Black
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(430, 15)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(451, 164)
        Me.ListView1.TabIndex = 10
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.GroupBox43.Controls.Add(Me.CheckBox8)
        Me.GroupBox43.Controls.Add(Me.RadioButton42)
        Me.GroupBox43.Controls.Add(Me.RadioButton41)
        Me.GroupBox43.Location = New System.Drawing.Point(12, 187)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(412, 61)
        Me.GroupBox43.TabIndex = 9
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "Subunternehmereinstellung"
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.BackColor = System.Drawing.Color.Silver
        Me.CheckBox8.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CheckBox8.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.ActiveBorder
        Me.CheckBox8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox8.Location = New System.Drawing.Point(11, 23)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox8.TabIndex = 11
        Me.CheckBox8.Text = "Zuordnen"
        Me.CheckBox8.UseVisualStyleBackColor = False
        Me.RadioButton42.AutoSize = True
        Me.RadioButton42.Location = New System.Drawing.Point(254, 23)
        Me.RadioButton42.Name = "RadioButton42"
        Me.RadioButton42.Size = New System.Drawing.Size(154, 17)
        Me.RadioButton42.TabIndex = 1
        Me.RadioButton42.Text = "EP bei PRA2 zuordnen"
        Me.RadioButton42.UseVisualStyleBackColor = True
        Me.RadioButton41.AutoSize = True
        Me.RadioButton41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton41.Location = New System.Drawing.Point(94, 23)
        Me.RadioButton41.Name = "RadioButton41"
        Me.RadioButton41.Size = New System.Drawing.Size(154, 17)
        Me.RadioButton41.TabIndex = 0
        Me.RadioButton41.Text = "EP bei PRA1 zuordnen"
        Me.RadioButton41.UseVisualStyleBackColor = True
        Me.Button25.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button25.Location = New System.Drawing.Point(430, 268)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(124, 40)
        Me.Button25.TabIndex = 8
        Me.Button25.Text = "Hilfe"
        Me.Button25.UseVisualStyleBackColor = False
        Me.GroupBox26.Controls.Add(Me.Label141)
        Me.GroupBox26.Controls.Add(Me.Label86)
        Me.GroupBox26.Controls.Add(Me.Label71)
        Me.GroupBox26.Controls.Add(Me.RadioButton43)
        Me.GroupBox26.Controls.Add(Me.HScrollBar17)
        Me.GroupBox26.Controls.Add(Me.TextBox59)
        Me.GroupBox26.Controls.Add(Me.Label77)
        Me.GroupBox26.Controls.Add(Me.TextBox58)
        Me.GroupBox26.Controls.Add(Me.ComboBox11)
        Me.GroupBox26.Controls.Add(Me.Label78)
        Me.GroupBox26.Controls.Add(Me.Label75)
        Me.GroupBox26.Controls.Add(Me.Label76)
        Me.GroupBox26.Controls.Add(Me.RadioButton28)
        Me.GroupBox26.Controls.Add(Me.HScrollBar16)
        Me.GroupBox26.Controls.Add(Me.RadioButton29)
        Me.GroupBox26.Controls.Add(Me.RadioButton30)
        Me.GroupBox26.Controls.Add(Me.RadioButton31)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(412, 169)
        Me.GroupBox26.TabIndex = 4
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Rechenoptionen"
        Me.Label141.AutoSize = True
        Me.Label141.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label141.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label141.ForeColor = System.Drawing.Color.Red
        Me.Label141.Location = New System.Drawing.Point(319, 43)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(17, 15)
        Me.Label141.TabIndex = 17
        Me.Label141.Text = "X"
        Me.Label86.AutoSize = True
        Me.Label86.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label86.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label86.ForeColor = System.Drawing.Color.Red
        Me.Label86.Location = New System.Drawing.Point(319, 95)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(17, 15)
        Me.Label86.TabIndex = 16
        Me.Label86.Text = "X"
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(8, 139)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(23, 13)
        Me.Label71.TabIndex = 8
        Me.Label71.Text = "LG"
        Me.RadioButton43.Location = New System.Drawing.Point(13, 107)
        Me.RadioButton43.Name = "RadioButton43"
        Me.RadioButton43.Size = New System.Drawing.Size(180, 17)
        Me.RadioButton43.TabIndex = 15
        Me.RadioButton43.TabStop = True
        Me.RadioButton43.Text = "Von Position bis Position"
        Me.RadioButton43.UseVisualStyleBackColor = True
        Me.HScrollBar17.Location = New System.Drawing.Point(342, 94)
        Me.HScrollBar17.Maximum = 1000
        Me.HScrollBar17.Minimum = -1000
        Me.HScrollBar17.Name = "HScrollBar17"
        Me.HScrollBar17.Size = New System.Drawing.Size(41, 17)
        Me.HScrollBar17.TabIndex = 14
        Me.TextBox59.BackColor = System.Drawing.Color.Yellow
        Me.TextBox59.Enabled = False
        Me.TextBox59.Location = New System.Drawing.Point(342, 71)
        Me.TextBox59.MaxLength = 4
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(41, 20)
        Me.TextBox59.TabIndex = 13
        Me.TextBox59.Text = "0"
        Me.TextBox59.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(388, 74)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(15, 13)
        Me.Label77.TabIndex = 12
        Me.Label77.Text = "%"
        Me.TextBox58.BackColor = System.Drawing.Color.Yellow
        Me.TextBox58.Enabled = False
        Me.TextBox58.Location = New System.Drawing.Point(342, 18)
        Me.TextBox58.MaxLength = 4
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(41, 20)
        Me.TextBox58.TabIndex = 9
        Me.TextBox58.Text = "0"
        Me.TextBox58.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ComboBox11.BackColor = System.Drawing.Color.White
        Me.ComboBox11.ForeColor = System.Drawing.Color.Black
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(35, 136)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(350, 21)
        Me.ComboBox11.Sorted = True
        Me.ComboBox11.TabIndex = 5
        Me.Label78.AutoSize = True
    End Sub

End Class
