''' <summary>
''' Rounds the values in the grid column that holds the current cell, using one of four modes chosen
''' on the main dialog, and then triggers a recalculation. Start_Runden maps the radio buttons to a
''' mode and runs the matching routine. It then calls DurchrechnenLV, and for columns 12 and below
''' it also runs the Positionen_angleichen calls and Vor_Druck. Each routine walks DataGridView1 in
''' blocks of six rows and rewrites only the first two rows of each block, reading and writing the
''' same column. The two automatic modes use fixed thresholds, while the other two take their
''' threshold from a dialog scroll bar.
''' </summary>
Module Module_Runden
    Public Sub Start_Runden()
        ' Mode 0 is the default when none of the four buttons is checked; the tests run in order,
        ' so if several were checked, the last one tested would win.
        Dim Runden_modus As Integer = 0
        If Dialog_Main.RadioButton44.Checked = True Then Runden_modus = 0
        If Dialog_Main.RadioButton45.Checked = True Then Runden_modus = 1
        If Dialog_Main.RadioButton36.Checked = True Then Runden_modus = 2
        If Dialog_Main.RadioButton34.Checked = True Then Runden_modus = 3

        Select Case Runden_modus

            Case 0
                Runden_1Dez_auto()
            Case 1
                Runden_0Dez_auto()
            Case 2
                Runden_0Dez()

            Case 3
                Runden_1Dez()
        End Select

        ' Columns with an index above 12 are only recalculated. For columns 0 to 12, the
        ' recalculation and Vor_Druck run between Positionen_angleichen_AUS and
        ' Positionen_angleichen_EIN.
        If 12 < Form1.DataGridView1.CurrentCellAddress.X Then
            Call DurchrechnenLV()

        Else
            Call Form1.Positionen_angleichen_AUS()
            Call DurchrechnenLV()
            Call Vor_Druck()
            Call Form1.Positionen_angleichen_EIN()
        End If
    End Sub


    ''' <summary>
    ''' Rounds to one decimal, but positive values below 0.1 are raised to 0.1 so they do not round
    ''' to zero. For example, 0.04 becomes the text 0.10, written with the current culture's decimal
    ''' sign, and 2.36 becomes 2.4. Zero and negatives go through Math.Round, which rounds midpoints
    ''' to even. The cell then holds a string in the first case and a Double in the second.
    ''' </summary>
    Sub Runden_1Dez_auto()   'für datagridview1

        Dim Spalten_index As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim zeilen_max_ As Integer = Form1.DataGridView1.Rows.Count - 1

        Dim runden_wert As Double = 0
        Dim runden_wert2 As Double = 0

        ' Every block start needs a following row, because Rows_index + 1 is read unchecked; the
        ' grid is expected to keep its six-row layout.
        For Rows_index As Integer = 0 To zeilen_max_ Step 6
            runden_wert = Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value
            runden_wert2 = Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value


            If runden_wert < 0.1 And 0 < runden_wert Then


                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = FormatNumber(0.1, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert = 0

            Else
                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = Math.Round(runden_wert, 1)
                runden_wert = 0
            End If

            If runden_wert2 < 0.1 And 0 < runden_wert2 Then
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = FormatNumber(0.1, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert2 = 0
            Else
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = Math.Round(runden_wert2, 1)
                runden_wert2 = 0
            End If

        Next
    End Sub


    ''' <summary>
    ''' Three bands apply. Values in (0, 0.1] become the text 0.10. Values in (0.1, 1.0) are rounded
    ''' to one decimal, so 0.46 becomes 0.5. Everything else, including zero, negatives and values
    ''' from 1.0 up, is rounded to a whole number with midpoint-to-even rounding, so 2.5 becomes 2
    ''' and 3.5 becomes 4.
    ''' </summary>
    Sub Runden_0Dez_auto()  'für datagridview1

        Dim Spalten_index As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim zeilen_max_ As Integer = Form1.DataGridView1.Rows.Count - 1

        Dim runden_wert As Double = 0
        Dim runden_wert2 As Double = 0

        For Rows_index As Integer = 0 To zeilen_max_ Step 6
            runden_wert = Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value
            runden_wert2 = Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value


            If runden_wert <= 0.1 And 0 < runden_wert Then


                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = FormatNumber(0.1, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert = 0

            ElseIf runden_wert < 1.0 And 0.1 < runden_wert Then
                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = Math.Round(runden_wert, 1)
                runden_wert = 0

            Else
                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = Math.Round(runden_wert, 0)
                runden_wert = 0
            End If

            If runden_wert2 <= 0.1 And 0 < runden_wert2 Then
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = FormatNumber(0.1, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert2 = 0
            ElseIf runden_wert2 < 1.0 And 0.1 < runden_wert2 Then
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = Math.Round(runden_wert2, 1)
                runden_wert2 = 0

            Else
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = Math.Round(runden_wert2, 0)
                runden_wert2 = 0
            End If

        Next
    End Sub


    ''' <summary>
    ''' Rounds to whole numbers only above the threshold set on HScrollBar18. With a threshold of
    ''' 10, 12.7 becomes 13 and is stored as 13.00, while 8.456 (or exactly 10) is kept and stored
    ''' as 8.46 (or 10.00). Every processed cell ends up as two-decimal text.
    ''' </summary>
    Sub Runden_0Dez()   'für datagridview1

        Dim Spalten_index As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim runden_wert As Double = 0
        Dim runden_wert2 As Double = 0
        Dim z_minus As Integer = 1
        z_minus = Dialog_Main.HScrollBar18.Value

        'Zeilenanzahl ermitteln
        Dim zeilen_max_ As Integer = Form1.DataGridView1.Rows.Count - 1

        For Rows_index As Integer = 0 To zeilen_max_ Step 6
            runden_wert = Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value
            runden_wert2 = Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value

            If z_minus < runden_wert Then
                ' FormatNumber returns digit-grouped text, which is converted back to a Double
                ' here and then formatted again with two decimals on the next line.
                runden_wert = FormatNumber(runden_wert, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = FormatNumber(runden_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert = 0
            Else
                runden_wert = FormatNumber(runden_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = FormatNumber(runden_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert = 0
            End If

            If z_minus < runden_wert2 Then
                runden_wert2 = FormatNumber(runden_wert2, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = FormatNumber(runden_wert2, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert2 = 0
            Else
                runden_wert2 = FormatNumber(runden_wert2, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = FormatNumber(runden_wert2, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert2 = 0
            End If
        Next
    End Sub


    ''' <summary>
    ''' Values above the HScrollBar19 threshold are rounded to one decimal and stored as two-decimal
    ''' text, so 12.76 becomes 12.80. Values at or below the threshold are left untouched in the
    ''' cell.
    ''' </summary>
    Sub Runden_1Dez()   'für datagridview1

        Dim Spalten_index As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim runden_wert As Double = 0
        Dim runden_wert2 As Double = 0
        Dim z_minus As Integer = 0
        z_minus = Dialog_Main.HScrollBar19.Value

        'Zeilenanzahl ermitteln
        Dim zeilen_max_ As Integer = Form1.DataGridView1.Rows.Count - 1

        For Rows_index As Integer = 0 To zeilen_max_ Step 6
            runden_wert = Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value
            runden_wert2 = Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value


            ' Unlike Runden_0Dez, there is no else branch, so cells at or below the threshold keep
            ' their original type and digits.
            If z_minus < runden_wert Then
                runden_wert = FormatNumber(runden_wert, 1, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(Rows_index).Cells(Spalten_index).Value = FormatNumber(runden_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert = 0
            End If

            If z_minus < runden_wert2 Then
                runden_wert2 = FormatNumber(runden_wert2, 1, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(Rows_index + 1).Cells(Spalten_index).Value = FormatNumber(runden_wert2, 2, TriState.UseDefault, TriState.UseDefault, TriState.True).ToString
                runden_wert2 = 0
            End If
        Next
    End Sub
End Module
