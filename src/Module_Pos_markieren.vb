''' <summary>
''' Sets and clears a lock mark on products in the main grid, which is laid out in blocks of six
''' rows per product. AllePos_mitPreise_markieren colors the first five rows of each block whose
''' third row has a non-zero value in the current column. It also writes a message into cell 7 and
''' "X" into cell 9 of the block's fifth row. AllePos_Markierung_aufheben finds blocks by that "X",
''' restores the settings color on the same five rows and empties both cells, so the two procedures
''' rely on the same row offsets and columns.
''' </summary>
Module Module_Pos_markieren

    Sub AllePos_Markierung_aufheben()

        Dim ProduktIndex As Integer
        ' The last block start is Count minus 6: with 18 rows the loop visits 0, 6 and 12; with
        ' fewer than 6 rows the limit is negative and the loop does not run.
        Dim NextAnzahl As Object = Form1.DataGridView1.Rows.Count - 6

        For ProduktIndex = 0 To NextAnzahl Step 6
            ' Only blocks carrying the mark in cell 9 of their fifth row are reset; the sixth row
            ' of a block is never recolored.
            If Form1.DataGridView1.Rows.Item(ProduktIndex + 4).Cells(9).Value <> "" Then

                Form1.DataGridView1.Rows.Item(ProduktIndex + 0).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                Form1.DataGridView1.Rows.Item(ProduktIndex + 1).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                Form1.DataGridView1.Rows.Item(ProduktIndex + 2).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                Form1.DataGridView1.Rows.Item(ProduktIndex + 3).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                Form1.DataGridView1.Rows.Item(ProduktIndex + 4).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor

                Form1.DataGridView1.Rows.Item(ProduktIndex + 4).Cells(7).Value = ""

                Form1.DataGridView1.Rows.Item(ProduktIndex + 4).Cells(9).Value = ""
            End If
        Next
    End Sub


    Sub AllePos_mitPreise_markieren()
        Dim rowIndex = Form1.DataGridView1.CurrentCellAddress.Y
        Dim ColIndex = Form1.DataGridView1.CurrentCellAddress.X

        ' Nothing happens when the current cell lies left of column 12.
        If ColIndex < 12 Then Exit Sub

        Dim ProduktIndex As Integer

        Dim NextAnzahl As Object = Form1.DataGridView1.Rows.Count - 6

        ' A row's own DefaultCellStyle takes precedence over the grid's DefaultCellStyle, so rows
        ' colored earlier keep their color after this line.
        Form1.DataGridView1.DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor

        For ProduktIndex = 0 To NextAnzahl Step 6

            ' The third row's value in the selected column decides; the comparison is late-bound,
            ' so the cell must hold something convertible to a number.
            If Form1.DataGridView1.Rows.Item(ProduktIndex + 2).Cells(ColIndex).Value <> 0 Then

                ' Cell 7 of the third row picks the color for all five rows: Beige when it holds
                ' text, LightCyan when it is empty.
                If Form1.DataGridView1.Rows.Item(ProduktIndex + 2).Cells(7).Value <> "" Then
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 0).DefaultCellStyle.BackColor = Color.Beige
                Else
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 0).DefaultCellStyle.BackColor = Color.LightCyan
                End If

                If Form1.DataGridView1.Rows.Item(ProduktIndex + 2).Cells(7).Value <> "" Then
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 1).DefaultCellStyle.BackColor = Color.Beige
                Else
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 1).DefaultCellStyle.BackColor = Color.LightCyan
                End If

                If Form1.DataGridView1.Rows.Item(ProduktIndex + 2).Cells(7).Value <> "" Then
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 2).DefaultCellStyle.BackColor = Color.Beige
                Else
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 2).DefaultCellStyle.BackColor = Color.LightCyan
                End If

                If Form1.DataGridView1.Rows.Item(ProduktIndex + 2).Cells(7).Value <> "" Then
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 3).DefaultCellStyle.BackColor = Color.Beige
                Else
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 3).DefaultCellStyle.BackColor = Color.LightCyan
                End If


                If Form1.DataGridView1.Rows.Item(ProduktIndex + 2).Cells(7).Value <> "" Then
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 4).DefaultCellStyle.BackColor = Color.Beige
                Else
                    Form1.DataGridView1.Rows.Item(ProduktIndex + 4).DefaultCellStyle.BackColor = Color.LightCyan
                End If

                ' These two cells are what AllePos_Markierung_aufheben checks and empties, so
                ' their columns must stay in step with that procedure.
                Form1.DataGridView1.Rows.Item(ProduktIndex + 4).Cells(7).Value = "Pos. ist für autom. Berechnungen gesperrt!"


                Form1.DataGridView1.Rows.Item(ProduktIndex + 4).Cells(9).Value = "X"

            End If
        Next
    End Sub

End Module
