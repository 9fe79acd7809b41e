''' <summary>
''' Prints a landscape project report from three grids on Form1 in three stages. The stages are a
''' cover page, then blocks of five rows per position from DataGridView1, then blocks of two rows
''' per group from DataGridView2. Column headings, totals and shares come from the first two rows of
''' DataGridView3. The PrintPage handler draws one page per call and keeps its place across calls in
''' the form's fields, so every entry point (direct print, preview, BeginPrint and EndPrint) first
''' resets those fields and reads the grid row counts. The flags DruckDBEnde, DruckLVEnde,
''' DruckSUEnde and Druckende choose the stage of each page, and CheckBox1 skips the position stage.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' Left edge of the page frame in millimetres, once PrintPage has applied its scale. It is
    ''' never changed while printing, so every column keeps a fixed offset from it.
    ''' </summary>
    Dim Sx As Integer = 8
    ''' <summary>
    ''' Top of the block being drawn, in millimetres. PrintPage adds 28 per position block or 16 per
    ''' group block and sets it back to 7 at each page break, so it must start at 7 for every run.
    ''' </summary>
    Dim Sy As Integer = 7
    ''' <summary>
    ''' Page number printed in each header. The cover page is 1, and it rises once per finished page
    ''' except after the last totals page, where nothing follows.
    ''' </summary>
    Dim Seite As Integer = 1
    ''' <summary>
    ''' Highest row index of DataGridView1 (Rows.Count - 1), taken when a run starts. A position
    ''' block is drawn only while iLVn + 4 stays below it, so the row at this index itself is never
    ''' read.
    ''' </summary>
    Dim RowsLV As Integer = 0
    ''' <summary>
    ''' Highest row index of DataGridView2 (Rows.Count - 1), taken when a run starts. A group block
    ''' is drawn only while iSUn + 1 stays below it.
    ''' </summary>
    Dim RowsSU As Integer = 0
    ''' <summary>
    ''' Index of the first DataGridView1 row of the next position block. It keeps its value from one
    ''' page to the next and advances by 6 per block.
    ''' </summary>
    Dim iLVn As Integer = 0
    ''' <summary>
    ''' Index of the first DataGridView2 row of the next group block. It keeps its value from one
    ''' page to the next and advances by 3 per block.
    ''' </summary>
    Dim iSUn As Integer = 0
    Dim nRow As Integer = 0
    ''' <summary>
    ''' True once the cover page has been drawn. While it is False, PrintPage draws only the cover.
    ''' </summary>
    Dim DruckDBEnde As Boolean = False
    ''' <summary>
    ''' True once all position blocks are drawn, so later pages skip the position stage.
    ''' </summary>
    Dim DruckLVEnde As Boolean = False
    ''' <summary>
    ''' Starts True, which keeps the totals stage off. It becomes False when the positions run out
    ''' or when CheckBox1 is ticked, and from then on each page draws group totals.
    ''' </summary>
    Dim DruckSUEnde As Boolean = True
    ''' <summary>
    ''' Set True only after the last group block is drawn, and PrintPage then reports no more pages.
    ''' The label of the same name near the end of PrintPage is a separate identifier.
    ''' </summary>
    Dim Druckende As Boolean = False
    ''' <summary>
    ''' Sets the document to landscape and binds the page setup, print and preview dialogs to the
    ''' one PrintDocumentLV, so all of them render through the same PrintPage handler.
    ''' </summary>
    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PrintDocumentLV.DefaultPageSettings.Landscape = True
        PageSetupDialog1.Document = PrintDocumentLV
        PrintDialog1.Document = PrintDocumentLV
        PrintPreviewDialog1.Document = PrintDocumentLV
        Form1.VorschauDruckbar(PrintPreviewDialog1, PrintDocumentLV)

        ' Shows the saved printer name only when one is stored; otherwise Label2 keeps its
        ' designer text.
        If My.Settings.Druckerauswahl <> "" Then Label2.Text = My.Settings.Druckerauswahl
    End Sub

    ''' <summary>
    ''' Prints without a preview; DruckStart closes this form afterwards.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DruckStart()
    End Sub

    ''' <summary>
    ''' Runs at the start of every print run, including the render the preview dialog asks for, and
    ''' repeats the same reset as DruckStart and Button3. Without it, a second run would carry on
    ''' from the page number and row indexes where the previous run stopped.
    ''' </summary>
    Private Sub PrintDocumentLV_BeginPrint(sender As Object, e As Printing.PrintEventArgs) _
Handles PrintDocumentLV.BeginPrint

        PrintDocumentLV.Dispose()
        ' Layout of Form1 and its first grid is held while the row counts are read, and it resumes
        ' at the end of this handler.
        Form1.DataGridView1.SuspendLayout()
        Form1.SuspendLayout()

        DruckDBEnde = False
        DruckLVEnde = False
        DruckSUEnde = True
        Druckende = False
        Sx = 8
        Sy = 7
        Seite = 1
        RowsLV = 0
        RowsSU = 0
        iLVn = 0
        iSUn = 0
        nRow = 0

        ' Each side is set to 10, in the hundredths of an inch that Margins uses. PrintPage places
        ' everything from fixed millimetre offsets and never reads these margins. Setting Rand to
        ' Nothing only drops the local reference.
        Dim Rand As Printing.Margins
        Rand = PrintDocumentLV.DefaultPageSettings.Margins
        Rand.Left = 10
        Rand.Right = 10
        Rand.Top = 10
        Rand.Bottom = 10
        Rand = Nothing

        ' Row counts are read once per run, and PrintPage bounds all its row reads by them. With
        ' 13 rows in DataGridView1, RowsLV is 12.
        RowsLV = Form1.DataGridView1.Rows.Count - 1
        RowsSU = Form1.DataGridView2.Rows.Count - 1

        ' When a printer name is stored, it is written into the default page settings for this
        ' run; an empty setting leaves the printer as it is.
        If My.Settings.Druckerauswahl <> "" Then
            PrintDocumentLV.DefaultPageSettings.PrinterSettings.PrinterName = My.Settings.Druckerauswahl
        End If

        Form1.DataGridView1.ResumeLayout()
        Form1.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Puts every field back to its start value after a run ends, so the next run, such as printing
    ''' after a preview, begins again with the cover page.
    ''' </summary>
    Private Sub PrintDocumentLV_EndPrint(sender As Object, e As Printing.PrintEventArgs) _
