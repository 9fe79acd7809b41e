' Menu, header-click and cell-edit handlers of the main form, working on DataGridView1, in which
' each position takes a block of six rows (scanned with Step 6) and columns 11 to 23 hold numbers.
' Most handlers stop early when the grid is empty or ToolStripStatusLabel1 reads "000". Editing
' keeps the old cell text in the CellVal and CellValGrid2 fields at begin-edit, so end-edit can
' tell whether the value really changed before recalculating. Several handlers clear the price
' alignment with Positionen_angleichen_AUS before they recalculate or apply it again.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text of the DataGridView1 cell as it was when editing began, set in CellBeginEdit and
    ''' compared in CellEndEdit.
    ''' </summary>
    Dim CellVal As String
    ''' <summary>
    ''' Value of the DataGridView2 cell as it was when editing began, used in CellEndEdit as the
    ''' base for the relative change.
    ''' </summary>
    Dim CellValGrid2 As String

    Private Sub EtikettendruckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EtikettendruckToolStripMenuItem.Click
        ' Summing row 0, columns 12 to 23 of DataGridView3, decides whether there is anything to
        ' print; an all-zero row shows a message instead of the preview.
        If DataGridView1.RowCount = 0 Then Exit Sub

        Dim Z As Integer = 12
        Dim SUM As Double = 0
        For Z = 12 To 23
            SUM = SUM + DataGridView3.Rows(0).Cells(Z).Value
        Next
        If SUM = 0 Then
            MsgBox("Es sind keine Daten zum drucken vorhanden!")
            Exit Sub
        End If

        ' An empty setting leaves the printer the document already has.
        If My.Settings.Druckerauswahl <> "" Then
            PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Settings.Druckerauswahl
        End If

        ' Gives the preview the same size as the main form.
        PrintPreviewDialog1.Height = Me.Height
        PrintPreviewDialog1.Width = Me.Width
        PrintPreviewDialog1.Document = PrintDocument1

        ' Prints only when the preview dialog closes with OK; any other result prints nothing.
        If PrintPreviewDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' Runs the same empty-data check as the label print, but sets the printer on PrintDocument2
    ''' and hands over to Form8 instead of a preview.
    ''' </summary>
    Private Sub DruckZusammenstellungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DruckZusammenstellungToolStripMenuItem.Click

        If DataGridView1.RowCount = 0 Then Exit Sub

        Dim Z As Integer = 12
        Dim SUM As Double = 0
        For Z = 12 To 23
            SUM = SUM + DataGridView3.Rows(0).Cells(Z).Value
        Next
        If SUM = 0 Then
            MsgBox("Es sind keine Daten zum drucken vorhanden!")
            Exit Sub
        End If

        If My.Settings.Druckerauswahl <> "" Then
            PrintDocument2.DefaultPageSettings.PrinterSettings.PrinterName = My.Settings.Druckerauswahl
        End If

        Form8.ShowDialog()

    End Sub

    Private Sub NullwerteFarbigAnzeigenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NullwerteFarbigAnzeigenToolStripMenuItem.Click

        If DataGridView1.RowCount = 0 Then Exit Sub

        ' Toggles the setting, repaints the grid so the new value shows, and saves the setting so
        ' it is kept for the next session.
        If My.Settings.AnzeigeNullwerte = True Then
            My.Settings.AnzeigeNullwerte = False
        Else
            My.Settings.AnzeigeNullwerte = True
        End If
        DataGridView1.Refresh()
        My.Settings.Save()

    End Sub

    Private Sub InhaltToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InhaltToolStripMenuItem.Click
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")

    End Sub

    Private Sub ProjektAngebotsabgabeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjektAngebotsabgabeToolStripMenuItem.Click
        If ToolStripStatusLabel1.Text = "000" Then
            Exit Sub
        End If
        Dialog_Ausgabedatenvorgabe.ShowDialog()
    End Sub

    ''' <summary>
    ''' Does nothing unless a project is loaded (label not "000") and the grid has rows.
    ''' </summary>
    Private Sub ProjektEntladenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjektEntladenToolStripMenuItem.Click
        If ToolStripStatusLabel1.Text = "000" Then
            Exit Sub
        End If
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        Lösche_Alles()

        ' Clears the project fields in the settings and sets the offer date to today's short date
        ' string.
        My.Settings.SpeicherPfad = ""
        My.Settings.Projektname = ""
        My.Settings.ProjektnameOriginalname = ""
        My.Settings.Angebotsabgabe = Date.Today.ToShortDateString
        My.Settings.Ausschreiber = ""
        My.Settings.AusschreiberOriginalname = ""
        My.Settings.Auftraggeber = ""
        My.Settings.Save()

        ' Deletes the Kalk_Temp files with the .onlv and .DTN extensions in the user's temp
        ' folder, but only the ones that exist, so a missing file raises no error.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Kalk_Temp" & ".onlv") Then
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Kalk_Temp" & ".onlv")
        End If
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\Kalk_Temp" & ".DTN") Then
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Kalk_Temp" & ".DTN")
        End If

    End Sub

    Private Sub FrToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DurchrechnenDerAktiviertenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DurchrechnenDerAktiviertenToolStripMenuItem.Click

        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim AktSpalte As Integer
        ' Only the current cell's column is checked: columns 0 to 10 are not data columns, so
        ' recalculation runs only from column 11 on.
        AktSpalte = DataGridView1.CurrentCellAddress.X
        If AktSpalte < 11 Then
            Exit Sub
        End If

        Call DurchrechnenLV()

    End Sub

    Private Sub PositionenAngleichenEINKurztextEHToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PositionenAngleichenEINKurztextEHToolStripMenuItem.Click
        If DataGridView1.RowCount = 0 Then Exit Sub

        ' Clears any earlier alignment first, then aligns again by short text and unit.
        Call Positionen_angleichen_AUS()
        Call Positionen_angleichen_EIN_Kurz()
    End Sub

    Private Sub ProjektDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjektDruckenToolStripMenuItem.Click

        If ToolStripStatusLabel1.Text = "000" Then
            Exit Sub
        End If

        ' The alignment is cleared before the recalculation and switched on again after it, just
        ' before the print form opens.
        Positionen_angleichen_AUS()

        If DataGridView1.Rows.Count = 0 Then Exit Sub

        ' Marks the cell in row 0, column 11 as selected; the check below still reads the column
        ' of the current cell, which must be 11 or higher for the recalculation to run.
        DataGridView1.Rows(0).Cells(11).Selected = True
        Dim AktSpalte As Integer
        AktSpalte = DataGridView1.CurrentCellAddress.X
        If AktSpalte < 11 Then
            Exit Sub
        End If
        Call DurchrechnenLV()

        Call Positionen_angleichen_EIN()
        Form6.ShowDialog()
    End Sub

    Private Sub Form7ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form7ToolStripMenuItem.Click
        If DataGridView1.RowCount = 0 Then Exit Sub
        Form7.ShowDialog()
    End Sub

    Private Sub SuchenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SuchenToolStripMenuItem.Click
        DruckPositionen.ShowDialog()
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick

        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        If ToolStripStatusLabel1.Text = "000" Then
            Exit Sub
        End If

        ' Headers of columns 0 to 10 open nothing; a data-column header selects that column's cell
        ' in row 0 and then opens Dialog_Main.
        If e.ColumnIndex < 11 Then
            Exit Sub
        End If

        DataGridView1.Rows(0).Cells(e.ColumnIndex).Selected = True

        Dialog_Main.ShowDialog()

    End Sub

    Private Sub DataGridView2_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseClick
        Dim M As MsgBoxResult
        If DataGridView1.RowCount = 0 Then Exit Sub
        If ToolStripStatusLabel1.Text = "000" Then
            Exit Sub
        End If
        'Warnung wenn EP nicht vorhanden
        Dim I As Integer = 0
        ' J is the last row index; the loop visits the first row of each six-row block.
        Dim J As Integer = DataGridView1.Rows.Count - 1
        If e.ColumnIndex < 11 Then
            Exit Sub
        End If
        DataGridView1.Rows(0).Cells(e.ColumnIndex).Selected = True
        ' X is taken from the current cell address after the row 0 cell has been selected.
        Dim X As Integer = DataGridView1.CurrentCellAddress.X
        For I = 0 To J Step 6
            ' Row I+2 of each block holds the value tested for zero; the first zero stops the
            ' scan, moves the current cell onto it and asks the user.
            If DataGridView1.Rows(I + 2).Cells(X).Value = 0 Then
                DataGridView1.CurrentCell = DataGridView1.Rows(I + 2).Cells(X)
                M = MsgBox("Mindestens ein Einheitspreis ist 0!" & vbNewLine & "Sollen die Daten ohne die fehlenden " & vbNewLine & "Einheitspreise ausgegeben werden?", MsgBoxStyle.YesNo, "Wichtige Information!")

                ' Yes opens the output dialog anyway with row 0 of the column selected again; No,
                ' or any other result, leaves without output.
                If M = vbYes Then
                    DataGridView1.Rows(0).Cells(X).Selected = True
                    Dialog_Ausgabe.ShowDialog()
                    Exit Sub
                ElseIf M = vbNo Then
                    Exit Sub
                End If
                Exit Sub
            End If
        Next
        ' Reached only when no block has a zero in column X.
        DataGridView1.Rows(0).Cells(X).Selected = True
        Dialog_Ausgabe.ShowDialog()

    End Sub

    Private Sub DataGridView3_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView3.ColumnHeaderMouseClick

        If ToolStripStatusLabel1.Text = "000" Then
            Exit Sub
        End If

        If e.ColumnIndex < 11 Then
            Exit Sub
        End If
        ' Passes the clicked column index to the column-name dialog, for data columns only.
        Dialog_SpaltenNamen.Start_Spaltenname(e.ColumnIndex)
    End Sub

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        If DataGridView1.Rows.Count = 0 Then Exit Sub

        If e.ColumnIndex < 11 Then
            Exit Sub
        End If

        ' A non-numeric cell becomes 0 with two decimals and digit grouping before its text is
        ' stored, so end-edit always compares numbers.
        If Not IsNumeric(DataGridView1.CurrentCell.Value) Then
            DataGridView1.CurrentCell.Value = FormatNumber(0, 2, , , TriState.True)
        End If
        CellVal = DataGridView1.CurrentCell.Value
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        If e.ColumnIndex < 11 Then
            Exit Sub
        End If

        If Not IsNumeric(DataGridView1.CurrentCell.Value) Then
            DataGridView1.CurrentCell.Value = FormatNumber(0, 2, , , TriState.True)
        End If

        ' String comparison with the text from begin-edit: an edit that leaves the text unchanged
        ' skips CALC and the percentage update.
        If CellVal = DataGridView1.CurrentCell.Value Then
            Exit Sub
        End If

        Call CALC()

        Dim Z As Integer
        ' Column 11 of the row at PosNRRowInd + 2 is the total the percentages are based on.
        Dim SummeNetto As Single = DataGridView1.Rows(PosNRRowInd(e.RowIndex) + 2).Cells(11).Value

        ' Only an edit in column 11 rebuilds the percentage row (PosNRRowInd + 4) for columns 12
        ' to 23.
        If e.ColumnIndex = 11 Then
            'Neuberechnung  %-Satz
            If SummeNetto <> 0 Then
                For Z = 12 To 23
                    ' Percentage = value / total * 100 with two decimals, for example 250 of a
                    ' total of 1000 gives 25,00.
                    DataGridView1.Rows(PosNRRowInd(e.RowIndex) + 4).Cells(Z).Value = FormatNumber((DataGridView1.Rows(PosNRRowInd(e.RowIndex) + 2).Cells(Z).Value / SummeNetto) * 100, 2, , , TriState.True)

                Next
            Else
                ' With a total of 0 every percentage is set to 0 rather than dividing by zero.
                For Z = 12 To 23
                    DataGridView1.Rows(PosNRRowInd(e.RowIndex) + 4).Cells(Z).Value = FormatNumber(0, 2, , , TriState.True)
                Next
            End If

            DataGridView1.Refresh()

        End If

    End Sub

    Private Sub DataGridView2_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView2.CellBeginEdit


        If e.ColumnIndex < 11 Then
            Exit Sub
        End If

        CellValGrid2 = DataGridView2.CurrentCell.Value

    End Sub

    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit

        If e.ColumnIndex < 11 Then
            Exit Sub
        End If

        ' The old value, converted to Single, is the base of the relative change below.
        Dim Zwischenvar As Single = CSng(FormatNumber(CellValGrid2, -1))
        Dim Wert As Single = 0
        Dim PRZ As Single = 0

        Dim Syntax As Integer = 0
        Dim Gruppe01 As String = DataGridView2.Rows(e.RowIndex).Cells(1).Value
        Dim Gruppe02 As String = DataGridView2.Rows(e.RowIndex).Cells(2).Value
        Dim Gruppe03 As String = DataGridView2.Rows(e.RowIndex).Cells(3).Value
        ' AktSpalte holds the row index (Y) of DataGridView1's current cell, not a column.
        Dim AktSpalte As Integer = DataGridView1.CurrentCellAddress.Y

        'Syntaxanalyse
        'GG
        If Gruppe01 <> "  " Then
            If Gruppe02 = "  " Then
                If Gruppe03 = "  " Then
                    Syntax = 1
                End If
            End If
        End If

        'HG
        If Gruppe02 <> "  " Then
            If Gruppe03 = "  " Then
                Syntax = 2
            End If
        End If

        'U1
        If Gruppe03 <> "  " Then
            Syntax = 3
        End If

        ' A non-numeric new value, or an old value of 0, sets the cell to 0. With an old value of
        ' 0 both sides then compare equal below, so the division by Zwischenvar is never reached
        ' with a zero base.
        If Not IsNumeric(DataGridView2.CurrentCell.Value) Or CellValGrid2 = 0 Then
            DataGridView2.CurrentCell.Value = FormatNumber(0, -1)
        End If

        ' When old and new value format the same, the cell is only reformatted and no group
        ' calculation runs.
        If FormatNumber(CellValGrid2, -1) = FormatNumber(DataGridView2.CurrentCell.Value.ToString, -1) Then
            DataGridView2.CurrentCell.Value = FormatNumber(DataGridView2.CurrentCell.Value, -1)
        Else

            DataGridView2.CurrentCell.Value = FormatNumber(DataGridView2.CurrentCell.Value, -1)
            Wert = CSng(FormatNumber(DataGridView2.CurrentCell.Value, -1))
            ' Relative change as a fraction, for example from 200 to 250 gives (250 - 200) / 200 =
            ' 0.25.
            PRZ = ((Wert - Zwischenvar) / Zwischenvar)

            ' Column 10 of the edited row selects the calculation: "Summe" passes the group syntax
            ' and row found above to CALCGruppe.
            If DataGridView2.CurrentRow.Cells(10).Value = "Summe" Then

                CALCGruppe(PRZ, Gruppe01, Gruppe02, Gruppe03, Syntax, AktSpalte)

            End If

            If DataGridView2.CurrentRow.Cells(10).Value = "Netto" Then
                ' For "Netto" rows CALCGruppe is called with syntax 0 and row 0 instead.
                Syntax = 0 ' bedeutet Layer   /   Gruppe -1
                AktSpalte = 0
                CALCGruppe(PRZ, Gruppe01, Gruppe02, Gruppe03, Syntax, AktSpalte)
            End If

            Gruppe01 = "  "
            Gruppe02 = "  "
            Gruppe03 = "  "

        End If
    End Sub

    ''' <summary>
    ''' With PosSperre empty the position is locked; otherwise it is unlocked. A non-empty
    ''' MehrfachKZ acts on every block whose row I+1, column 7 matches it; an empty one acts only on
    ''' the five rows from the current row, which must have four rows below it.
    ''' </summary>
    Private Sub SperrePos_angleichen_ein(ByVal MehrfachKZ, ByVal PosSperre)

        Dim I As Integer = 0
        Dim J As Integer = DataGridView1.Rows.Count - 1
        Dim R As Integer = DataGridView1.CurrentRow.Index
        ' DIe Gesperrte Position darf nicht verändert werden.
        'Für die Mehrfachposition alle Zeilen sperren!
        If PosSperre = "" Then
            If MehrfachKZ <> "" Then
                For I = 0 To J Step 6
                    If DataGridView1.Rows(I + 1).Cells(7).Value.ToString = MehrfachKZ Then
                        ' Locked multiple positions turn beige across the first five rows of the
                        ' block, and the notice and an "X" go into columns 7 and 9 of the fifth
                        ' row.
                        DataGridView1.Rows(I).DefaultCellStyle.BackColor = Color.Beige
                        DataGridView1.Rows(I + 1).DefaultCellStyle.BackColor = Color.Beige
                        DataGridView1.Rows(I + 2).DefaultCellStyle.BackColor = Color.Beige
                        DataGridView1.Rows(I + 3).DefaultCellStyle.BackColor = Color.Beige
                        DataGridView1.Rows(I + 4).DefaultCellStyle.BackColor = Color.Beige
                        DataGridView1.Rows(I + 4).Cells(7).Value = "Pos. ist für autom. Berechnungen gesperrt!"
                        DataGridView1.Rows(I + 4).Cells(9).Value = "X"
                    End If
                Next
            Else
                ' A single locked position turns light cyan instead of beige, so it stands apart
                ' from locked multiple positions.
                DataGridView1.Rows(R).DefaultCellStyle.BackColor = Color.LightCyan()
                DataGridView1.Rows(R + 1).DefaultCellStyle.BackColor = Color.LightCyan()
                DataGridView1.Rows(R + 2).DefaultCellStyle.BackColor = Color.LightCyan()
                DataGridView1.Rows(R + 3).DefaultCellStyle.BackColor = Color.LightCyan()
                DataGridView1.Rows(R + 4).DefaultCellStyle.BackColor = Color.LightCyan()
                DataGridView1.Rows(R + 4).Cells(7).Value = "Pos. ist für autom. Berechnungen gesperrt!"
                DataGridView1.Rows(R + 4).Cells(9).Value = "X"
            End If

        Else
            'Neu verwendung ist wieder freigegeben
            ' Für die Mehrfachposition alle Zeilen entsperren!
            If MehrfachKZ <> "" Then
                For I = 0 To J Step 6
                    If DataGridView1.Rows(I + 1).Cells(7).Value.ToString = MehrfachKZ Then
                        ' Unlocking restores the configured grid background and clears the notice
                        ' and the "X".
                        DataGridView1.Rows(I).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                        DataGridView1.Rows(I + 1).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                        DataGridView1.Rows(I + 2).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                        DataGridView1.Rows(I + 3).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                        DataGridView1.Rows(I + 4).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                        DataGridView1.Rows(I + 4).Cells(7).Value = ""
                        DataGridView1.Rows(I + 4).Cells(9).Value = ""
                    End If
                Next
            Else
                DataGridView1.Rows(R).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                DataGridView1.Rows(R + 1).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                DataGridView1.Rows(R + 2).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                DataGridView1.Rows(R + 3).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                DataGridView1.Rows(R + 4).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
                DataGridView1.Rows(R + 4).Cells(7).Value = ""
                DataGridView1.Rows(R + 4).Cells(9).Value = ""
            End If
        End If
    End Sub

    Sub Positionen_angleichen_EIN()

        If DataGridView1.RowCount = 0 Then
            Exit Sub
        End If
        ' Applies the price alignment through Angleichen_Pos, then shows the status in the status
        ' bar.
        Angleichen_Pos()
        ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"
    End Sub

    Sub Positionen_angleichen_EIN_Kurz()
        If DataGridView1.RowCount = 0 Then
            Exit Sub
        End If
        ' Same as Positionen_angleichen_EIN but aligns through Angleichen_Pos_KTEH.
        Angleichen_Pos_KTEH()
        ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"
    End Sub

    Sub Positionen_angleichen_AUS()
        If DataGridView1.RowCount = 0 Then
            Exit Sub
        End If
        Dim j As Integer
        Dim X As Integer = DataGridView1.Rows.Count - 1
        ' For each six-row block, clears the alignment marks in rows +1 and +2 (columns 3, 4, 5,
        ' 7, 8 and 9) and restores the background of row +1, column 8.
        For j = 0 To X Step 6

            ' Hinweisung "für autom. Berechnungen gesperrt" löschen und Positions MFC löschen
            '  für Pos, ist für autom. Berech. gesperrt X ----> "
            DataGridView1.Rows(j + 1).Cells(7).Value = ""
            DataGridView1.Rows(j + 2).Cells(7).Value = ""
            DataGridView1.Rows(j + 2).Cells(4).Value = ""
            DataGridView1.Rows(j + 2).Cells(5).Value = ""
            DataGridView1.Rows(j + 2).Cells(9).Value = ""
            DataGridView1.Rows(j + 2).Cells(3).Value = ""
            DataGridView1.Rows(j + 1).Cells(8).Value = ""

            DataGridView1.Rows(j + 1).Cells(8).Style.BackColor = SettingsColor.Default.Grid1BackColor
        Next

        ' The status bar text is updated even though the grid itself is not refreshed here.
        ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen AUS"
    End Sub

End Class
