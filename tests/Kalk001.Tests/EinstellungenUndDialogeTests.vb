Imports Kalk001

Public Class EinstellungenUndDialogeTests

    Private Function Geladen() As Form1
        Dim f As Form1 = NeuesForm1()
        ' Spaltenanzahl is reloaded from the stored settings, which undoes in-memory changes left
        ' by earlier tests.
        SettingsSpaltenanzahl.Default.Reload()
        Kalk001.My.Settings.AB2063 = "B"
        FileB2063_LV(Probe("b2063_basis.DTN"))
        Return f
    End Function

    ''' <summary>The background that Form1's formatting gives a cell of the position grid.</summary>
    Private Function Hintergrund(f As Form1, Zeile As Integer, Spalte As Integer) As Color
        Dim Farbe As Color
        Dim H As DataGridViewCellFormattingEventHandler = Sub(s, e)
                                                              ' The handler records the back colour only for the
                                                              ' cell asked about. Other cells formatted meanwhile
                                                              ' leave Farbe as it is.
                                                              If e.RowIndex = Zeile AndAlso e.ColumnIndex = Spalte Then Farbe = e.CellStyle.BackColor
                                                          End Sub
        AddHandler f.DataGridView1.CellFormatting, H
        ' Reading FormattedValue raises CellFormatting for this cell, which runs Form1's
        ' formatting and then the handler. The value itself is not used.
        Dim Wert = f.DataGridView1.Rows(Zeile).Cells(Spalte).FormattedValue
        ' The handler is removed, so later formatting cannot change Farbe or run against another
        ' cell.
        RemoveHandler f.DataGridView1.CellFormatting, H
        Return Farbe
    End Function

    Private Function Einstellungen(f As Form1) As Dialog_Einstellungen
        f.ExtrasToolStripMenuItem.PerformClick()
        Return Kalk001.My.MyProject.Forms.Dialog_Einstellungen
    End Function

    <Fact>
    Public Sub Einstellungen_GespeichertNachNeuladenUndVariantenzahlInForm1()
        Dim f As Form1 = NeuesForm1()
        Dim d As Dialog_Einstellungen = Einstellungen(f)
        ' Three variants means columns 12 to 14, so column 14 is visible and column 15 is hidden
        ' after OK.
        d.HScrollBar1.Value = 3
        d.TextBox3.Text = "/tmp/Projekte"
        SettingsColor.Default.GleicherPreis = Color.Orange ' wie im PropertyGrid
        Assert.Equal("3  Varianten", d.Label19.Text)
        d.OK_Button.PerformClick()
        Assert.True(f.DataGridView1.Columns(14).Visible)
        Assert.False(f.DataGridView1.Columns(15).Visible)
        Assert.False(f.DataGridView3.Columns(23).Visible)

        ' Neu geladen wie beim nächsten Start; die Schrift bleibt 8,25 pt fett.
        SettingsSpaltenanzahl.Default.Spaltenanzahl = 12
        For Each Klasse As Configuration.ApplicationSettingsBase In {SettingsSpaltenanzahl.Default, SettingsColor.Default, SettingsFont.Default, Kalk001.My.Settings}
            Klasse.Reload()
        Next
        Assert.Equal(3, SettingsSpaltenanzahl.Default.Spaltenanzahl)
        Assert.Equal("/tmp/Projekte", Kalk001.My.Settings.StartordnerProjekteVD)
        Assert.Equal(Color.Orange.ToArgb(), SettingsColor.Default.GleicherPreis.ToArgb())
        Assert.True(SettingsFont.Default.Grid1FontEP.Bold)
        Assert.Equal(8.25F, SettingsFont.Default.Grid1FontEP.Size)

        ' Abbrechen verwirft die im PropertyGrid geänderten Farben.
        d = Einstellungen(f)
        ' The colour is changed while the dialog is open, as the PropertyGrid would change it.
        ' Cancel must undo it.
        SettingsColor.Default.BasisBackColor = Color.Red
        d.Cancel_Button.PerformClick()
        Assert.NotEqual(Color.Red, SettingsColor.Default.BasisBackColor)

        d = Einstellungen(f)
        ' This stores 12 variants and LightGray again, so later tests find those values.
        d.HScrollBar1.Value = 12
        SettingsColor.Default.GleicherPreis = Color.LightGray
        d.OK_Button.PerformClick()
    End Sub

    <Fact>
    Public Sub MinAnzeige_MarkiertBilligsteSpalteUndAusLoeschtSie()
        Dim f As Form1 = Geladen()
        ' AnzeigeMIN starts off, so the menu click below turns it on.
        Kalk001.My.Settings.AnzeigeMIN = False
        ' Preise wie eingegeben (PRA1): Block 0 (Basis 900,00) ist in Spalte 13, Block 1 in Spalte 12 am billigsten.
        For Each Wert In {(0, 12, "2"), (0, 13, "1"), (6, 12, "1"), (6, 13, "3")}
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(Wert.Item1).Cells(Wert.Item2)
            f.DataGridView1.CurrentCell.Value = Wert.Item3
            ' CALC follows each entry, as after a typed price. Block 0 has 2 against 1, so column
            ' 13 is cheapest; block 1 has 1 against 3, so column 12 is cheapest.
            CALC()
        Next
        f.AnzeigeMINWerteToolStripMenuItem.PerformClick()
        Assert.True(Kalk001.My.Settings.AnzeigeMIN)
        ' Row 4 and row 10, column 8, hold the number of the cheapest column for blocks 0 and 1.
        Assert.Equal("13", f.DataGridView1.Rows(4).Cells(8).Value)
        Assert.Equal("12", f.DataGridView1.Rows(10).Cells(8).Value)
        Assert.Equal(Color.Yellow, Hintergrund(f, 4, 13))
        Assert.NotEqual(Color.Yellow, Hintergrund(f, 4, 12))
        ' The minimum sum is given as one term per block, each priced at the cheapest value of 1.
        Assert.Equal(250 + 120, CInt(f.DataGridView3.Rows(0).Cells(7).Value))

        f.AnzeigeMINWerteToolStripMenuItem.PerformClick()
        Assert.False(Kalk001.My.Settings.AnzeigeMIN)
        Assert.NotEqual(Color.Yellow, Hintergrund(f, 4, 13))
        ' Turning the display off clears the minimum sum to an empty string.
        Assert.Equal("", f.DataGridView3.Rows(0).Cells(7).Value)
    End Sub

    <Fact>
    Public Sub Form7_EinKriteriumMarkiertGenauDieTrefferUndGleichtPreiseAn()
        Dim f As Form1 = Geladen()
        Dim d As Form7 = Kalk001.My.MyProject.Forms.Form7
        d.Show()
        For k = 0 To 5
            ' Only the first criterion row gets a unit (m3, third column). The other five rows are
            ' emptied.
            d.DataGridView1.Rows(k).SetValues("", "", If(k = 0, "m3", ""))
        Next
        d.OK_Button.PerformClick()
        Assert.Equal("m3", SettingsKriterien.Default.SK1EH)
        ' Nur Baugrubenaushub (Block 1) und Fundamentbeton (Block 2) haben die Einheit m3.
        Dim Markiert = Enumerable.Range(0, f.DataGridView1.Rows.Count \ 6).Where(Function(b) CStr(f.DataGridView1.Rows(b * 6 + 2).Cells(7).Value).StartsWith("Spezielkriterium:")).ToList()
        Assert.Equal({1, 2}, Markiert)
        ' Both matching blocks show the same text in row 1, column 7.
        Assert.Equal(f.DataGridView1.Rows(7).Cells(7).Value, f.DataGridView1.Rows(13).Cells(7).Value)

        ' Ein Preis in Block 1 wird durch CALC auf Block 2 übertragen, nicht auf Block 0.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(6).Cells(12)
        f.DataGridView1.CurrentCell.Value = "12,50"
        CALC()
        Assert.Equal("12,50", f.DataGridView1.Rows(14).Cells(12).Value)
        Assert.NotEqual("12,50", f.DataGridView1.Rows(2).Cells(12).Value)

        ' Switching the alignment off clears the markings, e.g. row 8 of block 1.
        f.Positionen_angleichen_AUS()
        Assert.Equal("", f.DataGridView1.Rows(8).Cells(7).Value)
    End Sub

    <Theory>
    <InlineData("Spalten_ausblenden")>
    <InlineData("Alle_Spalten_einblenden")>
    <InlineData("MIN_Summe")>
    <InlineData("Unsinn")>
    Public Sub Befehlseingabe_FuehrtBefehlAusOderMeldetUnbekannten(Befehl As String)
        Dim f As Form1 = Geladen()
        ' Only two variants count, so Spalten_ausblenden must hide column 14.
        SettingsSpaltenanzahl.Default.Spaltenanzahl = 2
        ' Wie nach AnteilPP: Spalte 12 ist in jedem Block die billigste (10, 20, 30, 40).
        For b = 0 To 3
            ' Column 8 of row 4 names the cheapest column. MIN_Summe adds 10 + 20 + 30 + 40 = 100
            ' from column 12.
            f.DataGridView1.Rows(b * 6 + 4).Cells(8).Value = "12"
            f.DataGridView1.Rows(b * 6 + 3).Cells(12).Value = (10 * (b + 1)).ToString("0.00")
        Next
        ' The column is hidden so that Alle_Spalten_einblenden has something to show again.
        f.DataGridView2.Columns(23).Visible = False
        Dim d As Dialog_Befehlseingabe = Kalk001.My.MyProject.Forms.Dialog_Befehlseingabe
        ' Shown as Form1 shows it, modal; whether OK closes it is read as the click returns.
        Dim Geschlossen, BeimKlickGeschlossen As Boolean
        AddHandler d.FormClosing, Sub() Geschlossen = True
        ' ShowDialog blocks, so a 20 ms timer running on the dialog's message loop enters the
        ' command. It disposes itself, so it acts only once.
        Dim T As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler T.Tick, Sub()
                               T.Dispose()
                               d.TextBox1.Text = Befehl
                               d.OK_Button.PerformClick()
                               ' Geschlossen is read right after the click, which tells whether OK
                               ' closed the dialog by itself.
                               BeimKlickGeschlossen = Geschlossen
                               ' For an unknown command the dialog stays open. Setting
                               ' DialogResult ends ShowDialog so the test can go on.
                               If Not Geschlossen Then d.DialogResult = DialogResult.Cancel
                           End Sub
        Offen = d
        T.Start()
        d.ShowDialog()
        Offen = Nothing
        Assert.Equal(Befehl <> "Unsinn", BeimKlickGeschlossen)
        Select Case Befehl
            Case "Spalten_ausblenden" : Assert.False(f.DataGridView2.Columns(14).Visible)
            Case "Alle_Spalten_einblenden" : Assert.True(f.DataGridView2.Columns(23).Visible)
            ' The sum cell holds a Long, so it is compared with 100L.
            Case "MIN_Summe" : Assert.Equal(100L, f.DataGridView3.Rows(0).Cells(7).Value)
            Case Else : Assert.Contains("Unbekannter Befehl: Unsinn", Assert.Single(Meldungen))
        End Select
        ' Reload undoes the count of 2 set above.
        SettingsSpaltenanzahl.Default.Reload()
    End Sub

    <Fact>
    Public Sub InfoBox_ZeigtVersionDerAssembly()
        Dim f As Form1 = NeuesForm1()
        f.InfoToolStripMenuItem.PerformClick()
        Dim d As AboutBox1 = Kalk001.My.MyProject.Forms.AboutBox1
        Assert.True(d.Visible)
        ' The label must carry the assembly's version in full four-part form.
        Assert.Equal("Version " & GetType(Form1).Assembly.GetName().Version.ToString(), d.Label2.Text)
        Assert.Equal("Kalk001", d.Label1.Text)
    End Sub

End Class
