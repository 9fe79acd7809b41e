Partial Class Dialog_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.TextBox94.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox95
        '
        Me.TextBox95.BackColor = System.Drawing.Color.LightGray
        Me.TextBox95.ForeColor = System.Drawing.Color.Black
        Me.TextBox95.Location = New System.Drawing.Point(408, 90)
        Me.TextBox95.Name = "TextBox95"
        Me.TextBox95.ReadOnly = True
        Me.TextBox95.Size = New System.Drawing.Size(52, 20)
        Me.TextBox95.TabIndex = 16
        Me.TextBox95.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox96
        '
        Me.TextBox96.BackColor = System.Drawing.Color.LightGray
        Me.TextBox96.ForeColor = System.Drawing.Color.Black
        Me.TextBox96.Location = New System.Drawing.Point(377, 90)
        Me.TextBox96.Name = "TextBox96"
        Me.TextBox96.ReadOnly = True
        Me.TextBox96.Size = New System.Drawing.Size(25, 20)
        Me.TextBox96.TabIndex = 15
        Me.TextBox96.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton46
        '
        Me.RadioButton46.AutoSize = True
        Me.RadioButton46.ForeColor = System.Drawing.Color.Black
        Me.RadioButton46.Location = New System.Drawing.Point(27, 90)
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton46.Size = New System.Drawing.Size(149, 17)
        Me.RadioButton46.TabIndex = 14
        Me.RadioButton46.Text = "Vergleich Kurztext EH"
        Me.RadioButton46.UseVisualStyleBackColor = True
        '
        'TextBox97
        '
        Me.TextBox97.BackColor = System.Drawing.Color.LightGray
        Me.TextBox97.ForeColor = System.Drawing.Color.Black
        Me.TextBox97.Location = New System.Drawing.Point(631, 67)
        Me.TextBox97.Name = "TextBox97"
        Me.TextBox97.ReadOnly = True
        Me.TextBox97.Size = New System.Drawing.Size(25, 20)
        Me.TextBox97.TabIndex = 13
        Me.TextBox97.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox98
        '
        Me.TextBox98.BackColor = System.Drawing.Color.LightGray
        Me.TextBox98.ForeColor = System.Drawing.Color.Black
        Me.TextBox98.Location = New System.Drawing.Point(466, 67)
        Me.TextBox98.Name = "TextBox98"
        Me.TextBox98.ReadOnly = True
        Me.TextBox98.Size = New System.Drawing.Size(159, 20)
        Me.TextBox98.TabIndex = 12
        Me.TextBox98.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox99
        '
        Me.TextBox99.BackColor = System.Drawing.Color.LightGray
        Me.TextBox99.ForeColor = System.Drawing.Color.Black
        Me.TextBox99.Location = New System.Drawing.Point(408, 67)
        Me.TextBox99.Name = "TextBox99"
        Me.TextBox99.ReadOnly = True
        Me.TextBox99.Size = New System.Drawing.Size(52, 20)
        Me.TextBox99.TabIndex = 10
        Me.TextBox99.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox100
        '
        Me.TextBox100.BackColor = System.Drawing.Color.LightGray
        Me.TextBox100.ForeColor = System.Drawing.Color.Black
        Me.TextBox100.Location = New System.Drawing.Point(377, 67)
        Me.TextBox100.Name = "TextBox100"
        Me.TextBox100.ReadOnly = True
        Me.TextBox100.Size = New System.Drawing.Size(25, 20)
        Me.TextBox100.TabIndex = 9
        Me.TextBox100.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox101
        '
        Me.TextBox101.BackColor = System.Drawing.Color.LightGray
        Me.TextBox101.ForeColor = System.Drawing.Color.Black
        Me.TextBox101.Location = New System.Drawing.Point(631, 44)
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.ReadOnly = True
        Me.TextBox101.Size = New System.Drawing.Size(25, 20)
        Me.TextBox101.TabIndex = 8
        Me.TextBox101.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox102
        '
        Me.TextBox102.BackColor = System.Drawing.Color.LightGray
        Me.TextBox102.ForeColor = System.Drawing.Color.Black
        Me.TextBox102.Location = New System.Drawing.Point(466, 44)
        Me.TextBox102.Name = "TextBox102"
        Me.TextBox102.ReadOnly = True
        Me.TextBox102.Size = New System.Drawing.Size(159, 20)
        Me.TextBox102.TabIndex = 7
        Me.TextBox102.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox103
        '
        Me.TextBox103.BackColor = System.Drawing.Color.LightGray
        Me.TextBox103.ForeColor = System.Drawing.Color.Black
        Me.TextBox103.Location = New System.Drawing.Point(408, 44)
        Me.TextBox103.Name = "TextBox103"
        Me.TextBox103.ReadOnly = True
        Me.TextBox103.Size = New System.Drawing.Size(52, 20)
        Me.TextBox103.TabIndex = 5
        Me.TextBox103.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox104
        '
        Me.TextBox104.BackColor = System.Drawing.Color.LightGray
        Me.TextBox104.ForeColor = System.Drawing.Color.Black
        Me.TextBox104.Location = New System.Drawing.Point(377, 44)
        Me.TextBox104.Name = "TextBox104"
        Me.TextBox104.ReadOnly = True
        Me.TextBox104.Size = New System.Drawing.Size(25, 20)
        Me.TextBox104.TabIndex = 4
        Me.TextBox104.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton47
        '
        Me.RadioButton47.AutoSize = True
        Me.RadioButton47.ForeColor = System.Drawing.Color.Black
        Me.RadioButton47.Location = New System.Drawing.Point(27, 67)
        Me.RadioButton47.Name = "RadioButton47"
        Me.RadioButton47.Size = New System.Drawing.Size(174, 17)
        Me.RadioButton47.TabIndex = 2
        Me.RadioButton47.Text = "Vergleich Pos Kurztext EH"
        Me.RadioButton47.UseVisualStyleBackColor = True
        '
        'RadioButton48
        '
        Me.RadioButton48.AutoSize = True
        Me.RadioButton48.Checked = True
        Me.RadioButton48.ForeColor = System.Drawing.Color.Black
        Me.RadioButton48.Location = New System.Drawing.Point(27, 44)
        Me.RadioButton48.Name = "RadioButton48"
        Me.RadioButton48.Size = New System.Drawing.Size(194, 17)
        Me.RadioButton48.TabIndex = 1
        Me.RadioButton48.TabStop = True
        Me.RadioButton48.Text = "Vergleich LG Pos Kurztext EH"
        Me.RadioButton48.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.ForeColor = System.Drawing.Color.Black
        Me.CheckBox9.Location = New System.Drawing.Point(27, 146)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(306, 17)
        Me.CheckBox9.TabIndex = 0
        Me.CheckBox9.Text = "Vorhandene nicht gesperrte Preise überschreiben"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button9.Location = New System.Drawing.Point(427, 268)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(130, 40)
        Me.Button9.TabIndex = 7
        Me.Button9.Text = "Hilfe"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button10.Location = New System.Drawing.Point(563, 268)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(150, 40)
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "Datei öffnen"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button41.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button41.Location = New System.Drawing.Point(719, 268)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(150, 40)
        Me.Button41.TabIndex = 5
        Me.Button41.Text = "Abbrechen"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabPage5.Controls.Add(Me.GroupBox30)
        Me.TabPage5.Controls.Add(Me.Button27)
        Me.TabPage5.Controls.Add(Me.Label105)
        Me.TabPage5.Controls.Add(Me.GroupBox34)
        Me.TabPage5.Controls.Add(Me.GroupBox37)
        Me.TabPage5.Controls.Add(Me.GroupBox38)
        Me.TabPage5.Controls.Add(Me.Button28)
        Me.TabPage5.Controls.Add(Me.Button29)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(891, 317)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "Variabel rechnen"
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Label41)
        Me.GroupBox30.Controls.Add(Me.GroupBox31)
        Me.GroupBox30.Controls.Add(Me.GroupBox32)
        Me.GroupBox30.Controls.Add(Me.GroupBox33)
        Me.GroupBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox30.Location = New System.Drawing.Point(321, 15)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(560, 145)
        Me.GroupBox30.TabIndex = 12
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Max-Min Werte bei Pos. unter dem Grenzwert"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(300, 125)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(254, 13)
        Me.Label41.TabIndex = 19
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.CheckBox6)
        Me.GroupBox31.Controls.Add(Me.TextBox66)
        Me.GroupBox31.Controls.Add(Me.Label72)
        Me.GroupBox31.Controls.Add(Me.TextBox67)
        Me.GroupBox31.Controls.Add(Me.HScrollBar21)
        Me.GroupBox31.Controls.Add(Me.Label73)
        Me.GroupBox31.Controls.Add(Me.Label95)
        Me.GroupBox31.Location = New System.Drawing.Point(296, 28)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(249, 89)
        Me.GroupBox31.TabIndex = 20
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Grenzwert zu PP Basis"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(19, 25)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(188, 17)
        Me.CheckBox6.TabIndex = 2
        Me.CheckBox6.Text = "Rechnen (Anteil PP v. LV Summe)"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'TextBox66
        '
        Me.TextBox66.BackColor = System.Drawing.Color.Beige
        Me.TextBox66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox66.Location = New System.Drawing.Point(19, 57)
        Me.TextBox66.MaxLength = 4
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.ReadOnly = True
        Me.TextBox66.Size = New System.Drawing.Size(30, 20)
        Me.TextBox66.TabIndex = 10
        Me.TextBox66.TabStop = False
        Me.TextBox66.Text = "1,00"
        Me.TextBox66.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(50, 58)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(20, 16)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "%"
        '
        'TextBox67
        '
        Me.TextBox67.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.TextBox67.BackColor = System.Drawing.Color.Beige
        Me.TextBox67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox67.Location = New System.Drawing.Point(118, 57)
        Me.TextBox67.MaxLength = 4
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.ReadOnly = True
        Me.TextBox67.Size = New System.Drawing.Size(68, 20)
        Me.TextBox67.TabIndex = 10
        Me.TextBox67.TabStop = False
        Me.TextBox67.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HScrollBar21
        '
        Me.HScrollBar21.LargeChange = 1
        Me.HScrollBar21.Location = New System.Drawing.Point(70, 57)
        Me.HScrollBar21.Maximum = 50
        Me.HScrollBar21.Minimum = 1
        Me.HScrollBar21.Name = "HScrollBar21"
        Me.HScrollBar21.Size = New System.Drawing.Size(29, 20)
        Me.HScrollBar21.TabIndex = 10
        Me.HScrollBar21.Value = 10
        '
        'Label73
        '
        Me.Label73.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(100, 58)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(12, 16)
        Me.Label73.TabIndex = 17
        Me.Label73.Text = "="
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(188, 62)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(55, 13)
        Me.Label95.TabIndex = 16
        Me.Label95.Text = "Grenzwert"
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Label96)
        Me.GroupBox32.Controls.Add(Me.TextBox68)
        Me.GroupBox32.Controls.Add(Me.Label98)
        Me.GroupBox32.Controls.Add(Me.HScrollBar26)
        Me.GroupBox32.Controls.Add(Me.Label99)
        Me.GroupBox32.Controls.Add(Me.TextBox69)
        Me.GroupBox32.Controls.Add(Me.Label100)
        Me.GroupBox32.Controls.Add(Me.HScrollBar27)
        Me.GroupBox32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox32.Location = New System.Drawing.Point(156, 28)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(134, 89)
        Me.GroupBox32.TabIndex = 15
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "PRA2 (Sonstiges)"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(71, 60)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(19, 16)
        Me.Label96.TabIndex = 9
        Me.Label96.Text = "%"
        '
        'TextBox68
        '
        Me.TextBox68.BackColor = System.Drawing.Color.Beige
        Me.TextBox68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox68.Location = New System.Drawing.Point(39, 57)
        Me.TextBox68.MaxLength = 4
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.ReadOnly = True
        Me.TextBox68.Size = New System.Drawing.Size(30, 20)
        Me.TextBox68.TabIndex = 8
        Me.TextBox68.TabStop = False
        Me.TextBox68.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(8, 58)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(28, 16)
        Me.Label98.TabIndex = 7
        Me.Label98.Text = "Min"
        '
        'HScrollBar26
        '
        Me.HScrollBar26.Location = New System.Drawing.Point(92, 57)
        Me.HScrollBar26.Maximum = 510
        Me.HScrollBar26.Name = "HScrollBar26"
        Me.HScrollBar26.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar26.TabIndex = 9
        Me.HScrollBar26.Value = 85
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(71, 30)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(19, 16)
        Me.Label99.TabIndex = 5
        Me.Label99.Text = "%"
        '
        'TextBox69
        '
        Me.TextBox69.BackColor = System.Drawing.Color.Beige
        Me.TextBox69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox69.Location = New System.Drawing.Point(40, 27)
        Me.TextBox69.MaxLength = 4
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.ReadOnly = True
        Me.TextBox69.Size = New System.Drawing.Size(30, 20)
        Me.TextBox69.TabIndex = 4
        Me.TextBox69.TabStop = False
        Me.TextBox69.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(8, 28)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(32, 16)
        Me.Label100.TabIndex = 3
        Me.Label100.Text = "Max"
        '
        'HScrollBar27
        '
        Me.HScrollBar27.Location = New System.Drawing.Point(92, 27)
        Me.HScrollBar27.Maximum = 510
        Me.HScrollBar27.Name = "HScrollBar27"
        Me.HScrollBar27.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar27.TabIndex = 8
        Me.HScrollBar27.Value = 150
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Label101)
        Me.GroupBox33.Controls.Add(Me.TextBox70)
        Me.GroupBox33.Controls.Add(Me.Label102)
        Me.GroupBox33.Controls.Add(Me.HScrollBar28)
        Me.GroupBox33.Controls.Add(Me.Label103)
        Me.GroupBox33.Controls.Add(Me.TextBox71)
        Me.GroupBox33.Controls.Add(Me.Label104)
        Me.GroupBox33.Controls.Add(Me.HScrollBar29)
        Me.GroupBox33.Enabled = False
        Me.GroupBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox33.Location = New System.Drawing.Point(16, 28)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(134, 89)
        Me.GroupBox33.TabIndex = 14
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "PRA1 (Lohn)"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(71, 60)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(19, 16)
        Me.Label101.TabIndex = 9
        Me.Label101.Text = "%"
        '
        'TextBox70
        '
        Me.TextBox70.BackColor = System.Drawing.Color.Beige
        Me.TextBox70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox70.Location = New System.Drawing.Point(39, 57)
        Me.TextBox70.MaxLength = 4
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.ReadOnly = True
        Me.TextBox70.Size = New System.Drawing.Size(30, 20)
        Me.TextBox70.TabIndex = 8
        Me.TextBox70.TabStop = False
        Me.TextBox70.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(8, 58)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(28, 16)
        Me.Label102.TabIndex = 7
        Me.Label102.Text = "Min"
        '
        'HScrollBar28
        '
        Me.HScrollBar28.Location = New System.Drawing.Point(92, 57)
        Me.HScrollBar28.Maximum = 510
        Me.HScrollBar28.Name = "HScrollBar28"
        Me.HScrollBar28.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar28.TabIndex = 7
        Me.HScrollBar28.Value = 90
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(71, 30)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(19, 16)
        Me.Label103.TabIndex = 5
        Me.Label103.Text = "%"
        '
        'TextBox71
        '
        Me.TextBox71.BackColor = System.Drawing.Color.Beige
        Me.TextBox71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox71.Location = New System.Drawing.Point(40, 27)
        Me.TextBox71.MaxLength = 4
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.ReadOnly = True
        Me.TextBox71.Size = New System.Drawing.Size(30, 20)
        Me.TextBox71.TabIndex = 4
        Me.TextBox71.TabStop = False
        Me.TextBox71.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(8, 28)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(32, 16)
        Me.Label104.TabIndex = 3
        Me.Label104.Text = "Max"
        '
        'HScrollBar29
        '
        Me.HScrollBar29.Location = New System.Drawing.Point(92, 27)
        Me.HScrollBar29.Maximum = 510
        Me.HScrollBar29.Name = "HScrollBar29"
        Me.HScrollBar29.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar29.TabIndex = 6
        Me.HScrollBar29.Value = 250
        '
        'Button27
        '
        Me.Button27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button27.Location = New System.Drawing.Point(474, 268)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(80, 40)
        Me.Button27.TabIndex = 16
        Me.Button27.Text = "Hilfe"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(17, 283)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(89, 25)
        Me.Label105.TabIndex = 15
        Me.Label105.Text = "           "
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.GroupBox35)
        Me.GroupBox34.Controls.Add(Me.GroupBox36)
        Me.GroupBox34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox34.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(307, 145)
        Me.GroupBox34.TabIndex = 14
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Allgemeine Voreinstellungen für PRA1 und PRA2"
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.Label106)
        Me.GroupBox35.Controls.Add(Me.TextBox72)
        Me.GroupBox35.Controls.Add(Me.Label107)
        Me.GroupBox35.Controls.Add(Me.HScrollBar30)
        Me.GroupBox35.Controls.Add(Me.Label108)
        Me.GroupBox35.Controls.Add(Me.TextBox73)
        Me.GroupBox35.Controls.Add(Me.Label109)
        Me.GroupBox35.Controls.Add(Me.HScrollBar31)
        Me.GroupBox35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox35.Location = New System.Drawing.Point(156, 28)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(134, 89)
        Me.GroupBox35.TabIndex = 10
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "PRA2 (Sonstiges)"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(71, 60)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(19, 16)
        Me.Label106.TabIndex = 9
        Me.Label106.Text = "%"
        '
        'TextBox72
        '
        Me.TextBox72.BackColor = System.Drawing.Color.Beige
        Me.TextBox72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox72.Location = New System.Drawing.Point(39, 57)
        Me.TextBox72.MaxLength = 4
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.ReadOnly = True
        Me.TextBox72.Size = New System.Drawing.Size(30, 20)
        Me.TextBox72.TabIndex = 8
        Me.TextBox72.TabStop = False
        Me.TextBox72.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(8, 58)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(28, 16)
        Me.Label107.TabIndex = 7
        Me.Label107.Text = "Min"
        '
        'HScrollBar30
        '
        Me.HScrollBar30.LargeChange = 1
        Me.HScrollBar30.Location = New System.Drawing.Point(92, 57)
        Me.HScrollBar30.Maximum = 300
        Me.HScrollBar30.Name = "HScrollBar30"
        Me.HScrollBar30.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar30.TabIndex = 4
        Me.HScrollBar30.Value = 85
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(71, 30)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(19, 16)
        Me.Label108.TabIndex = 5
        Me.Label108.Text = "%"
        '
        'TextBox73
        '
        Me.TextBox73.BackColor = System.Drawing.Color.Beige
        Me.TextBox73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox73.Location = New System.Drawing.Point(40, 27)
        Me.TextBox73.MaxLength = 4
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.ReadOnly = True
        Me.TextBox73.Size = New System.Drawing.Size(30, 20)
        Me.TextBox73.TabIndex = 4
        Me.TextBox73.TabStop = False
        Me.TextBox73.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(8, 28)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(32, 16)
        Me.Label109.TabIndex = 3
        Me.Label109.Text = "Max"
        '
        'HScrollBar31
        '
        Me.HScrollBar31.LargeChange = 1
        Me.HScrollBar31.Location = New System.Drawing.Point(92, 27)
        Me.HScrollBar31.Maximum = 300
        Me.HScrollBar31.Name = "HScrollBar31"
        Me.HScrollBar31.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar31.TabIndex = 3
        Me.HScrollBar31.Value = 115
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Label110)
        Me.GroupBox36.Controls.Add(Me.TextBox74)
        Me.GroupBox36.Controls.Add(Me.Label111)
        Me.GroupBox36.Controls.Add(Me.HScrollBar32)
        Me.GroupBox36.Controls.Add(Me.Label112)
        Me.GroupBox36.Controls.Add(Me.TextBox75)
        Me.GroupBox36.Controls.Add(Me.Label113)
        Me.GroupBox36.Controls.Add(Me.HScrollBar33)
        Me.GroupBox36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox36.Location = New System.Drawing.Point(16, 28)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(134, 89)
        Me.GroupBox36.TabIndex = 3
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "PRA1 (Lohn)"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(71, 60)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(19, 16)
        Me.Label110.TabIndex = 9
        Me.Label110.Text = "%"
        '
        'TextBox74
        '
        Me.TextBox74.BackColor = System.Drawing.Color.Beige
        Me.TextBox74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox74.Location = New System.Drawing.Point(39, 57)
        Me.TextBox74.MaxLength = 4
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.ReadOnly = True
        Me.TextBox74.Size = New System.Drawing.Size(30, 20)
        Me.TextBox74.TabIndex = 8
        Me.TextBox74.TabStop = False
        Me.TextBox74.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(8, 58)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(28, 16)
        Me.Label111.TabIndex = 7
        Me.Label111.Text = "Min"
        '
        'HScrollBar32
        '
        Me.HScrollBar32.LargeChange = 1
        Me.HScrollBar32.Location = New System.Drawing.Point(92, 57)
        Me.HScrollBar32.Maximum = 300
        Me.HScrollBar32.Name = "HScrollBar32"
        Me.HScrollBar32.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar32.TabIndex = 2
        Me.HScrollBar32.Value = 85
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(71, 30)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(19, 16)
        Me.Label112.TabIndex = 5
        Me.Label112.Text = "%"
        '
        'TextBox75
        '
        Me.TextBox75.BackColor = System.Drawing.Color.Beige
        Me.TextBox75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox75.Location = New System.Drawing.Point(40, 27)
        Me.TextBox75.MaxLength = 4
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.ReadOnly = True
        Me.TextBox75.Size = New System.Drawing.Size(30, 20)
        Me.TextBox75.TabIndex = 4
        Me.TextBox75.TabStop = False
        Me.TextBox75.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(8, 28)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(32, 16)
        Me.Label113.TabIndex = 3
        Me.Label113.Text = "Max"
        '
        'HScrollBar33
        '
        Me.HScrollBar33.LargeChange = 1
        Me.HScrollBar33.Location = New System.Drawing.Point(92, 27)
        Me.HScrollBar33.Maximum = 300
        Me.HScrollBar33.Name = "HScrollBar33"
        Me.HScrollBar33.Size = New System.Drawing.Size(31, 20)
        Me.HScrollBar33.TabIndex = 1
        Me.HScrollBar33.Value = 125
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.RadioButton11)
        Me.GroupBox37.Controls.Add(Me.RadioButton12)
        Me.GroupBox37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox37.Location = New System.Drawing.Point(430, 166)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(181, 74)
        Me.GroupBox37.TabIndex = 11
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Gesperrte Positionen mitrechnen"
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(19, 47)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton11.TabIndex = 1
        Me.RadioButton11.Text = "Ja"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Checked = True
        Me.RadioButton12.Location = New System.Drawing.Point(19, 24)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(99, 17)
        Me.RadioButton12.TabIndex = 0
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "Nein (Standard)"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Label114)
        Me.GroupBox38.Controls.Add(Me.Label115)
        Me.GroupBox38.Controls.Add(Me.TextBox76)
        Me.GroupBox38.Controls.Add(Me.Label116)
        Me.GroupBox38.Controls.Add(Me.TextBox77)
        Me.GroupBox38.Controls.Add(Me.Label117)
        Me.GroupBox38.Controls.Add(Me.Label118)
        Me.GroupBox38.Controls.Add(Me.TextBox78)
        Me.GroupBox38.Controls.Add(Me.Label119)
        Me.GroupBox38.Controls.Add(Me.HScrollBar34)
        Me.GroupBox38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox38.Location = New System.Drawing.Point(8, 166)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(416, 74)
        Me.GroupBox38.TabIndex = 10
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Summe Vorgabe"
        '
        'Label114
        '
        Me.Label114.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(278, 25)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(80, 13)
        Me.Label114.TabIndex = 11
        Me.Label114.Text = "Vorgabesumme"
        '
        'Label115
        '
        Me.Label115.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(130, 24)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(51, 13)
        Me.Label115.TabIndex = 10
        Me.Label115.Text = "Zuschlag"
        '
        'TextBox76
        '
        Me.TextBox76.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TextBox76.BackColor = System.Drawing.Color.Beige
        Me.TextBox76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox76.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox76.Location = New System.Drawing.Point(250, 40)
        Me.TextBox76.MaxLength = 20
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.ReadOnly = True
        Me.TextBox76.Size = New System.Drawing.Size(155, 22)
        Me.TextBox76.TabIndex = 9
        Me.TextBox76.TabStop = False
        Me.TextBox76.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label116
        '
        Me.Label116.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(235, 44)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(14, 16)
        Me.Label116.TabIndex = 8
        Me.Label116.Text = "="
        '
        'TextBox77
        '
        Me.TextBox77.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TextBox77.BackColor = System.Drawing.Color.Beige
        Me.TextBox77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox77.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox77.Location = New System.Drawing.Point(128, 40)
        Me.TextBox77.MaxLength = 4
        Me.TextBox77.Name = "TextBox77"
        Me.TextBox77.ReadOnly = True
        Me.TextBox77.Size = New System.Drawing.Size(39, 22)
        Me.TextBox77.TabIndex = 7
        Me.TextBox77.TabStop = False
        Me.TextBox77.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label117
        '
        Me.Label117.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(115, 43)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(14, 16)
        Me.Label117.TabIndex = 6
        Me.Label117.Text = "+"
        '
        'Label118
        '
        Me.Label118.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(173, 44)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(19, 16)
        Me.Label118.TabIndex = 5
        Me.Label118.Text = "%"
        '
        'TextBox78
        '
        Me.TextBox78.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TextBox78.BackColor = System.Drawing.Color.Beige
        Me.TextBox78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox78.Location = New System.Drawing.Point(16, 40)
        Me.TextBox78.MaxLength = 20
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.ReadOnly = True
        Me.TextBox78.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TextBox78.Size = New System.Drawing.Size(99, 22)
        Me.TextBox78.TabIndex = 4
        Me.TextBox78.TabStop = False
        Me.TextBox78.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label119
        '
        Me.Label119.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(16, 24)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(99, 13)
        Me.Label119.TabIndex = 3
        Me.Label119.Text = "Basisgesamtsumme"
        '
        'HScrollBar34
        '
        Me.HScrollBar34.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.HScrollBar34.LargeChange = 1
        Me.HScrollBar34.Location = New System.Drawing.Point(195, 40)
        Me.HScrollBar34.Maximum = 200
        Me.HScrollBar34.Minimum = -50
        Me.HScrollBar34.Name = "HScrollBar34"
        Me.HScrollBar34.Size = New System.Drawing.Size(37, 22)
        Me.HScrollBar34.TabIndex = 5
        '
        'Button28
        '
        Me.Button28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button28.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button28.Location = New System.Drawing.Point(560, 268)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(150, 40)
        Me.Button28.TabIndex = 1
        Me.Button28.Text = "Durchrechnen"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button29.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button29.Location = New System.Drawing.Point(720, 268)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(150, 40)
        Me.Button29.TabIndex = 0
        Me.Button29.Text = "Abbrechen"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage12.Controls.Add(Me.Button30)
        Me.TabPage12.Controls.Add(Me.Label120)
        Me.TabPage12.Controls.Add(Me.GroupBox39)
        Me.TabPage12.Controls.Add(Me.Button31)
        Me.TabPage12.Controls.Add(Me.Button32)
        Me.TabPage12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(891, 317)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "Import Objekt ÖN B2063"
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button30.Location = New System.Drawing.Point(474, 268)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(80, 40)
        Me.Button30.TabIndex = 4
        Me.Button30.Text = "Hilfe"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'Label120
        '
        Me.Label120.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(17, 283)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(82, 25)
        Me.Label120.TabIndex = 3
        Me.Label120.Text = "          "
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.Label121)
        Me.GroupBox39.Controls.Add(Me.Label122)
        Me.GroupBox39.Controls.Add(Me.Label123)
        Me.GroupBox39.Controls.Add(Me.Label124)
        Me.GroupBox39.Controls.Add(Me.Label125)
        Me.GroupBox39.Controls.Add(Me.TextBox79)
        Me.GroupBox39.Controls.Add(Me.TextBox80)
        Me.GroupBox39.Controls.Add(Me.TextBox81)
        Me.GroupBox39.Controls.Add(Me.TextBox82)
        Me.GroupBox39.Controls.Add(Me.RadioButton13)
        Me.GroupBox39.Controls.Add(Me.TextBox83)
        Me.GroupBox39.Controls.Add(Me.TextBox84)
        Me.GroupBox39.Controls.Add(Me.TextBox85)
        Me.GroupBox39.Controls.Add(Me.TextBox86)
        Me.GroupBox39.Controls.Add(Me.TextBox87)
        Me.GroupBox39.Controls.Add(Me.TextBox88)
        Me.GroupBox39.Controls.Add(Me.TextBox89)
        Me.GroupBox39.Controls.Add(Me.TextBox90)
        Me.GroupBox39.Controls.Add(Me.RadioButton14)
        Me.GroupBox39.Controls.Add(Me.RadioButton32)
        Me.GroupBox39.Controls.Add(Me.CheckBox7)
        Me.GroupBox39.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(649, 210)
        Me.GroupBox39.TabIndex = 2
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Importeinstellungen / Vergleichskriterien"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label121.Location = New System.Drawing.Point(45, 172)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(213, 13)
        Me.Label121.TabIndex = 23
        Me.Label121.Text = "Gesperrte Preise werden nie überschrieben!"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(591, 28)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(24, 13)
        Me.Label122.TabIndex = 22
        Me.Label122.Text = "EH"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(473, 28)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(53, 13)
        Me.Label123.TabIndex = 21
        Me.Label123.Text = "Kurztext"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(377, 28)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(28, 13)
        Me.Label124.TabIndex = 20
        Me.Label124.Text = "Pos"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(338, 28)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(23, 13)
        Me.Label125.TabIndex = 3
        Me.Label125.Text = "LG"
        '
        'TextBox79
        '
        Me.TextBox79.BackColor = System.Drawing.Color.LightGray
        Me.TextBox79.Location = New System.Drawing.Point(590, 90)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.ReadOnly = True
        Me.TextBox79.Size = New System.Drawing.Size(25, 20)
        Me.TextBox79.TabIndex = 19
        Me.TextBox79.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox80
        '
        Me.TextBox80.BackColor = System.Drawing.Color.LightGray
        Me.TextBox80.Location = New System.Drawing.Point(425, 90)
        Me.TextBox80.Name = "TextBox80"
        Me.TextBox80.ReadOnly = True
        Me.TextBox80.Size = New System.Drawing.Size(159, 20)
        Me.TextBox80.TabIndex = 18
        Me.TextBox80.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox81
        '
        Me.TextBox81.BackColor = System.Drawing.Color.LightGray
        Me.TextBox81.Location = New System.Drawing.Point(367, 90)
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.ReadOnly = True
        Me.TextBox81.Size = New System.Drawing.Size(52, 20)
        Me.TextBox81.TabIndex = 16
        Me.TextBox81.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox82
        '
        Me.TextBox82.BackColor = System.Drawing.Color.LightGray
        Me.TextBox82.Location = New System.Drawing.Point(336, 90)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.ReadOnly = True
        Me.TextBox82.Size = New System.Drawing.Size(25, 20)
        Me.TextBox82.TabIndex = 15
        Me.TextBox82.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(27, 90)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(149, 17)
        Me.RadioButton13.TabIndex = 14
        Me.RadioButton13.Text = "Vergleich Kurztext EH"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'TextBox83
        '
        Me.TextBox83.BackColor = System.Drawing.Color.LightGray
        Me.TextBox83.Location = New System.Drawing.Point(590, 67)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.ReadOnly = True
        Me.TextBox83.Size = New System.Drawing.Size(25, 20)
        Me.TextBox83.TabIndex = 13
        Me.TextBox83.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox84
        '
        Me.TextBox84.BackColor = System.Drawing.Color.LightGray
        Me.TextBox84.Location = New System.Drawing.Point(425, 67)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.ReadOnly = True
        Me.TextBox84.Size = New System.Drawing.Size(159, 20)
        Me.TextBox84.TabIndex = 12
        Me.TextBox84.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox85
        '
        Me.TextBox85.BackColor = System.Drawing.Color.LightGray
        Me.TextBox85.Location = New System.Drawing.Point(367, 67)
        Me.TextBox85.Name = "TextBox85"
        Me.TextBox85.ReadOnly = True
        Me.TextBox85.Size = New System.Drawing.Size(52, 20)
        Me.TextBox85.TabIndex = 10
        Me.TextBox85.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox86
        '
        Me.TextBox86.BackColor = System.Drawing.Color.LightGray
        Me.TextBox86.Location = New System.Drawing.Point(336, 67)
        Me.TextBox86.Name = "TextBox86"
        Me.TextBox86.ReadOnly = True
        Me.TextBox86.Size = New System.Drawing.Size(25, 20)
        Me.TextBox86.TabIndex = 9
        Me.TextBox86.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox87
        '
        Me.TextBox87.BackColor = System.Drawing.Color.LightGray
        Me.TextBox87.Location = New System.Drawing.Point(590, 44)
        Me.TextBox87.Name = "TextBox87"
        Me.TextBox87.ReadOnly = True
        Me.TextBox87.Size = New System.Drawing.Size(25, 20)
        Me.TextBox87.TabIndex = 8
        Me.TextBox87.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox88
        '
        Me.TextBox88.BackColor = System.Drawing.Color.LightGray
        Me.TextBox88.Location = New System.Drawing.Point(425, 44)
        Me.TextBox88.Name = "TextBox88"
        Me.TextBox88.ReadOnly = True
        Me.TextBox88.Size = New System.Drawing.Size(159, 20)
        Me.TextBox88.TabIndex = 7
        Me.TextBox88.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox89
        '
        Me.TextBox89.BackColor = System.Drawing.Color.LightGray
        Me.TextBox89.Location = New System.Drawing.Point(367, 44)
        Me.TextBox89.Name = "TextBox89"
        Me.TextBox89.ReadOnly = True
        Me.TextBox89.Size = New System.Drawing.Size(52, 20)
        Me.TextBox89.TabIndex = 5
        Me.TextBox89.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox90
        '
        Me.TextBox90.BackColor = System.Drawing.Color.LightGray
        Me.TextBox90.Location = New System.Drawing.Point(336, 44)
        Me.TextBox90.Name = "TextBox90"
        Me.TextBox90.ReadOnly = True
        Me.TextBox90.Size = New System.Drawing.Size(25, 20)
        Me.TextBox90.TabIndex = 4
        Me.TextBox90.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(27, 67)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(174, 17)
        Me.RadioButton14.TabIndex = 2
        Me.RadioButton14.Text = "Vergleich Pos Kurztext EH"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.Checked = True
        Me.RadioButton32.Location = New System.Drawing.Point(27, 44)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(194, 17)
        Me.RadioButton32.TabIndex = 1
        Me.RadioButton32.TabStop = True
        Me.RadioButton32.Text = "Vergleich LG Pos Kurztext EH"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(27, 146)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(306, 17)
        Me.CheckBox7.TabIndex = 0
        Me.CheckBox7.Text = "Vorhandene nicht gesperrte Preise überschreiben"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button31.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button31.Location = New System.Drawing.Point(560, 268)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(150, 40)
        Me.Button31.TabIndex = 1
        Me.Button31.Text = "Datei öffnen"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button32.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button32.Location = New System.Drawing.Point(720, 268)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(150, 40)
        Me.Button32.TabIndex = 0
        Me.Button32.Text = "Abbrechen"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.Honeydew
        Me.TabPage13.Controls.Add(Me.Button33)
        Me.TabPage13.Controls.Add(Me.Label126)
        Me.TabPage13.Controls.Add(Me.GroupBox40)
        Me.TabPage13.Controls.Add(Me.GroupBox41)
        Me.TabPage13.Controls.Add(Me.Button36)
        Me.TabPage13.Controls.Add(Me.Button37)
        Me.TabPage13.Controls.Add(Me.Label132)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(891, 317)
        Me.TabPage13.TabIndex = 4
        Me.TabPage13.Text = "Linear rechnen"
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button33.Location = New System.Drawing.Point(474, 268)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(80, 40)
        Me.Button33.TabIndex = 8
        Me.Button33.Text = "Hilfe"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label126.Location = New System.Drawing.Point(526, 181)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(315, 26)
        Me.Label126.TabIndex = 7
        Me.Label126.Text = "Das Rechnen kann getrennt nach PRA1 und PRA2 erfolgen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Es können auch Negativwerte als ""Nachlass"" ein" & _
    "gestellt werden."
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Label127)
        Me.GroupBox40.Controls.Add(Me.ComboBox1)
        Me.GroupBox40.Location = New System.Drawing.Point(489, 27)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(394, 83)
        Me.GroupBox40.TabIndex = 6
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "Gruppen rechnen"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(11, 40)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(21, 13)
        Me.Label127.TabIndex = 8
        Me.Label127.Text = "LG"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(40, 37)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(341, 21)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 5
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.Button34)
        Me.GroupBox41.Controls.Add(Me.Button35)
        Me.GroupBox41.Controls.Add(Me.HScrollBar35)
        Me.GroupBox41.Controls.Add(Me.TextBox91)
        Me.GroupBox41.Controls.Add(Me.Label128)
        Me.GroupBox41.Controls.Add(Me.Label129)
        Me.GroupBox41.Controls.Add(Me.HScrollBar36)
        Me.GroupBox41.Controls.Add(Me.TextBox92)
        Me.GroupBox41.Controls.Add(Me.Label130)
        Me.GroupBox41.Controls.Add(Me.RadioButton33)
        Me.GroupBox41.Controls.Add(Me.Label131)
        Me.GroupBox41.Controls.Add(Me.RadioButton35)
        Me.GroupBox41.Controls.Add(Me.RadioButton37)
        Me.GroupBox41.Controls.Add(Me.RadioButton38)
        Me.GroupBox41.Location = New System.Drawing.Point(8, 27)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(475, 216)
        Me.GroupBox41.TabIndex = 4
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Rechenoptionen"
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(351, 180)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(103, 23)
        Me.Button34.TabIndex = 9
        Me.Button34.Text = "Löschen PRA2"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(351, 151)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(103, 23)
        Me.Button35.TabIndex = 8
        Me.Button35.Text = "Löschen PRA1"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'HScrollBar35
        '
        Me.HScrollBar35.Location = New System.Drawing.Point(179, 189)
        Me.HScrollBar35.Minimum = -100
        Me.HScrollBar35.Name = "HScrollBar35"
        Me.HScrollBar35.Size = New System.Drawing.Size(41, 17)
        Me.HScrollBar35.TabIndex = 14
        '
        'TextBox91
        '
        Me.TextBox91.Location = New System.Drawing.Point(179, 164)
        Me.TextBox91.MaxLength = 4
        Me.TextBox91.Name = "TextBox91"
        Me.TextBox91.Size = New System.Drawing.Size(41, 20)
        Me.TextBox91.TabIndex = 13
        Me.TextBox91.Text = "0"
        Me.TextBox91.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(225, 167)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(15, 13)
        Me.Label128.TabIndex = 12
        Me.Label128.Text = "%"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(134, 167)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(35, 13)
        Me.Label129.TabIndex = 11
        Me.Label129.Text = "PRA2"
        '
        'HScrollBar36
        '
        Me.HScrollBar36.Location = New System.Drawing.Point(56, 189)
        Me.HScrollBar36.Minimum = -100
        Me.HScrollBar36.Name = "HScrollBar36"
        Me.HScrollBar36.Size = New System.Drawing.Size(41, 17)
        Me.HScrollBar36.TabIndex = 10
        '
        'TextBox92
        '
        Me.TextBox92.Location = New System.Drawing.Point(56, 164)
        Me.TextBox92.MaxLength = 4
        Me.TextBox92.Name = "TextBox92"
        Me.TextBox92.Size = New System.Drawing.Size(41, 20)
        Me.TextBox92.TabIndex = 9
        Me.TextBox92.Text = "0"
        Me.TextBox92.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label130
        '
        Me.Label130.AutoSize = True
    End Sub

End Class
