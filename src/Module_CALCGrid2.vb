''' <summary>
''' Applies a relative change to the current column of a grid laid out in six-row blocks, then
''' recalculates each affected block's derived rows. The first pass walks the blocks from offset zLV
''' and can filter them by a group value in cell 1, 2 or 3. For each block it scales the first two
''' rows by 1 + Dif, then rebuilds their sum and two figures derived from that sum. The second pass
''' copies each block's three values onto every block whose cell 7 in its second row matches the
''' source key, and recomputes their derived rows. Module_Calc.DurchrechnenLV runs last unless Dif
''' is zero.
''' </summary>
Module Module_CALCGrid2
    ''' <summary>
    ''' GSU picks the filter: 1 compares cell 1 with HGVal, 2 compares cell 2 with OGVal, 3 compares
    ''' cell 3 with LGVal, and 0 takes every block. Any other value skips the first pass. Dif is a
    ''' fraction, so 0.1 raises values by ten percent.
    ''' </summary>
    Public Sub CALCGruppe(ByVal Dif As Single, ByVal HGVal As String, ByVal OGVal As String, ByVal LGVal As String, ByVal GSU As Integer, ByVal zLV As Integer)

        Dim sWert As Double = 0
        Dim sWert2 As Double = 0
        Dim Menge As Double = 0
        Dim GP_Wert As Double = 0
        Dim Deck As Double = 0
        Dim WB_OHA As Double = 0

        ' anz is the last row index, yet each block reads up to row i+4, so the grid must end with
        ' complete blocks.
        Dim anz As Integer = Form1.DataGridView1.Rows.Count - 1
        Dim i As Integer = 0

        ' All reads and writes target only the column of the current cell.
        Dim iCol As Integer = Form1.DataGridView1.CurrentCellAddress.X

        ' Within a block, rows i and i+1 hold the two components and row i+2 their sum. Row i+3 is
        ' the sum times the quantity in cell 8, and row i+4 is the sum as a percentage of cell 11
        ' in row i+2.
        For i = zLV To anz Step 6
            Select Case GSU
                Case = 1
                    If Form1.DataGridView1.Rows(i).Cells(1).Value.ToString = HGVal Then
                        ' CSng narrows to Single here, unlike the other cases, which convert the
                        ' formatted text straight to Double.
                        sWert = CSng(FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value))
                        sWert2 = CSng(FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value))

                        ' Example: with Dif 0.1, a row i of 100 and a row i+1 of 50 become 110 and
                        ' 55.
                        Form1.DataGridView1.Rows(i).Cells(iCol).Value = FormatNumber(sWert * (1 + Dif))
                        Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value = FormatNumber(sWert2 * (1 + Dif))

                        ' The values are read back after formatting, so the sum uses the rounded,
                        ' displayed numbers and matches what the grid shows.
                        sWert = CSng(FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value))
                        sWert2 = CSng(FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value))

                        ' Continuing the example, row i+2 becomes 165.
                        Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value = FormatNumber(sWert + sWert2)
                        Deck = CSng(FormatNumber(Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value))

                        ' A non-empty cell 6 in the block's first row suppresses both derived
                        ' figures and writes zero instead.
                        If Form1.DataGridView1.Rows(i).Cells(6).Value = "" Then

                            GP_Wert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(8).Value * Deck)
                            ' Continuing the example, a quantity of 3 gives 495 in row i+3, and a
                            ' cell 11 of 150 gives 110 in row i+4.
                            WB_OHA = FormatNumber(Deck / Form1.DataGridView1.Rows(i + 2).Cells(11).Value * 100)

                            Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(GP_Wert)
                            Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(WB_OHA)
                        Else
                            Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(0)
                            Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(0)
                        End If

                    End If
                Case = 2

                    ' Same steps as case 1, applied to blocks whose cell 2 equals OGVal.
                    If Form1.DataGridView1.Rows(i).Cells(2).Value = OGVal Then
                        sWert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value)
                        sWert2 = FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value)

                        Form1.DataGridView1.Rows(i).Cells(iCol).Value = FormatNumber(sWert * (1 + Dif))
                        Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value = FormatNumber(sWert2 * (1 + Dif))

                        sWert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value)
                        sWert2 = FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value)

                        Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value = FormatNumber(sWert + sWert2)
                        Deck = FormatNumber(Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value)

                        If Form1.DataGridView1.Rows(i).Cells(6).Value = "" Then

                            GP_Wert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(8).Value * Deck)
                            WB_OHA = FormatNumber(Deck / Form1.DataGridView1.Rows(i + 2).Cells(11).Value * 100)

                            Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(GP_Wert)
                            Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(WB_OHA)
                        Else
                            Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(0)
                            Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(0)
                        End If

                    End If
                Case = 3

                    ' Same steps, applied to blocks whose cell 3 equals LGVal.
                    If Form1.DataGridView1.Rows(i).Cells(3).Value = LGVal Then
                        sWert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value)
                        sWert2 = FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value)

                        Form1.DataGridView1.Rows(i).Cells(iCol).Value = FormatNumber(sWert * (1 + Dif))
                        Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value = FormatNumber(sWert2 * (1 + Dif))

                        sWert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value)
                        sWert2 = FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value)

                        Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value = FormatNumber(sWert + sWert2)
                        Deck = FormatNumber(Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value)

                        If Form1.DataGridView1.Rows(i).Cells(6).Value = "" Then

                            GP_Wert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(8).Value * Deck)
                            WB_OHA = FormatNumber(Deck / Form1.DataGridView1.Rows(i + 2).Cells(11).Value * 100)

                            Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(GP_Wert)
                            Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(WB_OHA)
                        Else
                            Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(0)
                            Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(0)
                        End If


                    End If
                ' No filter applies here, so every block from zLV is scaled and recalculated.
                Case = 0

                    sWert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value)
                    sWert2 = FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value)

                    Form1.DataGridView1.Rows(i).Cells(iCol).Value = FormatNumber(sWert * (1 + Dif))
                    Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value = FormatNumber(sWert2 * (1 + Dif))

                    sWert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(iCol).Value)
                    sWert2 = FormatNumber(Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value)

                    Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value = FormatNumber(sWert + sWert2)
                    Deck = FormatNumber(Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value)

                    If Form1.DataGridView1.Rows(i).Cells(6).Value = "" Then

                        GP_Wert = FormatNumber(Form1.DataGridView1.Rows(i).Cells(8).Value * Deck)
                        WB_OHA = FormatNumber(Deck / Form1.DataGridView1.Rows(i + 2).Cells(11).Value * 100)

                        Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(GP_Wert)
                        Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(WB_OHA)
                    Else
                        Form1.DataGridView1.Rows(i + 3).Cells(iCol).Value = FormatNumber(0)
                        Form1.DataGridView1.Rows(i + 4).Cells(iCol).Value = FormatNumber(0)
                    End If


            End Select
        Next

        For i = zLV To anz Step 6
            Dim ii As Integer = 0
            Dim aktPos As String = Form1.DataGridView1.CurrentCellAddress.Y
            ' The key joins cell 7 and cell 8 of the block's second row, for example "12" and ""
            ' give "12".
            Dim aktPosNr As String = Form1.DataGridView1.Rows(i + 1).Cells(7).Value & Form1.DataGridView1.Rows(i + 1).Cells(8).Value
            Dim iidPosNr As String = ""
            Dim iidPos As String = ""
            Dim iidMenge As Double = 0
            Dim idWMB As Double = 0
            Dim iGPPos As String = ""
            ' These are the values after the first pass, which the inner loop copies unchanged
            ' into each matching block.
            sWert = Form1.DataGridView1.Rows(i).Cells(iCol).Value
            sWert2 = Form1.DataGridView1.Rows(i + 1).Cells(iCol).Value
            Deck = Form1.DataGridView1.Rows(i + 2).Cells(iCol).Value
            ' Blocks with an empty key propagate nothing.
            If aktPosNr <> "" Then
                'Nach Serie suchen:
                For ii = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
                    iidPos = Form1.DataGridView1.Rows(ii + 1).Cells(7).Value

                    ' A target must have an empty cell 8 in its second row, so its cell 7 alone
                    ' has to equal the full source key.
                    If iidPos = aktPosNr And Form1.DataGridView1.Rows(ii + 1).Cells(8).Value = "" Then
                        Form1.DataGridView1.Rows(ii).Cells(iCol).Value = sWert
                        Form1.DataGridView1.Rows(ii + 1).Cells(iCol).Value = sWert2
                        Form1.DataGridView1.Rows(ii + 2).Cells(iCol).Value = Deck
                        iGPPos = Form1.DataGridView1.Rows(ii).Cells(6).Value
                        iidMenge = Form1.DataGridView1.Rows(ii).Cells(8).Value
                        idWMB = Form1.DataGridView1.Rows(ii + 2).Cells(11).Value
                        'Gp sammeln und WB ermitteln
                        If iGPPos <> "" Then
                            'Gesamt P
                            GP_Wert = CDbl("0,00")
                        Else
                            ' The product uses the target block's own quantity, not the source's.
                            GP_Wert = FormatNumber(Deck * iidMenge, 2, , , TriState.True)
                        End If
                        'S%
                        If idWMB <> 0 Then
                            ' WB_OHA is recomputed only when the divisor is non-zero.
                            WB_OHA = FormatNumber(Deck / idWMB * 100, 2, , , TriState.True)
                        End If
                        ' The sum is rewritten with two decimals and grouped digits, so it matches
                        ' the formatting of the two derived rows.
                        Form1.DataGridView1.Rows(ii + 2).Cells(iCol).Value = FormatNumber(Deck, 2, , , TriState.True)
                        Form1.DataGridView1.Rows(ii + 3).Cells(iCol).Value = FormatNumber(GP_Wert, 2, , , TriState.True)
                        Form1.DataGridView1.Rows(ii + 4).Cells(iCol).Value = FormatNumber(WB_OHA, 2, , , TriState.True)

                        ' GP_Wert is cleared so that the next matching target starts from zero.
                        GP_Wert = FormatNumber(0, 2, , , TriState.True)
                    End If
                Next
            End If

            ' Assigning Nothing to a Double sets it to 0, which clears the working values before
            ' the next source block.
            sWert = Nothing
            sWert2 = Nothing
            Deck = Nothing
            GP_Wert = Nothing
            WB_OHA = Nothing
        Next
        ' With a zero change there is nothing further to recalculate, so the routine returns
        ' early. Otherwise it hands over to DurchrechnenLV.
        If Dif = 0 Then
            Exit Sub
        Else
            Call Module_Calc.DurchrechnenLV()
        End If
    End Sub

End Module
