' Controls how the form's three grids look and move, and runs the timed auto-save. The
' CellFormatting handlers set colors and fonts by column index. Columns 12 to 23 hold variants,
' and the number shown comes from SettingsSpaltenanzahl; Spalten_ausblenden and
' Alle_Spalten_einblenden change those columns on all three grids together. RowLeave stores the
' row just left in RowIndexAlt, so RowEnter can tell which way the user moved, and NScroll, set by
' key and mouse handlers, decides whether RowEnter auto-scrolls. Timer1_Tick picks a save routine
' from the AB2063 setting, then stops the timer and clears the auto-save flag.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index that DataGridView1 last left. RowEnter compares it with the entered row to tell a
    ''' move down from a move up.
    ''' </summary>
    Public RowIndexAlt As Integer
    ''' <summary>
    ''' Set True by a key press in DataGridView1 and by moving or mouse movement on DataGridView2,
    ''' and False by mouse movement over DataGridView1. RowEnter only auto-scrolls while it is True,
    ''' so rows reached by keyboard scroll and rows picked with the mouse do not.
    ''' </summary>
    Public NScroll As Boolean

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The checks run in order and later assignments overwrite earlier ones, so the last matching
    ''' rule sets the final font or color of a cell.
    ''' </summary>
    Private Sub dataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        If My.Settings.AnzeigeNullwerte = True Then

            ' Highlights a non-empty variant cell (column above 11) whose value equals column 11
            ' of the same row, except in rows whose column 10 reads "Anteil".
            If e.ColumnIndex > 11 AndAlso CStr(e.Value) <> "" Then
                If DataGridView1.Rows(e.RowIndex).Cells(10).Value <> "Anteil" Then
                    If e.Value = DataGridView1.Rows(e.RowIndex).Cells(11).Value = True Then
                        e.CellStyle.BackColor = SettingsColor.Default.GleicherPreis
                    End If

                End If

            End If

        End If

        If e.ColumnIndex = 11 And e.Value <> Nothing Then
            e.CellStyle.BackColor = SettingsColor.Default.BasisBackColor

        End If

        If e.ColumnIndex = 11 Then
            e.CellStyle.BackColor = SettingsColor.Default.BasisBackColor
        End If

        ' For "Anteil" rows, column 11 shows "100,00" whatever it holds. Setting e.Value here
        ' changes only the displayed text, not the stored cell value.
        If DataGridView1.Rows(e.RowIndex).Cells(10).Value = "Anteil" And e.ColumnIndex = 11 Then
            e.Value = "100,00"
        End If


        ' Column 7 is bold when column 0 of the row has text. The prefix checks below then set
        ' regular fonts for "Mehrfachposition", "Vergleich:" and "Spezielkriterium:" texts,
        ' overriding the bold.
        If e.ColumnIndex = 7 And DataGridView1.Rows(e.RowIndex).Cells(0).Value <> "" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontPRA1PRA2, FontStyle.Bold)
        End If

        If e.ColumnIndex = 7 And Mid(e.Value, 1, 16) = "Mehrfachposition" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontPRA1PRA2, FontStyle.Regular)
        End If

        If e.ColumnIndex = 7 And Mid(e.Value, 1, 10) = "Vergleich:" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontEP, FontStyle.Regular)
        End If

        If e.ColumnIndex = 7 And Mid(e.Value, 1, 17) = "Spezielkriterium:" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontEP, FontStyle.Regular)
        End If

        If e.ColumnIndex = 4 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

        If e.ColumnIndex = 5 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

        If e.ColumnIndex = 7 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

        If e.ColumnIndex = 8 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

        If e.ColumnIndex = 9 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

        If e.ColumnIndex = 0 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Blue
        End If

        If e.ColumnIndex = 1 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Green
        End If

        If e.ColumnIndex = 2 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Blue
        End If

        If e.ColumnIndex = 3 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

        ' Applies in every column and runs after the column 7 rules, so a cell holding just "x"
        ' always ends with the regular EP font.
        If CStr(e.Value) = "x" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontEP, FontStyle.Regular)
        End If

        e.Value = e.Value

        ' Marks the row's chosen variant: column 8 holds a column index as text, and the variant
        ' cell at that index turns yellow unless it shows "0,00". Example: column 8 = "14"
        ' highlights column 14 only.
        If My.Settings.AnzeigeMIN = True Then

            If e.ColumnIndex > 11 AndAlso CStr(e.Value) <> "0,00" Then

                If DataGridView1.Rows(e.RowIndex).Cells(8).Value = e.ColumnIndex.ToString Then
                    e.CellStyle.BackColor = Color.Yellow
                End If

            End If
        End If

    End Sub

    Public Sub dataGridView2_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting

        If e.ColumnIndex = 11 Then

            ' A column 11 background already set to LightGreen, LightBlue or LightPink for the
            ' cell is kept; any other background is reset to the basis color.
            If e.CellStyle.BackColor <> Color.LightGreen AndAlso e.CellStyle.BackColor <> Color.LightBlue AndAlso e.CellStyle.BackColor <> Color.LightPink Then

                e.CellStyle.BackColor = SettingsColor.Default.BasisBackColor
            End If
        End If

        If e.ColumnIndex = 0 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Blue
        End If

        If e.ColumnIndex = 1 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Green
        End If

        If e.ColumnIndex = 2 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Blue
        End If

        If e.ColumnIndex = 3 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

        If e.ColumnIndex = 7 Then
            e.CellStyle.ForeColor = System.Drawing.Color.Black
        End If

    End Sub

    Private Sub dataGridView3_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView3.CellFormatting


        If e.ColumnIndex = 11 Then
            e.CellStyle.BackColor = SettingsColor.Default.BasisBackColor
        End If

    End Sub


    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick

        ' Only a right-button double-click on the first header opens the command input dialog;
        ' other buttons and columns do nothing.
        If e.Button = MouseButtons.Right Then
            If e.ColumnIndex = 0 Then
                Dialog_Befehlseingabe.ShowDialog()
            End If
        End If
    End Sub

    ' Mono's DataGridView raises no ColumnHeaderMouseDoubleClick; there a double-click on a header
    ' is passed on from MouseDoubleClick as the .NET Framework raises it.
    Private Sub DataGridView2_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView2.MouseDoubleClick
        ' HitTest tells whether the double-click landed on a column header and on which column.
        Dim Treffer As DataGridView.HitTestInfo = DataGridView2.HitTest(e.X, e.Y)
        ' Type.GetType("Mono.Runtime") only returns a type when running under Mono, so on .NET
        ' this path is skipped and the header event is not handled twice.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Treffer.Type = DataGridViewHitTestType.ColumnHeader Then
            ' Row index -1 marks the header. The original mouse arguments are passed through so
            ' the right-button check still sees the pressed button.
            DataGridView2_ColumnHeaderMouseDoubleClick(sender, New DataGridViewCellMouseEventArgs(Treffer.ColumnIndex, -1, e.X, e.Y, e))
        End If
    End Sub

    ''' <summary>
    ''' Nothing is saved while DataGridView1 has no rows.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        ' AB2063 selects one of four save routine pairs. The values are distinct, so at most one
        ' block runs per tick.
        If My.Settings.AB2063 = "A2009" Then

            If My.Settings.AutomatischesSpeichernEin = True Then

                If My.Settings.AutomatischesSpeichern = True Then

                    If My.Settings.SpeicherPfad <> "" Then

                        ' With a stored path the project is saved directly; without one, the
                        ' save-as routine runs instead.
                        Projekt_speichernA2063_2009()

                        ' Stopping the timer and clearing the flag makes each armed auto-save
                        ' write only once. Save persists the cleared flag so it stays off after a
                        ' restart.
                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()

                        My.Settings.AutomatischesSpeichern = False
                    Else
                        Projekt_speichern_unterA2063_2009()

                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()
                    End If
                End If
            End If
        End If


        If My.Settings.AB2063 = "A2015" Then

            If My.Settings.AutomatischesSpeichernEin = True Then

                If My.Settings.AutomatischesSpeichern = True Then

                    If My.Settings.SpeicherPfad <> "" Then

                        Projekt_speichernA2063_2015()

                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()

                        My.Settings.AutomatischesSpeichern = False
                    Else
                        Projekt_speichern_unterA2063_2015()

                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()
                    End If
                End If
            End If
        End If

        If My.Settings.AB2063 = "A2021" Then

            If My.Settings.AutomatischesSpeichernEin = True Then

                If My.Settings.AutomatischesSpeichern = True Then

                    If My.Settings.SpeicherPfad <> "" Then

                        Projekt_speichernA2063_2021()

                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()

                        My.Settings.AutomatischesSpeichern = False
                    Else
                        Projekt_speichern_unterA2063_2021()

                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()
                    End If
                End If
            End If
        End If

        If My.Settings.AB2063 = "B" Then

            If My.Settings.AutomatischesSpeichernEin = True Then

                If My.Settings.AutomatischesSpeichern = True Then

                    If My.Settings.SpeicherPfad <> "" Then

                        Projekt_speichernB2063()

                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()

                        My.Settings.AutomatischesSpeichern = False
                    Else
                        Projekt_speichern_unterB2063()

                        Timer1.Stop()
                        My.Settings.AutomatischesSpeichern = False
                        My.Settings.Save()
                    End If
                End If
            End If
        End If

    End Sub

    Public Sub Spalten_ausblenden()
        ' sp is the number of variant columns to keep. Columns 12 to 11+sp are shown and 12+sp to
        ' 23 hidden, on all three grids. Example: sp = 3 shows 12, 13 and 14 and hides 15 to 23;
        ' sp = 0 hides all twelve.
        Dim sp As Integer = SettingsSpaltenanzahl.Default.Spaltenanzahl
        Dim i As Integer = 1
        For i = 12 + sp To 23

            DataGridView1.Columns(i).Visible = False
            DataGridView2.Columns(i).Visible = False
            DataGridView3.Columns(i).Visible = False
        Next
        For i = 12 To 11 + sp

            DataGridView1.Columns(i).Visible = True
            DataGridView2.Columns(i).Visible = True
            DataGridView3.Columns(i).Visible = True
        Next

    End Sub

    ''' <summary>
    ''' Shows all twelve variant columns regardless of the stored count. The settings dialog's label
    ''' and scrollbar are still set to the stored count, so the dialog keeps the saved value.
    ''' </summary>
    Public Sub Alle_Spalten_einblenden()
        Dim i As Integer
        For i = 12 To 23
            DataGridView1.Columns(i).Visible = True
            DataGridView2.Columns(i).Visible = True
            DataGridView3.Columns(i).Visible = True
        Next
        Dialog_Einstellungen.Label19.Text = CStr(SettingsSpaltenanzahl.Default.Spaltenanzahl) & "  Varianten"
        Dialog_Einstellungen.HScrollBar1.Value = SettingsSpaltenanzahl.Default.Spaltenanzahl

    End Sub

    Friend Sub SpaltenAusblendenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Call Spalten_ausblenden()
    End Sub

    Friend Sub SpaltenEinblendenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Call Alle_Spalten_einblenden()
    End Sub

    Private Sub DataGridView1_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowLeave

        ' RowLeave fires for the old row before RowEnter fires for the new one, so this value is
        ' ready when RowEnter compares.
        RowIndexAlt = e.RowIndex


    End Sub

    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' Any error in this handler is skipped, including a row index below zero when the entered
        ' row is closer to the top than the autoscroll offset.
        On Error Resume Next

        ' A read-only row is stepped over by sending another arrow key in the same direction. Each
        ' skip raises RowEnter again, so a run of read-only rows is passed one row at a time.
        If RowIndexAlt < e.RowIndex Then 'unten
            If DataGridView1.Rows(e.RowIndex).ReadOnly = True Then
                SendKeys.Send("{DOWN}")
            End If
        End If

        If RowIndexAlt > e.RowIndex Then 'oben
            If DataGridView1.Rows(e.RowIndex).ReadOnly = True Then
                SendKeys.Send("{UP}")
            End If
        End If
        ' Auto-scroll only follows keyboard movement; see NScroll.
        If NScroll = False Then Exit Sub



        If SettingsSpaltenanzahl.Default.AutoscrollOK = True Then
            ' Offsets from 1 to 15 place the entered row that many rows below the top of the view.
            ' Example: offset 5 with row 20 entered makes row 15 the first displayed row.
            If SettingsSpaltenanzahl.Default.AutoscrollIndex >= 1 And SettingsSpaltenanzahl.Default.AutoscrollIndex <= 15 Then
                Dim sp As Integer = SettingsSpaltenanzahl.Default.AutoscrollIndex
                DataGridView1.FirstDisplayedCell = DataGridView1.Rows(e.RowIndex - sp).Cells(e.ColumnIndex)
            End If
        End If


    End Sub

    Private Sub DataGridView1_MouseMove(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseMove

        NScroll = False

    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown

        NScroll = True

    End Sub

    Private Sub DataGridView2_Move(sender As Object, e As EventArgs) Handles DataGridView2.Move
        NScroll = True

    End Sub

    Private Sub DataGridView2_MouseMove(sender As Object, e As MouseEventArgs) Handles DataGridView2.MouseMove

        NScroll = True

    End Sub

    Private Sub ExtrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExtrasToolStripMenuItem.Click
        Dialog_Einstellungen.Show()

    End Sub

    Private Sub Form1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub


    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick

    End Sub


    Private Sub StatusStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub


    Friend Sub Button1_Click(sender As Object, e As EventArgs)
        Call MIN_Summe()


    End Sub


    Private Sub AnzeigeMINWerteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnzeigeMINWerteToolStripMenuItem.Click
        ' The settings dialog's MIN toggle is not called while DataGridView1 is empty.
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        Call Dialog_Einstellungen.MIN_AUSEIN()
    End Sub


    Private Sub PrüfeAufNeueVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrüfeAufNeueVersionToolStripMenuItem.Click
        Form9_update.Show()
    End Sub


    Private Sub BillistpreiseInBasisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BillistpreiseInBasisToolStripMenuItem.Click
        Form9.Show()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Releases the designer components and then lets the base Form release its own
            ' resources, even when the first step throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
