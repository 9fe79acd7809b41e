' Prints a one-page summary sheet from DataGridView3: thirteen entries, each built from the name
' of one of the columns 11 to 23 and that column's values in the grid's first two rows. The print
' handler packs each entry into one fixed-width string, sorts those strings, then draws three
' separate columns of text by cutting the fields back out: the name, the row-0 amount, and the
' row-1 value followed by a percent sign. All three passes apply the same "0,00" test to the same
' sorted array, which keeps a name, its amount and its value on one printed line. The project name
' and the submission text come from application settings.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO.Compression
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Drucken"

    ''' <summary>
    ''' Handles PrintDocument2.PrintPage and draws the whole sheet in one call; HasMorePages is
    ''' never set, so the document ends after this page. DataGridView3 needs at least 24 columns and
    ''' at least two rows; otherwise the column or row lookups below throw before anything is drawn.
    ''' </summary>
    Public Sub PrintDocument2_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument2.PrintPage

        ' Column names, not header texts, of columns 11 to 23 serve as the entry labels; each
        ' becomes the third field of its entry string.
        Dim ZusammStr1 As String = DataGridView3.Columns(11).Name.ToString
        Dim ZusammStr2 As String = DataGridView3.Columns(12).Name.ToString
        Dim ZusammStr3 As String = DataGridView3.Columns(13).Name.ToString
        Dim ZusammStr4 As String = DataGridView3.Columns(14).Name.ToString
        Dim ZusammStr5 As String = DataGridView3.Columns(15).Name.ToString
        Dim ZusammStr6 As String = DataGridView3.Columns(16).Name.ToString
        Dim ZusammStr7 As String = DataGridView3.Columns(17).Name.ToString
        Dim ZusammStr8 As String = DataGridView3.Columns(18).Name.ToString
        Dim ZusammStr9 As String = DataGridView3.Columns(19).Name.ToString
        Dim ZusammStr10 As String = DataGridView3.Columns(20).Name.ToString
        Dim ZusammStr11 As String = DataGridView3.Columns(21).Name.ToString
        Dim ZusammStr12 As String = DataGridView3.Columns(22).Name.ToString
        Dim ZusammStr13 As String = DataGridView3.Columns(23).Name.ToString


        ' Row 0 supplies the amount printed in the middle column. Each cell Value is an Object
        ' converted to String here, so these cells must hold something that converts to text.
        Dim Betrag1_1 As String = DataGridView3.Rows(0).Cells(11).Value
        Dim Betrag1_2 As String = DataGridView3.Rows(0).Cells(12).Value
        Dim Betrag1_3 As String = DataGridView3.Rows(0).Cells(13).Value
        Dim Betrag1_4 As String = DataGridView3.Rows(0).Cells(14).Value
        Dim Betrag1_5 As String = DataGridView3.Rows(0).Cells(15).Value
        Dim Betrag1_6 As String = DataGridView3.Rows(0).Cells(16).Value
        Dim Betrag1_7 As String = DataGridView3.Rows(0).Cells(17).Value
        Dim Betrag1_8 As String = DataGridView3.Rows(0).Cells(18).Value
        Dim Betrag1_9 As String = DataGridView3.Rows(0).Cells(19).Value
        Dim Betrag1_10 As String = DataGridView3.Rows(0).Cells(20).Value
        Dim Betrag1_11 As String = DataGridView3.Rows(0).Cells(21).Value
        Dim Betrag1_12 As String = DataGridView3.Rows(0).Cells(22).Value
        Dim Betrag1_13 As String = DataGridView3.Rows(0).Cells(23).Value

        ' Row 1 supplies the value printed with a percent sign; the same value also sets the sort
        ' order and decides whether the entry is printed at all.
        Dim Betrag2_1 As String = DataGridView3.Rows(1).Cells(11).Value
        Dim Betrag2_2 As String = DataGridView3.Rows(1).Cells(12).Value
        Dim Betrag2_3 As String = DataGridView3.Rows(1).Cells(13).Value
        Dim Betrag2_4 As String = DataGridView3.Rows(1).Cells(14).Value
        Dim Betrag2_5 As String = DataGridView3.Rows(1).Cells(15).Value
        Dim Betrag2_6 As String = DataGridView3.Rows(1).Cells(16).Value
        Dim Betrag2_7 As String = DataGridView3.Rows(1).Cells(17).Value
        Dim Betrag2_8 As String = DataGridView3.Rows(1).Cells(18).Value
        Dim Betrag2_9 As String = DataGridView3.Rows(1).Cells(19).Value
        Dim Betrag2_10 As String = DataGridView3.Rows(1).Cells(20).Value
        Dim Betrag2_11 As String = DataGridView3.Rows(1).Cells(21).Value
        Dim Betrag2_12 As String = DataGridView3.Rows(1).Cells(22).Value
        Dim Betrag2_13 As String = DataGridView3.Rows(1).Cells(23).Value


        ' Each entry is a 60-character fixed-width record. Positions 1-6 hold the row-1 value
        ' right-aligned, 7-18 the row-0 amount right-aligned, and 19-60 the column name
        ' left-aligned. RSet and LSet pad with spaces and keep only the leftmost characters of
        ' longer text, so a row-1 value longer than six characters loses its right-hand end.
        ' Example: row-1 "12,50", row-0 "1.000,00" and name "Abc" give " 12,50" + "    1.000,00" +
        ' "Abc" followed by 39 spaces.
        Dim Zusammenstellung1 As String = RSet(Betrag2_1, 6) & RSet(Betrag1_1, 12) & LSet(ZusammStr1, 42)
        Dim Zusammenstellung2 As String = RSet(Betrag2_2, 6) & RSet(Betrag1_2, 12) & LSet(ZusammStr2, 42)
        Dim Zusammenstellung3 As String = RSet(Betrag2_3, 6) & RSet(Betrag1_3, 12) & LSet(ZusammStr3, 42)
        Dim Zusammenstellung4 As String = RSet(Betrag2_4, 6) & RSet(Betrag1_4, 12) & LSet(ZusammStr4, 42)
        Dim Zusammenstellung5 As String = RSet(Betrag2_5, 6) & RSet(Betrag1_5, 12) & LSet(ZusammStr5, 42)
        Dim Zusammenstellung6 As String = RSet(Betrag2_6, 6) & RSet(Betrag1_6, 12) & LSet(ZusammStr6, 42)
        Dim Zusammenstellung7 As String = RSet(Betrag2_7, 6) & RSet(Betrag1_7, 12) & LSet(ZusammStr7, 42)
        Dim Zusammenstellung8 As String = RSet(Betrag2_8, 6) & RSet(Betrag1_8, 12) & LSet(ZusammStr8, 42)
        Dim Zusammenstellung9 As String = RSet(Betrag2_9, 6) & RSet(Betrag1_9, 12) & LSet(ZusammStr9, 42)
        Dim Zusammenstellung10 As String = RSet(Betrag2_10, 6) & RSet(Betrag1_10, 12) & LSet(ZusammStr10, 42)
        Dim Zusammenstellung11 As String = RSet(Betrag2_11, 6) & RSet(Betrag1_11, 12) & LSet(ZusammStr11, 42)
        Dim Zusammenstellung12 As String = RSet(Betrag2_12, 6) & RSet(Betrag1_12, 12) & LSet(ZusammStr12, 42)
        Dim Zusammenstellung13 As String = RSet(Betrag2_13, 6) & RSet(Betrag1_13, 12) & LSet(ZusammStr13, 42)


        ' Collecting the entries in one array lets them be sorted together while each keeps its
        ' three fields in step.
        Dim arr1() As String = _
  {Zusammenstellung1, Zusammenstellung2, Zusammenstellung3, Zusammenstellung4, Zusammenstellung5, Zusammenstellung6, Zusammenstellung7, Zusammenstellung8, Zusammenstellung9, Zusammenstellung10, Zusammenstellung11, Zusammenstellung12, Zusammenstellung13}

        ' Sorts the records as text, so order is decided first by the six-character row-1 field,
        ' then by the amount, then by the name. Because of the right-alignment, values of
        ' different length compare by magnitude as long as they share the same digit layout. For
        ' example, "  5,00" sorts before " 10,00" because its second character is a space and not
        ' a digit. The printed order is therefore ascending by the row-1 value.
        Array.Sort(arr1)

        Dim str1 As String
        ' The project name is read from the settings on each print, so the sheet shows the current
        ' setting.
        str1 = My.Settings.Projektname

        ' Only the Graphics object is used for drawing. All positions below are fixed numbers and
        ' are not derived from the page or margin bounds.
        Dim g As Graphics = e.Graphics
        Dim Settingse2 As PageSettings = e.PageSettings
        Dim cdd As Rectangle = e.PageBounds
        Dim cdd2 As Rectangle = e.MarginBounds

        'Schriftarten zuweisen
        Dim p9 As New Font("arial", 8, FontStyle.Regular)
        Dim p10 As New Font("arial", 10, FontStyle.Regular)
        Dim p10B As New Font("arial", 10, FontStyle.Bold)
        Dim p12 As New Font("arial", 12)
        Dim p14B As New Font("arial", 14, FontStyle.Bold)

        ' Far alignment makes the x coordinate the right edge of the text, so amounts and
        ' percentages line up on their last character at x 600 and x 700.
        Dim sfR As New StringFormat()
        sfR.Alignment = StringAlignment.Far

        ' y2 to y5 all start at 230. y2 anchors the fixed row numbers and the lower rule. y3, y4
        ' and y5 are separate cursors for the name, amount and value passes, and each moves down
        ' 25 only when its pass prints an entry.
        Dim y1 As Single = 100
        Dim y2 As Single = y1 + 130
        Dim y3 As Single = y1 + 130
        Dim y4 As Single = y1 + 130
        Dim y5 As Single = y1 + 130


        ' The title lines use literal positions: the project at y 100 and the heading at y 150.
        g.DrawString("Projekt: " & str1, p12, Brushes.Black, 65, 100)
        g.DrawString("Zusammenstellung:", p14B, Brushes.Black, 65, 150)
        ' The upper rule sits at 200, below the heading. The lower rule sits at y2 + 340 = 570,
        ' which is 40 below the last numbered row at 230 + 12 * 25 = 530.
        g.DrawLine(Pens.Black, 65, 200, 730, 200)
        g.DrawLine(Pens.Black, 65, y2 + 340, 730, y2 + 340)


        ' Row numbers 01 to 13 are drawn at fixed 25-unit steps for all thirteen slots, no matter
        ' how many entries are skipped later.
        g.DrawString("01", p10B, Brushes.Black, 65, y2)
        g.DrawString("02", p10B, Brushes.Black, 65, y2 + 1 * 25)
        g.DrawString("03", p10B, Brushes.Black, 65, y2 + 2 * 25)
        g.DrawString("04", p10B, Brushes.Black, 65, y2 + 3 * 25)
        g.DrawString("05", p10B, Brushes.Black, 65, y2 + 4 * 25)
        g.DrawString("06", p10B, Brushes.Black, 65, y2 + 5 * 25)
        g.DrawString("07", p10B, Brushes.Black, 65, y2 + 6 * 25)
        g.DrawString("08", p10B, Brushes.Black, 65, y2 + 7 * 25)
        g.DrawString("09", p10B, Brushes.Black, 65, y2 + 8 * 25)
        g.DrawString("10", p10B, Brushes.Black, 65, y2 + 9 * 25)
        g.DrawString("11", p10B, Brushes.Black, 65, y2 + 10 * 25)
        g.DrawString("12", p10B, Brushes.Black, 65, y2 + 11 * 25)
        g.DrawString("13", p10B, Brushes.Black, 65, y2 + 12 * 25)

        ' Name pass: an entry is skipped when its trimmed row-1 field equals the exact text
        ' "0,00". Other spellings of zero such as "0" or "0.00" do not match, so they still print.
        ' Printed names close up, so after a skipped entry the following names move up one row.
        If Trim(Mid(arr1(0), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(0), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(1), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(1), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(2), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(2), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(3), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(3), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(4), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(4), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(5), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(5), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(6), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(6), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(7), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(7), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(8), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(8), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(9), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(9), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(10), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(10), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        If Trim(Mid(arr1(11), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(11), 19, 42), p10, Brushes.Black, 150, y3)
            y3 = y3 + 25
        End If

        ' The last entry needs no cursor step because this pass prints nothing after it.
        If Trim(Mid(arr1(12), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(12), 19, 42), p10, Brushes.Black, 150, y3)
        End If

        ' Amount pass: it uses the same test on the same sorted array as the name pass, so the nth
        ' printed amount sits beside the nth printed name. Mid from position 7 for 12 characters
        ' returns the row-0 field with its leading padding, and the right-aligned format keeps
        ' that padding to the left of the right edge.
        If Trim(Mid(arr1(0), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(0), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(1), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(1), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(2), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(2), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(3), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(3), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(4), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(4), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(5), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(5), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(6), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(6), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(7), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(7), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(8), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(8), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(9), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(9), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(10), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(10), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(11), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(11), 7, 12), p10, Brushes.Black, 600, y4, sfR)
            y4 = y4 + 25
        End If

        If Trim(Mid(arr1(12), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(12), 7, 12), p10, Brushes.Black, 600, y4, sfR)
        End If

        ' Value pass: prints the six-character row-1 field with " %" appended, right-aligned at
        ' 700. It uses the same test as the other passes, so each value stays on its name's line.
        If Trim(Mid(arr1(0), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(0), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(1), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(1), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(2), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(2), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(3), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(3), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(4), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(4), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(5), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(5), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(6), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(6), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(7), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(7), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(8), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(8), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(9), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(9), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(10), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(10), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(11), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(11), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
            y5 = y5 + 25
        End If

        If Trim(Mid(arr1(12), 1, 6)) <> "0,00" Then
            g.DrawString(Mid(arr1(12), 1, 6) & " %", p10, Brushes.Black, 700, y5, sfR)
        End If

        ' The submission text from the settings is placed at y2 + 380 = 610, below the lower rule
        ' at 570.
        g.DrawString("Angebotsabgabe: " & My.Settings.Angebotsabgabe, p10, Brushes.Black, 65, y2 + 380)

        'Ressourcen freigeben
        p9.Dispose()
        ' The fonts and the string format are created on every PrintPage call and released here at
        ' its end.
        p10.Dispose()
        p10B.Dispose()
        p12.Dispose()
        p14B.Dispose()
        sfR.Dispose()

    End Sub

#End Region

End Class
