''' <summary>
''' Shows a ranked list of up to thirteen variants taken from columns 11 to 23 of Form1's
''' DataGridView3, and lets the user print through Form1's print objects or jump to a variant's
''' column in Form1's DataGridView1. On load, LadenLV reads each column's name, its row 0 value and
''' its row 1 value. It packs each set into a fixed-width string, sorts the strings as text and
''' lists those whose row 0 value is positive. Clicking an entry selects the matching cell in row 0
''' of DataGridView1, and the print button closes this form before printing.
''' </summary>
Public Class Form8

    Private Sub Form8_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The list is built first, then CheckBox1 is ticked, so print preview is the default
        ' choice each time the form opens.
        Call LadenLV()

        CheckBox1.Checked = True

    End Sub

    Sub LadenLV()

        ' ListView.Clear removes the columns as well as the items, which is why the four headers
        ' are added again right after it.
        ListView1.Clear()

        Dim LVI1 As ListViewItem = Nothing

        ListView1.Columns.Add("NR", 35, HorizontalAlignment.Left)

        ListView1.Columns.Add("Variante", 200, HorizontalAlignment.Left)

        ListView1.Columns.Add("LV Summe", 140, HorizontalAlignment.Right)

        ListView1.Columns.Add("Anteil", 103, HorizontalAlignment.Right)

        ' The thirteen column names serve as variant names in the list and later as the keys for
        ' finding the same column in DataGridView1.
        Dim Sp1 As String = Form1.DataGridView3.Columns.Item(11).Name.ToString

        Dim Sp2 As String = Form1.DataGridView3.Columns.Item(12).Name.ToString

        Dim Sp3 As String = Form1.DataGridView3.Columns.Item(13).Name.ToString

        Dim Sp4 As String = Form1.DataGridView3.Columns.Item(14).Name.ToString

        Dim Sp5 As String = Form1.DataGridView3.Columns.Item(15).Name.ToString

        Dim Sp6 As String = Form1.DataGridView3.Columns.Item(16).Name.ToString

        Dim Sp7 As String = Form1.DataGridView3.Columns.Item(17).Name.ToString

        Dim Sp8 As String = Form1.DataGridView3.Columns.Item(18).Name.ToString

        Dim Sp9 As String = Form1.DataGridView3.Columns.Item(19).Name.ToString

        Dim Sp10 As String = Form1.DataGridView3.Columns.Item(20).Name.ToString

        Dim Sp11 As String = Form1.DataGridView3.Columns.Item(21).Name.ToString

        Dim Sp12 As String = Form1.DataGridView3.Columns.Item(22).Name.ToString

        Dim Sp13 As String = Form1.DataGridView3.Columns.Item(23).Name.ToString


        ' Row 0 values go to the "LV Summe" column of the list.
        Dim V00 As String = Form1.DataGridView3.Rows.Item(0).Cells(11).Value

        Dim V01 As String = Form1.DataGridView3.Rows.Item(0).Cells(12).Value

        Dim V02 As String = Form1.DataGridView3.Rows.Item(0).Cells(13).Value

        Dim V03 As String = Form1.DataGridView3.Rows.Item(0).Cells(14).Value

        Dim V04 As String = Form1.DataGridView3.Rows.Item(0).Cells(15).Value

        Dim V05 As String = Form1.DataGridView3.Rows.Item(0).Cells(16).Value

        Dim V06 As String = Form1.DataGridView3.Rows.Item(0).Cells(17).Value

        Dim V07 As String = Form1.DataGridView3.Rows.Item(0).Cells(18).Value

        Dim V08 As String = Form1.DataGridView3.Rows.Item(0).Cells(19).Value

        Dim V09 As String = Form1.DataGridView3.Rows.Item(0).Cells(20).Value

        Dim V10 As String = Form1.DataGridView3.Rows.Item(0).Cells(21).Value

        Dim V11 As String = Form1.DataGridView3.Rows.Item(0).Cells(22).Value

        Dim V12 As String = Form1.DataGridView3.Rows.Item(0).Cells(23).Value

        Dim S00 As String = Form1.DataGridView3.Rows.Item(0).Cells(11).ColumnIndex

        Dim S01 As String = Form1.DataGridView3.Rows.Item(0).Cells(12).ColumnIndex

        Dim S02 As String = Form1.DataGridView3.Rows.Item(0).Cells(13).ColumnIndex

        Dim S03 As String = Form1.DataGridView3.Rows.Item(0).Cells(14).ColumnIndex

        Dim S04 As String = Form1.DataGridView3.Rows.Item(0).Cells(15).ColumnIndex

        Dim S05 As String = Form1.DataGridView3.Rows.Item(0).Cells(16).ColumnIndex

        Dim S06 As String = Form1.DataGridView3.Rows.Item(0).Cells(17).ColumnIndex

        Dim S07 As String = Form1.DataGridView3.Rows.Item(0).Cells(18).ColumnIndex

        Dim S08 As String = Form1.DataGridView3.Rows.Item(0).Cells(19).ColumnIndex

        Dim S09 As String = Form1.DataGridView3.Rows.Item(0).Cells(20).ColumnIndex

        Dim S10 As String = Form1.DataGridView3.Rows.Item(0).Cells(21).ColumnIndex

        Dim S11 As String = Form1.DataGridView3.Rows.Item(0).Cells(22).ColumnIndex

        Dim S12 As String = Form1.DataGridView3.Rows.Item(0).Cells(23).ColumnIndex


        ' Row 1 values go to the "Anteil" column of the list.
        Dim Z00 As String = Form1.DataGridView3.Rows.Item(1).Cells(11).Value

        Dim Z01 As String = Form1.DataGridView3.Rows.Item(1).Cells(12).Value

        Dim Z02 As String = Form1.DataGridView3.Rows.Item(1).Cells(13).Value

        Dim Z03 As String = Form1.DataGridView3.Rows.Item(1).Cells(14).Value

        Dim Z04 As String = Form1.DataGridView3.Rows.Item(1).Cells(15).Value

        Dim Z05 As String = Form1.DataGridView3.Rows.Item(1).Cells(16).Value

        Dim Z06 As String = Form1.DataGridView3.Rows.Item(1).Cells(17).Value

        Dim Z07 As String = Form1.DataGridView3.Rows.Item(1).Cells(18).Value

        Dim Z08 As String = Form1.DataGridView3.Rows.Item(1).Cells(19).Value

        Dim Z09 As String = Form1.DataGridView3.Rows.Item(1).Cells(20).Value

        Dim Z10 As String = Form1.DataGridView3.Rows.Item(1).Cells(21).Value

        Dim Z11 As String = Form1.DataGridView3.Rows.Item(1).Cells(22).Value

        Dim Z12 As String = Form1.DataGridView3.Rows.Item(1).Cells(23).Value


        ' Each record is three fixed fields: chars 1-6 hold the row 1 value right-aligned, chars
        ' 7-18 hold the row 0 value right-aligned, and chars 19-60 hold the column name
        ' left-aligned. For example, "12,5", "1000" and "A" give "  12,5" & "        1000" & "A"
        ' padded to 42 characters.
        Dim Z0 As String = RSet(Z00, 6) & RSet(V00, 12) & LSet(Sp1, 42)

        Dim Z1 As String = RSet(Z01, 6) & RSet(V01, 12) & LSet(Sp2, 42)

        Dim Z2 As String = RSet(Z02, 6) & RSet(V02, 12) & LSet(Sp3, 42)

        Dim Z3 As String = RSet(Z03, 6) & RSet(V03, 12) & LSet(Sp4, 42)

        Dim Z4 As String = RSet(Z04, 6) & RSet(V04, 12) & LSet(Sp5, 42)

        Dim Z5 As String = RSet(Z05, 6) & RSet(V05, 12) & LSet(Sp6, 42)

        Dim Z6 As String = RSet(Z06, 6) & RSet(V06, 12) & LSet(Sp7, 42)

        Dim Z7 As String = RSet(Z07, 6) & RSet(V07, 12) & LSet(Sp8, 42)

        Dim Z8 As String = RSet(Z08, 6) & RSet(V08, 12) & LSet(Sp9, 42)

        Dim Z9 As String = RSet(Z09, 6) & RSet(V09, 12) & LSet(Sp10, 42)

        Dim Zei10 As String = RSet(Z10, 6) & RSet(V10, 12) & LSet(Sp11, 42)

        Dim Zei11 As String = RSet(Z11, 6) & RSet(V11, 12) & LSet(Sp12, 42)

        Dim Zei12 As String = RSet(Z12, 6) & RSet(V12, 12) & LSet(Sp13, 42)


        Dim NKG(12) As String

        NKG(0) = Z0

        NKG(1) = Z1

        NKG(2) = Z2

        NKG(3) = Z3

        NKG(4) = Z4

        NKG(5) = Z5

        NKG(6) = Z6

        NKG(7) = Z7

        NKG(8) = Z8

        NKG(9) = Z9

        NKG(10) = Zei10

        NKG(11) = Zei11

        NKG(12) = Zei12

        ' The strings are sorted as text, so the right-aligned row 1 field decides the order
        ' first. Leading spaces place shorter numbers ahead of longer ones, and the row 0 field
        ' breaks ties.
        Array.Sort(NKG)

        Dim z As Integer = 0

        Dim i As Integer = 0

        For s = 0 To 12

            ' The 12-character row 0 field is converted to a number for this comparison, so only
            ' variants with a positive sum get a list entry.
            If Mid(NKG(s), 7, 12) > 0 Then

                ' The entry text 0 is only a placeholder, replaced by the running number in the
                ' loop below.
                LVI1 = ListView1.Items.Add(0)

                ' Mid uses the same 1-based positions as the packed layout above, and Trim strips
                ' the padding that RSet and LSet added.
                LVI1.SubItems.Add(Trim(Mid(NKG(s), 19, 42)))

                LVI1.SubItems.Add(Trim(Mid(NKG(s), 7, 12)))

                LVI1.SubItems.Add(Trim(Mid(NKG(s), 1, 6)) & " %")

            End If

        Next

        z = ListView1.Items.Count - 1

        ' Entries are numbered 1, 2, 3 in their sorted order, counted only over the entries that
        ' passed the positive-sum filter.
        For y = 0 To z Step 1

            ListView1.Items.Item(y).Text = y + 1

            Dim pu As String = ListView1.Items.Item(y).SubItems(1).Text

            Dim ss As String = Form1.DataGridView3.Columns.Item(11).Name.ToString

            ' The entry whose name equals the first variant column, index 11, is marked light
            ' green, wherever the sort placed it.
            If Trim(ListView1.Items.Item(y).SubItems(1).Text).ToString = Form1.DataGridView3.Columns.Item(11).Name.ToString Then

                ListView1.Items.Item(y).BackColor = Color.LightGreen

            End If

        Next

        z = Nothing

        LVI1 = Nothing

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Me.Close()

        ' A ticked box opens Form1's print preview at Form1's size and prints PrintDocument2 only
        ' if the dialog returns OK; an unticked box prints it directly.
        If CheckBox1.Checked = True Then

            Form1.PrintPreviewDialog1.Height = Form1.Height

            Form1.PrintPreviewDialog1.Width = Form1.Width

            Form1.PrintPreviewDialog1.Document = Form1.PrintDocument2

            If (Form1.PrintPreviewDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                Form1.PrintDocument2.Print()

            End If

        Else

            Form1.PrintDocument2.Print()

        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Close()

    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        ' Any error here skips to l0: no selected item, so SelectedItems(0) fails, or no column in
        ' DataGridView1 with that name. The form still closes.
        On Error GoTo l0

        Dim co As String = Trim(ListView1.SelectedItems(0).SubItems(1).Text)

        Form1.DataGridView1.Rows.Item(0).Cells(co).Selected = True

l0:
        Me.Close()

    End Sub

    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click

        ' Works like the double-click handler, but the form stays open, so the user can step
        ' through several variants.
        On Error GoTo l0

        Dim co As String = Trim(ListView1.SelectedItems(0).SubItems(1).Text)

        Form1.DataGridView1.Rows.Item(0).Cells(co).Selected = True

l0:


    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
