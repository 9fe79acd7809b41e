Imports System.Reflection
Imports Kalk001

''' <summary>
''' The grid jobs that a base file read into Form1 makes reachable, run through Form1's menu items
''' and grid events on the B2063 sample (four positions: 1 "Humus abtragen" 250 m2 with Basis
''' 2,50 + 1,10; 2 and 3 unpriced; 4 a W position).
''' </summary>
Public Class GridTests

    ''' <summary>Types Wert into a cell as the user does: current cell, edit, end of edit.</summary>
    Private Shared Sub Tippen(Grid As DataGridView, Zeile As Integer, Spalte As Integer, Wert As String)
        ' BeginEdit and EditingControl act on the current cell, so it is set first; EndEdit then
        ' commits the text and raises the end-of-edit events that Form1 handles, as a user's edit
        ' would.
        Grid.CurrentCell = Grid.Rows(Zeile).Cells(Spalte)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = Wert
        Grid.EndEdit()
    End Sub

    ''' <summary>The five values PRA1, PRA2, EP, PP, Anteil of the block starting at Zeile.</summary>
    Private Shared Function Block(f As Form1, Zeile As Integer, Spalte As Integer) As String()
        ' Takes rows Zeile to Zeile+4 of one column; CStr turns an empty cell's Nothing into "",
        ' so an untouched cell compares as "".
        Return Enumerable.Range(Zeile, 5).Select(Function(z) CStr(f.DataGridView1.Rows(z).Cells(Spalte).Value)).ToArray()
    End Function

    ''' <summary>Background colour that Form1's CellFormatting gives a cell of grid 1.</summary>
    Private Shared Function Farbe(f As Form1, Zeile As Integer, Spalte As Integer) As Color
        ' The event args carry the cell's current value and a fresh style, so the BackColor read
        ' afterwards is only what the handler set.
        Dim e As New DataGridViewCellFormattingEventArgs(Spalte, Zeile, f.DataGridView1.Rows(Zeile).Cells(Spalte).Value, GetType(String), New DataGridViewCellStyle)
        ' The handler is private, so it is found by reflection and invoked directly; this gives
        ' the colour without painting the grid.
        GetType(Form1).GetMethod("dataGridView1_CellFormatting", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.DataGridView1, e})
        Return e.CellStyle.BackColor
    End Function

    <Fact>
    Public Sub DurchrechnenSpalte_RechnetBloeckeUndSummen()
        ' Prices are set through Value, not typed, so nothing is recalculated until the menu runs.
        ' Rows 0 and 1 are PRA1 and PRA2 of position 1, and row 12 is PRA1 of position 3, as each
        ' block has six rows.
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        f.DataGridView1.Rows(0).Cells(12).Value = "2,00"
        f.DataGridView1.Rows(1).Cells(12).Value = "1,00"
        f.DataGridView1.Rows(12).Cells(12).Value = "10,00"

        ' The current cell chooses which column the menu recalculates: column 12, from any row.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(3).Cells(12)
        f.DurchrechnenDerAktiviertenToolStripMenuItem.PerformClick()

        ' Position 1: EP 2 + 1 = 3, PP 3 × 250 = 750, and Anteil 750 of the Basis total 900 =
        ' 83,33 percent.
        Assert.Equal({"2,00", "1,00", "3,00", "750,00", "83,33"}, Block(f, 0, 12))
        ' Position 3: EP 10 and PP 180, so its quantity is 18.
        Assert.Equal({"10,00", "0,00", "10,00", "180,00", "0,00"}, Block(f, 12, 12))
        ' Grid 3 rows: net 750 + 180 = 930, 930 of 900 = 103,33 percent, gross 930 × 1,2 =
        ' 1.116,00.
        Assert.Equal({"930,00", "103,33", "1.116,00"}, {0, 1, 2}.Select(Function(z) CStr(f.DataGridView3.Rows(z).Cells(12).Value)))
        ' Grid 2 rows 0 and 3 are the group sums of positions 1 and 3; row 12 is the net total.
        Assert.Equal({"750,00", "180,00", "930,00"}, {0, 3, 12}.Select(Function(z) CStr(f.DataGridView2.Rows(z).Cells(12).Value)))
    End Sub

    ''' <summary>
    ''' Afterwards no block has a price, the first one included: AnteilPP then has to leave the
    ''' cheapest column at Basis (it used to leave column 0 there, and MIN_Summe threw).
    ''' </summary>
    <Fact>
    Public Sub LoeschenSpalte_Basis_SetztAllesAufNull()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")

        ' With the current cell in column 11, the Basis column, the menu acts on that column.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(3).Cells(11)
        f.FüllenToolStripMenuItem.PerformClick()

        ' z Mod 6 < 5 picks the five value rows of each of the four six-row blocks and skips each
        ' block's sixth row.
        Assert.All(Enumerable.Range(0, 24).Where(Function(z) z Mod 6 < 5), Sub(z) Assert.Equal("0,00", f.DataGridView1.Rows(z).Cells(11).Value))
        Assert.Equal("0,00", f.DataGridView3.Rows(0).Cells(11).Value)
        Assert.Equal("0,00", f.DataGridView2.Rows(12).Cells(11).Value)
    End Sub

    <Theory>
    <InlineData(0, "3", "3,00", "0,00", "3,00", "750,00", "83,33")>
    <InlineData(2, "7,2", "3,60", "3,60", "7,20", "1.800,00", "200,00")>
    <InlineData(3, "450", "0,90", "0,90", "1,80", "450,00", "50,00")>
    <InlineData(4, "25", "0,45", "0,45", "0,90", "225,00", "25,00")>
    Public Sub PreisEingeben_RechnetDenBlockNachZeilenart(Zeile As Integer, Wert As String, PRA1 As String, PRA2 As String, EP As String, PP As String, Anteil As String)
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")

        ' The typed row sets the rest of the block by row type: row 0 sets PRA1, 3 × 250 = 750; an
        ' EP in row 2 is split in equal halves, 7,2 → 3,60 + 3,60; a PP in row 3 is divided by the
        ' quantity, 450 / 250 = 1,80; an Anteil in row 4 is taken of the Basis total, 25 % of 900
        ' = 225, then 225 / 250 = 0,90.
        Tippen(f.DataGridView1, Zeile, 12, Wert)

        Assert.Equal({PRA1, PRA2, EP, PP, Anteil}, Block(f, 0, 12))
        ' Position 1 is the only priced one, so both the grid 3 sum and the grid 2 net equal its
        ' PP.
        Assert.Equal(PP, f.DataGridView3.Rows(0).Cells(12).Value)
        Assert.Equal(PP, f.DataGridView2.Rows(12).Cells(12).Value)
    End Sub

    ''' <summary>A position price typed for quantity 0 keeps the unit price and adds nothing.</summary>
    <Fact>
    Public Sub PreisEingeben_PositionspreisBeiMengeNull()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' Quantity (column 8) of position 1 is set to zero before the PP row of the Basis is
        ' typed.
        f.DataGridView1.Rows(0).Cells(8).Value = "0,00"

        ' A PP cannot be divided by quantity 0; per the asserts, PRA1, PRA2 and EP stay at the
        ' Basis values 2,50, 1,10, 3,60 and PP becomes 0,00.
        Tippen(f.DataGridView1, 3, 11, "450")

        Assert.Equal({"2,50", "1,10", "3,60", "0,00"}, Block(f, 0, 11).Take(4))
    End Sub

    <Fact>
    Public Sub GruppensummeAendern_SkaliertNurDieGruppe()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' 2 × 250 gives PP 500 for position 1; 10 for position 3 gives PP 180, which is also the
        ' sum of its group in grid 2 row 3.
        Tippen(f.DataGridView1, 0, 12, "2")
        Tippen(f.DataGridView1, 12, 12, "10")
        Assert.Equal("180,00", f.DataGridView2.Rows(3).Cells(12).Value)

        ' Typing a new group sum of 360 scales the group by 360 / 180 = 2, so PRA1 10 becomes 20.
        Tippen(f.DataGridView2, 3, 12, "360")

        Assert.Equal({"20,00", "0,00", "20,00", "360,00", "0,00"}, Block(f, 12, 12))
        ' Position 1 is in another group and keeps its price, so the net becomes 500 + 360 = 860.
        Assert.Equal("2,00", f.DataGridView1.Rows(0).Cells(12).Value)
        Assert.Equal("860,00", f.DataGridView2.Rows(12).Cells(12).Value)
        Assert.Equal("860,00", f.DataGridView3.Rows(0).Cells(12).Value)
    End Sub

    <Theory>
    <InlineData(0, "Vergleich:  Pos Z Kurztext EH")>
    <InlineData(1, "Vergleich:  Kurztext EH")>
    Public Sub PositionenAngleichen_MarkiertGleicheUndGleichtPreiseAn(Menue As Integer, Vergleich As String)
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' Position 3 gets position 1's values in columns 4, 5, 7 and 9, so that either menu finds
        ' the two as equal.
        For Each Spalte As Integer In {4, 5, 7, 9}
            f.DataGridView1.Rows(12).Cells(Spalte).Value = f.DataGridView1.Rows(0).Cells(Spalte).Value
        Next

        Dim Menues() As ToolStripMenuItem = {f.PositionenAngleichenEINToolStripMenuItem, f.PositionenAngleichenEINKurztextEHToolStripMenuItem}
        Menues(Menue).PerformClick()
        ' Typed after switching on, a price for position 1 is copied to position 3: PRA1 2, PP 2 ×
        ' 18 = 36.
        Tippen(f.DataGridView1, 0, 12, "2")

        For Each z As Integer In {0, 12}
            ' Each marked block gets the notes in column 7 of its second and third row.
            Assert.Equal("Mehrfachposition Basis Nummer = 1", f.DataGridView1.Rows(z + 1).Cells(7).Value)
            Assert.Equal(Vergleich, f.DataGridView1.Rows(z + 2).Cells(7).Value)
        Next
        Assert.Equal({"2,00", "0,00", "2,00", "36,00"}, Block(f, 12, 12).Take(4))
        Assert.Equal("Preise bei Mehrfachpositionen angleichen EIN", f.ToolStripStatusLabel13.Text)

        f.PositionenAngleichenAUSToolStripMenuItem.PerformClick()

        ' Switching off clears the notes: rows 1 and 2 of position 1 and row 14 of position 3.
        Assert.Equal({"", "", ""}, {1, 2, 14}.Select(Function(z) CStr(f.DataGridView1.Rows(z).Cells(7).Value)))
        Assert.Equal("Preise bei Mehrfachpositionen angleichen AUS", f.ToolStripStatusLabel13.Text)
    End Sub

    <Fact>
    Public Sub PositionenMitPreisSperrenUndAufheben()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' Only position 1 has a price, so only its block is locked.
        Tippen(f.DataGridView1, 0, 12, "2")

        f.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.PerformClick()

        ' Row 4, the last value row of block 1, gets the lock text in column 7 and X in column 9.
        Assert.Equal({"Pos. ist für autom. Berechnungen gesperrt!", "X"}, {7, 9}.Select(Function(c) CStr(f.DataGridView1.Rows(4).Cells(c).Value)))
        Assert.Equal(Color.LightCyan, f.DataGridView1.Rows(2).DefaultCellStyle.BackColor)
        ' Row 10 is the same row of the unpriced position 2, which stays unmarked.
        Assert.Equal("", f.DataGridView1.Rows(10).Cells(9).Value)

        f.AlleGesperrtenPositionenAufhebenToolStripMenuItem.PerformClick()

        Assert.Equal({"", ""}, {7, 9}.Select(Function(c) CStr(f.DataGridView1.Rows(4).Cells(c).Value)))
        ' Unlocking gives the row the default grid colour back.
        Assert.Equal(SettingsColor.Default.Grid1BackColor, f.DataGridView1.Rows(2).DefaultCellStyle.BackColor)
    End Sub

    <Fact>
    Public Sub GleichePreise_FaerbtVariantenGleichDerBasis()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' PRA1 2,50 equals the Basis PRA1 of position 1, while row 1 (PRA2) stays unequal to the
        ' Basis 1,10.
        f.DataGridView1.Rows(0).Cells(12).Value = "2,50"
        f.DataGridView1.Rows(4).Cells(12).Value = "100,00"
        ' The setting starts off, so per the asserts the first click switches the colouring on and
        ' the second switches it off.
        Kalk001.My.Settings.AnzeigeNullwerte = False

        f.NullwerteFarbigAnzeigenToolStripMenuItem.PerformClick()

        ' Only the cell equal to the Basis gets GleicherPreis; the PRA2 and Anteil rows do not.
        Assert.Equal(SettingsColor.Default.GleicherPreis, Farbe(f, 0, 12))
        Assert.NotEqual(SettingsColor.Default.GleicherPreis, Farbe(f, 1, 12))
        Assert.NotEqual(SettingsColor.Default.GleicherPreis, Farbe(f, 4, 12))

        f.NullwerteFarbigAnzeigenToolStripMenuItem.PerformClick()

        Assert.NotEqual(SettingsColor.Default.GleicherPreis, Farbe(f, 0, 12))
    End Sub

    <Fact>
    Public Sub AnzeigeMIN_FaerbtDieBilligsteVarianteGelb()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' Set before typing, so the recalculation that follows can mark the minimum.
        Kalk001.My.Settings.AnzeigeMIN = True

        ' EP 3 is below the Basis EP 3,60, so column 12 is the cheapest for position 1.
        Tippen(f.DataGridView1, 0, 12, "3")

        ' Row 4, column 8 holds the number of the cheapest column as text, and only that column's
        ' cell is yellow.
        Assert.Equal("12", f.DataGridView1.Rows(4).Cells(8).Value)
        Assert.Equal(Color.Yellow, Farbe(f, 4, 12))
        Assert.NotEqual(Color.Yellow, Farbe(f, 4, 13))
        ' Grid 3 column 7 holds the minimum total as a Long: 3 × 250 = 750.
        Assert.Equal(750L, f.DataGridView3.Rows(0).Cells(7).Value)
    End Sub

    <Theory>
    <InlineData(1, "Minimum", "2,00", "1,00", "3,00", "1.165,50")>
    <InlineData(2, "Maximum", "4,00", "2,00", "6,00", "2.331,00")>
    <InlineData(3, "Mittelwert", "3,00", "1,50", "4,50", "1.748,25")>
    Public Sub Preisspiegel_KopiertMinMaxMittelInDieBasis(Knopf As Integer, Name As String, PRA1 As String, PRA2 As String, EP As String, Summe As String)
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' Each of the four blocks (rows 0, 6, 12, 18) gets 2 + 1 in column 12 and 4 + 2 in column
        ' 13, then that column is recalculated.
        For Each Spalte As Integer In {12, 13}
            For z As Integer = 0 To 18 Step 6
                f.DataGridView1.Rows(z).Cells(Spalte).Value = If(Spalte = 12, "2", "4")
                f.DataGridView1.Rows(z + 1).Cells(Spalte).Value = If(Spalte = 12, "1", "2")
            Next
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(Spalte)
            f.DurchrechnenDerAktiviertenToolStripMenuItem.PerformClick()
        Next

        ' Opens Form9, whose three radio buttons choose minimum, maximum or mean of the variant
        ' columns.
        f.BillistpreiseInBasisToolStripMenuItem.PerformClick()
        Dim f9 As Form9 = Kalk001.My.MyProject.Forms.Form9
        Dim Knoepfe() As RadioButton = {f9.RadioButton1, f9.RadioButton2, f9.RadioButton3}
        ' Knopf is 1-based in the data, and the array is 0-based.
        Knoepfe(Knopf - 1).Checked = True
        f9.Button1.PerformClick()
        ' Form9's OK runs the copy and disposes the form.
        Assert.True(f9.IsDisposed)

        ' With variant EPs 3 and 6, the minimum is 3, the maximum 6 and the mean 4,5, each split
        ' 2:1 like the variants.
        Assert.Equal({PRA1, PRA2, EP}, Block(f, 12, 11).Take(3))
        Assert.Equal(Name, f.DataGridView3.Columns(11).Name)
        ' Every sum is 388,5 × EP: 1.165,50, 2.331,00 and 1.748,25.
        Assert.Equal(Summe, f.DataGridView3.Rows(0).Cells(11).Value)
    End Sub

    <Fact>
    Public Sub Mittelwert_OhneVariantenpreiseSetztDieBasisAufNull()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")

        ' No variant column has a price, so the mean has nothing to average.
        f.BillistpreiseInBasisToolStripMenuItem.PerformClick()
        Dim f9 As Form9 = Kalk001.My.MyProject.Forms.Form9
        f9.RadioButton3.Checked = True
        f9.Button1.PerformClick()

        Assert.Equal({"0,00", "0,00", "0,00"}, Block(f, 0, 11).Take(3))
    End Sub

    ''' <summary>A Basis EP edited in the search grid writes the shares under its own block, which is the last one.</summary>
    <Fact>
    Public Sub Suchen_BasisEPSchreibtAnteileInDenEigenenBlock()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        ' The search form is a default instance and fills its grid from Form1 once TextBox1
        ' changes.
        Dim d As DruckPositionen = Kalk001.My.MyProject.Forms.DruckPositionen
        d.Show()
        d.TextBox1.Text = "Humus"

        ' Row 2 of the hits is the EP row of position 1, and column 11 is its Basis price.
        d.DataGridView1.CurrentCell = d.DataGridView1.Rows(2).Cells(11)
        d.DataGridView1.BeginEdit(True)
        d.DataGridView1.EditingControl.Text = "5"
        d.DataGridView1.EndEdit()
        ' Lets queued UI work finish before the asserts.
        Application.DoEvents()

        Assert.Equal("5,00", f.DataGridView1.Rows(2).Cells(11).Value)
        ' The rebuilt grid still shows one block of four rows, and its row 3 column 12 is 0,00.
        Assert.Equal(4, d.DataGridView1.Rows.Count)
        Assert.Equal("0,00", d.DataGridView1.Rows(3).Cells(12).Value)
    End Sub

    <Fact>
    Public Sub Suchen_ZeigtTrefferMitPreisen()
        Dim f As Form1 = ImportTests.Laden("b2063_basis.DTN")
        Dim d As DruckPositionen = Kalk001.My.MyProject.Forms.DruckPositionen
        d.Show()

        d.TextBox1.Text = "Humus"

        ' One hit gives four rows: PRA1, PRA2, EP and one more, taken from position 1 of Form1.
        Assert.Equal(4, d.DataGridView1.Rows.Count)
        Assert.Equal({"Humus abtragen", "2,50", "1,10", "3,60"}, {d.DataGridView1.Rows(0).Cells(7).Value, d.DataGridView1.Rows(0).Cells(11).Value, d.DataGridView1.Rows(1).Cells(11).Value, d.DataGridView1.Rows(2).Cells(11).Value})

        ' A VA02 price committed with Return reaches Form1, and the rebuilt grid takes the next one.
        For Each Preis As String In {"10", "12"}
            d.DataGridView1.CurrentCell = d.DataGridView1.Rows(0).Cells(13)
            d.DataGridView1.BeginEdit(True)
            d.DataGridView1.EditingControl.Text = Preis
            ' Sends WM_KEYDOWN (&H100) with Enter to the editing control, which is the Return a
            ' user presses; this commits the cell without EndEdit.
            d.DataGridView1.EditingControl.PreProcessMessage(Message.Create(d.DataGridView1.EditingControl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
            ' Column 13 of the search grid lands in column 13 of Form1's EP row 2.
            Assert.Equal(Preis & ",00", f.DataGridView1.Rows(2).Cells(13).Value)
        Next
        Assert.True(d.Visible)

        ' A second search term that matches nothing empties the grid.
        d.TextBox2.Text = "glatt"

        Assert.Equal(0, d.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub Schemaverletzung_MeldetUndLaedtNichts()
        ' No list is loaded first, so the grid starts empty.
        Dim f As Form1 = NeuesForm1()
        Dim Datei As String = Path.Combine(Path.GetTempPath(), "falsche_wurzel.onlv")
        ' Valid XML whose root is lv in a namespace that the 2009 reader refuses.
        File.WriteAllText(Datei, "<?xml version=""1.0"" encoding=""UTF-8""?><lv xmlns=""http://www.oenorm.at/schema/A2063/2009-06-01""/>")
        Kalk001.My.Settings.AB2063 = "A2009"

        Module_Import_Basis_A2063_2009.FileA2063_LV(Datei)

        ' Meldungen collects the answered message boxes; exactly one must appear.
        Assert.Contains("Die Basis kann nicht eingelesen werden!", Assert.Single(Meldungen))
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        ' The failed read clears AB2063 again.
        Assert.Null(Kalk001.My.Settings.AB2063)
    End Sub

End Class
