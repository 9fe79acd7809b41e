''' <summary>
''' Scales the values in the current cell's column of Form1.DataGridView1 by percentages read from
''' Dialog_Main.TextBox58 and TextBox59. It treats the grid as blocks of six rows: the first row of
''' a block takes TextBox58 and the second row takes TextBox59. The five Subs differ only in which
''' blocks they touch. These are every block not marked "X", every block, blocks with a matching
''' two-character short code (with or without the "X" test), and a range of blocks found through
''' IndexVonBis. With CheckBox8 set, each touched block's two values are then merged into one row,
''' as RadioButton41 or RadioButton42 selects. Each Sub ends by calling DurchrechnenLV and resetting
''' both percentage boxes to "0".
''' </summary>
Module Module_Linear_rechnen
    
    ''' <summary>
    ''' Scales every six-row block whose row at offset 4 does not hold "X" in column 9. The loop
    ''' reads row Zeile2 + 4 for every start index, so the grid must consist of whole six-row
    ''' blocks.
    ''' </summary>
    Public Sub Linear_rechnen_1()



        Dim Zahl1 As Double
        Dim Zahl2 As Double

        Dim TB58 As Double
        Dim TB59 As Double
        Dim Zeile2 As Integer
        Dim Spalte As Integer
        Dim RCount As Integer

        ' CurrentCellAddress.X is the current cell's column; with no current cell it is -1, and
        ' the first Cells(Spalte) access throws.
        Spalte = Form1.DataGridView1.CurrentCellAddress.X
        RCount = Form1.DataGridView1.Rows.Count - 1
        ' Implicit conversion to Double: the slider moves in tenths of a percent, so 2,4 stays 2,4,
        ' and text that is not a number throws before any row changes.
        TB58 = Dialog_Main.TextBox58.Text
        TB59 = Dialog_Main.TextBox59.Text
        For Zeile2 = 0 To RCount Step 6

            ' "X" leaves all rows of this block untouched; any other value lets the block through.
            If Form1.DataGridView1.Rows(Zeile2 + 4).Cells(9).Value <> "X" Then

                Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                ' Adds TB58 percent: Zahl1 200 with TB58 5 gives 200 + 200*5/100 = 210. The result
                ' is written back as text with two decimals and digit grouping in the current
                ' culture, so 1234.5 becomes 1,234.50 under en-US.
                Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + (Zahl1 * TB58 / 100)), 2, , , True)

                Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value
                ' The second row uses TB59 instead, so the two rows can move by different rates;
                ' TB59 -10 turns 50 into 45.
                Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl2 + (Zahl2 * TB59 / 100)), 2, , , True)

                ' Merge into the first row. Both values are read back from the cells just written,
                ' so the sum includes the percentage change: 210 and 45 give 255 in the first row
                ' and 0 in the second.
                If Dialog_Main.CheckBox8.Checked = True _
                AndAlso Dialog_Main.RadioButton41.Checked Then


                    Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                    Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                    ' -1 decimals takes the regional default, and negative sums appear in
                    ' parentheses, unlike the two-decimal writes above.
                    Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, Microsoft.VisualBasic.TriState.UseDefault, TriState.True, Microsoft.VisualBasic.TriState.UseDefault)

                    Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                End If

                ' Mirror case: the sum moves to the second row and the first row is set to 0.
                If Dialog_Main.CheckBox8.Checked = True _
                AndAlso Dialog_Main.RadioButton42.Checked = True _
                Then


                    Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                    Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                    Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                    Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, , True)

                End If

            End If

        Next

        ' Runs only after every block has been written, so it sees the final cell values.
        Call DurchrechnenLV()

        ' After the reset, a repeated call without new input adds 0 percent instead of applying
        ' the same rates twice.
        Dialog_Main.TextBox58.Text = "0"
        Dialog_Main.TextBox59.Text = "0"


    End Sub

    ''' <summary>
    ''' Same steps as Linear_rechnen_1 but without the column 9 "X" test, so every six-row block is
    ''' scaled and, with CheckBox8, merged.
    ''' </summary>
    Public Sub Linear_rechnen_2()


            Dim RCount As Integer


            Dim Zahl1 As Double
            Dim Zahl2 As Double

            Dim TB58 As Double
            Dim TB59 As Double
            Dim Zeile2 As Integer
            Dim Spalte As Integer

            Spalte = Form1.DataGridView1.CurrentCellAddress.X

            RCount = Form1.DataGridView1.Rows.Count - 1

            ' Text that is not a number throws here, before any cell is changed.
            TB58 = Dialog_Main.TextBox58.Text
            TB59 = Dialog_Main.TextBox59.Text
            For Zeile2 = 0 To RCount Step 6

                Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + (Zahl1 * TB58 / 100)), 2, , , True)


                Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value
                Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl2 + (Zahl2 * TB59 / 100)), 2, , , True)

                If Dialog_Main.CheckBox8.Checked = True _
                AndAlso Dialog_Main.RadioButton41.Checked Then


                    Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                    Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                    Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, Microsoft.VisualBasic.TriState.UseDefault, TriState.True, Microsoft.VisualBasic.TriState.UseDefault)

                    Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                End If

                If Dialog_Main.CheckBox8.Checked = True _
                AndAlso Dialog_Main.RadioButton42.Checked = True _
                Then


                    Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                    Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                    Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                    Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, , True)

                End If

            Next

        Call DurchrechnenLV()

        Dialog_Main.TextBox58.Text = "0"
        Dialog_Main.TextBox59.Text = "0"

    End Sub

    ''' <summary>
    ''' Restricts the work of Linear_rechnen_1 to blocks whose first row holds, in column 3, the
    ''' first two characters of ComboBox11's text. Blocks marked "X" are still skipped.
    ''' </summary>
    Public Sub Linear_rechnen_3()

        Dim Kurzbezeichnung As String
        Dim RCount As Integer


            Dim Zahl1 As Double
            Dim Zahl2 As Double

            Dim TB58 As Double
            Dim TB59 As Double
            Dim Zeile2 As Integer
            Dim Spalte As Integer

            Spalte = Form1.DataGridView1.CurrentCellAddress.X

            ' Left returns fewer characters for shorter text, so a one-character selection is
            ' compared as that single character.
            Kurzbezeichnung = Left(Dialog_Main.ComboBox11.Text, 2)


            RCount = Form1.DataGridView1.Rows.Count - 1

            TB58 = Dialog_Main.TextBox58.Text
            TB59 = Dialog_Main.TextBox59.Text

        ' Only a code of exactly two spaces skips the loop; DurchrechnenLV and the reset still
        ' run. An empty selection passes this test and then matches only blocks whose column 3 is
        ' empty.
        If Kurzbezeichnung <> "  " Then

            For Zeile2 = 0 To RCount Step 6

                Dim Kurz1 As String = Form1.DataGridView1.Rows(Zeile2).Cells(1).Value
                Dim Kurz2 As String = Form1.DataGridView1.Rows(Zeile2).Cells(2).Value
                Dim Kurz3 As String = Form1.DataGridView1.Rows(Zeile2).Cells(3).Value

                ' Whole-value string comparison: a column 3 value longer than the two-character
                ' code never matches.
                If Kurzbezeichnung = Kurz3 Then

                    If Form1.DataGridView1.Rows(Zeile2 + 4).Cells(9).Value <> "X" Then


                        Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                        Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + (Zahl1 * TB58 / 100)), 2, , , True)


                        Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value
                        Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl2 + (Zahl2 * TB59 / 100)), 2, , , True)

                        If Dialog_Main.CheckBox8.Checked = True _
                    AndAlso Dialog_Main.RadioButton41.Checked Then


                            Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                            Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                            Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, Microsoft.VisualBasic.TriState.UseDefault, TriState.True, Microsoft.VisualBasic.TriState.UseDefault)

                            Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                        End If

                        If Dialog_Main.CheckBox8.Checked = True _
                    AndAlso Dialog_Main.RadioButton42.Checked = True _
                    Then


                            Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                            Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                            Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                            Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, , True)

                        End If

                    End If


                End If

            Next

        End If

        Call DurchrechnenLV()

        Dialog_Main.TextBox58.Text = "0"
        Dialog_Main.TextBox59.Text = "0"

    End Sub

    ''' <summary>
    ''' Like Linear_rechnen_3 but without the "X" test: every block with the matching short code is
    ''' scaled and, with CheckBox8, merged.
    ''' </summary>
    Public Sub Linear_rechnen_4()

        Dim Kurzbezeichnung As String
        Dim RCount As Integer


        Dim Zahl1 As Double
        Dim Zahl2 As Double

        Dim TB58 As Double
        Dim TB59 As Double
        Dim Zeile2 As Integer
        Dim Spalte As Integer

        Spalte = Form1.DataGridView1.CurrentCellAddress.X

        Kurzbezeichnung = Left(Dialog_Main.ComboBox11.Text, 2)


        RCount = Form1.DataGridView1.Rows.Count - 1

        TB58 = Dialog_Main.TextBox58.Text
        TB59 = Dialog_Main.TextBox59.Text

        If Kurzbezeichnung <> "  " Then
            For Zeile2 = 0 To RCount Step 6

                Dim Kurz1 As String = Form1.DataGridView1.Rows(Zeile2).Cells(1).Value
                Dim Kurz2 As String = Form1.DataGridView1.Rows(Zeile2).Cells(2).Value
                Dim Kurz3 As String = Form1.DataGridView1.Rows(Zeile2).Cells(3).Value

                If Kurzbezeichnung = Kurz3 Then

                    Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                    Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + (Zahl1 * TB58 / 100)), 2, , , True)


                    Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value
                    Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl2 + (Zahl2 * TB59 / 100)), 2, , , True)

                    If Dialog_Main.CheckBox8.Checked = True _
                AndAlso Dialog_Main.RadioButton41.Checked Then


                        Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                        Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                        Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, Microsoft.VisualBasic.TriState.UseDefault, TriState.True, Microsoft.VisualBasic.TriState.UseDefault)

                        Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                    End If

                    If Dialog_Main.CheckBox8.Checked = True _
                AndAlso Dialog_Main.RadioButton42.Checked = True _
                Then


                        Zahl1 = Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value
                        Zahl2 = Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value


                        Form1.DataGridView1.Rows(Zeile2).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                        Form1.DataGridView1.Rows(Zeile2 + 1).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, , True)

                    End If

                End If

            Next
        End If

        Call DurchrechnenLV()

        Dialog_Main.TextBox58.Text = "0"
        Dialog_Main.TextBox59.Text = "0"


    End Sub

    ''' <summary>
    ''' Scales only the blocks from the position in Label144 to the one in Label145, both ends
    ''' included, with no "X" test. Each scaled block's values are then copied to any block whose
    ''' position text is built from the source block's columns 7 and 8.
    ''' </summary>
    Public Sub Linear_rechnen_5()

        Dim Zahl1 As Double
        Dim Zahl2 As Double

        Dim Zeile1 As Integer
        Dim Zeile2 As Integer
        Dim Spalte As Integer
        Dim Position As String
        Dim Zeile12 As String
        Dim TB58 As Double
        Dim TB59 As Double

        Dim LabArr0 As Integer
        Dim LabArr1 As Integer

        ' Both labels must name a position. An empty one returns before anything is read or reset,
        ' so the percentage boxes keep their values.
        If Dialog_Main.Label144.Text = "" Or Dialog_Main.Label145.Text = "" Then
            Exit Sub
        End If

        ' IndexVonBis returns 0 when no row matches, so an unknown start label starts at the first
        ' row, and an unknown end label makes LabArr1 0.
        LabArr0 = IndexVonBis(Dialog_Main.Label144.Text)
        LabArr1 = IndexVonBis(Dialog_Main.Label145.Text)

        ' A reversed range exits without changes; equal indexes process a single block.
        If LabArr0 > LabArr1 Then
            Exit Sub
        End If

        Spalte = Form1.DataGridView1.CurrentCellAddress.X
        Zeile12 = Form1.DataGridView1.CurrentCellAddress.Y
        TB58 = Dialog_Main.TextBox58.Text
        TB59 = Dialog_Main.TextBox59.Text
        ' Stepping by 6 lands on block starts only when LabArr0 is one. The end is inclusive, so a
        ' block starting exactly at LabArr1 is still processed.
        For Zeile1 = LabArr0 To LabArr1 Step 6

            Zahl1 = Form1.DataGridView1.Rows(Zeile1).Cells(Spalte).Value
            Form1.DataGridView1.Rows(Zeile1).Cells(Spalte).Value = FormatNumber((Zahl1 + (Zahl1 * TB58 / 100)), 2, , , True)

            Zahl2 = Form1.DataGridView1.Rows(Zeile1 + 1).Cells(Spalte).Value
            Form1.DataGridView1.Rows(Zeile1 + 1).Cells(Spalte).Value = FormatNumber((Zahl2 + (Zahl2 * TB59 / 100)), 2, , , True)

            If Dialog_Main.CheckBox8.Checked = True _
            AndAlso Dialog_Main.RadioButton41.Checked Then

                Zahl1 = Form1.DataGridView1.Rows(Zeile1).Cells(Spalte).Value
                Zahl2 = Form1.DataGridView1.Rows(Zeile1 + 1).Cells(Spalte).Value

                Form1.DataGridView1.Rows(Zeile1).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, Microsoft.VisualBasic.TriState.UseDefault, TriState.True, Microsoft.VisualBasic.TriState.UseDefault)

                Form1.DataGridView1.Rows(Zeile1 + 1).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

            End If

            If Dialog_Main.CheckBox8.Checked = True _
            AndAlso Dialog_Main.RadioButton42.Checked = True _
                Then

                Zahl1 = Form1.DataGridView1.Rows(Zeile1).Cells(Spalte).Value
                Zahl2 = Form1.DataGridView1.Rows(Zeile1 + 1).Cells(Spalte).Value

                Form1.DataGridView1.Rows(Zeile1).Cells(Spalte).Value = FormatNumber(0, 2, , , True)

                Form1.DataGridView1.Rows(Zeile1 + 1).Cells(Spalte).Value = FormatNumber((Zahl1 + Zahl2), -1, , True)

            End If

            ' Only blocks whose second row carries text in column 7 are copied on to other blocks.
            If Form1.DataGridView1.Rows(Zeile1 + 1).Cells(7).Value <> "" Then
                ' die Posnr. und Text aufnehmen
                ' nur Eigenposition und wenn ein Text vorhanden ist 

                Dim i As Integer = 0
                ' Y joins columns 7 and 8 of the second row: "12" and "3" give "123".
                Dim Y As String = Form1.DataGridView1.Rows(Zeile1 + 1).Cells(7).Value & Form1.DataGridView1.Rows(Zeile1 + 1).Cells(8).Value
                Dim PosNR As String = ""
                Dim ZW1 As String = ""
                Dim ZW2 As String = ""
                Dim ZW3 As String = ""
                Dim Z1 As String = ""
                Dim Z2 As String = ""
                Dim Z3 As String = ""
                ' Captured after the scaling and merging above, so the copies carry the new
                ' values. The third row is copied unchanged apart from its formatting.
                ZW1 = Form1.DataGridView1.Rows(Zeile1).Cells(Spalte).Value
                ZW2 = Form1.DataGridView1.Rows(Zeile1 + 1).Cells(Spalte).Value
                ZW3 = Form1.DataGridView1.Rows(Zeile1 + 2).Cells(Spalte).Value

                If Y <> "" Then

                    ' Scans every block start up to Rows.Count - 6. A target is a block whose
                    ' second row has column 7 equal to Y and an empty column 8, so "123" reaches a
                    ' block holding "123" with nothing in column 8. When the source's own column 8
                    ' is empty, the source block matches itself and is rewritten with its own
                    ' values.
                    For i = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
                        PosNR = Form1.DataGridView1.Rows(1 + i).Cells(7).Value
                        If PosNR = Y And Form1.DataGridView1.Rows(i + 1).Cells(8).Value = "" Then



                            ' FormatNumber turns the captured text back into a number, so all
                            ' three source rows must hold numeric text.
                            Form1.DataGridView1.Rows(i).Cells(Spalte).Value = FormatNumber(ZW1, 2, , , True)
                            Form1.DataGridView1.Rows(1 + i).Cells(Spalte).Value = FormatNumber(ZW2, 2, , , True)
                            Form1.DataGridView1.Rows(2 + i).Cells(Spalte).Value = FormatNumber(ZW3, 2, , , True)

                        End If

                    Next

                End If

            End If

        Next

        Call DurchrechnenLV()

        Dialog_Main.TextBox58.Text = "0"
        Dialog_Main.TextBox59.Text = "0"

    End Sub

    ''' <summary>
    ''' Returns the row index of the last row whose column 0 equals PosNr, since each later match
    ''' overwrites the earlier one. When nothing matches it returns 0, which looks the same as a
    ''' match in the first row. The comparison is late-bound between Object values.
    ''' </summary>
    Public Function IndexVonBis(ByVal PosNr As Object) As Object

        Dim Index As Integer = 0

        For Each Zeile As DataGridViewRow In Form1.DataGridView1.Rows
            If Zeile.Cells(0).Value = PosNr Then
                Index = Zeile.Cells(0).RowIndex
            End If
        Next

        Return Index

    End Function


End Module
