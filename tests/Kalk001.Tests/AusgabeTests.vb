Imports Kalk001

Public Class AusgabeTests

    ''' <summary>Projekt > Neu: the file dialog is answered with the sample.</summary>
    Private Function Laden(Datei As String) As Form1
        Dim f As Form1 = NeuesForm1()
        ' The sample path goes to DateiWaehlen before the menu click, because that click is what
        ' opens the file dialog that receives it.
        DateiWaehlen(Probe(Datei))
        f.NeuToolStripMenuItem.PerformClick()
        Return f
    End Function

    ''' <summary>Prices every position of column Spalte with 10,00 + 2,50 and recalculates.</summary>
    Private Sub Bepreisen(f As Form1, Spalte As Integer)
        ' Each position takes six grid rows, so i walks the first row of every block. The block's
        ' first row gets 10,00 and its second row gets 2,50, which makes the 12,50 unit price that
        ' the export assertions expect.
        For i As Integer = 0 To f.DataGridView1.Rows.Count - 1 Step 6
            f.DataGridView1.Rows(i).Cells(Spalte).Value = "10,00"
            f.DataGridView1.Rows(i + 1).Cells(Spalte).Value = "2,50"
        Next
        ' The current cell is put in column Spalte before DurchrechnenLV. The program does the
        ' same before each of its own DurchrechnenLV calls.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(Spalte)
        DurchrechnenLV()
    End Sub

    ''' <summary>A click on the header of column Spalte in DataGridView Nr (the handlers are private).</summary>
    Private Sub Kopfklick(f As Form1, Nr As Integer, Spalte As Integer)
        ' The handler name is built from Nr, so Nr 3 gives DataGridView3_ColumnHeaderMouseClick.
        ' Row index -1 marks the header, and the sender is passed as Nothing.
        GetType(Form1).GetMethod("DataGridView" & Nr & "_ColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f,
            {Nothing, New DataGridViewCellMouseEventArgs(Spalte, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
    End Sub

    ''' <summary>OK in Dialog_Ausgabe for the current column.</summary>
    Private Sub Ausgeben()
        Dim d As Dialog_Ausgabe = Kalk001.My.MyProject.Forms.Dialog_Ausgabe
        ' Show raises the dialog's Load before OK is clicked, so the dialog sets itself up as it
        ' does when the user opens it.
        d.Show()
        d.OK_Button.PerformClick()
    End Sub

    <Theory>
    <InlineData("b2063_basis.DTN")>
    <InlineData("a2063_2009.onlv")>
    <InlineData("a2063_2015.onlv")>
    <InlineData("a2063_2021.onlv")>
    Public Sub Ausgabe_SchreibtDieVarianteAlsAngebot(Datei As String)
        Dim f As Form1 = Laden(Datei)
        ' Column 13 is the second variant, VA02, which the message checked at the end names.
        Bepreisen(f, 13)
        Dim Ziel As String = Path.Combine(Path.GetTempPath(), "Angebot_" & Datei)
        ' The target is deleted first, so the reads below can only see a file written by this
        ' export.
        File.Delete(Ziel)
        DateiWaehlen(Ziel)
        Ausgeben()

        If Datei.EndsWith("DTN") Then
            ' In the B2063 lines the record type is at character 13. For S lines the unit price is
            ' at 56 and the total at 68, each 12 wide with no decimal separator, so 12,50 reads as
            ' 1250.
            Dim S = File.ReadAllLines(Ziel).Where(Function(z) Mid(z, 13, 1) = "S")
            Assert.Equal({"1250", "1250", "1250", "1250"}, S.Select(Function(z) Trim(Mid(z, 56, 12))))
            ' Each total divided by 1250 gives the quantity, e.g. 312500 / 1250 = 250 units. The
            ' last position has quantity 0.
            Assert.Equal({"312500", "150625", "22500", "0"}, S.Select(Function(z) Trim(Mid(z, 68, 12))))
            ' The W1 line carries the sum of the four totals: 312500 + 150625 + 22500 + 0 =
            ' 485625.
            Assert.Equal("485625", Trim(Mid(File.ReadAllLines(Ziel).Single(Function(z) Mid(z, 13, 2) = "W1"), 68, 12)))
        Else
            Dim x As XElement = XElement.Load(Ziel)
            ' Elements are matched by LocalName, so the namespace of the ONLV file plays no part.
            Dim Werte = Function(Name As String) x.Descendants.Where(Function(e) e.Name.LocalName = Name).Select(Function(e) e.Value)
            Assert.Single(Werte("angebots-lv"))
            Assert.Empty(Werte("ausschreibungs-lv"))
            ' The ONLV prices use a decimal point, e.g. 250 × 12.50 = 3125.00. Exactly one
            ' angebots-lv and no ausschreibungs-lv shows the list was written as an offer.
            Assert.Equal({"3125.00", "1506.25", "225.00", "0.00"}, Werte("pospreis"))
            Assert.Equal({"12.50", "12.50", "12.50", "12.50"}, x.Descendants.Where(Function(e) e.Name.LocalName = "preis").Select(Function(e) e.Elements.Last.Value))
        End If
        Assert.Contains(Meldungen, Function(m) m.StartsWith("VA02 > Ausgabe auf Datenträger"))
    End Sub

    ''' <summary>The B2063 export takes the row counts of the list that is loaded now, not of the first one.</summary>
    <Fact>
    Public Sub Ausgabe_B2063_NachKleinererListeGehtDieGanzeListeHinaus()
        Dim CP850 As Text.Encoding = Text.Encoding.GetEncoding(850)
        Dim Klein As String = Path.Combine(Path.GetTempPath(), "klein.DTN")
        ' Dropping every line that starts with 010102 gives a shorter list. It is read and written
        ' in code page 850 so that its umlauts survive.
        File.WriteAllLines(Klein, File.ReadAllLines(Probe("b2063_basis.DTN"), CP850).Where(Function(z) Not z.StartsWith("010102")), CP850)
        Dim Ziel As String = Path.Combine(Path.GetTempPath(), "Angebot_gross.DTA")
        ' The shorter list is exported first and the full sample second, each in a fresh Form1 and
        ' to the same Ziel, so only the second export remains in the file.
        For Each Datei As String In {Klein, Probe("b2063_basis.DTN")}
            Dim f As Form1 = NeuesForm1()
            DateiWaehlen(Datei)
            f.NeuToolStripMenuItem.PerformClick()
            Bepreisen(f, 13)
            File.Delete(Ziel)
            DateiWaehlen(Ziel)
            Ausgeben()
        Next

        ' Four S lines at 12,50 show that the second export was not cut to the row count of the
        ' shorter list loaded before it.
        Assert.Equal(4, File.ReadAllLines(Ziel).Count(Function(z) Mid(z, 13, 1) = "S" AndAlso Trim(Mid(z, 56, 12)) = "1250"))
    End Sub

    <Fact>
    Public Sub Ausgabe_KopfklickZeigtVarianteUndFormat_AbbrechenSchreibtNichts()
        Dim f As Form1 = Laden("a2063_2015.onlv")
        Bepreisen(f, 14)
        ' The current cell sits in another column than the clicked header, so the message must
        ' take its variant from the header click (column 14 is VA03).
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(6).Cells(11)
        Meldungen.Clear()
        ' Meldungen is cleared so that Single sees only the message raised by the click. That
        ' message is answered with Abbrechen, so no file is written.
        Beantworten(DialogResult.Cancel)
        Kopfklick(f, 2, 14)

        Assert.Equal("Ausgabe Datenträger | Variante: VA03" & vbNewLine & vbNewLine & "Format: ÖNORM A2063 / 2015 | OK | Abbrechen", Assert.Single(Meldungen))
    End Sub

    <Fact>
    Public Sub Ausgabedatenvorgabe_DatumUndNamensteileBestimmenDenExportnamen()
        Dim f As Form1 = Laden("b2063_basis.DTN")
        Dim d As Dialog_Ausgabedatenvorgabe = Kalk001.My.MyProject.Forms.Dialog_Ausgabedatenvorgabe
        d.Show()
        Assert.Equal("14.03.2025", d.TextBoxAngebotsabgabe.Text)
        ' The 31st of February does not exist, so OK keeps the earlier date and shows a message
        ' starting with Angebotsabgabe.
        d.TextBoxAngebotsabgabe.Text = "31.02.2025"
        d.OK_Button.PerformClick()
        Assert.Equal(#3/14/2025#, Kalk001.My.Settings.Angebotsabgabe)
        Assert.Contains(Meldungen, Function(m) m.StartsWith("Angebotsabgabe"))

        d.TextBoxAngebotsabgabe.Text = "30.04.2025"
        ' These switches choose the parts of the export name. With Bauvorhaben off and free text
        ' "Angebot", the proposal becomes variant, date with spaces, and the free text.
        d.CheckBoxExportBauvorhaben.Checked = False
        d.CheckBoxExportFreitext.Checked = True
        d.TextBoxExportFreitext.Text = "Angebot"
        d.OK_Button.PerformClick()
        Assert.Equal("Angebotsabgabe: 30.04.2025", f.Label3.Text)

        ' The export is cancelled, but SaveFileDialog1 already holds the proposed name. Column 12
        ' makes the variant part VA01.
        Beantworten(DialogResult.Cancel)
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(12)
        Ausgeben()
        ' The name settings are reset before the assertion, so a failing assertion still leaves
        ' them at their defaults for later tests.
        SettingsDateinameExport.Default.Reset()
        Assert.Equal("VA01_30 04 2025_Angebot_", f.SaveFileDialog1.FileName)
    End Sub

    <Fact>
    Public Sub SpaltenNamen_BenenntDieVarianteInAllenGridsUndImProjekt()
        Dim f As Form1 = Laden("b2063_basis.DTN")
        ' Clearing the default instance makes My.Forms build a new dialog, so the Load handler is
        ' attached to the instance that the header click shows.
        Kalk001.My.MyProject.Forms.Dialog_SpaltenNamen = Nothing
        Dim d As Dialog_SpaltenNamen = Kalk001.My.MyProject.Forms.Dialog_SpaltenNamen
        Dim Eingabe As String = "  "
        ' The lambda reads Eingabe when Load runs, so setting it to Rohbau later reaches the
        ' second header click.
        AddHandler d.Load, Sub() d.TextBox1.Text = Eingabe
        Kopfklick(f, 3, 12)
        ' Input of only blanks leaves the variant name unchanged.
        Assert.Equal("VA01", f.DataGridView1.Columns(12).Name)
        Assert.Contains(Meldungen, Function(m) m.StartsWith("Variante umbenennen"))

        Eingabe = "Rohbau"
        Kopfklick(f, 3, 12)
        Assert.Equal({"Rohbau", "Rohbau", "Rohbau"}, {f.DataGridView1, f.DataGridView2, f.DataGridView3}.Select(Function(g) g.Columns(12).Name))
        Assert.Equal("Änderungen wurden noch nicht gespeichert!", f.ToolStripStatusLabel12.Text)

        Dim Ziel As String = Path.Combine(Path.GetTempPath(), "Umbenannt.VD")
        File.Delete(Ziel)
        DateiWaehlen(Ziel)
        f.SpeichernunterToolStripMenuItem.PerformClick()
        ' In the saved project, the line with record type 2 holds the variant name at characters
        ' 89 to 112.
        Assert.Equal("Rohbau", Trim(Mid(File.ReadAllLines(Ziel).Single(Function(z) Mid(z, 13, 1) = "2"), 89, 24)))
    End Sub

End Class
