Imports System.Reflection
Imports Kalk001

''' <summary>
''' Dialog_Main, the calculation dialog of a variant column, on the loaded B2063 project
''' (PRA1/PRA2 of its four positions: VA01 = column 12: 2,40/1,00, 8,50/3,20, 95,00/42,00, 18,00/22,00;
''' VA02 = column 13: 2,60/1,20, 9,00/3,00, 98,00/40,00, 20,00/21,00; VA03 = column 14: all 0).
''' </summary>
Public Class VariantenrechnungTests

    ''' <summary>
    ''' Holds the form created by the latest Oeffnen call; Preise and the assertions read its grids,
    ''' so every test calls Oeffnen before touching it.
    ''' </summary>
    Private f As Form1

    ''' <summary>
    ''' Loads the B2063 project (or an A2063 list), locks position Gesperrt, and opens the dialog for
    ''' Spalte as the header click does. BasisAusVA01 first copies VA01 into the Basis column.
    ''' </summary>
    Private Function Oeffnen(Spalte As Integer, Optional Gesperrt As Integer = 0, Optional Datei As String = "b2063_projekt.VD", Optional BasisAusVA01 As Boolean = False) As Dialog_Main
        f = NeuesForm1()
        ' For an A2063 list the year is taken from characters 7 to 10 of the file name, e.g.
        ' "a2063_2009.onlv" gives "A2009".
        Kalk001.My.Settings.AB2063 = If(Datei.EndsWith(".VD"), "B", "A" & Mid(Datei, 7, 4))
        ' The loader is chosen from the file name: .VD goes to the B2063 project loader, otherwise
        ' the year substring picks the A2063 importer; a name matching none loads nothing.
        If Datei.EndsWith(".VD") Then Module_Projekt_öffnen_B2063.ProjektB2063("", Probe(Datei))
        If Datei.Contains("2009") Then Module_Import_Basis_A2063_2009.FileA2063_LV(Probe(Datei))
        If Datei.Contains("2015") Then Module_Import_Basis_A2063_2015.FileA2063_2015_LV(Probe(Datei))
        If Datei.Contains("2021") Then Module_Import_Basis_A2063_2021.FileA2063_2021_LV(Probe(Datei))
        ' Each position occupies six grid rows, and its lock flag sits in column 9 of the block's
        ' fifth row, e.g. position 3 is row 16.
        If Gesperrt > 0 Then f.DataGridView1.Rows(Gesperrt * 6 - 2).Cells(9).Value = "X"
        If BasisAusVA01 Then
            ' Only the first two rows of each six-row block, which hold PRA1 and PRA2, are copied
            ' from column 12 into column 11.
            For Zeile = 0 To f.DataGridView1.Rows.Count - 1 Step 6
                f.DataGridView1.Rows(Zeile).Cells(11).Value = f.DataGridView1.Rows(Zeile).Cells(12).Value
                f.DataGridView1.Rows(Zeile + 1).Cells(11).Value = f.DataGridView1.Rows(Zeile + 1).Cells(12).Value
            Next
            f.DataGridView1.Rows(0).Cells(11).Selected = True
            Module_Calc.DurchrechnenLV()
        End If
        ' The dialog reads its target column from the selected cell, so this selection must
        ' precede fetching and showing the dialog.
        f.DataGridView1.Rows(0).Cells(Spalte).Selected = True
        Dim d As Dialog_Main = Kalk001.My.MyProject.Forms.Dialog_Main
        d.Show()
        ' Processes pending window messages so the dialog's show-time handlers have run before the
        ' test reads or changes its controls.
        Application.DoEvents()
        Return d
    End Function

    ''' <summary>Raises a control's event as a user action would (OnScroll, OnMouseDoubleClick).</summary>
    Private Sub Ausloesen(c As Control, Methode As String, e As EventArgs)
        ' The On... methods are protected, hence the NonPublic instance lookup; a misspelt name
        ' makes GetMethod return Nothing and Invoke throw.
        c.GetType().GetMethod(Methode, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    Private Sub Schieben(s As ScrollBar, Wert As Integer)
        ' Setting Value does not raise the Scroll event, so OnScroll is invoked explicitly
        ' afterwards; a value outside Minimum..Maximum throws here.
        s.Value = Wert
        Ausloesen(s, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, Wert))
    End Sub

    Private Sub Waehlen(d As Dialog_Main, Name As String)
        ' Searches the whole control tree; indexing (0) throws if no control has that name.
        CType(d.Controls.Find(Name, True)(0), RadioButton).Checked = True
    End Sub

    ''' <summary>Clicks Knopf and chooses Datei in the file dialog it opens.</summary>
    Private Sub Waehlen(Knopf As Button, Datei As String)
        DateiWaehlen(Datei)
        Knopf.PerformClick()
    End Sub

    ''' <summary>PRA1/PRA2 of each position in column Spalte.</summary>
    Private Function Preise(Spalte As Integer) As String()
        ' Integer division by six gives the position count, e.g. 24 rows give 4 entries; each
        ' entry joins rows p*6 and p*6+1 as "PRA1/PRA2".
        Return Enumerable.Range(0, f.DataGridView1.Rows.Count \ 6).Select(Function(p) CStr(f.DataGridView1.Rows(p * 6).Cells(Spalte).Value & "/" & f.DataGridView1.Rows(p * 6 + 1).Cells(Spalte).Value)).ToArray()
    End Function

    ''' <summary>Copies a sample to the temp folder with one text replaced, as another bidder's file.</summary>
    Private Function Kopie(Datei As String, Alt As String, Neu As String) As String
        ' .DTN files are read and written with code page 850, all others as UTF-8, so the copy
        ' keeps the sample's encoding.
        Dim Kodierung As Text.Encoding = If(Datei.EndsWith(".DTN"), Text.Encoding.GetEncoding(850), Text.Encoding.UTF8)
        ' The target name is fixed, so each call overwrites the previous copy of the same
        ' extension; if Alt does not occur the copy equals the sample.
        Dim Ziel As String = Path.Combine(Path.GetTempPath(), "Angebot" & Path.GetExtension(Datei))
        File.WriteAllText(Ziel, File.ReadAllText(Probe(Datei), Kodierung).Replace(Alt, Neu), Kodierung)
        Return Ziel
    End Function

    <Fact>
    Public Sub VariabelRechnen_TrifftDieVorgabesummeUndLaesstGesperrteStehen()
        ' Opens VA02 with position 1 locked, after the Basis column has been filled from VA01 and
        ' recalculated.
        Dim d As Dialog_Main = Oeffnen(13, 1, BasisAusVA01:=True)
        Assert.Equal("4.725,85", d.TextBox6.Text)
        For Each s In {d.HScrollBar1, d.HScrollBar2, d.HScrollBar3, d.HScrollBar4}
            Schieben(s, 100)
        Next
        ' With the four sliders at 100 and this one at 10 the target becomes 4725,85 * 1,1 =
        ' 5198,435, shown rounded as 5.198,44.
        Schieben(d.HScrollBar6, 10)
        Assert.Equal("5.198,44", d.TextBox7.Text)
        d.Button6.PerformClick()

        ' The recalculated sum of column 13 need only land within 2.5 percent of the target, while
        ' the locked position 1 keeps its VA02 prices.
        Assert.InRange(CDbl(f.DataGridView3.Rows(0).Cells(13).Value), 5198.44 * 0.975, 5198.44 * 1.025)
        Assert.Equal("2,60/1,20", Preise(13)(0))
        Assert.NotEqual(Preise(12).Skip(1), Preise(13).Skip(1))
        Assert.Equal(Preise(12), Preise(11))
    End Sub

    <Fact>
    Public Sub VariabelRechnen_OhneVorgabesummeBleibtDieSpalte()
        Dim d As Dialog_Main = Oeffnen(13)
        ' Without any target set, pressing Button6 must leave every PRA1/PRA2 pair, the column sum
        ' and Label140 as they were.
        Dim Vorher As String() = Preise(13)
        d.Button6.PerformClick()

        Assert.Equal(Vorher, Preise(13))
        Assert.Equal("4.880,00", f.DataGridView3.Rows(0).Cells(13).Value)
        Assert.Equal("", d.Label140.Text)
    End Sub

    <Theory>
    <InlineData("RadioButton31", "", "", "2,46/0,50|8,70/1,60|95,00/42,00|18,43/11,00")>
    <InlineData("RadioButton30", "", "", "2,46/0,50|8,70/1,60|97,28/21,00|18,43/11,00")>
    <InlineData("RadioButton29", "02", "", "2,40/1,00|8,50/3,20|95,00/42,00|18,43/11,00")>
    <InlineData("RadioButton28", "02", "", "2,40/1,00|8,50/3,20|97,28/21,00|18,43/11,00")>
    <InlineData("RadioButton43", "", "", "2,40/1,00|8,70/1,60|97,28/21,00|18,00/22,00")>
    <InlineData("RadioButton31", "", "RadioButton42", "0,00/2,96|0,00/10,30|95,00/42,00|0,00/29,43")>
    Public Sub LinearRechnen_AendertNurDieGewaehltenPositionen(Modus As String, LG As String, Subunternehmer As String, Erwartet As String)
        ' Position 3 is locked; depending on the mode its 95,00/42,00 stays or changes, as the
        ' expected strings show.
        Dim d As Dialog_Main = Oeffnen(12, 3)
        d.TabControl1.SelectedTab = d.TabPage11
        Waehlen(d, Modus)
        ' Picks the first combo item starting with the given prefix; First throws if none matches.
        If LG <> "" Then d.ComboBox11.SelectedItem = d.ComboBox11.Items.Cast(Of String).First(Function(s) s.StartsWith(LG))
        ' Items 1 and 2 are selected and double-clicked only when the list is enabled in the
        ' chosen mode.
        For Each Nr In If(d.ListView1.Enabled, {1, 2}, {})
            d.ListView1.Items(Nr).Selected = True
            Ausloesen(d.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Next
        d.CheckBox8.Checked = Subunternehmer <> ""
        If Subunternehmer <> "" Then Waehlen(d, Subunternehmer)
        Schieben(d.HScrollBar16, 24)
        Schieben(d.HScrollBar17, -500)
        d.Button19.PerformClick()

        Assert.Equal(Erwartet, String.Join("|", Preise(12)))
        ' After the calculation both input boxes are expected back at "0".
        Assert.Equal({"0", "0"}, {d.TextBox58.Text, d.TextBox59.Text})
    End Sub

    <Theory>
    <InlineData("RadioButton44", "0,10/0,50|12,60/8,40|7,40/4,10|2,60/0,20")>
    <InlineData("RadioButton45", "0,10/0,50|13,00/8,00|7,00/4,00|3,00/0,20")>
    <InlineData("RadioButton36", "0,05/0,46|13,00/8,00|7,00/4,12|2,60/0,24")>
    <InlineData("RadioButton34", "0,05/0,46|12,60/8,40|7,40/4,12|2,60/0,24")>
    Public Sub Runden_RundetJeNachModus(Modus As String, Erwartet As String)
        Dim d As Dialog_Main = Oeffnen(12)
        Dim Werte As String() = {"0,05", "0,46", "12,64", "8,44", "7,36", "4,12", "2,60", "0,24"}
        For i = 0 To 7
            ' Value i goes to position i \ 2, row PRA1 for even i and PRA2 for odd i, e.g. i = 5
            ' lands in row 13, PRA2 of position 3.
            f.DataGridView1.Rows((i \ 2) * 6 + i Mod 2).Cells(12).Value = Werte(i)
        Next
        d.TabControl1.SelectedTab = d.TabPage6
        Waehlen(d, Modus)
        If Modus = "RadioButton36" Then Schieben(d.HScrollBar18, 5)
        If Modus = "RadioButton34" Then Schieben(d.HScrollBar19, 5)
        d.Button22.PerformClick()

        ' The expected strings show the modes' effect, e.g. RadioButton44 turns 12,64 into 12,60
        ' and 0,05 into 0,10.
        Assert.Equal(Erwartet, String.Join("|", Preise(12)))
    End Sub

    Private Const PreisB As String = "010102000030S                                                                           "

    <Theory>
    <InlineData(14, "RadioButton3", False, "2,50/1,10|0,00/0,00|95,00/42,00|0,00/0,00")>
    <InlineData(14, "RadioButton49", False, "2,50/1,10|0,00/0,00|95,00/42,00|0,00/0,00")>
    <InlineData(13, "RadioButton3", True, "2,50/1,10|9,00/3,00|95,00/42,00|0,00/0,00")>
    <InlineData(13, "RadioButton3", False, "2,60/1,20|9,00/3,00|98,00/40,00|20,00/21,00")>
    Public Sub ImportB2063_UebernimmtDiePreiseDerDatei(Spalte As Integer, Modus As String, Ueberschreiben As Boolean, Erwartet As String)
        Dim d As Dialog_Main = Oeffnen(Spalte, 2)
        d.TabControl1.SelectedTab = d.TabPage2
        Waehlen(d, Modus)
        d.CheckBox1.Checked = Ueberschreiben
        ' Keeps the first 19 characters of the sample line and writes 9500 and 4200 as
        ' right-aligned 12-character fields, which the expected data shows arriving as 95,00/42,00
        ' in position 3.
        Waehlen(d.Button2, Kopie("b2063_basis.DTN", PreisB, Left(PreisB, 19) & "9500".PadLeft(12) & "4200".PadLeft(12) & Space(45)))

        ' With CheckBox1 off the filled column 13 stays unchanged; with it on, position 3 takes
        ' the file's prices, the locked position 2 keeps 9,00/3,00 and position 4 becomes
        ' 0,00/0,00.
        Assert.Equal(Erwartet, String.Join("|", Preise(Spalte)))
    End Sub

    <Theory>
    <InlineData("a2063_2009.onlv", "RadioButton48")>
    <InlineData("a2063_2009.onlv", "RadioButton50")>
    <InlineData("a2063_2015.onlv", "RadioButton48")>
    <InlineData("a2063_2015.onlv", "RadioButton50")>
    <InlineData("a2063_2021.onlv", "RadioButton48")>
    <InlineData("a2063_2021.onlv", "RadioButton50")>
    Public Sub ImportA2063_UebernimmtDiePreiseDerDatei(Datei As String, Modus As String)
        Dim d As Dialog_Main = Oeffnen(12, 1, Datei)
        d.TabControl1.SelectedTab = d.TabPage15
        Waehlen(d, Modus)
        ' Inserts a price element directly after the keyword of the matching position, so only
        ' that position receives imported prices.
        Waehlen(d.Button10, Kopie(Datei, "<stichwort>Fundamentbeton C25/30</stichwort>", "<stichwort>Fundamentbeton C25/30</stichwort><preis><preisanteil1>95.00</preisanteil1><preisanteil2>42.00</preisanteil2></preis>"))

        Assert.Equal("0,00/0,00|0,00/0,00|95,00/42,00|0,00/0,00", String.Join("|", Preise(12)))
        Assert.Equal("2.466,00", f.DataGridView3.Rows(0).Cells(12).Value)
        ' Button2, the B2063 import, is expected disabled when the project came from an A2063
        ' list.
        Assert.False(d.Button2.Enabled)
    End Sub

    <Fact>
    Public Sub Schieber_BleibenBisZumNaechstenOeffnenPerSpaltenkopf()
        Dim d As Dialog_Main = Oeffnen(12)
        Dim Werte As Integer() = {170, 80, 70, 130, 300, 85, 200, 75, 250}
        Dim Schieber = Function(x As Dialog_Main) {x.HScrollBar1, x.HScrollBar2, x.HScrollBar3, x.HScrollBar4, x.HScrollBar25, x.HScrollBar24, x.HScrollBar23, x.HScrollBar22, x.HScrollBar20}
        ' With CheckBox5 on, the slider values must survive closing the dialog and reloading the
        ' settings.
        d.CheckBox5.Checked = True
        For i = 0 To 8
            Schieben(Schieber(d)(i), Werte(i))
        Next
        d.Close()
        Kalk001.My.Settings.Reload()
        ' Row index -1 marks a column-header click on column 13, which reopens the dialog the way
        ' a user does.
        Ausloesen(f.DataGridView1, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(13, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        d = Kalk001.My.MyProject.Forms.Dialog_Main

        ' Exactly one message must have been shown during the reopen.
        Assert.Contains("B2063 Ing. Hans Muster |", Meldungen.Single())
        Assert.Equal((13, "Angebot Maier"), (f.DataGridView1.CurrentCellAddress.X, d.Label37.Text))
        ' Each action button must lie fully inside its parent's client area; the button text names
        ' the failing one.
        Assert.All({d.Button6, d.Button19, d.Button22, d.Button2, d.Button10}, Sub(b) Assert.True(b.Parent.ClientRectangle.Contains(b.Bounds), b.Text))
        Assert.Equal(Werte, Schieber(d).Select(Function(s) s.Value))
        ' The first eight text boxes mirror their sliders' integer values; the last two are shown
        ' as decimals.
        Assert.Equal({"170", "80", "70", "130", "300", "85", "200", "75", "2,50", "22,50"}, {d.TextBox1, d.TextBox2, d.TextBox3, d.TextBox4, d.TextBox65, d.TextBox64, d.TextBox63, d.TextBox62, d.TextBox60, d.TextBox61}.Select(Function(t) t.Text))
        Assert.True(d.CheckBox5.Checked)
    End Sub

End Class