Handles PrintDocumentLV.EndPrint

        DruckDBEnde = False
        DruckLVEnde = False
        DruckSUEnde = True
        Druckende = False
        Sx = 8
        Sy = 7
        Seite = 1
        RowsLV = 0
        RowsSU = 0
        iLVn = 0
        iSUn = 0
        nRow = 0

    End Sub
    ''' <summary>
    ''' Shows the preview. It resets the state and reads the row counts like DruckStart, sizes the
    ''' preview to Form1, and sends the document to the printer only when ShowDialog returns OK.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        DruckDBEnde = False
        DruckLVEnde = False
        DruckSUEnde = True
        Druckende = False
        Sx = 8
        Sy = 7
        Seite = 1
        RowsLV = 0
        RowsSU = 0
        iLVn = 0
        iSUn = 0
        nRow = 0

        Dim Rand As Printing.Margins
        Rand = PrintDocumentLV.DefaultPageSettings.Margins
        Rand.Left = 10
        Rand.Right = 10
        Rand.Top = 10
        Rand.Bottom = 10
        Rand = Nothing

        RowsLV = Form1.DataGridView1.Rows.Count - 1
        RowsSU = Form1.DataGridView2.Rows.Count - 1

        If My.Settings.Druckerauswahl <> "" Then
            PrintDocumentLV.DefaultPageSettings.PrinterSettings.PrinterName = My.Settings.Druckerauswahl
        End If


        ' The preview window takes the same height and width as Form1.
        PrintPreviewDialog1.Height = Form1.Height
        PrintPreviewDialog1.Width = Form1.Width

        If PrintPreviewDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Printing here starts a new run, so BeginPrint resets the fields that the preview
            ' rendering left behind.
            PrintDocumentLV.Print()

        End If

    End Sub
    ''' <summary>
    ''' Prints straight to the printer with the same reset and row counts as BeginPrint. Print
    ''' returns only after the whole document has gone through PrintPage, so ResumeLayout and Close
    ''' run after the last page.
    ''' </summary>
    Sub DruckStart()
        Form1.SuspendLayout()
        DruckDBEnde = False
        DruckLVEnde = False
        DruckSUEnde = True
        Druckende = False
        Sx = 8
        Sy = 7
        Seite = 1
        RowsLV = 0
        RowsSU = 0
        iLVn = 0
        iSUn = 0
        nRow = 0

        Dim Rand As Printing.Margins
        Rand = PrintDocumentLV.DefaultPageSettings.Margins
        Rand.Left = 10
        Rand.Right = 10
        Rand.Top = 10
        Rand.Bottom = 10
        Rand = Nothing

        RowsLV = Form1.DataGridView1.Rows.Count - 1
        RowsSU = Form1.DataGridView2.Rows.Count - 1

        If My.Settings.Druckerauswahl <> "" Then
            PrintDocumentLV.DefaultPageSettings.PrinterSettings.PrinterName = My.Settings.Druckerauswahl
        End If

        PrintDocumentLV.Print()
        Form1.ResumeLayout()
        ' The form closes after printing, so a direct print also ends this dialog.
        Me.Close()

    End Sub
    ''' <summary>
    ''' Draws exactly one page per call and chooses its stage from the fields. The cover is drawn
    ''' while DruckDBEnde is False, position pages while CheckBox1 is clear and DruckLVEnde is
    ''' False, and group-total pages once DruckSUEnde is False. Flags and row indexes carry over to
    ''' the next call, and HasMorePages stays True until Druckende is set.
    ''' </summary>
    Private Sub PrintDocumentLV_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentLV.PrintPage

        ' Column headings are the names of DataGridView3 columns 11 to 23, cut by Mid to their
        ' first 10 characters; shorter names stay whole. These 13 headings match the 13 value
        ' columns drawn below, so DataGridView3 needs at least 24 columns, and it needs at least
        ' two rows for the total and share lines.
        Dim SA01 As String = Mid(Form1.DataGridView3.Columns(11).Name.ToString(), 1, 10)
        Dim SA02 As String = Mid(Form1.DataGridView3.Columns(12).Name.ToString(), 1, 10)
        Dim SA03 As String = Mid(Form1.DataGridView3.Columns(13).Name.ToString(), 1, 10)
        Dim SA04 As String = Mid(Form1.DataGridView3.Columns(14).Name.ToString(), 1, 10)
        Dim SA05 As String = Mid(Form1.DataGridView3.Columns(15).Name.ToString(), 1, 10)
        Dim SA06 As String = Mid(Form1.DataGridView3.Columns(16).Name.ToString(), 1, 10)
        Dim SA07 As String = Mid(Form1.DataGridView3.Columns(17).Name.ToString(), 1, 10)
        Dim SA08 As String = Mid(Form1.DataGridView3.Columns(18).Name.ToString(), 1, 10)
        Dim SA09 As String = Mid(Form1.DataGridView3.Columns(19).Name.ToString(), 1, 10)
        Dim SA10 As String = Mid(Form1.DataGridView3.Columns(20).Name.ToString(), 1, 10)
        Dim SA11 As String = Mid(Form1.DataGridView3.Columns(21).Name.ToString(), 1, 10)
        Dim SA12 As String = Mid(Form1.DataGridView3.Columns(22).Name.ToString(), 1, 10)
        Dim SA13 As String = Mid(Form1.DataGridView3.Columns(23).Name.ToString(), 1, 10)

        ' Short name for the page's Graphics. Every drawing call below goes through it after the
        ' millimetre scale is applied.
        Dim dgr As Graphics = e.Graphics
        ' From here on every coordinate and the pen width are in millimetres: a scale from the
        ' page's 1/100 inch, not PageUnit, which Mono's DrawString ignores when it places text.
        ' The scale enlarges the fonts as well, so their point sizes are taken times 0.254. It
        ' is added to the page's own transform, which Mono's printer page has (Form1.MonoDruck).
        dgr.MultiplyTransform(New Drawing2D.Matrix(100 / 25.4F, 0, 0, 100 / 25.4F, 0, 0))
        ' Point sizes are 8, 8 bold, 12 bold and 48 bold; the 48 point font is used only for the
        ' large gray title on the cover.
        Dim Schrift As New System.Drawing.Font("Arial", 8 * 0.254F)
        Dim SchriftFett As New System.Drawing.Font("Arial", 8 * 0.254F, FontStyle.Bold)
        Dim SchriftGross As New System.Drawing.Font("Arial", 12 * 0.254F, FontStyle.Bold)
        Dim SchriftGrau As New System.Drawing.Font("Arial", 48 * 0.254F, FontStyle.Bold)

        ' Far alignment makes the given x the right end of the text, so each value ends at its
        ' column's right border, for example Sx + 35 for the first column.
        Dim Text_rechts As New StringFormat()
        Text_rechts.Alignment = StringAlignment.Far

        Dim Text_links As New StringFormat()
        Text_links.Alignment = StringAlignment.Near

        ' Gray hairline pen. The scale applies to pen widths too, so a width of 0.1 gives 0.1 mm
        ' on paper.
        Dim objPen As New Pen(Brushes.Gray)
        objPen.Width = 0.1
        objPen.LineJoin = Drawing2D.LineJoin.Bevel

        ' Cover page: project name, large gray title, the Angebotsabgabe setting and the page
        ' number inside the frame. No grid is read here, so an empty project still prints this
        ' page.
        If DruckDBEnde = False Then
            dgr.DrawString("Projekt:", SchriftFett, Brushes.Black, Sx + 3, Sy + 3, Text_links)
            dgr.DrawString(My.Settings.Projektname, SchriftGross, Brushes.Black, Sx + 18, Sy + 2, Text_links)
            dgr.DrawString("Projektausdruck", SchriftGrau, Brushes.LightGray, Sx + 65, Sy + 60, Text_links)
            dgr.DrawString("Angebotsabgabe:  " & My.Settings.Angebotsabgabe, SchriftGross, Brushes.Black, Sx + 67, Sy + 100, Text_links)
            dgr.DrawString("Seite:", SchriftFett, Brushes.Black, Sx + 242, Sy + 3, Text_links)
            ' Seite is an Integer that VB turns into text for DrawString.
            dgr.DrawString(Seite, SchriftGross, Brushes.Black, Sx + 255, Sy + 2, Text_links)
            ' The frame is 275 by 190 mm from (8, 7), so its right edge is at 283 mm and its
            ' bottom at 197 mm. The landscape page must be at least that large for the frame to
            ' print whole.
            dgr.DrawRectangle(objPen, New Rectangle(Sx, Sy, 275, 190))
            dgr.DrawLine(objPen, Sx, Sy + 8, Sx + 275, Sy + 8)

            ' After these two lines the flow reaches the Druckende label with Druckende still
            ' False, so another page is requested.
            DruckDBEnde = True
            Seite += 1
        Else

            ' Position stage. With CheckBox1 ticked this block is skipped on every page, and the
            ' totals stage below runs instead.
            If CheckBox1.Checked = False AndAlso DruckLVEnde = False Then

                dgr.DrawRectangle(objPen, New Rectangle(Sx, Sy, 275, 190))
                dgr.DrawLine(objPen, Sx, Sy + 8, Sx + 275, Sy + 8)
                ' Header band: lines at 8, 12 and 16 mm bound the heading, total and share rows,
                ' and the blue bar fills the space from 20 to 22 mm under them.
                dgr.DrawLine(objPen, Sx, Sy + 12, Sx + 275, Sy + 12)
                dgr.DrawLine(objPen, Sx, Sy + 16, Sx + 275, Sy + 16)
                dgr.DrawLine(objPen, Sx, Sy + 20, Sx + 275, Sy + 20)
                dgr.FillRectangle(Brushes.Blue, New Rectangle(Sx, Sy + 20, 275, 2))
                Dim i2 As Integer = 0
                Dim i3 As Integer = 12
                Dim x As Integer = 15
                ' Column rules: one at 15 mm closes the label column, then x takes 35, 55, ...
                ' 255, twelve more. With the frame's right edge at 275 this gives 13 columns of 20
                ' mm, one for each of DataGridView3 columns 11 to 23.
                dgr.DrawLine(objPen, Sx + 15, Sy + 8, Sx + 15, Sy + 20)
                For i3 = 1 To 12
                    x = x + 20
                    dgr.DrawLine(objPen, Sx + x, Sy + 8, Sx + x, Sy + 20)
                Next
                dgr.DrawString("Projekt:", SchriftFett, Brushes.Black, Sx + 3, Sy + 3, Text_links)
                dgr.DrawString(My.Settings.Projektname, SchriftGross, Brushes.Black, Sx + 18, Sy + 2, Text_links)
                ' The blue stage title sits 150 mm in, between the project name and the page
                ' number. Those two stay at the same spots as on the cover.
                dgr.DrawString("Leistungsverzeichnis", SchriftGross, Brushes.Blue, Sx + 150, Sy + 2, Text_links)
                dgr.DrawString("Seite:", SchriftFett, Brushes.Black, Sx + 242, Sy + 3, Text_links)
                dgr.DrawString(Seite, SchriftGross, Brushes.Black, Sx + 255, Sy + 2, Text_links)
                dgr.DrawString("Summe", Schrift, Brushes.Black, Sx, Sy + 13, Text_links)
                dgr.DrawString("Anteil", Schrift, Brushes.Green, Sx, Sy + 17, Text_links)
                ' A column appears only where DataGridView3 row 0 holds a nonzero value. The cell
                ' text is compared with the number 0, so it must convert to a number. The same
                ' test guards the heading, total and share rows and every block below, so a hidden
                ' column stays blank down the whole page.
                If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(SA01, Schrift, Brushes.Gray, Sx + 35, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(SA02, Schrift, Brushes.Gray, Sx + 55, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(SA03, Schrift, Brushes.Gray, Sx + 75, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(SA04, Schrift, Brushes.Gray, Sx + 95, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(SA05, Schrift, Brushes.Gray, Sx + 115, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(SA06, Schrift, Brushes.Gray, Sx + 135, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(SA07, Schrift, Brushes.Gray, Sx + 155, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(SA08, Schrift, Brushes.Gray, Sx + 175, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(SA09, Schrift, Brushes.Gray, Sx + 195, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(SA10, Schrift, Brushes.Gray, Sx + 215, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(SA11, Schrift, Brushes.Gray, Sx + 235, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(SA12, Schrift, Brushes.Gray, Sx + 255, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(SA13, Schrift, Brushes.Gray, Sx + 275, Sy + 9, Text_rechts)

                ' Total row: values from DataGridView3 row 0, right-aligned at each column's
                ' border, 13 mm below Sy.
                If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(11).Value.ToString, Schrift, Brushes.Black, Sx + 35, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(12).Value.ToString, Schrift, Brushes.Black, Sx + 55, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(13).Value.ToString, Schrift, Brushes.Black, Sx + 75, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(14).Value.ToString, Schrift, Brushes.Black, Sx + 95, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(15).Value.ToString, Schrift, Brushes.Black, Sx + 115, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(16).Value.ToString, Schrift, Brushes.Black, Sx + 135, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(17).Value.ToString, Schrift, Brushes.Black, Sx + 155, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(18).Value.ToString, Schrift, Brushes.Black, Sx + 175, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(19).Value.ToString, Schrift, Brushes.Black, Sx + 195, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(20).Value.ToString, Schrift, Brushes.Black, Sx + 215, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(21).Value.ToString, Schrift, Brushes.Black, Sx + 235, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(22).Value.ToString, Schrift, Brushes.Black, Sx + 255, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(23).Value.ToString, Schrift, Brushes.Black, Sx + 275, Sy + 13, Text_rechts)

                ' Share row: the values come from DataGridView3 row 1, but whether each one is
                ' shown still depends on row 0, so a share is hidden wherever its total is zero.
                If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(11).Value.ToString, Schrift, Brushes.Green, Sx + 35, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(12).Value.ToString, Schrift, Brushes.Green, Sx + 55, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(13).Value.ToString, Schrift, Brushes.Green, Sx + 75, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(14).Value.ToString, Schrift, Brushes.Green, Sx + 95, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(15).Value.ToString, Schrift, Brushes.Green, Sx + 115, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(16).Value.ToString, Schrift, Brushes.Green, Sx + 135, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(17).Value.ToString, Schrift, Brushes.Green, Sx + 155, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(18).Value.ToString, Schrift, Brushes.Green, Sx + 175, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(19).Value.ToString, Schrift, Brushes.Green, Sx + 195, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(20).Value.ToString, Schrift, Brushes.Green, Sx + 215, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(21).Value.ToString, Schrift, Brushes.Green, Sx + 235, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(22).Value.ToString, Schrift, Brushes.Green, Sx + 255, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(23).Value.ToString, Schrift, Brushes.Green, Sx + 275, Sy + 17, Text_rechts)
                Dim i4 As Integer = 0
                Dim y As Integer = 22
                ' 41 ruled lines every 4 mm from 26 to 186 mm below Sy (22 + 41 × 4 = 186), the
                ' last one 4 mm above the frame's bottom at 190.
                For i4 = 1 To 41
                    y = y + 4
                    dgr.DrawLine(objPen, Sx, Sy + y, Sx + 275, Sy + y)
                Next
                ' Up to six position blocks per page, each 28 mm tall. Sy takes 7, 35, 63, 91, 119
                ' and 147, and the sixth block's rules end at 147 + 50 = 197, the frame's bottom
                ' edge.
                For i1 = 1 To 6
                    ' A block needs rows iLVn to iLVn + 4. With 13 rows (RowsLV 12), blocks start
                    ' at 0 and 6, and the loop stops at 12 because 12 > 7. With fewer than six
                    ' rows no block fits, yet this page still gets its frame, header and ruling.
                    If iLVn > RowsLV - 5 Then Exit For
                    Dim i9 As Integer = 12
                    Dim x1 As Integer = 15
                    ' Vertical rules inside the block run from 26 to 50 mm, from the column-name
                    ' row down to just below the share line.
                    dgr.DrawLine(objPen, Sx + 15, Sy + 26, Sx + 15, Sy + 50)
                    For i9 = 1 To 12
                        x1 = x1 + 20
                        dgr.DrawLine(objPen, Sx + x1, Sy + 26, Sx + x1, Sy + 50)
                    Next
                    ' Row iLVn holds the position number in cell 0 and the heading parts in cells
                    ' 1 to 9. The same row also supplies the PRA1 values below.
                    Dim POS As String = Form1.DataGridView1.Rows(iLVn).Cells(0).Value.ToString
                    Dim LV01 As String = Form1.DataGridView1.Rows(iLVn).Cells(1).Value.ToString
                    Dim LV02 As String = Form1.DataGridView1.Rows(iLVn).Cells(2).Value.ToString
                    Dim LV03 As String = Form1.DataGridView1.Rows(iLVn).Cells(3).Value.ToString
                    Dim LV04 As String = Form1.DataGridView1.Rows(iLVn).Cells(4).Value.ToString
                    Dim LV05 As String = Form1.DataGridView1.Rows(iLVn).Cells(5).Value.ToString
                    Dim LV06 As String = Form1.DataGridView1.Rows(iLVn).Cells(6).Value.ToString
                    Dim LV07 As String = Form1.DataGridView1.Rows(iLVn).Cells(7).Value.ToString
                    Dim LV08 As String = Form1.DataGridView1.Rows(iLVn).Cells(8).Value.ToString
                    Dim LV09 As String = Form1.DataGridView1.Rows(iLVn).Cells(9).Value.ToString
                    ' The position number goes at the block's top left, 23 mm below Sy, just above
                    ' the block's first ruled line.
                    dgr.DrawString(POS, SchriftFett, Brushes.Black, Sx, Sy + 23, Text_links)
                    ' The heading joins cells 1, 2, 3, 4, 6, 5 and 7 in that order with single
                    ' spaces, starting 8 mm in, after the position number.
                    dgr.DrawString(LV01 & " " & LV02 & " " & LV03 & " " & LV04 & " " & LV06 & " " & LV05 & " " & LV07, SchriftFett, Brushes.Black, Sx + 8, Sy + 23, Text_links)
                    ' Cells 8 and 9 are joined by two spaces and right-aligned against the frame's
                    ' right edge on the same line.
                    dgr.DrawString(LV08 & "  " & LV09, SchriftFett, Brushes.Black, Sx + 275, Sy + 23, Text_rechts)
                    ' Row labels for the five lines of a block, at 31, 35, 39, 43 and 47 mm. They
                    ' pair with rows iLVn to iLVn + 4 in that order, with EP in blue and Anteil in
                    ' green like their values.
                    dgr.DrawString("PRA1", Schrift, Brushes.Black, Sx, Sy + 31, Text_links)
                    dgr.DrawString("PRA2", Schrift, Brushes.Black, Sx, Sy + 35, Text_links)
                    dgr.DrawString("EP", Schrift, Brushes.Blue, Sx, Sy + 39, Text_links)
                    dgr.DrawString("PP", Schrift, Brushes.Black, Sx, Sy + 43, Text_links)
                    dgr.DrawString("Anteil", Schrift, Brushes.Green, Sx, Sy + 47, Text_links)

                    ' Column headings repeat inside every block at 27 mm, under the same
                    ' visibility rule as the page header.
                    If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(SA01, Schrift, Brushes.Gray, Sx + 35, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(SA02, Schrift, Brushes.Gray, Sx + 55, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(SA03, Schrift, Brushes.Gray, Sx + 75, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(SA04, Schrift, Brushes.Gray, Sx + 95, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(SA05, Schrift, Brushes.Gray, Sx + 115, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(SA06, Schrift, Brushes.Gray, Sx + 135, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(SA07, Schrift, Brushes.Gray, Sx + 155, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(SA08, Schrift, Brushes.Gray, Sx + 175, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(SA09, Schrift, Brushes.Gray, Sx + 195, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(SA10, Schrift, Brushes.Gray, Sx + 215, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(SA11, Schrift, Brushes.Gray, Sx + 235, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(SA12, Schrift, Brushes.Gray, Sx + 255, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(SA13, Schrift, Brushes.Gray, Sx + 275, Sy + 27, Text_rechts)

                    ' For each visible column, the five consecutive grid rows from iLVn give that
                    ' column's value on the five lines of the block. A block is therefore five
                    ' grid rows read downwards and shown in columns 11 to 23.
                    If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(11).Value.ToString, Schrift, Brushes.Black, Sx + 35, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(11).Value.ToString, Schrift, Brushes.Black, Sx + 35, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(11).Value.ToString, Schrift, Brushes.Blue, Sx + 35, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(11).Value.ToString, Schrift, Brushes.Black, Sx + 35, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(11).Value.ToString, Schrift, Brushes.Green, Sx + 35, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(12).Value.ToString, Schrift, Brushes.Black, Sx + 55, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(12).Value.ToString, Schrift, Brushes.Black, Sx + 55, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(12).Value.ToString, Schrift, Brushes.Blue, Sx + 55, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(12).Value.ToString, Schrift, Brushes.Black, Sx + 55, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(12).Value.ToString, Schrift, Brushes.Green, Sx + 55, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(13).Value.ToString, Schrift, Brushes.Black, Sx + 75, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(13).Value.ToString, Schrift, Brushes.Black, Sx + 75, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(13).Value.ToString, Schrift, Brushes.Blue, Sx + 75, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(13).Value.ToString, Schrift, Brushes.Black, Sx + 75, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(13).Value.ToString, Schrift, Brushes.Green, Sx + 75, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(14).Value.ToString, Schrift, Brushes.Black, Sx + 95, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(14).Value.ToString, Schrift, Brushes.Black, Sx + 95, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(14).Value.ToString, Schrift, Brushes.Blue, Sx + 95, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(14).Value.ToString, Schrift, Brushes.Black, Sx + 95, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(14).Value.ToString, Schrift, Brushes.Green, Sx + 95, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(15).Value.ToString, Schrift, Brushes.Black, Sx + 115, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(15).Value.ToString, Schrift, Brushes.Black, Sx + 115, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(15).Value.ToString, Schrift, Brushes.Blue, Sx + 115, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(15).Value.ToString, Schrift, Brushes.Black, Sx + 115, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(15).Value.ToString, Schrift, Brushes.Green, Sx + 115, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(16).Value.ToString, Schrift, Brushes.Black, Sx + 135, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(16).Value.ToString, Schrift, Brushes.Black, Sx + 135, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(16).Value.ToString, Schrift, Brushes.Blue, Sx + 135, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(16).Value.ToString, Schrift, Brushes.Black, Sx + 135, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(16).Value.ToString, Schrift, Brushes.Green, Sx + 135, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(17).Value.ToString, Schrift, Brushes.Black, Sx + 155, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(17).Value.ToString, Schrift, Brushes.Black, Sx + 155, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(17).Value.ToString, Schrift, Brushes.Blue, Sx + 155, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(17).Value.ToString, Schrift, Brushes.Black, Sx + 155, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(17).Value.ToString, Schrift, Brushes.Green, Sx + 155, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(18).Value.ToString, Schrift, Brushes.Black, Sx + 175, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(18).Value.ToString, Schrift, Brushes.Black, Sx + 175, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(18).Value.ToString, Schrift, Brushes.Blue, Sx + 175, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(18).Value.ToString, Schrift, Brushes.Black, Sx + 175, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(18).Value.ToString, Schrift, Brushes.Green, Sx + 175, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(19).Value.ToString, Schrift, Brushes.Black, Sx + 195, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(19).Value.ToString, Schrift, Brushes.Black, Sx + 195, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(19).Value.ToString, Schrift, Brushes.Blue, Sx + 195, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(19).Value.ToString, Schrift, Brushes.Black, Sx + 195, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(19).Value.ToString, Schrift, Brushes.Green, Sx + 195, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(20).Value.ToString, Schrift, Brushes.Black, Sx + 215, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(20).Value.ToString, Schrift, Brushes.Black, Sx + 215, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(20).Value.ToString, Schrift, Brushes.Blue, Sx + 215, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(20).Value.ToString, Schrift, Brushes.Black, Sx + 215, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(20).Value.ToString, Schrift, Brushes.Green, Sx + 215, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(21).Value.ToString, Schrift, Brushes.Black, Sx + 235, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(21).Value.ToString, Schrift, Brushes.Black, Sx + 235, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(21).Value.ToString, Schrift, Brushes.Blue, Sx + 235, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(21).Value.ToString, Schrift, Brushes.Black, Sx + 235, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(21).Value.ToString, Schrift, Brushes.Green, Sx + 235, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(22).Value.ToString, Schrift, Brushes.Black, Sx + 255, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(22).Value.ToString, Schrift, Brushes.Black, Sx + 255, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(22).Value.ToString, Schrift, Brushes.Blue, Sx + 255, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(22).Value.ToString, Schrift, Brushes.Black, Sx + 255, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(22).Value.ToString, Schrift, Brushes.Green, Sx + 255, Sy + 47, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn).Cells(23).Value.ToString, Schrift, Brushes.Black, Sx + 275, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 1).Cells(23).Value.ToString, Schrift, Brushes.Black, Sx + 275, Sy + 35, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 2).Cells(23).Value.ToString, Schrift, Brushes.Blue, Sx + 275, Sy + 39, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 3).Cells(23).Value.ToString, Schrift, Brushes.Black, Sx + 275, Sy + 43, Text_rechts)
                        dgr.DrawString(Form1.DataGridView1.Rows(iLVn + 4).Cells(23).Value.ToString, Schrift, Brushes.Green, Sx + 275, Sy + 47, Text_rechts)
                    End If
                    ' The next block starts 28 mm lower. iLVn skips six rows, so of each run of
                    ' six consecutive rows only the first five are printed.
                    Sy += 28
                    iLVn += 6
                Next


                ' Once iLVn passes RowsLV - 5 the position pages end. The GoTo skips the totals
                ' section on this page, so the totals start on a fresh page. Druckende stays
                ' False, so HasMorePages is still set to True.
                If iLVn > RowsLV - 5 Then
                    Sy = 7
                    Seite += 1
                    DruckSUEnde = False
                    DruckLVEnde = True
                    GoTo Druckende
                End If
                ' More positions remain, so the next page starts at the top. DruckSUEnde is still
                ' True here, so the totals section below is skipped and HasMorePages stays True.
                Seite += 1
                Sy = 7

            End If

            ' A ticked CheckBox1 opens the totals stage at once, on the page right after the
            ' cover.
            If CheckBox1.Checked = True Then DruckSUEnde = False

            ' Totals stage: it runs on the page after the last position page, because the jump
            ' kept it off that page, or on every page after the cover when CheckBox1 is ticked.
            If DruckSUEnde = False Then

                dgr.DrawRectangle(objPen, New Rectangle(Sx, Sy, 275, 190))
                dgr.DrawLine(objPen, Sx, Sy + 8, Sx + 275, Sy + 8)
                dgr.DrawLine(objPen, Sx, Sy + 12, Sx + 275, Sy + 12)
                dgr.DrawLine(objPen, Sx, Sy + 16, Sx + 275, Sy + 16)
                dgr.DrawLine(objPen, Sx, Sy + 20, Sx + 275, Sy + 20)
                ' The green bar marks the totals pages where the position pages use blue. The
                ' rules and the three header rows match the position layout.
                dgr.FillRectangle(Brushes.Green, New Rectangle(Sx, Sy + 20, 275, 2))
                Dim i5 As Integer = 0
                Dim i6 As Integer = 12
                Dim x2 As Integer = 15
                dgr.DrawLine(objPen, Sx + 15, Sy + 8, Sx + 15, Sy + 20)
                For i6 = 1 To 12
                    x2 = x2 + 20
                    dgr.DrawLine(objPen, Sx + x2, Sy + 8, Sx + x2, Sy + 20)
                Next
                dgr.DrawString("Projekt:", SchriftFett, Brushes.Black, Sx + 3, Sy + 3, Text_links)
                dgr.DrawString(My.Settings.Projektname, SchriftGross, Brushes.Black, Sx + 18, Sy + 2, Text_links)
                ' The stage title Gruppensummen takes the spot the position pages use for their
                ' own title.
                dgr.DrawString("Gruppensummen", SchriftGross, Brushes.Green, Sx + 150, Sy + 2, Text_links)
                dgr.DrawString("Seite:", SchriftFett, Brushes.Black, Sx + 242, Sy + 3, Text_links)
                dgr.DrawString(Seite, SchriftGross, Brushes.Black, Sx + 255, Sy + 2, Text_links)
                dgr.DrawString("Summe", Schrift, Brushes.Black, Sx, Sy + 13, Text_links)
                dgr.DrawString("Anteil", Schrift, Brushes.Green, Sx, Sy + 17, Text_links)
                If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(SA01, Schrift, Brushes.Gray, Sx + 35, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(SA02, Schrift, Brushes.Gray, Sx + 55, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(SA03, Schrift, Brushes.Gray, Sx + 75, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(SA04, Schrift, Brushes.Gray, Sx + 95, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(SA05, Schrift, Brushes.Gray, Sx + 115, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(SA06, Schrift, Brushes.Gray, Sx + 135, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(SA07, Schrift, Brushes.Gray, Sx + 155, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(SA08, Schrift, Brushes.Gray, Sx + 175, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(SA09, Schrift, Brushes.Gray, Sx + 195, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(SA10, Schrift, Brushes.Gray, Sx + 215, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(SA11, Schrift, Brushes.Gray, Sx + 235, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(SA12, Schrift, Brushes.Gray, Sx + 255, Sy + 9, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(SA13, Schrift, Brushes.Gray, Sx + 275, Sy + 9, Text_rechts)

                If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(11).Value.ToString, Schrift, Brushes.Black, Sx + 35, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(12).Value.ToString, Schrift, Brushes.Black, Sx + 55, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(13).Value.ToString, Schrift, Brushes.Black, Sx + 75, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(14).Value.ToString, Schrift, Brushes.Black, Sx + 95, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(15).Value.ToString, Schrift, Brushes.Black, Sx + 115, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(16).Value.ToString, Schrift, Brushes.Black, Sx + 135, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(17).Value.ToString, Schrift, Brushes.Black, Sx + 155, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(18).Value.ToString, Schrift, Brushes.Black, Sx + 175, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(19).Value.ToString, Schrift, Brushes.Black, Sx + 195, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(20).Value.ToString, Schrift, Brushes.Black, Sx + 215, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(21).Value.ToString, Schrift, Brushes.Black, Sx + 235, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(22).Value.ToString, Schrift, Brushes.Black, Sx + 255, Sy + 13, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(0).Cells(23).Value.ToString, Schrift, Brushes.Black, Sx + 275, Sy + 13, Text_rechts)

                If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(11).Value.ToString, Schrift, Brushes.Green, Sx + 35, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(12).Value.ToString, Schrift, Brushes.Green, Sx + 55, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(13).Value.ToString, Schrift, Brushes.Green, Sx + 75, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(14).Value.ToString, Schrift, Brushes.Green, Sx + 95, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(15).Value.ToString, Schrift, Brushes.Green, Sx + 115, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(16).Value.ToString, Schrift, Brushes.Green, Sx + 135, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(17).Value.ToString, Schrift, Brushes.Green, Sx + 155, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(18).Value.ToString, Schrift, Brushes.Green, Sx + 175, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(19).Value.ToString, Schrift, Brushes.Green, Sx + 195, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(20).Value.ToString, Schrift, Brushes.Green, Sx + 215, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(21).Value.ToString, Schrift, Brushes.Green, Sx + 235, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(22).Value.ToString, Schrift, Brushes.Green, Sx + 255, Sy + 17, Text_rechts)
                If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(Form1.DataGridView3.Rows(1).Cells(23).Value.ToString, Schrift, Brushes.Green, Sx + 275, Sy + 17, Text_rechts)
                ' The same 41 rules at 4 mm spacing as on the position pages, so the page looks
                ' alike even when fewer blocks fill it.
                Dim i10 As Integer = 0
                Dim y2 As Integer = 22
                For i10 = 1 To 41
                    y2 = y2 + 4
                    dgr.DrawLine(objPen, Sx, Sy + y2, Sx + 275, Sy + y2)
                Next
                ' Up to ten group blocks per page, each 16 mm tall. Sy runs 7, 23, ... 151, and
                ' the tenth block's rules end at 151 + 38 = 189, inside the frame's bottom at 197.
                For i7 = 1 To 10
                    ' A block needs rows iSUn and iSUn + 1. With 10 rows in DataGridView2 (RowsSU
                    ' 9), blocks start at 0, 3 and 6, and the loop stops at 9 because 9 > 7.
                    If iSUn > RowsSU - 2 Then Exit For
                    Dim i8 As Integer = 12
                    Dim x3 As Integer = 15
                    ' Vertical rules of a group block run from 26 to 38 mm, just past the share
                    ' line at 35.
                    dgr.DrawLine(objPen, Sx + 15, Sy + 26, Sx + 15, Sy + 38)
                    For i8 = 1 To 12
                        x3 = x3 + 20
                        dgr.DrawLine(objPen, Sx + x3, Sy + 26, Sx + x3, Sy + 38)
                    Next
                    ' Cells 1, 2 and 3 hold the group number parts, cell 7 the label text, and
                    ' cell 10 a marker compared with "Summe". The colour tests below treat a part
                    ' of exactly two spaces as empty.
                    Dim POS As String = Form1.DataGridView2.Rows(iSUn).Cells(1).Value.ToString
                    Dim SU01 As String = Form1.DataGridView2.Rows(iSUn).Cells(2).Value.ToString
                    Dim SU02 As String = Form1.DataGridView2.Rows(iSUn).Cells(3).Value.ToString
                    Dim POK As String = Form1.DataGridView2.Rows(iSUn).Cells(7).Value.ToString
                    Dim POT As String = Form1.DataGridView2.Rows(iSUn).Cells(10).Value.ToString
                    ' Heading colour by level: green when only the first part is filled, black
                    ' when the third part is filled and cell 10 is "Summe", blue when the second
                    ' part is filled and the third is empty. These three tests exclude each other,
                    ' and a row that matches none gets no heading.
                    If POS <> "  " And SU01 = "  " And SU02 = "  " Then dgr.DrawString(POS & " " & SU01 & " " & SU02 & " " & POK, SchriftFett, Brushes.Green, Sx, Sy + 23, Text_links)
                    If SU02 <> "  " And POT = "Summe" Then dgr.DrawString(POS & " " & SU01 & " " & SU02 & " " & POK, SchriftFett, Brushes.Black, Sx, Sy + 23, Text_links)
                    If SU01 <> "  " And SU02 = "  " Then dgr.DrawString(POS & " " & SU01 & " " & SU02 & " " & POK, SchriftFett, Brushes.Blue, Sx, Sy + 23, Text_links)
                    ' A row whose cell 7 reads "Gesamtsumme" gets that word in red at the same
                    ' spot, drawn over any heading the tests above placed there.
                    If POK = "Gesamtsumme" Then dgr.DrawString(POK, SchriftFett, Brushes.Red, Sx, Sy + 23, Text_links)

                    ' Each group block has two lines: the total from row iSUn at 31 mm in black,
                    ' and the share from row iSUn + 1 at 35 mm in green.
                    dgr.DrawString("Summe", Schrift, Brushes.Black, Sx, Sy + 31, Text_links)
                    dgr.DrawString("Anteil", Schrift, Brushes.Green, Sx, Sy + 35, Text_links)
                    If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then dgr.DrawString(SA01, Schrift, Brushes.Gray, Sx + 35, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then dgr.DrawString(SA02, Schrift, Brushes.Gray, Sx + 55, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then dgr.DrawString(SA03, Schrift, Brushes.Gray, Sx + 75, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then dgr.DrawString(SA04, Schrift, Brushes.Gray, Sx + 95, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then dgr.DrawString(SA05, Schrift, Brushes.Gray, Sx + 115, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then dgr.DrawString(SA06, Schrift, Brushes.Gray, Sx + 135, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then dgr.DrawString(SA07, Schrift, Brushes.Gray, Sx + 155, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then dgr.DrawString(SA08, Schrift, Brushes.Gray, Sx + 175, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then dgr.DrawString(SA09, Schrift, Brushes.Gray, Sx + 195, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then dgr.DrawString(SA10, Schrift, Brushes.Gray, Sx + 215, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then dgr.DrawString(SA11, Schrift, Brushes.Gray, Sx + 235, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then dgr.DrawString(SA12, Schrift, Brushes.Gray, Sx + 255, Sy + 27, Text_rechts)
                    If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then dgr.DrawString(SA13, Schrift, Brushes.Gray, Sx + 275, Sy + 27, Text_rechts)

                    ' Same column test as on the position pages. Only DataGridView2 values are
                    ' drawn here: one row for the total and the next row for the share.
                    If Form1.DataGridView3.Rows(0).Cells(11).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(11).Value.ToString, Schrift, Brushes.Black, Sx + 35, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(11).Value.ToString, Schrift, Brushes.Green, Sx + 35, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(12).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(12).Value.ToString, Schrift, Brushes.Black, Sx + 55, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(12).Value.ToString, Schrift, Brushes.Green, Sx + 55, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(13).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(13).Value.ToString, Schrift, Brushes.Black, Sx + 75, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(13).Value.ToString, Schrift, Brushes.Green, Sx + 75, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(14).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(14).Value.ToString, Schrift, Brushes.Black, Sx + 95, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(14).Value.ToString, Schrift, Brushes.Green, Sx + 95, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(15).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(15).Value.ToString, Schrift, Brushes.Black, Sx + 115, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(15).Value.ToString, Schrift, Brushes.Green, Sx + 115, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(16).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(16).Value.ToString, Schrift, Brushes.Black, Sx + 135, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(16).Value.ToString, Schrift, Brushes.Green, Sx + 135, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(17).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(17).Value.ToString, Schrift, Brushes.Black, Sx + 155, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(17).Value.ToString, Schrift, Brushes.Green, Sx + 155, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(18).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(18).Value.ToString, Schrift, Brushes.Black, Sx + 175, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(18).Value.ToString, Schrift, Brushes.Green, Sx + 175, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(19).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(19).Value.ToString, Schrift, Brushes.Black, Sx + 195, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(19).Value.ToString, Schrift, Brushes.Green, Sx + 195, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(20).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(20).Value.ToString, Schrift, Brushes.Black, Sx + 215, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(20).Value.ToString, Schrift, Brushes.Green, Sx + 215, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(21).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(21).Value.ToString, Schrift, Brushes.Black, Sx + 235, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(21).Value.ToString, Schrift, Brushes.Green, Sx + 235, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(22).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(22).Value.ToString, Schrift, Brushes.Black, Sx + 255, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(22).Value.ToString, Schrift, Brushes.Green, Sx + 255, Sy + 35, Text_rechts)
                    End If
                    If Form1.DataGridView3.Rows(0).Cells(23).Value.ToString <> 0 Then
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn).Cells(23).Value.ToString, Schrift, Brushes.Black, Sx + 275, Sy + 31, Text_rechts)
                        dgr.DrawString(Form1.DataGridView2.Rows(iSUn + 1).Cells(23).Value.ToString, Schrift, Brushes.Green, Sx + 275, Sy + 35, Text_rechts)
                    End If
                    ' The next block starts 16 mm lower. iSUn skips three rows, so the third row
                    ' of each run of three is not printed.
                    Sy += 16
                    iSUn += 3
                Next

                ' When all groups are done, Druckende ends the document after this page. Otherwise
                ' the page number rises and the next page starts at the top, still in the totals
                ' stage.
                If iSUn > RowsSU - 2 Then
                    Sy = 7
                    DruckSUEnde = False
                    DruckLVEnde = True
                    Druckende = True
                Else
                    Seite += 1
                    Sy = 7
                End If
            End If
        End If

' The cover page, finished position pages and totals pages all join here. The label shares its
' name with the field, but VB keeps labels apart from variables.
Druckende:

        ' HasMorePages is True on every page except the one that drew the last group block, so a
        ' run can end only through the totals stage.
        If Druckende = False Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' e.Graphics belongs to the print controller, which still ends the page with it; it is
            ' not disposed here (Mono's printing crashes on a disposed page).
        End If

        ' Fonts, pen and string formats are made anew on each call and freed here, after the last
        ' drawing on this page.
        Schrift.Dispose()
        SchriftFett.Dispose()
        SchriftGross.Dispose()
        objPen.Dispose()
        Text_rechts.Dispose()
        Text_links.Dispose()
        objPen.Dispose()
        SchriftGrau.Dispose()

    End Sub
    ''' <summary>
    ''' Closes the dialog without printing.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Page setup edits PrintDocumentLV, which Form6_Load bound to the dialog. Paper and
    ''' orientation chosen here stay on the document for the next print or preview.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        PageSetupDialog1.ShowDialog()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The first call opens the help file, and the second one asks for the keyword
        ' "Druck_Projekt".
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm", "Druck_Projekt")
    End Sub

End Class
