Partial Class Dialog_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'Label130
        '
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(102, 167)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(15, 13)
        Me.Label130.TabIndex = 8
        Me.Label130.Text = "%"
        '
        'RadioButton33
        '
        Me.RadioButton33.AutoSize = True
        Me.RadioButton33.Location = New System.Drawing.Point(13, 125)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(227, 17)
        Me.RadioButton33.TabIndex = 3
        Me.RadioButton33.TabStop = True
        Me.RadioButton33.Text = "Gruppenweise rechnen (einschl. gesperrte)"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(11, 167)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(35, 13)
        Me.Label131.TabIndex = 7
        Me.Label131.Text = "PRA1"
        '
        'RadioButton35
        '
        Me.RadioButton35.AutoSize = True
        Me.RadioButton35.Location = New System.Drawing.Point(13, 94)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(215, 17)
        Me.RadioButton35.TabIndex = 2
        Me.RadioButton35.TabStop = True
        Me.RadioButton35.Text = "Gruppenweise rechnen (ohne gesperrte)"
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'RadioButton37
        '
        Me.RadioButton37.AutoSize = True
        Me.RadioButton37.Location = New System.Drawing.Point(13, 63)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.Size = New System.Drawing.Size(228, 17)
        Me.RadioButton37.TabIndex = 1
        Me.RadioButton37.TabStop = True
        Me.RadioButton37.Text = "Alle Positionen rechnen (einschl. gesperrte)"
        Me.RadioButton37.UseVisualStyleBackColor = True
        '
        'RadioButton38
        '
        Me.RadioButton38.AutoSize = True
        Me.RadioButton38.Checked = True
        Me.RadioButton38.Location = New System.Drawing.Point(13, 32)
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton38.Size = New System.Drawing.Size(216, 17)
        Me.RadioButton38.TabIndex = 0
        Me.RadioButton38.TabStop = True
        Me.RadioButton38.Text = "Alle Positionen rechnen (ohne gesperrte)"
        Me.RadioButton38.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button36.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button36.Location = New System.Drawing.Point(560, 268)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(150, 40)
        Me.Button36.TabIndex = 3
        Me.Button36.Text = "Rechnen"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button37.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button37.Location = New System.Drawing.Point(720, 268)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(150, 40)
        Me.Button37.TabIndex = 2
        Me.Button37.Text = "Abbrechen"
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Label132
        '
        Me.Label132.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(17, 283)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(68, 25)
        Me.Label132.TabIndex = 0
        Me.Label132.Text = "        "
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.LavenderBlush
        Me.TabPage14.Controls.Add(Me.Button38)
        Me.TabPage14.Controls.Add(Me.GroupBox42)
        Me.TabPage14.Controls.Add(Me.Button39)
        Me.TabPage14.Controls.Add(Me.Button40)
        Me.TabPage14.Controls.Add(Me.Label138)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(891, 317)
        Me.TabPage14.TabIndex = 5
        Me.TabPage14.Text = "Runden"
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button38.Location = New System.Drawing.Point(474, 268)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(80, 40)
        Me.Button38.TabIndex = 4
        Me.Button38.Text = "Hilfe"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.Label133)
        Me.GroupBox42.Controls.Add(Me.Label134)
        Me.GroupBox42.Controls.Add(Me.Label135)
        Me.GroupBox42.Controls.Add(Me.Label136)
        Me.GroupBox42.Controls.Add(Me.Label137)
        Me.GroupBox42.Controls.Add(Me.HScrollBar37)
        Me.GroupBox42.Controls.Add(Me.HScrollBar38)
        Me.GroupBox42.Controls.Add(Me.RadioButton39)
        Me.GroupBox42.Controls.Add(Me.RadioButton40)
        Me.GroupBox42.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(645, 210)
        Me.GroupBox42.TabIndex = 3
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Rundungsparamater"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label133.Location = New System.Drawing.Point(26, 155)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(577, 26)
        Me.Label133.TabIndex = 4
        Me.Label133.Text = "PRA1 oder PRA2 unter dem Schwellenwert werden nicht gerundet. Die Rundung erfolgt " &
    "getrennt nach PRA1 und PRA2." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Vorgabe von mind. 1 € verhindert, dass beim Runden ein Nullwert entste" &
    "ht."
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(350, 106)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(76, 13)
        Me.Label134.TabIndex = 9
        Me.Label134.Text = "Schwellenwert"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(350, 50)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(76, 13)
        Me.Label135.TabIndex = 4
        Me.Label135.Text = "Schwellenwert"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(594, 106)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(13, 13)
        Me.Label136.TabIndex = 8
        Me.Label136.Text = "1"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(594, 50)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(13, 13)
        Me.Label137.TabIndex = 7
        Me.Label137.Text = "1"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HScrollBar37
        '
        Me.HScrollBar37.LargeChange = 1
        Me.HScrollBar37.Location = New System.Drawing.Point(461, 106)
        Me.HScrollBar37.Minimum = 1
        Me.HScrollBar37.Name = "HScrollBar37"
        Me.HScrollBar37.Size = New System.Drawing.Size(111, 16)
        Me.HScrollBar37.TabIndex = 6
        Me.HScrollBar37.Value = 1
        '
        'HScrollBar38
        '
        Me.HScrollBar38.LargeChange = 1
        Me.HScrollBar38.Location = New System.Drawing.Point(461, 50)
        Me.HScrollBar38.Minimum = 1
        Me.HScrollBar38.Name = "HScrollBar38"
        Me.HScrollBar38.Size = New System.Drawing.Size(111, 16)
        Me.HScrollBar38.TabIndex = 5
        Me.HScrollBar38.Value = 1
        '
        'RadioButton39
        '
        Me.RadioButton39.AutoSize = True
        Me.RadioButton39.Checked = True
        Me.RadioButton39.Location = New System.Drawing.Point(29, 50)
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.Size = New System.Drawing.Size(234, 17)
        Me.RadioButton39.TabIndex = 4
        Me.RadioButton39.TabStop = True
        Me.RadioButton39.Text = "Dynamische Rundung Rest 0 Dezimalstellen"
        Me.RadioButton39.UseVisualStyleBackColor = True
        '
        'RadioButton40
        '
        Me.RadioButton40.AutoSize = True
        Me.RadioButton40.Location = New System.Drawing.Point(29, 106)
        Me.RadioButton40.Name = "RadioButton40"
        Me.RadioButton40.Size = New System.Drawing.Size(231, 17)
        Me.RadioButton40.TabIndex = 2
        Me.RadioButton40.Text = "Dynamische Rundung Rest 1 Dezimalstelle "
        Me.RadioButton40.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button39.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button39.Location = New System.Drawing.Point(560, 268)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(150, 40)
        Me.Button39.TabIndex = 2
        Me.Button39.Text = "EP runden"
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Button40
        '
        Me.Button40.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button40.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button40.Location = New System.Drawing.Point(720, 268)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(150, 40)
        Me.Button40.TabIndex = 1
        Me.Button40.Text = "Abbrechen"
        Me.Button40.UseVisualStyleBackColor = False
        '
        'Label138
        '
        Me.Label138.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(17, 283)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(89, 25)
        Me.Label138.TabIndex = 0
        Me.Label138.Text = "           "
        '
        'Dialog_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 343)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_Main"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "V-Dat Ing. Otto Solmelix    Automatische Berechnungen:"
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
