''' <summary>
''' Recalculates a price table spread over Form1's three grids. DataGridView1 holds each position as
''' a block of six rows: two price parts, their sum VA, the position price and its percentage of
''' Basis. Column 11 is Basis and columns 12 to 23 are the variants. DataGridView2 holds group
''' subtotals in trios of rows, and DataGridView3 holds the grand totals. CALC reacts to one edited
''' cell, derives the other rows of its block from the column-10 label of that row, spreads the
''' prices to matching positions and then refreshes the totals. DurchrechnenLV and
''' Durchrechnen_Generieren redo a whole column, and the total routines must run after the blocks
''' are final because each one reads values the previous step wrote.
''' </summary>
Module Module_Calc

    ''' <summary>
    ''' Walks upward from RowInd over at most seven rows (RowInd down to RowInd - 6) and shows the
    ''' first non-empty column-0 value in ToolStripStatusLabel1. Example: with blocks starting at
    ''' rows 0, 6 and 12, a current row of 9 checks rows 9, 8 and 7 and stops at row 6. A RowInd of
    ''' -1 means there is no current row, and the Sub returns at once.
    ''' </summary>
    Public Sub PosNrBestimmung(ColInd, RowInd)
        'Diese Sub sucht nach der Positionsnummer für den aktuellen Wert. Sie hat das Format von "1" bis "999"
        'Das ist wichitg um die Positionsnummer in einem Text für spätere Textfelder zu erhalten.
        '************************************************************************************************
        If CInt(RowInd) = -1 Then Exit Sub
        For i As Integer = RowInd To RowInd - 6 Step -1
            'Schriefe läuft nach oben bis erster positionsteil erscheint, angehend vom aktuellen Wert in der Spalte 0
            If Form1.DataGridView1.Rows(i).Cells(0).Value.ToString <> "" Then
                Dim PosNr As Integer
                ' The column-0 text is converted implicitly to Integer, so a non-numeric text in a
                ' block's first row makes this conversion throw.
                PosNr = Form1.DataGridView1.Rows(i).Cells(0).Value.ToString
                Form1.ToolStripStatusLabel1.Text = PosNr
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the row index of the block start for a given row, using the same seven-row upward
    ''' scan as PosNrBestimmung but returning the index instead of the number. CALC and
    ''' Angleichen_rechnen use the result as POSNR and address the block as POSNR to POSNR + 4.
    ''' </summary>
    Public Function PosNRRowInd(CellRowInd) As Integer
        'Diese Funktion ermittelt den Zeilenindex für alle Werte ab Column 11
        '********************************************************************
        If Form1.DataGridView1.Rows.Count = 0 Then
            PosNRRowInd = 0
            Exit Function
        Else
        End If
        ' i is declared outside the loop so that its value is still available for the assignment
        ' after the loop.
        Dim i As Integer = 0
        For i = CellRowInd To CellRowInd - 6 Step -1
            'Schriefe läuft nach oben bis erster positionsteil erscheint, angehend vom aktuellen Wert in der Spalte 0
            If Form1.DataGridView1.Rows(i).Cells(0).Value.ToString <> "" Then
                PosNRRowInd = Form1.DataGridView1.Rows(i).Cells(0).RowIndex
                Exit For
            End If
        Next
        'Wenn keine Zahl in Spalte 0 vorhanden ist kann kein Zeilenindex ermittelt werden und die Function setzt auf den
        'Wert einfach die Zeile fort
        PosNRRowInd = Form1.DataGridView1.Rows(i).Cells(0).RowIndex
    End Function

    ''' <summary>
    ''' Handles an edit in the current cell. It normalises the entry, loads the block's five value
    ''' rows in the current column together with quantity, text marker and Basis, and recalculates
    ''' according to which row was edited. It then writes the five rows back and runs the
    ''' propagation and total routines in a fixed order. SuspendLayout and ResumeLayout bracket the
    ''' whole run so the grid does not lay out again after every cell write.
    ''' </summary>
    Public Sub CALC()
        Form1.DataGridView1.SuspendLayout()
        Dim MengeAlt As Double = 0
        Dim Text As String = ""
        Dim Anteil As String = ""
        Dim AV1 As Double = 0
        Dim AV2 As Double = 0
        Dim VA As Double = 0
        Dim PP As Double = 0
        Dim PercPP As Double = 0
        Dim PPBasis As Double = 0
        Dim LV As Double = 0
        Dim AV1Perc As Double = 0
        Dim AV2Perc As Double = 0

        ' Y is the edited row and X the edited column; by the names set in Lösche_Alles, 11 is
        ' Basis and 12 to 23 are the variants VA01 to VA12.
        Dim RowInd As Integer = Form1.DataGridView1.CurrentCellAddress.Y
        Dim ColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X

        'Die eingabe wird geprüft und bei fehleingaben auf 0 zurückgesetzt
        '*****************************************************************
        If IsNumeric(Form1.DataGridView1.CurrentCell.Value) = True Then
            ' A valid number is stored back as a two-decimal string with digit grouping. Anything
            ' non-numeric, including an empty cell, becomes 0 in the same format, so the implicit
            ' Double conversions below do not fail on the edited cell.
            Form1.DataGridView1.CurrentCell.Value = FormatNumber(Form1.DataGridView1.CurrentCell.Value, 2, , , TriState.True)
        Else
            Form1.DataGridView1.CurrentCell.Value = FormatNumber(0, 2, , , TriState.True)
        End If

        ' Block start of the edited row; the five rows read below are POSNR to POSNR + 4 in the
        ' same column.
        Dim POSNR As Integer = PosNRRowInd(RowInd)

        'Hier werden Inputvariablen aus dem aktuellen Wun und deren aktuellenkorrespondierenden Zellen in der entsprechenden
        'Inputvariable gespeichert um mit diese hier weiter zu arbeiten. Gleichzeitig wird auch das richtige Set auswählt das
        'die aktuellen Aktionen betrifft
        '*************************************************************************************************************
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then AV1 = Form1.DataGridView1.Rows(POSNR).Cells(ColInd).Value
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then AV2 = Form1.DataGridView1.Rows(POSNR + 1).Cells(ColInd).Value
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then VA = Form1.DataGridView1.Rows(POSNR + 2).Cells(ColInd).Value
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then PP = Form1.DataGridView1.Rows(POSNR + 3).Cells(ColInd).Value
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then PercPP = Form1.DataGridView1.Rows(POSNR + 4).Cells(ColInd).Value

        ' The label in column 10 of the edited row, not of the block start, tells which value the
        ' user changed and therefore which Case runs.
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then Anteil = Form1.DataGridView1.CurrentRow.Cells(10).Value.ToString

        ' Quantity (column 8) and the text marker (column 6) come from the block's first row. A
        ' non-empty marker forces the position price to zero in every Case.
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then MengeAlt = Form1.DataGridView1.Rows(POSNR).Cells(8).Value
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then Text = Form1.DataGridView1.Rows(POSNR).Cells(6).Value

        ' LV is the Basis column's sum row (POSNR + 2, column 11), and all percentages are
        ' relative to it. Cell values arrive as formatted strings and are converted to Double by
        ' VB using the current culture's separators.
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then LV = Form1.DataGridView1.Rows(POSNR + 2).Cells(11).Value
        If Form1.DataGridView1.CurrentCellAddress.X > 10 Then PPBasis = Form1.DataGridView1.Rows(POSNR + 3).Cells(11).Value

        'In diesem Ablauf wird das entsprechende Ergebnis Durchgerechnet und die Variablen current Value angepasst um
        'richtig verarbeitet zu werden
        '***********************************************************************************************************

        Select Case Anteil
            ' PRA1/PRA2: a price part changed, so the sum and everything after it are rebuilt.
            ' Example: AV1 12, AV2 8, quantity 5 and Basis 25 give VA 20, PP 100 and PercPP 80.
            Case "PRA1"
                VA = AV1 + AV2
                If Text <> "" Then
                    PP = ("0,00")
                Else
                    PP = MengeAlt * VA
                End If
                If LV <> 0 Then
                    PercPP = FormatNumber(VA / LV * 100, 2, , , TriState.True)
                Else
                    PercPP = 0
                End If
                ' In the Basis column VA is itself the Basis, but LV still holds the value from
                ' before this edit, so the quotient would not be 100; the percentage is therefore
                ' set directly.
                If ColInd = 11 Then PercPP = 100

            Case "PRA2"
                VA = AV1 + AV2
                If Text <> "" Then
                    PP = ("0,00")
                Else
                    PP = MengeAlt * VA
                End If
                If LV <> 0 Then
                    PercPP = FormatNumber(VA / LV * 100, 2, , , TriState.True)
                Else
                    PercPP = 0
                End If
                If ColInd = 11 Then PercPP = 100

            ' EP: the sum VA was edited, so it is split into AV1 and AV2 in the proportion the two
            ' parts had before. Example: AV1 30, AV2 10 and a new VA of 60 give shares 0,75 and
            ' 0,25, so AV1 becomes 45 and AV2 becomes 15. If both parts were zero, the split is
            ' half and half.
            Case "EP"
                If AV1 + AV2 <> 0 Then
                    ' FormatNumber without a digit count rounds the share to the regional default
                    ' number of decimals, so this split uses a rounded ratio.
                    AV1Perc = FormatNumber(AV1 / (AV1 + AV2), , , TriState.True)
                Else
                    AV1Perc = 0.5
                End If
                If AV1 + AV2 <> 0 Then
                    AV2Perc = FormatNumber(AV2 / (AV1 + AV2), , , TriState.True)
                Else
                    AV2Perc = 0.5
                End If
                AV1 = Double.Parse(AV1Perc * VA)
                AV2 = Double.Parse(AV2Perc * VA)
                VA = AV1 + AV2
                ' Equal parts, including the half-and-half case, are rebalanced: AV1 is VA / 2
                ' rounded to two decimals and AV2 takes the remainder, so the two parts still add
                ' up to VA.
                If AV1 = AV2 Then
                    AV1 = FormatNumber(VA / 2, 2, , , TriState.True)
                    AV2 = VA - AV1
                End If


                If Text <> "" Then
                    PP = ("0,00")
                Else
                    PP = Double.Parse(MengeAlt * VA)
                End If
                If LV <> 0 Then
                    PercPP = FormatNumber(VA / LV * 100, 2, , , TriState.True)
                Else
                    PercPP = 0
                End If
                If ColInd = 11 Then PercPP = 100

            ' PP: the position price was edited. It is rounded to one decimal and turned back into
            ' a unit price, and the parts and percentage are then derived from that VA as in the
            ' EP case.
            Case "PP"
                ' With a text marker the position price becomes zero and the other rows keep their
                ' loaded values.
                If Text <> "" Then
                    PP = 0
                Else
                    PP = (FormatNumber(PP, 1, , , TriState.True))
                    ' The position price typed by the user is turned back into a unit price by
                    ' dividing by the quantity. Example: PP 1.000,0 with quantity 40 gives VA
                    ' 25,00. A quantity of 0 keeps the old unit price.
                    If MengeAlt <> 0 Then VA = Double.Parse(PP / MengeAlt)
                    PercPP = FormatNumber(VA / LV * 100, 2, , , TriState.True)

                    PP = FormatNumber(PercPP * PP / 100, 1, , , TriState.True)

                    ' The split keeps the old AV1:AV2 proportion, with 0,5 each when both parts
                    ' are zero; unlike EP, the share is not rounded here.
                    If AV1 + AV2 <> 0 Then
                        AV1Perc = Double.Parse(AV1 / (AV1 + AV2))
                    Else
                        AV1Perc = 0.5
                    End If
                    If AV1 + AV2 <> 0 Then
                        AV2Perc = Double.Parse(AV2 / (AV1 + AV2))
                    Else
                        AV2Perc = 0.5
                    End If
                    AV1 = Double.Parse(AV1Perc * VA)
                    AV2 = Double.Parse(AV2Perc * VA)
                    VA = AV1 + AV2
                    If AV1 = AV2 Then
                        AV1 = FormatNumber(VA / 2, 2, , , TriState.True)
                        AV2 = VA - AV1
                    End If


                    If Text <> "" Then
                        PP = ("0,00")
                    Else
                        ' PP is rebuilt from the rebalanced VA so that it equals quantity times
                        ' the stored unit price. With the example above (PP 1.000,0 and quantity
                        ' 40), it comes back as 1.000,00.
                        PP = Double.Parse(MengeAlt * VA)
                    End If

                    If LV <> 0 Then
                        PercPP = FormatNumber(VA / LV * 100, 2, , , TriState.True)
                    Else
                        PercPP = 0
                    End If

                    If ColInd = 11 Then PercPP = 100
                End If

            ' Anteil: the percentage was edited, and the unit price is derived as Basis times
            ' percentage. Example: Basis 50 and 80 % give VA 40,00, and quantity 3 then gives PP
            ' 120,00.
            Case "Anteil"
                ' The typed percentage is rounded to one decimal before it is used.
                PercPP = FormatNumber(PercPP, 1, , , TriState.True)
                ' In the Basis column only the percentage is reset to 100; AV1, AV2, VA and PP are
                ' written back as they were loaded.
                If ColInd = 11 Then
                    PercPP = FormatNumber(100, 2, , , TriState.True)
                Else
                    If LV <> 0 Then
                        VA = FormatNumber(LV * PercPP / 100, 2, , , TriState.True)
                        PP = FormatNumber(MengeAlt * VA, 2, , , TriState.True)
                    Else
                        PercPP = 0
                        Exit Select
                    End If

                    If AV1 + AV2 <> 0 Then
                        AV1Perc = Double.Parse(AV1 / (AV1 + AV2))
                    Else
                        AV1Perc = 0.5
                    End If
                    If AV1 + AV2 <> 0 Then
                        AV2Perc = Double.Parse(AV2 / (AV1 + AV2))
                    Else
                        AV2Perc = 0.5
                    End If
                    AV1 = Double.Parse(AV1Perc * VA)
                    AV2 = Double.Parse(AV2Perc * VA)
                    VA = AV1 + AV2
                    If AV1 = AV2 Then
                        AV1 = FormatNumber(VA / 2, 2, , , TriState.True)
                        AV2 = VA - AV1
                    End If


                    If Text <> "" Then
                        PP = ("0,00")
                    Else
                        ' PP is rounded to one decimal here and then shown with two decimals at
                        ' the write-back.
                        PP = FormatNumber(MengeAlt * VA, 1, , , TriState.True)
                        Call FormatNumber(MengeAlt * VA, 2, , , TriState.True)
                    End If

                    ' The percentage is recomputed from the rounded VA, so it can differ slightly
                    ' from what was typed. Example: 33,3 % of Basis 7 gives VA 2,33, which is
                    ' 33,29 %.
                    If LV <> 0 Then
                        PercPP = FormatNumber(VA / LV * 100, 2, , , TriState.True)
                    Else
                        PercPP = 0
                    End If
                End If
            ' An empty label, like any label not listed in this Select, leaves the loaded values
            ' unchanged for the write-back.
            Case ""
        End Select


        'Ab hier wird wieder zurückgeschrieben in das aktuelle Gerid. VA1, Va2 und VA wird formatiert zum konsistenten Anzeigen
        '*********************************************************************************************************************
        Form1.DataGridView1.Rows(POSNR).Cells(ColInd).Value = FormatNumber(AV1, 2, , , TriState.True).ToString
        Form1.DataGridView1.Rows(POSNR + 1).Cells(ColInd).Value = FormatNumber(AV2, 2, , , TriState.True).ToString
        Form1.DataGridView1.Rows(POSNR + 2).Cells(ColInd).Value = FormatNumber(VA, 2, , , TriState.True).ToString
        Form1.DataGridView1.Rows(POSNR + 3).Cells(ColInd).Value = FormatNumber(PP, 2, , , TriState.True).ToString
        Form1.DataGridView1.Rows(POSNR + 4).Cells(ColInd).Value = FormatNumber(PercPP, 2, , , TriState.True).ToString

        'Hier wir der aktuelle Wert angeglichen zu allen Gleichen Positionen mit der Funktion "Angleichen_rechnen"
        '*********************************************************************************************************
        If Form1.DataGridView1.Rows(POSNR + 1).Cells(ColInd).Value <> "" Then
            Angleichen_rechnen()
        Else
        End If
        'Hier werden alle Pos Teile rechnerisch zusammengetragen und ergeben so die Basis
        '*******************************************************************************
        AnteilPP()
        LVSumme()
        Vor_Druck()
        'Initialisirung des zusammentestellungs Grids Sepalte 0 bis 6 (timesaver)
        '************************************************************************

        Zusammenstellung()
        AnteilSummeGrid2()
        AnteilSummeGrid3()

        Form1.DataGridView1.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Runs only when the AnzeigeMIN setting is on. For each block it finds the lowest non-zero
    ''' position price among columns 11 to 23, stores that column index in column 8 of the block's
    ''' percentage row, and then lets MIN_Summe total the chosen prices.
    ''' </summary>
    Public Sub AnteilPP()
        If My.Settings.AnzeigeMIN = False Then Exit Sub

        Dim RowIndex As Integer = 3
        Dim ColIndex As Integer = 11
        Dim MINPP As Long = 0
        Dim PerPP As Long = 0
        Dim TarColumn As Integer = 11
        Dim Finnis As Integer = Form1.DataGridView1.Rows.Count - 1
        ' Row 3 and every sixth row after it are the position-price rows. Example: Basis 1.000,00,
        ' VA01 950,00, VA02 0,00 and VA03 980,00 skip VA02 and store 12.
        For RowIndex = 3 To Finnis Step 6
            ColIndex = 11
            ' MINPP = 0 doubles as the marker for "no price seen yet". The strict < keeps the
            ' leftmost column on ties, and a block whose prices are all "0,00" keeps column 11.
            Do
                If Form1.DataGridView1.Rows(RowIndex).Cells(ColIndex).Value <> "0,00" Then
                    ' Prices are held as Long, so each one is rounded to a whole number before the
                    ' comparison, and two prices that differ only in the cents compare as equal.
                    PerPP = (Form1.DataGridView1.Rows(RowIndex).Cells(ColIndex).Value * 1)
                    If MINPP = 0 Then
                        MINPP = PerPP
                        TarColumn = ColIndex
                    End If
                    If PerPP < MINPP Then
                        MINPP = PerPP
                        TarColumn = ColIndex
                    End If
                End If
                ColIndex = ColIndex + 1
            Loop Until ColIndex > 23
            ' The column index goes into column 8 of the row below the price row, where MIN_Summe
            ' reads it back.
            Form1.DataGridView1.Rows(RowIndex + 1).Cells(8).Value = FormatNumber(TarColumn, 0, , , TriState.True)
            MINPP = 0
            PerPP = 0
            TarColumn = 11
            ColIndex = 11
        Next
        MINPP = 0
        PerPP = 0
        TarColumn = 11
        RowIndex = 3
        Form1.DataGridView1.Refresh()
        MIN_Summe()
    End Sub

    ''' <summary>
    ''' Adds up, over all blocks, the position price in the column that AnteilPP chose for that
    ''' block, and puts the whole-number total in DataGridView3 row 0, column 7. Column 8 of every
    ''' block's percentage row must already hold a column index, which AnteilPP writes just before
    ''' calling this Sub.
    ''' </summary>
    Public Sub MIN_Summe()
        Dim TVColumn As Integer = 0
        Dim MINSUM As Long = 0
        Dim FInnish As Integer = Form1.DataGridView1.Rows.Count - 1
        For i = 4 To FInnish Step 6
            TVColumn = Form1.DataGridView1.Rows(i).Cells(8).Value
            ' i - 1 is the block's price row, and CLng rounds each price to a whole number before
            ' it is added.
            MINSUM = MINSUM + CLng(Form1.DataGridView1.Rows(i - 1).Cells(TVColumn).Value)
        Next
        Form1.DataGridView3.Rows(0).Cells(7).Value = MINSUM
    End Sub
    ''' <summary>
    ''' Sums the current column over every DataGridView1 row labelled "PP" in column 10. The total
    ''' goes to DataGridView3 rows 0 and 2 (row 2 holds the total times 1,2) and to the third-last
    ''' DataGridView2 row, which is the final trio that Zusammenstellung leaves out.
    ''' </summary>
    Public Sub LVSumme()
        Form1.DataGridView1.SuspendLayout()
        Dim lvs As Double = 0
        Dim sri As Integer = Form1.DataGridView1.CurrentCellAddress.X

        For Each row As DataGridViewRow In Form1.DataGridView1.Rows
            ' Because the column test sits inside the loop, lvs stays 0 for columns up to 10, and
            ' those columns get a zero total.
            If row.Cells(10).Value.ToString = "PP" And sri > 10 Then lvs = lvs + row.Cells(sri).Value
        Next
        'Zeile mit der Summe füllen in Grid2
        Form1.DataGridView3.Rows(0).Cells(sri).Value = FormatNumber(lvs, 2, , , TriState.True)
        Form1.DataGridView3.Rows(2).Cells(sri).Value = FormatNumber(lvs * 1.2, 2, , , TriState.True)

        Form1.DataGridView2.Rows(Form1.DataGridView2.Rows.Count - 3).Cells(sri).Value = FormatNumber(lvs, 2, , , TriState.True)
        Form1.DataGridView1.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Reformats the five value rows of every block in the current column as two-decimal strings.
    ''' The loop stops at Count - 6, so it reaches the last block only when the row count is a
    ''' multiple of six.
    ''' </summary>
    Public Sub Vor_Druck()
        Dim cols As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim rows As Integer = 0

        For rows = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
            Form1.DataGridView1.Rows(rows).Cells(cols).Value = FormatNumber(Form1.DataGridView1.Rows(rows).Cells(cols).Value, 2, , , TriState.True)
            Form1.DataGridView1.Rows(rows + 1).Cells(cols).Value = FormatNumber(Form1.DataGridView1.Rows(rows + 1).Cells(cols).Value, 2, , , TriState.True)
            Form1.DataGridView1.Rows(rows + 2).Cells(cols).Value = FormatNumber(Form1.DataGridView1.Rows(rows + 2).Cells(cols).Value, 2, , , TriState.True)
            Form1.DataGridView1.Rows(rows + 3).Cells(cols).Value = FormatNumber(Form1.DataGridView1.Rows(rows + 3).Cells(cols).Value, 2, , , TriState.True)
            Form1.DataGridView1.Rows(rows + 4).Cells(cols).Value = FormatNumber(Form1.DataGridView1.Rows(rows + 4).Cells(cols).Value, 2, , , TriState.True)
        Next
    End Sub

    ''' <summary>
    ''' Recalculates the current column (11 or higher) for every block from its two price parts:
    ''' sum, position price and percentage of Basis, then the column total and the dependent grids.
    ''' When switched on, it first copies prices between positions with the same short text.
    ''' </summary>
    Public Sub DurchrechnenLV()
        Dim AV1 As Double = 0
        Dim AV2 As Double = 0
        Dim AVSumme As Double = 0
        Dim PP As Double = 0
        Dim LV As Double = 0
        Dim PpPerc As Double = 0
        Dim Mengepos1 As Double = 0
        Dim VA As Double = 0
        Dim TextMehr As String = ""
        Dim RowVal As Integer = 0
        Dim Col As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim RowInder As Integer = Form1.DataGridView1.Rows.Count - 1
        If Col < 11 Then Exit Sub

        'Mehrfachpositionen werden aktuallisiert (sind alle Kurztext und Einhheitsgleich werden Preisgleich gestellt
        '**********************************************************************************************************
        If Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN" Then
            ' Each block with a short text in row + 1, column 7 passes its AV1, AV2 and VA to
            ' every block whose row + 1, column 7 equals that text joined with row + 1, column 8,
            ' and whose row + 1, column 8 is empty. Blocks are visited top-down, so the first
            ' block of a group overwrites the later ones before they are read, and its prices end
            ' up in all of them.
            For RowVal = 0 To RowInder Step 6
                If Form1.DataGridView1.Rows(RowVal + 1).Cells(7).Value <> "" Then
                    Dim i As Integer = 0 ' Merker nur damit Schleife richtig abläuft für Suchvorgang
                    Dim Position As String = Form1.DataGridView1.Rows(RowVal + 1).Cells(7).Value & Form1.DataGridView1.Rows(RowVal + 1).Cells(8).Value
                    Dim TestText As String = ""
                    Dim TestAV1 As String = ""
                    Dim TestAV2 As String = ""
                    Dim CurrentAV1 As String = ""
                    Dim CurrentAV2 As String = ""
                    Dim CurrentVA As String = ""
                    CurrentAV1 = Form1.DataGridView1.Rows(RowVal).Cells(Col).Value
                    CurrentAV2 = Form1.DataGridView1.Rows(RowVal + 1).Cells(Col).Value
                    CurrentVA = Form1.DataGridView1.Rows(RowVal + 2).Cells(Col).Value
                    If Position <> "" Then
                        For i = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
                            TestText = Form1.DataGridView1.Rows(i + 1).Cells(7).Value
                            If TestText = Position And Form1.DataGridView1.Rows(i + 1).Cells(8).Value = "" Then
                                Form1.DataGridView1.Rows(i).Cells(Col).Value = FormatNumber(CurrentAV1, 2, , , TriState.True)
                                Form1.DataGridView1.Rows(i + 1).Cells(Col).Value = FormatNumber(CurrentAV2, 2, , , TriState.True)
                                Form1.DataGridView1.Rows(i + 2).Cells(Col).Value = FormatNumber(CurrentVA, 2, , , TriState.True)
                            End If
                        Next
                    End If
                End If
            Next
        Else
        End If
        ' Main pass over all blocks. RowVal + 4 is read for every block start up to the last row,
        ' so each block must have all five value rows.
        For RowVal = 0 To RowInder Step 6

            'Hier wird ein fehlentry oder Null abgefangen
            '********************************************
            If IsNumeric(Form1.DataGridView1.Rows(RowVal).Cells(Col).Value) = True Then
                AV1 = FormatNumber(Form1.DataGridView1.Rows(RowVal).Cells(Col).Value, 2, , , TriState.True)
            Else
                Form1.DataGridView1.Rows(RowVal).Cells(Col).Value = FormatNumber(0, 2, , , TriState.True)
            End If
            If IsNumeric(Form1.DataGridView1.Rows(RowVal + 1).Cells(Col).Value) = True Then
                AV2 = FormatNumber(Form1.DataGridView1.Rows(RowVal + 1).Cells(Col).Value, 2, , , TriState.True)
            Else
                Form1.DataGridView1.Rows(RowVal + 1).Cells(Col).Value = FormatNumber(0, 2, , , TriState.True)
            End If

            'Hier werden die Erstellten Werte dem nächsten Durchlauf zugewiesen
            '******************************************************************
            TextMehr = Form1.DataGridView1.Rows(RowVal).Cells(6).Value
            ' Quantity and text marker come from the block's first row and LV from the Basis
            ' column's sum row, read from the same cells as in CALC.
            Mengepos1 = Form1.DataGridView1.Rows(RowVal).Cells(8).Value
            LV = Form1.DataGridView1.Rows(RowVal + 2).Cells(11).Value
            'Die unterzeilen werden errechnet und den in den Grids angezeigt
            '***************************************************************
            AVSumme = FormatNumber(AV1 + AV2, 2, , , TriState.True)
            If TextMehr <> "" Then
                PP = ("0,00")
            Else
                PP = FormatNumber(AVSumme * Mengepos1, 2, , , TriState.True)
            End If
            ' With a zero Basis the percentage keeps the 0 set by the previous reset.
            If LV <> 0 Then
                PpPerc = FormatNumber(AVSumme / LV * 100, 2, , , TriState.True)
            Else
            End If

            'Die unterzeilen werden errechnet und den in den Grids angezeigt
            '***************************************************************
            Form1.DataGridView1.Rows(RowVal + 2).Cells(Col).Value = FormatNumber(AVSumme, 2, , , TriState.True)
            Form1.DataGridView1.Rows(RowVal + 3).Cells(Col).Value = FormatNumber(PP, 2, , , TriState.True)
            Form1.DataGridView1.Rows(RowVal + 4).Cells(Col).Value = FormatNumber(PpPerc, 2, , , TriState.True)
            ' Jetzt noch erst Summe bilden für LVDatagrid Zeile Summe
            VA = FormatNumber(VA + PP, 2, , , TriState.True)

            'Die Summe wird gebildet uns zurück gesetzt für die nächste Pos
            '**************************************************************
            AV1 = FormatNumber(0, 2, , , TriState.True)
            AV2 = FormatNumber(0, 2, , , TriState.True)
            AVSumme = FormatNumber(0, 2, , , TriState.True)
            PP = FormatNumber(0, 2, , , TriState.True)
            PpPerc = FormatNumber(0, 2, , , TriState.True)
        Next

        'Fertigen Formeln in die letzte Zeile der Spalte vschreiben und rechnen
        '**********************************************************************
        Form1.DataGridView3.Rows(0).Cells(Col).Value = FormatNumber(VA, 2, , , TriState.True)
        Form1.DataGridView3.Rows(2).Cells(Col).Value = FormatNumber(VA * 1.2, 2, , , TriState.True)

        ' The total also goes to the third-last DataGridView2 row, the trio whose value
        ' Zusammenstellung does not compute.
        Form1.DataGridView2.Rows(Form1.DataGridView2.Rows.Count - 3).Cells(Col).Value = FormatNumber(VA, 2, , , TriState.True).ToString
        ' These run after the totals are written: AnteilSummeGrid3 divides by the DataGridView3
        ' row 0 Basis total, and AnteilSummeGrid2 divides by the DataGridView2 Basis values that
        ' Zusammenstellung and this Sub fill.
        Zusammenstellung()
        AnteilSummeGrid3()
        AnteilSummeGrid2()
        AnteilPP()
    End Sub

    ''' <summary>
    ''' Recalculates the current column block by block in the same way as the main pass of
    ''' DurchrechnenLV, without the step that copies prices between positions with matching short
    ''' text. It then runs the same total and grid updates.
    ''' </summary>
    Public Sub Durchrechnen_Generieren()
        Dim AV1 As Double = 0
        Dim AV2 As Double = 0
        Dim AVSumme As Double = 0
        Dim PP As Double = 0
        Dim LV As Double = 0
        Dim PpPerc As Double = 0
        Dim Mengepos1 As Double = 0
        Dim VA As Double = 0
        Dim TextMehr As String = ""
        Dim RowVal As Integer = 0
        Dim Col As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim RowInder As Integer = Form1.DataGridView1.Rows.Count - 1
        ' Only Basis (11) and the variant columns 12 to 23 are recalculated.
        If Col < 11 Then Exit Sub

        For RowVal = 0 To RowInder Step 6

            'Hier wird ein fehlentry oder Null abgefangen
            '********************************************
            If IsNumeric(Form1.DataGridView1.Rows(RowVal).Cells(Col).Value) = True Then
                AV1 = FormatNumber(Form1.DataGridView1.Rows(RowVal).Cells(Col).Value, 2, , , TriState.True)
            Else
                Form1.DataGridView1.Rows(RowVal).Cells(Col).Value = FormatNumber(0, 2, , , TriState.True)
            End If
            If IsNumeric(Form1.DataGridView1.Rows(RowVal + 1).Cells(Col).Value) = True Then
                AV2 = FormatNumber(Form1.DataGridView1.Rows(RowVal + 1).Cells(Col).Value, 2, , , TriState.True)
            Else
                Form1.DataGridView1.Rows(RowVal + 1).Cells(Col).Value = FormatNumber(0, 2, , , TriState.True)
            End If

            'Hier werden die Erstellten Werte dem nächsten Durchlauf zugewiesen
            '******************************************************************
            TextMehr = Form1.DataGridView1.Rows(RowVal).Cells(6).Value
            Mengepos1 = Form1.DataGridView1.Rows(RowVal).Cells(8).Value
            LV = Form1.DataGridView1.Rows(RowVal + 2).Cells(11).Value
            'Die unterzeilen werden errechnet und den in den Grids angezeigt
            '***************************************************************
            AVSumme = FormatNumber(AV1 + AV2, 2, , , TriState.True)
            If TextMehr <> "" Then
                PP = ("0,00")
            Else
                PP = FormatNumber(AVSumme * Mengepos1, 2, , , TriState.True)
            End If
            If LV <> 0 Then
                PpPerc = FormatNumber(AVSumme / LV * 100, 2, , , TriState.True)
            Else
            End If

            'Die unterzeilen werden errechnet und den in den Grids angezeigt
            '***************************************************************
            Form1.DataGridView1.Rows(RowVal + 2).Cells(Col).Value = FormatNumber(AVSumme, 2, , , TriState.True)
            Form1.DataGridView1.Rows(RowVal + 3).Cells(Col).Value = FormatNumber(PP, 2, , , TriState.True)
            Form1.DataGridView1.Rows(RowVal + 4).Cells(Col).Value = FormatNumber(PpPerc, 2, , , TriState.True)
            ' Jetzt noch erst Summe bilden für LVDatagrid Zeile Summe
            VA = FormatNumber(VA + PP, 2, , , TriState.True)

            'Die Summe wird gebildet uns zurück gesetzt für die nächste Pos
            '**************************************************************
            AV1 = FormatNumber(0, 2, , , TriState.True)
            AV2 = FormatNumber(0, 2, , , TriState.True)
            AVSumme = FormatNumber(0, 2, , , TriState.True)
            PP = FormatNumber(0, 2, , , TriState.True)
            PpPerc = FormatNumber(0, 2, , , TriState.True)
        Next

        'Fertigen Formeln in die letzte Zeile der Spalte vschreiben und rechnen
        '**********************************************************************
        Form1.DataGridView3.Rows(0).Cells(Col).Value = FormatNumber(VA, 2, , , TriState.True)
        Form1.DataGridView3.Rows(2).Cells(Col).Value = FormatNumber(VA * 1.2, 2, , , TriState.True)
        Form1.DataGridView2.Rows(Form1.DataGridView2.Rows.Count - 3).Cells(Col).Value = FormatNumber(VA, 2, , , TriState.True).ToString
        Zusammenstellung()
        AnteilSummeGrid3()
        AnteilSummeGrid2()
        AnteilPP()
    End Sub


    ''' <summary>
    ''' Builds the group subtotals in DataGridView2 for the current column. For each trio it decides
    ''' whether the header row names a group by HG only, by HG and OG, or by HG, OG and LG. It then
    ''' sums the position prices of all DataGridView1 blocks whose columns 1 to 3 match that key and
    ''' writes the sum and its share of the trio's Basis value.
    ''' </summary>
    Public Sub Zusammenstellung()
        'Hier wird das Grid für die zusammestellung vom Text und Pos Teilen verfasst
        '***************************************************************************
        Dim VarIn As Integer = 0
        Dim variA As Integer = 0
        Dim Param As Integer = Form1.DataGridView2.Rows.Count
        Dim Param1 As Integer = Form1.DataGridView1.Rows.Count
        Dim ColIndex As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim TextMerk As String = ""
        Dim VerrBasis As Double = 0
        Dim ZellenWert As Double = 0
        Dim HG1 As String = ""
        Dim OG1 As String = ""
        Dim LG1 As String = ""
        Dim HG As String = ""
        Dim OG As String = ""
        Dim LG As String = ""
        Dim SummeHG As String = ""
        Dim SummeHGOG As String = ""
        Dim SummeHGOGLG As String = ""
        Dim ProzB4Berch As String = ""
        Dim SummeGrid3 As String = ""
        Dim BasisSumme As Double = 0

        'hier werden die Headertexte für HG,OG LG an die Position in der Zusammtestellung gesucht
        '****************************************************************************************
        For variA = 0 To Param - 6 Step 3 ' Beim for Step 3 muss das letzte Trio außerhalb abgehandelt werden
            HG = Form1.DataGridView2.Rows(variA).Cells(1).Value.ToString
            OG = Form1.DataGridView2.Rows(variA).Cells(2).Value.ToString
            LG = Form1.DataGridView2.Rows(variA).Cells(3).Value.ToString
            ' Two spaces mark an empty group field. The checks run in order, so a filled LG wins
            ' over OG and a filled OG wins over HG; a header with all three fields empty leaves
            ' TextMerk empty, and its sum stays 0.
            If HG <> "  " And OG = "  " And LG = "  " Then
                TextMerk = "HG"
                SummeHG = HG
            End If
            If OG <> "  " And LG = "  " Then
                TextMerk = "OG"
                SummeHGOG = HG & OG
            End If
            If LG <> "  " Then
                TextMerk = "LG"
                SummeHGOGLG = HG & OG & LG
            End If
            ' Jetzt wenn Text gefunden das Grid 1 nach den Elementen HG OG LG verbinden und Basis errechnen
            '***********************************************************************************************
            For VarIn = 0 To Param1 - 6 Step 6
                ProzB4Berch = Form1.DataGridView1.Rows(VarIn).Cells(1).Value
                HG1 = Form1.DataGridView1.Rows(VarIn).Cells(2).Value
                OG1 = Form1.DataGridView1.Rows(VarIn).Cells(3).Value

                Select Case TextMerk
                        'in dieser Schleiffe können ganze Abschnitttebarbeitet in Grid2 zurückgeschrieben werden
                        '***************************************************************************************

                    Case "HG"
                        'Hier wird die Schiefe nur auf Anteile abgehandelt, die nur die Hauptgruppe verbinden
                        '************************************************************************************
                        If SummeHG = ProzB4Berch Then VerrBasis = FormatNumber(VerrBasis + Form1.DataGridView1.Rows(VarIn + 3).Cells(ColIndex).Value, 2, , , TriState.True)
                    Case "OG"
                        'Hier wird die Schiefe nur auf Anteile abgehandelt, die Haupt- und Obergruppe verbinden
                        '**************************************************************************************
                        If SummeHGOG = ProzB4Berch & HG1 Then VerrBasis = FormatNumber(VerrBasis + Form1.DataGridView1.Rows(VarIn + 3).Cells(ColIndex).Value, 2, , , TriState.True)
                    Case "LG"
                        'Hier wird die Schiefe nur auf Anteile abgehandelt, die Haupt-, Ober- und Leistungsgruppe verbinden
                        '**************************************************************************************************
                        If SummeHGOGLG = ProzB4Berch & HG1 & OG1 Then VerrBasis = FormatNumber(VerrBasis + Form1.DataGridView1.Rows(VarIn + 3).Cells(ColIndex).Value, 2, , , TriState.True)
                End Select
            Next
            'Inputvariablen zurücksetzen und Textmerker um bei nächstem Durchlauf alle Texte korrekt zuornden
            '*************************************************************************************************
            SummeHG = ""
            SummeHGOG = ""
            SummeHGOGLG = ""
            TextMerk = ""
            HG = ""
            OG = ""
            LG = ""

            ' The sum goes into the header row. If the trio's Basis (column 11) is non-zero, its
            ' percentage goes into the row below; with a zero Basis, that percentage cell keeps
            ' its old value.
            Form1.DataGridView2.Rows(variA).Cells(ColIndex).Value = FormatNumber(VerrBasis, 2, , , TriState.True).ToString
            BasisSumme = FormatNumber(Form1.DataGridView2.Rows(variA).Cells(11).Value, 2, , , TriState.True).ToString

            If BasisSumme <> 0 Then
                Form1.DataGridView2.Rows(variA + 1).Cells(ColIndex).Value = FormatNumber(VerrBasis / BasisSumme * 100, 2, , , TriState.True).ToString
            Else
            End If

            ' VerrBasis is reset only here, so each trio's sum starts from 0.
            VerrBasis = 0

        Next
    End Sub
    ''' <summary>
    ''' Fills DataGridView3 row 1 for the variant columns with each variant total as a percentage of
    ''' the Basis total in column 11. Example: Basis 200,00 and VA03 180,00 give 90,00. A zero Basis
    ''' sets every percentage to 0,00 instead of dividing.
    ''' </summary>
    Public Sub AnteilSummeGrid3()
        'Die Summe im Grid  wird errechnet und zurückgeschrieben. Die grenzen sind zu prüfen
        '************************************************************************************

        Dim Spalte As Integer = 0
        Dim VergleichsSumme As Double = Form1.DataGridView3.Rows(0).Cells(11).Value
        If VergleichsSumme <> 0 Then
            For Spalte = 12 To 23
                Form1.DataGridView3.Rows(1).Cells(Spalte).Value = FormatNumber(Form1.DataGridView3.Rows(0).Cells(Spalte).Value / VergleichsSumme * 100, 2, , , TriState.True)
            Next
        Else
            For Spalte = 12 To 23
                Form1.DataGridView3.Rows(1).Cells(Spalte).Value = FormatNumber(0, 2, , , TriState.True)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Works per trio in DataGridView2: the header row's variant values divided by its Basis value
    ''' go into the row below. Example: Basis 400 and VA01 300 give 75,00. The loop runs to Count -
    ''' 3, so it reaches the last trio that Zusammenstellung skips.
    ''' </summary>
    Public Sub AnteilSummeGrid2()
        'Die Summe im Grid  wird errechnet und zurückgeschrieben. Die grenzen sind zu prüfen
        '************************************************************************************
        Dim Spalte As Integer = 0
        Dim Zeile As Integer = 0
        ' Verg is a Single, so this divisor carries less precision than the Double values used
        ' elsewhere.
        Dim Verg As Single = 0

        For Zeile = 0 To Form1.DataGridView2.Rows.Count - 3 Step 3
            Verg = FormatNumber(Form1.DataGridView2.Rows(Zeile).Cells(11).Value, 2, , , TriState.True)
            If Verg <> 0 Then
                For Spalte = 12 To 23
                    Form1.DataGridView2.Rows(Zeile + 1).Cells(Spalte).Value = FormatNumber(Form1.DataGridView2.Rows(Zeile).Cells(Spalte).Value / Verg * 100, 2, , , TriState.True)
                Next
            Else
                For Spalte = 12 To 23
                    Form1.DataGridView2.Rows(Zeile + 1).Cells(Spalte).Value = FormatNumber(0, 2, , , TriState.True)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Resets the current column (11 or higher) to 0,00 in all five value rows of every block and
    ''' then recalculates with DurchrechnenLV. Clearing Basis (column 11) also triggers
    ''' Alles_Durchrechnen, because every variant percentage is relative to Basis.
    ''' </summary>
    Public Sub Löschen_Spalte()
        Dim rowV As Integer = 0
        If Form1.DataGridView1.Rows.Count = 0 Then Exit Sub
        Dim col As Integer = Form1.DataGridView1.CurrentCellAddress.X
        If col < 11 Then Exit Sub
        Dim rowIndex As Integer = (Form1.DataGridView1.Rows.Count - 1)
        For rowV = 0 To rowIndex Step 6
            ' "0,00" is the same text that AnteilPP treats as "no price", so cleared cells drop
            ' out of the lowest-price search.
            Form1.DataGridView1.Rows(rowV).Cells(col).Value = "0,00"
            Form1.DataGridView1.Rows(rowV + 1).Cells(col).Value = "0,00"
            Form1.DataGridView1.Rows(rowV + 2).Cells(col).Value = "0,00"
            Form1.DataGridView1.Rows(rowV + 3).Cells(col).Value = "0,00"
            Form1.DataGridView1.Rows(rowV + 4).Cells(col).Value = "0,00"
        Next
        Form1.DataGridView1.Rows(0).Cells(col).Selected = True
        Call DurchrechnenLV()
        If col = 11 Then Call Alles_Durchrechnen()
        Form1.DataGridView1.Rows(1).Cells(col).Selected = True
        Form1.DataGridView3.Rows(0).Cells(col).Selected = True
        Form1.DataGridView1.Rows(0).Cells(col).Selected = True
    End Sub
    ''' <summary>
    ''' Resets the application to an empty project. It sets the column names of all three grids,
    ''' which are identical except for column 7, removes all rows, blanks the status labels and the
    ''' title, and clears and saves the stored project name and path.
    ''' </summary>
    Public Sub Lösche_Alles()
        With Form1.DataGridView1
            .Columns.Item(0).Name = "Lfd. Nr."
            .Columns.Item(1).Name = "HG"
            .Columns.Item(2).Name = "OG"
            .Columns.Item(3).Name = "LG"
            .Columns.Item(4).Name = "Position"
            .Columns.Item(5).Name = "Z"
            .Columns.Item(6).Name = "W"
            .Columns.Item(7).Name = "Leistungsverzeichnis Kurztext"
            .Columns.Item(8).Name = "Menge  "
            .Columns.Item(9).Name = "EH "
            .Columns.Item(10).Name = "Bez.     "
            .Columns.Item(11).Name = "Basis"
            .Columns.Item(12).Name = "VA01"
            .Columns.Item(13).Name = "VA02"
            .Columns.Item(14).Name = "VA03"
            .Columns.Item(15).Name = "VA04"
            .Columns.Item(16).Name = "VA05"
            .Columns.Item(17).Name = "VA06"
            .Columns.Item(18).Name = "VA07"
            .Columns.Item(19).Name = "VA08"
            .Columns.Item(20).Name = "VA09"
            .Columns.Item(21).Name = "VA10"
            .Columns.Item(22).Name = "VA11"
            .Columns.Item(23).Name = "VA12"
        End With
        With Form1.DataGridView2
            .Columns.Item(0).Name = "Lfd. Nr."
            .Columns.Item(1).Name = "HG"
            .Columns.Item(2).Name = "OG"
            .Columns.Item(3).Name = "LG"
            .Columns.Item(4).Name = "Position"
            .Columns.Item(5).Name = "Z"
            .Columns.Item(6).Name = "W"
            .Columns.Item(7).Name = "Zusammenstellung  HG  OG  LG"
            .Columns.Item(8).Name = "Menge  "
            .Columns.Item(9).Name = "EH "
            .Columns.Item(10).Name = "Bez.     "
            .Columns.Item(11).Name = "Basis"
            .Columns.Item(12).Name = "VA01"
            .Columns.Item(13).Name = "VA02"
            .Columns.Item(14).Name = "VA03"
            .Columns.Item(15).Name = "VA04"
            .Columns.Item(16).Name = "VA05"
            .Columns.Item(17).Name = "VA06"
            .Columns.Item(18).Name = "VA07"
            .Columns.Item(19).Name = "VA08"
            .Columns.Item(20).Name = "VA09"
            .Columns.Item(21).Name = "VA10"
            .Columns.Item(22).Name = "VA11"
            .Columns.Item(23).Name = "VA12"
        End With
        With Form1.DataGridView3
            .Columns.Item(0).Name = "Lfd. Nr."
            .Columns.Item(1).Name = "HG"
            .Columns.Item(2).Name = "OG"
            .Columns.Item(3).Name = "LG"
            .Columns.Item(4).Name = "Position"
            .Columns.Item(5).Name = "Z"
            .Columns.Item(6).Name = "W"
            .Columns.Item(7).Name = "Leistungsverzeichnis Gesamtsumme"
            .Columns.Item(8).Name = "Menge  "
            .Columns.Item(9).Name = "EH "
            .Columns.Item(10).Name = "Bez.     "
            .Columns.Item(11).Name = "Basis"
            .Columns.Item(12).Name = "VA01"
            .Columns.Item(13).Name = "VA02"
            .Columns.Item(14).Name = "VA03"
            .Columns.Item(15).Name = "VA04"
            .Columns.Item(16).Name = "VA05"
            .Columns.Item(17).Name = "VA06"
            .Columns.Item(18).Name = "VA07"
            .Columns.Item(19).Name = "VA08"
            .Columns.Item(20).Name = "VA09"
            .Columns.Item(21).Name = "VA10"
            .Columns.Item(22).Name = "VA11"
            .Columns.Item(23).Name = "VA12"
        End With

        Form1.DataGridView1.Rows.Clear()
        Form1.DataGridView2.Rows.Clear()
        Form1.DataGridView3.Rows.Clear()
        Form1.ToolStripStatusLabel1.Text = ("000")
        Form1.ToolStripStatusLabel3.Text = ("000")
        Form1.ToolStripStatusLabel7.Text = ("000")
        Form1.ToolStripStatusLabel9.Text = ("00")
        Form1.ToolStripStatusLabel12.Text = ("")
        Form1.ToolStripStatusLabel10.Text = ("")
        Form1.ToolStripStatusLabel14.Text = ("")
        Form1.ToolStripStatusLabel13.Text = ("")
        Form1.Text = (" V-Dat ÖNORM Ing. Tallezo Solmelix")
        Form1.Label3.Text = ("")
        My.Settings.Projektname = ""
        My.Settings.SpeicherPfad = ""
        ' Save writes the cleared project name and path to the user settings, so the cleared
        ' values persist.
        My.Settings.Save()
        If Form1.ToolStripProgressBar1.Visible Then Form1.ToolStripProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Spreads the edited block's AV1, AV2 and VA in the current column to every block whose row +
    ''' 1, column 7 equals the edited block's column 7 and column 8 texts joined, and whose row + 1,
    ''' column 8 is empty. It then recomputes each matching block's position price and percentage
    ''' from that block's own quantity, text marker and Basis. CALC calls it right after writing the
    ''' edited block back.
    ''' </summary>
    Public Sub Angleichen_rechnen()
        'Diese Sub rechnet nach wenn eine Mehrfachposition in einer Zeile editiert wird, Das heißt die Zeilen mit
        'Kurztext und Einheit bleiben unangetastet. Einzig die Preise werden rechnerisch angeglichen
        'Dies geschieht in einem Arbeitsschritt an diesem Speicherplatz. Beim Speicherort passiert das automatisch
        '*****************************************************************************************************************************
        If Form1.DataGridView1.Rows.Count = 0 Then Exit Sub
        Dim Indexi As Integer = 0
        Dim RowInd As String = Form1.DataGridView1.CurrentCellAddress.Y
        Dim ColIndex As Integer = Form1.DataGridView1.CurrentCellAddress.X

        Dim POSNR As Integer = PosNRRowInd(RowInd)

        ' Parameter festlegen
        '********************
        Dim PrKurz As String = Form1.DataGridView1.Rows(POSNR + 1).Cells(7).Value & Form1.DataGridView1.Rows(POSNR + 1).Cells(8).Value
        Dim TestTxtKurz As String = ""
        Dim TestKurzPos As String = ""
        Dim MengePos As Double = 0
        Dim AV1 As Double = 0
        Dim AV2 As Double = 0
        Dim VA As Double = 0
        Dim PP As Double = 0
        Dim PercPP As Double = 0
        Dim LV As Double = 0
        Dim TextMehr As String = ""
        Dim RowInder As Integer = Form1.DataGridView1.Rows.Count - 1


        ' in die Zeichen VARIABLEN kommen.
        '********************************
        AV1 = Form1.DataGridView1.Rows(POSNR).Cells(ColIndex).Value
        AV2 = Form1.DataGridView1.Rows(POSNR + 1).Cells(ColIndex).Value
        VA = Form1.DataGridView1.Rows(POSNR + 2).Cells(ColIndex).Value

        ' Schleiffe  starten und Werte schreiben
        '*************************************

        If PrKurz <> "" Then
            ' When its column 8 is empty, the edited block matches itself and is recomputed too.
            ' Example: VA 20 copied into a block with quantity 3 and Basis 25 gives PP 60,00 and
            ' 80,00 %.
            For Indexi = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
                TestTxtKurz = Form1.DataGridView1.Rows(Indexi + 1).Cells(7).Value
                If TestTxtKurz = PrKurz And Form1.DataGridView1.Rows(Indexi + 1).Cells(8).Value = "" Then
                    ' AV1 and AV2 are stored as Double values rather than formatted text; only VA,
                    ' PP and PercPP are written as formatted strings below.
                    Form1.DataGridView1.Rows(Indexi).Cells(ColIndex).Value = AV1
                    Form1.DataGridView1.Rows(Indexi + 1).Cells(ColIndex).Value = AV2
                    Form1.DataGridView1.Rows(Indexi + 2).Cells(ColIndex).Value = VA

                    TextMehr = Form1.DataGridView1.Rows(Indexi).Cells(6).Value
                    MengePos = Form1.DataGridView1.Rows(Indexi).Cells(8).Value
                    LV = Form1.DataGridView1.Rows(Indexi + 2).Cells(11).Value

                    If TextMehr <> "" Then
                        PP = "0,00"
                    Else
                        PP = FormatNumber(VA * MengePos, 2, , , TriState.True)
                    End If
                    If LV <> 0 Then
                        PercPP = FormatNumber(VA / LV * 100, 2, , , TriState.True)
                    Else
                    End If

                    Form1.DataGridView1.Rows(Indexi + 2).Cells(ColIndex).Value = FormatNumber(VA, 2, , , TriState.True)
                    Form1.DataGridView1.Rows(Indexi + 3).Cells(ColIndex).Value = FormatNumber(PP, 2, , , TriState.True)
                    Form1.DataGridView1.Rows(Indexi + 4).Cells(ColIndex).Value = FormatNumber(PercPP, 2, , , TriState.True)
                    PP = FormatNumber(0, 2, , , TriState.True)
                End If
            Next
        Else
        End If

        ' Inputvariablen wieder zurücksetzen
        ' *********************************
        AV1 = 0
        AV2 = 0
        VA = 0
        PP = 0
        PercPP = 0
    End Sub

    ''' <summary>
    ''' Runs the column recalculation once for each of columns 11 to 23 behind a progress bar, then
    ''' calls Form1's Positionen_angleichen_EIN and Spalten_ausblenden, hides the bar and clears the
    ''' status text.
    ''' </summary>
    Public Sub Alles_Durchrechnen()
        Call Form1.Alle_Spalten_einblenden()
        If Form1.DataGridView1.RowCount = 0 Then Exit Sub
        Dim i As Integer = 11
        Form1.ToolStripProgressBar1.Visible = True
        Form1.ToolStripProgressBar1.Maximum = 13
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True
        Form1.ToolStripStatusLabel12.Text = "Tabellen werden eingerichtet, bitte warten.."
        ' Update repaints the form so the progress bar and the waiting message appear before the
        ' long loop starts.
        Form1.Update()
        ' Each pass selects the first cell of the column and calls DurchrechnenLV. The bar
        ' advances by one per column and reaches its maximum of 13 after column 23.
        For i = 11 To 23
            Form1.DataGridView1.Rows(0).Cells(i).Selected = True
            Call DurchrechnenLV()
            Form1.ToolStripProgressBar1.Value += 1
        Next
        Call Form1.Positionen_angleichen_EIN()
        Form1.DataGridView1.Rows(0).Cells(12).Selected = True
        Form1.ToolStripProgressBar1.Visible = False
        Call Form1.Spalten_ausblenden()
        Form1.ResumeLayout()
        Form1.ToolStripStatusLabel12.Text = ("")
        Form1.Update()
    End Sub
End Module
