Imports Kalk001

Public Class ImportTests

    ''' <summary>
    ''' Every call starts from a fresh Form1 via NeuesForm1, then sets AB2063 before the format's
    ''' reader runs.
    ''' </summary>
    Friend Shared Function Laden(Datei As String) As Form1
        Dim f As Form1 = NeuesForm1()
        Select Case Path.GetExtension(Datei)
            ' The comparison is case-sensitive: only the upper-case .DTN extension takes the B2063
            ' reader.
            Case ".DTN" : Kalk001.My.Settings.AB2063 = "B" : Module_Import_Basis_B2063.FileB2063_LV(Probe(Datei))
            Case Else
                ' Mid is 1-based: for a2063_2009.onlv characters 7 to 10 are 2009, so AB2063
                ' becomes A2009, and a2063_2009_hg.onlv gives the same.
                Kalk001.My.Settings.AB2063 = "A" & Mid(Datei, 7, 4)
                ' The year in the name picks the reader; a name with none of the three years loads
                ' nothing.
                If Datei.Contains("2009") Then Module_Import_Basis_A2063_2009.FileA2063_LV(Probe(Datei))
                If Datei.Contains("2015") Then Module_Import_Basis_A2063_2015.FileA2063_2015_LV(Probe(Datei))
                If Datei.Contains("2021") Then Module_Import_Basis_A2063_2021.FileA2063_2021_LV(Probe(Datei))
        End Select
        Return f
    End Function

    ''' <summary>
    ''' The file with main groups has more grid 2 rows, 15 instead of 9, with the Netto row third
    ''' from last.
    ''' </summary>
    <Theory>
    <InlineData("b2063_basis.DTN", 15, "000010")>
    <InlineData("a2063_2009.onlv", 9, "0101A")>
    <InlineData("a2063_2009_hg.onlv", 15, "0101A")>
    <InlineData("a2063_2015.onlv", 9, "0101A")>
    <InlineData("a2063_2021.onlv", 9, "0101A")>
    Public Sub Import_FuelltDieDreiGrids(Datei As String, Gruppenzeilen As Integer, Pos1 As String)
        Dim f As Form1 = Laden(Datei)

        Assert.Empty(Meldungen)
        Assert.Equal(24, f.DataGridView1.Rows.Count)
        ' Row 0 of position 1 holds number 1, the position number, the label PRA1, Basis 2,50 and
        ' an empty variant 0,00.
        Assert.Equal({"1", Pos1, "PRA1", "2,50", "0,00"}, {0, 4, 10, 11, 12}.Select(Function(c) CStr(f.DataGridView1.Rows(0).Cells(c).Value)))
        ' PP 900 = EP 3,60 × 250.
        Assert.Equal({"PP", "900,00"}, {10, 11}.Select(Function(c) CStr(f.DataGridView1.Rows(3).Cells(c).Value)))
        Assert.Equal(Gruppenzeilen, f.DataGridView2.Rows.Count)
        Assert.Equal("Netto", f.DataGridView2.Rows(Gruppenzeilen - 3).Cells(10).Value)
        Assert.Equal("900,00", f.DataGridView2.Rows(Gruppenzeilen - 3).Cells(11).Value)
        Assert.Equal("900,00", f.DataGridView3.Rows(0).Cells(11).Value)
        ' Row 2 of grid 3 is 900 × 1,2 = 1.080.
        Assert.Equal("1.080,00", f.DataGridView3.Rows(2).Cells(11).Value)
    End Sub

    ''' <summary>A list without main groups read after one with them keeps no main group of the first.</summary>
    <Fact>
    Public Sub Import_OhneHauptgruppenNachListeMitHauptgruppen()
        ' Loading the list with main groups first checks that the second load carries none of them
        ' over.
        Laden("a2063_2009_hg.onlv")
        Dim f As Form1 = Laden("a2063_2009.onlv")

        ' Columns 1 and 2 hold two spaces when there is no main group; column 3 holds group 01.
        Assert.Equal({"  ", "  ", "01"}, {1, 2, 3}.Select(Function(c) CStr(f.DataGridView1.Rows(0).Cells(c).Value)))
    End Sub

    <Theory>
    <InlineData("b2063_basis.DTN", "Humus abtragen")>
    <InlineData("a2063_2009.onlv", "Humus abtragen 20 cm")>
    <InlineData("a2063_2015.onlv", "Humus abtragen 20 cm")>
    <InlineData("a2063_2021.onlv", "Humus abtragen 20 cm")>
    Public Sub Langtext_DoppelklickAufKurztextZeigtForm4(Datei As String, Kurztext As String)
        Dim f As Form1 = Laden(Datei)
        Dim Form4 As Form4 = Kalk001.My.MyProject.Forms.Form4
        ' Cleared first so that a non-empty text proves the double click filled it.
        Form4.RichTextBox1.Text = ""

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(7)
        ' The handler is private and is invoked by reflection with column 7, the Kurztext.
        GetType(Form1).GetMethod("DataGridView1_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(f, {f.DataGridView1, New DataGridViewCellEventArgs(7, 0)})

        Assert.Equal(Kurztext, Form4.TextBox6.Text)
        Assert.NotEqual("", Form4.RichTextBox1.Text.Trim)
        Form4.OK_Button.PerformClick()
        Assert.False(Form4.Visible)
    End Sub

    ''' <summary>The long text of a list without main groups is found after one of a list with them.</summary>
    <Fact>
    Public Sub Langtext_OhneHauptgruppenNachListeMitHauptgruppen()
        ' The order matters: the list with main groups is read first.
        For Each Datei As String In {"a2063_2009_hg.onlv", "a2063_2009.onlv"}
            Dim f As Form1 = Laden(Datei)
            Dim Form4 As Form4 = Kalk001.My.MyProject.Forms.Form4
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(7)
            GetType(Form1).GetMethod("DataGridView1_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(f, {f.DataGridView1, New DataGridViewCellEventArgs(7, 0)})

            Assert.Equal("Humus abtragen 20 cm", Form4.TextBox6.Text)
            Form4.OK_Button.PerformClick()
        Next
    End Sub

End Class
