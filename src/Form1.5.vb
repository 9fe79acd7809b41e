' Prints up to twelve labelled net prices from the first row of DataGridView3 as a 3 by 4 grid,
' and draws that grid a second time lower on the same page. VorschauDruckbar prepares a
' PrintPreviewDialog and the given documents before the preview is shown. It does this by
' attaching handlers to every ToolBar it finds in the dialog. MonoDruck is the print controller it
' installs, and it changes how each page's Graphics is set up. PrintDocument1_PrintPage then draws
' into that Graphics in hundredths of an inch. With MonoDruck those coordinates land at the same
' place as under the default controller.
Imports System
Imports System.IO.Compression
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Timers
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mono's print preview has a print button that does nothing and leaves the document on its
    ''' preview controller. Here that button closes the preview with OK, so the caller's own
    ''' "= OK Then Print()" prints, and closing gives the document a printer controller again.
    ''' Dokumente print through MonoDruck from the start, also without a preview.
    ''' .NET's preview has no ToolBar and is left as it is.
    ''' </summary>
    Friend Shared Sub VorschauDruckbar(Vorschau As PrintPreviewDialog, ParamArray Dokumente As PrintDocument())
        ' Each step in this loop runs once per ToolBar found, so a dialog without a ToolBar is
        ' left entirely unchanged, and so are the Dokumente. Calling the method twice on the same
        ' dialog attaches every handler twice.
        For Each Leiste As ToolBar In Vorschau.Controls.OfType(Of ToolBar)()
            ' Object.Equals is true only when Tag holds a boxed Integer 0, so a Tag of 0 in
            ' another numeric type does not match. Setting DialogResult on a dialog shown modally
            ' closes it, and ShowDialog returns OK to the caller.
            AddHandler Leiste.ButtonClick, Sub(s, a) If Equals(a.Button.Tag, 0) Then Vorschau.DialogResult = DialogResult.OK
            ' Reads Vorschau.Document when the form closes, not when the handler is attached.
            ' Whatever document the dialog holds then is taken off the preview controller and gets
            ' a new MonoDruck.
            AddHandler Vorschau.FormClosed, Sub(s, a) Vorschau.Document.PrintController = New MonoDruck()
            ' Each document gets its own MonoDruck instance, and this runs again for every
            ' additional ToolBar.
            Array.ForEach(Dokumente, Sub(d) d.PrintController = New MonoDruck())
        Next
    End Sub

    ''' <summary>
    ''' Mono's printer page places lines by PageUnit (1/100 inch) but text by the transform alone,
    ''' in points, so text lands 100/72 times further out. Each page starts in points with a
    ''' transform of 0.72 point per 1/100 inch: both then land where .NET puts them, and the fonts
    ''' keep the preview's size.
    ''' </summary>
    Friend Class MonoDruck
        Inherits StandardPrintController
        ''' <summary>
        ''' Worked example: a line drawn at x = 100, meaning one inch in hundredths of an inch, is
        ''' scaled by 0.72 to 72. In point units, 72 is again one inch, and text drawn at the same
        ''' coordinate is scaled the same way.
        ''' </summary>
        Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
            Dim g As Graphics = MyBase.OnStartPage(document, e)
            ' The unit must be set before the transform, and the transform is assigned rather than
            ' multiplied. Any transform the base controller left on g is therefore replaced, not
            ' combined.
            g.PageUnit = GraphicsUnit.Point
            g.Transform = New Matrix(0.72F, 0, 0, 0.72F, 0, 0)
            Return g
        End Function
    End Class

    ''' <summary>
    ''' Draws a single page, because e.HasMorePages is never set. Row 0 of DataGridView3 must exist
    ''' and have at least 24 columns, and each cell from index 12 to 23 must hold a non-null value.
    ''' Otherwise the reads below throw before anything is drawn.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '************************************************************************************

        Dim nettopreis1 As String = DataGridView3.Rows(0).Cells(12).Value.ToString  'row / columns
        ' The twelve values are kept as the grid's text. They are converted only for the "> 0"
        ' tests, so each value needs to be numeric text that can be read in the current culture.
        ' The value printed is the original text, unformatted.
        Dim nettopreis2 As String = DataGridView3.Rows(0).Cells(13).Value.ToString
        Dim nettopreis3 As String = DataGridView3.Rows(0).Cells(14).Value.ToString
        Dim nettopreis4 As String = DataGridView3.Rows(0).Cells(15).Value.ToString
        Dim nettopreis5 As String = DataGridView3.Rows(0).Cells(16).Value.ToString
        Dim nettopreis6 As String = DataGridView3.Rows(0).Cells(17).Value.ToString
        Dim nettopreis7 As String = DataGridView3.Rows(0).Cells(18).Value.ToString
        Dim nettopreis8 As String = DataGridView3.Rows(0).Cells(19).Value.ToString
        Dim nettopreis9 As String = DataGridView3.Rows(0).Cells(20).Value.ToString
        Dim nettopreis10 As String = DataGridView3.Rows(0).Cells(21).Value.ToString
        Dim nettopreis11 As String = DataGridView3.Rows(0).Cells(22).Value.ToString
        Dim nettopreis12 As String = DataGridView3.Rows(0).Cells(23).Value.ToString


        ' The column Name is used as the printed title, not the column HeaderText.
        Dim title1 As String = DataGridView3.Columns(12).Name.ToString
        Dim title2 As String = DataGridView3.Columns(13).Name.ToString
        Dim title3 As String = DataGridView3.Columns(14).Name.ToString
        Dim title4 As String = DataGridView3.Columns(15).Name.ToString
        Dim title5 As String = DataGridView3.Columns(16).Name.ToString
        Dim title6 As String = DataGridView3.Columns(17).Name.ToString
        Dim title7 As String = DataGridView3.Columns(18).Name.ToString
        Dim title8 As String = DataGridView3.Columns(19).Name.ToString
        Dim title9 As String = DataGridView3.Columns(20).Name.ToString
        Dim title10 As String = DataGridView3.Columns(21).Name.ToString
        Dim title11 As String = DataGridView3.Columns(22).Name.ToString
        Dim title12 As String = DataGridView3.Columns(23).Name.ToString

        ' The project name and submission date come from application settings. Every printed block
        ' shows the same two values.
        Dim PROJEKTNAME As String = My.Settings.Projektname
        Dim ABGABEDATUM As String = My.Settings.Angebotsabgabe

        '****************************************
        Dim g As Graphics = e.Graphics
        Dim pgsetup As System.Drawing.Printing.PageSettings = e.PageSettings
        Dim pgbounds As Rectangle = e.PageBounds
        Dim pgmargbounds As Rectangle = e.MarginBounds
        '****************************************
        Dim font8 As New Font("arial", 8, FontStyle.Regular)
        ' Font sizes are in points and are unaffected by the page unit. All three fonts are
        ' disposed after the last block is drawn.
        Dim font12 As New Font("arial", 12)
        Dim font14 As New Font("arial", 14, FontStyle.Bold)
        '****************************************
        '** "Column 1 ##################################################################################
        If nettopreis1 > 0 Then
            ' A block is drawn only when its value is greater than zero. It stacks the title,
            ' project, net price and date at y, y+30, y+55 and y+85, giving 28, 58, 83 and 113 for
            ' the first grid row. Units are hundredths of an inch, the printer's default Display
            ' unit, which MonoDruck reproduces.
            g.DrawString(title1, font14, Brushes.Red, 30.0, 28.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 58.0)
            g.DrawString("Netto:  " & nettopreis1, font12, Brushes.Blue, 30.0, 83.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 113.0)
        End If
        '############################################################################################
        If nettopreis2 > 0 Then
            ' The three columns start at x = 30, 295 and 570, so they are 265 and then 275 units
            ' apart.
            g.DrawString(title2, font14, Brushes.Red, 295.0, 28.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 58.0)
            g.DrawString("Netto:  " & nettopreis2, font12, Brushes.Blue, 295.0, 83.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 113.0)
        End If
        '############################################################################################
        If nettopreis3 > 0 Then
            g.DrawString(title3, font14, Brushes.Red, 570.0, 28.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 58.0)
            g.DrawString("Netto:  " & nettopreis3, font12, Brushes.Blue, 570.0, 83.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 113.0)
        End If
        '############################################################################################
        If nettopreis4 > 0 Then
            ' Second grid row: the title sits at 140 + 28 = 168, followed by 198, 223 and 253.
            g.DrawString(title4, font14, Brushes.Red, 30.0, 140 + 28.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 198.0)
            g.DrawString("Netto:  " & nettopreis4, font12, Brushes.Blue, 30.0, 223.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 253.0)
        End If
        '############################################################################################
        If nettopreis5 > 0 Then
            g.DrawString(title5, font14, Brushes.Red, 295.0, 140 + 28.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 198.0)
            g.DrawString("Netto:  " & nettopreis5, font12, Brushes.Blue, 295.0, 223.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 253.0)
        End If
        '############################################################################################
        If nettopreis6 > 0 Then
            g.DrawString(title6, font14, Brushes.Red, 570.0, 140 + 28.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 198.0)
            g.DrawString("Netto:  " & nettopreis6, font12, Brushes.Blue, 570.0, 223.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 253.0)
        End If
        '############################################################################################

        If nettopreis7 > 0 Then
            ' Grid rows are not exactly 140 apart. The title offsets run 28, 168, 311 (140*2 + 31)
            ' and 450, with the rest of each block at the usual +30, +55 and +85.
            g.DrawString(title7, font14, Brushes.Red, 30.0, 140 * 2 + 31.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 341.0)
            g.DrawString("Netto:  " & nettopreis7, font12, Brushes.Blue, 30.0, 366.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 396.0)
        End If
        '############################################################################################
        If nettopreis8 > 0 Then
            g.DrawString(title8, font14, Brushes.Red, 295.0, 140 * 2 + 31.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 341.0)
            g.DrawString("Netto:  " & nettopreis8, font12, Brushes.Blue, 295.0, 366.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 396.0)
        End If
        '############################################################################################
        If nettopreis9 > 0 Then
            g.DrawString(title9, font14, Brushes.Red, 570.0, 140 * 2 + 31.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 341.0)
            g.DrawString("Netto:  " & nettopreis9, font12, Brushes.Blue, 570.0, 366.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 396.0)
        End If
        '############################################################################################
        If nettopreis10 > 0 Then
            ' Fourth row, values 10 to 12: title at 140*3 + 30 = 450, then 480, 505 and 535.
            g.DrawString(title10, font14, Brushes.Red, 30.0, 140 * 3 + 30.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 480.0)
            g.DrawString("Netto:  " & nettopreis10, font12, Brushes.Blue, 30.0, 505.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 535.0)
        End If
        '############################################################################################
        If nettopreis11 > 0 Then
            g.DrawString(title11, font14, Brushes.Red, 295.0, 140 * 3 + 30.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 480.0)
            g.DrawString("Netto:  " & nettopreis11, font12, Brushes.Blue, 295.0, 505.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 535.0)
        End If
        '############################################################################################
        If nettopreis12 > 0 Then
            g.DrawString(title12, font14, Brushes.Red, 570.0, 140 * 3 + 30.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 480.0)
            g.DrawString("Netto:  " & nettopreis12, font12, Brushes.Blue, 570.0, 505.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 535.0)
        End If
        '############################################################################################
        '2. Teil.
        If nettopreis1 > 0 Then
            ' The second part repeats all twelve blocks under the same "> 0" tests, so every
            ' positive value is printed twice. Its first row starts at 140*4 + 33 = 593, with 623,
            ' 648 and 678 below it.
            g.DrawString(title1, font14, Brushes.Red, 30.0, 140 * 4 + 33.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 623.0)
            g.DrawString("Netto:  " & nettopreis1, font12, Brushes.Blue, 30.0, 648.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 678.0)
        End If
        '############################################################################################
        If nettopreis2 > 0 Then
            g.DrawString(title2, font14, Brushes.Red, 295.0, 140 * 4 + 33.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 623.0)
            g.DrawString("Netto:  " & nettopreis2, font12, Brushes.Blue, 295.0, 648.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 678.0)
        End If
        '############################################################################################
        If nettopreis3 > 0 Then
            g.DrawString(title3, font14, Brushes.Red, 570.0, 140 * 4 + 33.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 623.0)
            g.DrawString("Netto:  " & nettopreis3, font12, Brushes.Blue, 570.0, 648.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 678.0)
        End If
        '############################################################################################
        If nettopreis4 > 0 Then
            ' Second part, second row: title at 140*5 + 35 = 735, then 765, 790 and 820.
            g.DrawString(title4, font14, Brushes.Red, 30.0, 140 * 5 + 35.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 765.0)
            g.DrawString("Netto:  " & nettopreis4, font12, Brushes.Blue, 30.0, 790.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 820.0)
        End If
        '############################################################################################
        If nettopreis5 > 0 Then
            g.DrawString(title5, font14, Brushes.Red, 295.0, 140 * 5 + 35.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 765.0)
            g.DrawString("Netto:  " & nettopreis5, font12, Brushes.Blue, 295.0, 790.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 820.0)
        End If
        '############################################################################################
        If nettopreis6 > 0 Then
            g.DrawString(title6, font14, Brushes.Red, 570.0, 140 * 5 + 35.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 765.0)
            g.DrawString("Netto:  " & nettopreis6, font12, Brushes.Blue, 570.0, 790.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 820.0)
        End If
        '############################################################################################

        If nettopreis7 > 0 Then
            ' The literal 875 equals 140*6 + 35, which the two other blocks in this row compute.
            ' Changing one of them shifts only that block.
            g.DrawString(title7, font14, Brushes.Red, 30.0, 875.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 905.0)
            g.DrawString("Netto:  " & nettopreis7, font12, Brushes.Blue, 30.0, 930.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 960.0)
        End If
        '############################################################################################
        If nettopreis8 > 0 Then
            g.DrawString(title8, font14, Brushes.Red, 295.0, 140 * 6 + 35.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 905.0)
            g.DrawString("Netto:  " & nettopreis8, font12, Brushes.Blue, 295.0, 930.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 960.0)
        End If
        '############################################################################################
        If nettopreis9 > 0 Then
            g.DrawString(title9, font14, Brushes.Red, 570.0, 140 * 6 + 35.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 905.0)
            g.DrawString("Netto:  " & nettopreis9, font12, Brushes.Blue, 570.0, 930.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 960.0)
        End If
        '############################################################################################
        If nettopreis10 > 0 Then
            ' Last row: title at 140*7 + 40 = 1020, with the date line at 1105. That is 11.05
            ' inches below the page origin, so the page must be at least that tall for the last
            ' row to show.
            g.DrawString(title10, font14, Brushes.Red, 30.0, 140 * 7 + 40.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 30.0, 1050.0)
            g.DrawString("Netto:  " & nettopreis10, font12, Brushes.Blue, 30.0, 1075.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 30.0, 1105.0)
        End If
        '############################################################################################
        If nettopreis11 > 0 Then
            g.DrawString(title11, font14, Brushes.Red, 295.0, 140 * 7 + 40.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 295.0, 1050.0)
            g.DrawString("Netto:  " & nettopreis11, font12, Brushes.Blue, 295.0, 1075.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 295.0, 1105.0)
        End If
        '############################################################################################
        If nettopreis12 > 0 Then
            g.DrawString(title12, font14, Brushes.Red, 570.0, 140 * 7 + 40.0)
            g.DrawString(PROJEKTNAME, font8, Brushes.Blue, 570.0, 1050.0)
            g.DrawString("Netto:  " & nettopreis12, font12, Brushes.Blue, 570.0, 1075.0)
            g.DrawString("Abgabedatum: " & ABGABEDATUM, font8, Brushes.Green, 570.0, 1105.0)
        End If
        '############################################################################################
        '************************************************************************************
        '*************************************************************************************
        font8.Dispose() : font12.Dispose() : font14.Dispose()
        '*************************************************************************************
        '****************
    End Sub
    '****************************************************
End Class
