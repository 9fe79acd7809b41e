' Fills column 11 of Form1's DataGridView1 with one chosen price per block of six rows: the
' lowest, the highest or an average of the values in columns 12 to 23. The third row of each block
' (index 2, 8, 14, ...) holds the values compared, and the two rows above it take the entries from
' the matching column. Each method then renames column 11 in three grids, selects a cell in it and
' calls DurchrechnenLV and AnteilPP before refreshing.
Imports System.Windows.Forms

Module Module_Billigstpreis

    Sub Calc_Min()

        If Form1.DataGridView1.RowCount = 0 Then
            Exit Sub
        End If

        Dim ROWanz As Integer
        ' ROWanz is the last row index, and starting at 2 keeps i-2 and i-1 valid.
        ROWanz = Form1.DataGridView1.Rows.Count - 1
        Dim Min As Single = 0
        Dim Min2 As Single = 0
        Dim Min3 As Single = 0

        Dim i = 2 ' Zeilen
        Dim j = 12 ' Spalten
        Dim MinSp = 12
        ' Start value for the search, so a value of 1000000 or more is never taken as the minimum.
        Dim k2 As Single = 1000000

        For i = 2 To ROWanz Step 6
            k2 = 1000000
            For j = 12 To 23
                ' Zero cells are skipped. Example: row i holds 0, 5.5 and 3.2 in columns 12 to 14,
                ' so 5.5 replaces the start value, then 3.2 wins and MinSp becomes 14.
                If (Form1.DataGridView1.Rows(i).Cells(j).Value < k2) And (Form1.DataGridView1.Rows(i).Cells(j).Value <> 0) Then
                    k2 = Form1.DataGridView1.Rows(i).Cells(j).Value
                    MinSp = j
                End If
            Next

            ' MinSp is not reset per block, so a block with no nonzero value reuses the column
            ' chosen for the block before, or 12 for the first block.
            Min = Form1.DataGridView1.Rows(i - 2).Cells(MinSp).Value
            Min2 = Form1.DataGridView1.Rows(i - 1).Cells(MinSp).Value
            Min3 = Form1.DataGridView1.Rows(i).Cells(MinSp).Value

            ' FormatNumber gives two decimals with digit grouping.
            Form1.DataGridView1.Rows(i - 2).Cells(11).Value = FormatNumber(Min, 2,,, True)
            Form1.DataGridView1.Rows(i - 1).Cells(11).Value = FormatNumber(Min2, 2,,, True)
            Form1.DataGridView1.Rows(i).Cells(11).Value = FormatNumber(Min3, 2,,, True)
        Next
        Form1.DataGridView3.Columns(11).Name = "Minimum"
        Form1.DataGridView2.Columns(11).Name = "Minimum"
        Form1.DataGridView1.Columns(11).Name = "Minimum"
        ' markiert die Spalte 11
        Form1.DataGridView1.Rows(1).Cells(11).Selected = True


        DurchrechnenLV()
        AnteilPP()
        Form1.DataGridView1.Refresh()

    End Sub
    Sub Calc_Max()

        If Form1.DataGridView1.RowCount = 0 Then
            Exit Sub
        End If

        Dim ROWanz As Integer
        ROWanz = Form1.DataGridView1.Rows.Count - 1
        Dim Min As Single = 0
        Dim Min2 As Single = 0
        Dim Min3 As Single = 0

        Dim i = 2 ' Zeilen
        Dim j = 12 ' Spalten
        Dim MinSp = 12
        Dim k2 As Single

        For i = 2 To ROWanz Step 6
            ' Starting at zero means only positive values can win, and with equal values the first
            ' column is kept as the test is strict.
            k2 = 0
            For j = 12 To 23
                If (Form1.DataGridView1.Rows(i).Cells(j).Value > k2) And (Form1.DataGridView1.Rows(i).Cells(j).Value <> 0) Then
                    k2 = Form1.DataGridView1.Rows(i).Cells(j).Value
                    MinSp = j
                End If
            Next

            Min = Form1.DataGridView1.Rows(i - 2).Cells(MinSp).Value
            Min2 = Form1.DataGridView1.Rows(i - 1).Cells(MinSp).Value
            Min3 = Form1.DataGridView1.Rows(i).Cells(MinSp).Value

            Form1.DataGridView1.Rows(i - 2).Cells(11).Value = FormatNumber(Min, 2,,, True)
            Form1.DataGridView1.Rows(i - 1).Cells(11).Value = FormatNumber(Min2, 2,,, True)
            Form1.DataGridView1.Rows(i).Cells(11).Value = FormatNumber(Min3, 2,,, True)
        Next
        Form1.DataGridView3.Columns(11).Name = "Maximum"
        Form1.DataGridView2.Columns(11).Name = "Maximum"
        Form1.DataGridView1.Columns(11).Name = "Maximum"
        ' markiert die Spalte 11
        Form1.DataGridView1.Rows(1).Cells(11).Selected = True

        DurchrechnenLV()
        AnteilPP()
        Form1.DataGridView1.Refresh()
    End Sub
    Sub Calc_Mid()
        If Form1.DataGridView1.RowCount = 0 Then
            Exit Sub
        End If

        Dim ROWanz As Integer
        ROWanz = Form1.DataGridView1.Rows.Count - 1
        Dim Min As Single = 0
        Dim Min2 As Single = 0
        Dim Min3 As Single = 0

        Dim i = 2 ' Zeilen
        Dim j = 12 ' Spalten
        Dim MinSp = 12
        Dim k2 As Single
        Dim i2 As Integer = 0
        Dim Preis, LV1, LV2, Proz1, Proz2 As Single

        For i = 2 To ROWanz Step 6
            k2 = 0
            For j = 12 To 23
                If Form1.DataGridView1.Rows(i).Cells(j).Value <> 0 Then

                    ' Only columns with a nonzero value in row i are summed, for the two upper
                    ' rows as well.
                    LV1 += Form1.DataGridView1.Rows(i - 2).Cells(j).Value
                    LV2 += Form1.DataGridView1.Rows(i - 1).Cells(j).Value
                    k2 += Form1.DataGridView1.Rows(i).Cells(j).Value
                    i2 = i2 + 1

                    Proz1 = LV1 / (LV1 + LV2)
                    Proz2 = LV2 / (LV1 + LV2)


                End If
            Next

            If i2 > 0 Then
                ' Example: row i values 10 and 20 give Preis 15, and upper rows summing 6 and 4
                ' give shares 0.6 and 0.4, so 9 and 6 are written.
                Preis = FormatNumber(k2 / i2, 2,,, True)
            End If

            Form1.DataGridView1.Rows(i - 2).Cells(11).Value = FormatNumber(Preis * Proz1, 2, , , True)
            Form1.DataGridView1.Rows(i - 1).Cells(11).Value = FormatNumber(Preis * Proz2, 2, , , True)

            k2 = 0
            Preis = 0
            i2 = 0
            LV1 = 0
            LV2 = 0
            Proz2 = 0
            Proz2 = 0
        Next
        Form1.DataGridView3.Columns(11).Name = "Mittelwert"
        Form1.DataGridView2.Columns(11).Name = "Mittelwert"
        Form1.DataGridView1.Columns(11).Name = "Mittelwert"
        ' markiert die Spalte 11
        Form1.DataGridView1.Rows(1).Cells(11).Selected = True

        ' These run only after every block has been written.
        DurchrechnenLV()
        AnteilPP()
        Form1.DataGridView1.Refresh()
    End Sub
End Module
