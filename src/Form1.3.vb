' Navigation between the form's grids, status-bar feedback and the menu commands for opening,
' saving and marking a bill of quantities. DataGridView2 serves as a summary grid: selecting a row
' marked "Summe" finds the matching group row in DataGridView1 by comparing the group keys in
' columns 1 to 3. Selecting a row marked "Netto" moves DataGridView1 to the same column in its
' current row. My.Settings.AB2063 holds the detected file format ("B", "A2009", "A2015", "A2021"),
' and every open and save handler branches on it. ToolStripStatusLabel1 showing "000" means
' nothing is loaded: open commands proceed only in that state and save commands only outside it.
' Edits in DataGridView3 set the autosave setting and start Timer1, while loading a base or
' project stops Timer1.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileNameBasis is set only from the file dialog in Prüfung_ÖNORM, and FileNameProjekt only
    ''' from the dialog in the project-open handler; both keep their last chosen path afterwards.
    ''' </summary>
    Dim FileNameBasis, FileNameProjekt As String

    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    ''' <summary>
    ''' Declared WithEvents so the Handles DataGridView3.CellValueChanged and ColumnNameChanged
    ''' clauses below can bind to it.
    ''' </summary>
    Friend WithEvents DataGridView3 As DataGridView

    ''' <summary>
    ''' Clicking a cell in the summary grid jumps DataGridView1 to the matching group, or to the
    ''' current row for "Netto", and then shows the help column name and the 1-based position in the
    ''' status bar.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick

        ' Comparing Rows.Count with Nothing compares it with 0, so an empty grid ends the handler
        ' before CurrentRow is touched.
        If DataGridView2.Rows.Count = Nothing Then Exit Sub
        ' A column index of -1 means the row header was clicked; it is excluded because the same
        ' index is later used to pick a cell in DataGridView1.
        If e.ColumnIndex >= 0 AndAlso DataGridView2.CurrentRow.Cells(10).Value = "Summe" Then
            Dim HG1, OG1, LG1 As String
            HG1 = DataGridView2.CurrentRow.Cells(1).Value
            OG1 = DataGridView2.CurrentRow.Cells(2).Value
            LG1 = DataGridView2.CurrentRow.Cells(3).Value
            Dim VergleichGr, HG2, OG2, LG2, HG3, OG3, LG3 As String
            VergleichGr = ""
            HG2 = ""
            OG2 = ""
            LG2 = ""
            HG3 = ""
            OG3 = ""
            LG3 = ""

            ' A group cell holding two spaces counts as empty. The three checks are not exclusive,
            ' so the last matching one wins. Example: HG1="01", OG1="02", LG1="  " fails the first
            ' check, passes the second and fails the third, giving "OG" with key "0102". If HG1,
            ' OG1 and LG1 are all two spaces, no check matches, VergleichGr stays "" and the loop
            ' below selects nothing.
            If HG1 <> "  " And OG1 = "  " And LG1 = "  " Then
                VergleichGr = "HG"
                HG3 = HG1
            End If
            ' Reaching this level needs only OG filled and LG empty; HG1 is prepended even when it
            ' is two spaces, because the key is built by plain concatenation.
            If OG1 <> "  " And LG1 = "  " Then
                VergleichGr = "OG"
                OG3 = HG1 & OG1
            End If
            If LG1 <> "  " Then
                VergleichGr = "LG"
                LG3 = HG1 & OG1 & LG1
            End If

            ' Exit Try leaves the loop at the first row whose concatenated keys equal the summary
            ' key, so only the topmost match is selected.
            Try

                ' DataGridView1 rows are compared with the same concatenation as the summary row,
                ' e.g. for "LG" the key "010203" matches a row with cells "01", "02", "03".
                For Each row As DataGridViewRow In DataGridView1.Rows
                    HG2 = row.Cells(1).Value
                    OG2 = row.Cells(2).Value
                    LG2 = row.Cells(3).Value
                    Select Case VergleichGr
                        Case "HG"
                            If HG3 = HG2 Then
                                ' Setting CurrentCell scrolls to and selects the row in the
                                ' clicked column. DataGridView1 must have a column at that index.
                                ' The change also raises DataGridView1.CellEnter, which updates
                                ' the status bar and calls PosNrBestimmung for the new cell.
                                DataGridView1.CurrentCell = row.Cells(e.ColumnIndex)
                                Exit Try
                            End If
                        Case "OG"
                            If OG3 = HG2 & OG2 Then
                                DataGridView1.CurrentCell = row.Cells(e.ColumnIndex)
                                Exit Try
                            End If
                        Case "LG"
                            If LG3 = HG2 & OG2 & LG2 Then
                                DataGridView1.CurrentCell = row.Cells(e.ColumnIndex)
                                Exit Try
                            End If
                    End Select
                    HG2 = ""
                    OG2 = ""
                    LG2 = ""
                Next

            Finally

            End Try

        End If

        ' For a "Netto" row only the column changes; DataGridView1 stays on whichever row is
        ' current there.
        If e.ColumnIndex >= 0 AndAlso DataGridView2.CurrentRow.Cells(10).Value = "Netto" Then
            DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(e.ColumnIndex)
        End If

        ' Die Hilfespalte nach Spaltenname in einer toolStripLabel anzeigen
        If e.ColumnIndex > 10 Then
            ' Only columns after index 10 are help columns, so only their names are shown here;
            ' the first eleven clear the label.
            ToolStripStatusLabel14.Text = DataGridView2.Columns(e.ColumnIndex).Name.ToString
        Else
            ToolStripStatusLabel14.Text = ""
        End If
        Dim x, y As Integer
        x = e.ColumnIndex
        y = e.RowIndex
        ' With late binding, the string from ToString plus the integer 1 is added numerically and
        ' the result is converted back for Text. Column index 0 is therefore displayed as "1".
        ToolStripStatusLabel7.Text = x.ToString() + 1
        ToolStripStatusLabel9.Text = y.ToString() + 1

    End Sub

    ''' <summary>
    ''' Entering any cell of the main grid shows its 1-based position and calls PosNrBestimmung with
    ''' the 0-based column and row. This handler also runs when the summary grid moves
    ''' DataGridView1.CurrentCell.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        ' Darstellung der Zelle in der Statusleiste
        Dim Eintrag As String : Eintrag = DataGridView1.CurrentCell.Value
        Dim x, y As Integer
        x = e.ColumnIndex
        y = e.RowIndex
        ToolStripStatusLabel7.Text = x.ToString() + 1
        ToolStripStatusLabel9.Text = y.ToString() + 1

        ' PosNrBestimmung receives the raw indices from the event, not the 1-based values shown in
        ' the status bar.
        PosNrBestimmung(x, y)

        ' Die Hilfespalte nach Spaltenname in einer toolStripLabel anzeigen
        If e.ColumnIndex > 10 Then
            ToolStripStatusLabel14.Text = DataGridView1.Columns(e.ColumnIndex).Name.ToString
        Else
            ToolStripStatusLabel14.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Repeats the lookup of the click handler for keyboard and other cell entry in the summary
    ''' grid. CellEnter always carries a real cell, so the column-index guard of the click handler
    ''' is absent here.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter

        If DataGridView2.Rows.Count = Nothing Then Exit Sub
        ' The same group-key rules as in the click handler apply, so a "Summe" row with HG, OG and
        ' LG all two spaces selects nothing.
        If DataGridView2.CurrentRow.Cells(10).Value = "Summe" Then
            Dim HG1, OG1, LG1 As String
            HG1 = DataGridView2.CurrentRow.Cells(1).Value
            OG1 = DataGridView2.CurrentRow.Cells(2).Value
            LG1 = DataGridView2.CurrentRow.Cells(3).Value
            Dim VergleichGr, HG2, OG2, LG2, HG3, OG3, LG3 As String
            VergleichGr = ""
            HG2 = ""
            OG2 = ""
            LG2 = ""
            HG3 = ""
            OG3 = ""
            LG3 = ""

            If HG1 <> "  " And OG1 = "  " And LG1 = "  " Then
                VergleichGr = "HG"
                HG3 = HG1
            End If
            If OG1 <> "  " And LG1 = "  " Then
                VergleichGr = "OG"
                OG3 = HG1 & OG1
            End If
            If LG1 <> "  " Then
                VergleichGr = "LG"
                LG3 = HG1 & OG1 & LG1
            End If

            Try

                For Each row As DataGridViewRow In DataGridView1.Rows
                    HG2 = row.Cells(1).Value
                    OG2 = row.Cells(2).Value
                    LG2 = row.Cells(3).Value
                    Select Case VergleichGr
                        Case "HG"
                            If HG3 = HG2 Then
                                ' Moving DataGridView1's current cell from inside DataGridView2's
                                ' CellEnter raises DataGridView1.CellEnter before this handler
                                ' returns.
                                DataGridView1.CurrentCell = row.Cells(e.ColumnIndex)
                                Exit Try
                            End If
                        Case "OG"
                            If OG3 = HG2 & OG2 Then
                                DataGridView1.CurrentCell = row.Cells(e.ColumnIndex)
                                Exit Try
                            End If
                        Case "LG"
                            If LG3 = HG2 & OG2 & LG2 Then
                                DataGridView1.CurrentCell = row.Cells(e.ColumnIndex)
                                Exit Try
                            End If
                    End Select
                    HG2 = ""
                    OG2 = ""
                    LG2 = ""
                Next

            Finally

            End Try

        End If

        If DataGridView2.CurrentRow.Cells(10).Value = "Netto" Then
            DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(e.ColumnIndex)
        End If

        ' Die Hilfespalte nach Spaltenname in einer toolStripLabel anzeigen
        If e.ColumnIndex > 10 Then
            ' Here the help name is taken from DataGridView1's column at the same index, whereas
            ' the click handler reads DataGridView2's columns.
            ToolStripStatusLabel14.Text = DataGridView1.Columns(e.ColumnIndex).Name.ToString
        Else
            ToolStripStatusLabel14.Text = ""
        End If
        Dim x, y As Integer
        x = e.ColumnIndex
        y = e.RowIndex
        ToolStripStatusLabel7.Text = x.ToString() + 1
        ToolStripStatusLabel9.Text = y.ToString() + 1

    End Sub

    ''' <summary>
    ''' A double-click toggles a multi-position flag, opens the long-text editor for "PRA1" rows in
    ''' column 7, or opens Form7 for special-criterion text. Each check stands alone, so more than
    ''' one of them can act on a single double-click.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If DataGridView1.Rows.Count = Nothing Then Exit Sub
        ' Mid with start 1 and length 31 takes exactly the length of the marker text
        ' "Mehrfachposition Basis Nummer =", so a cell matches when it starts with that text.
        If e.RowIndex >= 0 AndAlso Mid(DataGridView1.CurrentCell.Value, 1, 31) = "Mehrfachposition Basis Nummer =" Then

            ' The flag lives in the cell to the right of the marker. It alternates between "NEIN",
            ' with the base back colour, and "", with the normal grid colour, so a second
            ' double-click undoes the first.
            If DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value = "NEIN" Then
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value = ""
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Style.BackColor = SettingsColor.Default.Grid1BackColor
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value = "NEIN"
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Style.BackColor = SettingsColor.Default.BasisBackColor
            End If

        End If

        If DataGridView1.Rows.Count = Nothing Then Exit Sub

        ' Column 10 holds the row type. The long-text editor opens only when the current cell lies
        ' in column 7 of a "PRA1" row.
        If DataGridView1.CurrentRow.Cells(10).Value.ToString = "PRA1" And DataGridView1.CurrentCellAddress.X = 7 Then
            ' Format "B" uses its own editor without arguments; every other format value goes to
            ' the A2063 editor, which receives the row index as a string.
            If My.Settings.AB2063 = "B" Then
                LangtextStartB2063()
            Else
                LangtextStartA2063(e.RowIndex.ToString)
            End If
        End If

        ' Mid with start 1 and length 17 checks for the prefix "Spezielkriterium:" in column 7 of
        ' the current row, whichever column was double-clicked.
        If Mid(DataGridView1.CurrentRow.Cells(7).Value, 1, 17) = "Spezielkriterium:" Then
            Form7.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' A mouse double-click raises this event as well as CellDoubleClick. Only columns from index
    ''' 12 onward trigger the full recalculation, so double-clicks on the descriptive columns do not
    ''' recalculate.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick

        If DataGridView1.Rows.Count = Nothing Then Exit Sub
        Dim x As Integer = DataGridView1.CurrentCellAddress.X
        If x < 12 Then Exit Sub

        DurchrechnenLV()

    End Sub

    ''' <summary>
    ''' An empty label means there is nothing to edit, so the output-settings dialog opens only when
    ''' Label3 shows text.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        If Label3.Text = "" Then Exit Sub

        Dialog_Ausgabedatenvorgabe.ShowDialog()

    End Sub

    ''' <summary>
    ''' Each value change in the info grid marks the data as unsaved, stores the autosave flag
    ''' persistently and starts Timer1. Starting a timer that is already running does not restart
    ''' its interval.
    ''' </summary>
    Private Sub DataGridView3_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellValueChanged

        ToolStripStatusLabel12.Text = "Änderungen wurden noch nicht gespeichert!"

        My.Settings.AutomatischesSpeichern = True
        My.Settings.Save()

        Timer1.Start() ' Automatisches speichern für die Infos in DataGridView3 starten

    End Sub

    ''' <summary>
    ''' Renaming a column of the info grid counts as an unsaved change in the same way as a value
    ''' edit.
    ''' </summary>
    Private Sub DataGridView3_ColumnNameChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView3.ColumnNameChanged

        ToolStripStatusLabel12.Text = "Änderungen wurden noch nicht gespeichert!"

        My.Settings.AutomatischesSpeichern = True
        My.Settings.Save()

        Timer1.Start() ' Automatisches speichern für die Infos in DataGridView3 starten

    End Sub

    Private Sub DataGridView2_MouseEnter(sender As Object, e As EventArgs) Handles DataGridView2.MouseEnter

    End Sub

    ''' <summary>
    ''' Giving DataGridView1 focus on mouse entry sends keyboard and wheel input to it without a
    ''' prior click.
    ''' </summary>
    Private Sub DataGridView1_MouseEnter(sender As Object, e As EventArgs) Handles DataGridView1.MouseEnter

        DataGridView1.Focus()

    End Sub

#Region "Funktionen im Menübalken"
    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' New base is refused while something is loaded. The grids are hidden during loading so they
    ''' do not repaint row by row. The two-pixel shrink and grow of the form forces a layout pass
    ''' after they are shown again.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click

        If ToolStripStatusLabel1.Text <> "000" Then
            MsgBox("Die Basis ist bereits eingelesen!", 64 + 0, "Information!")
            Exit Sub
        End If

        DataGridView3.Visible = False
        DataGridView1.Visible = False
        DataGridView2.Visible = False

        Prüfung_ÖNORM()

        DataGridView3.Visible = True
        DataGridView1.Visible = True
        DataGridView2.Visible = True

        Me.Width = Me.Width - 2
        Me.Width = Me.Width + 2
        Me.Height = Me.Height - 2
        Me.Height = Me.Height + 2
        Me.Update()

        ' Right after a fresh import there are no edits to autosave, so Timer1 is stopped even if
        ' a previous change had started it.
        Timer1.Stop() ' Automatisches speichern

    End Sub

    ''' <summary>
    ''' Lets the user pick a base file and detects its format from up to five lines, then hands the
    ''' path to the matching reader and stores the format in My.Settings.AB2063. If the dialog is
    ''' cancelled, or no line identifies a format within five lines, nothing is loaded and AB2063
    ''' keeps its previous value.
    ''' </summary>
    Sub Prüfung_ÖNORM()

        Dim fdlg As New OpenFileDialog
        With fdlg
            .InitialDirectory = My.Settings.StartordnerImportB2063
            .Title = "Basis öffnen (Format ÖNORM A2063 / 2009 2015 2021 oder B2063 / 1996)"
            .Filter = "ÖNORM *.onlv , *.DTN, *.DTA  |*.onlv; *.DTN; *.DTA"
            .FileName = ""
        End With

        If fdlg.ShowDialog = DialogResult.OK Then
            FileNameBasis = fdlg.FileName
        Else
            ToolStripProgressBar1.Visible = False
            Exit Sub
        End If

        Dim MyFileTime As System.IO.FileInfo
        MyFileTime = New FileInfo(FileNameBasis)
        ' The creation year of the chosen file is passed to Dialog_Ausgabe together with the
        ' argument 3.
        Dialog_Ausgabe.SchreibenREGSET_Jahr(3, MyFileTime.CreationTime.Year.ToString())

        Dim log As StreamReader
        log = New StreamReader(FileNameBasis)

        ' Initialising an Integer with Nothing gives 0, so the 88-character counter starts at
        ' zero.
        Dim iLenZeile As Integer = Nothing
        Dim Zeile As String = log.ReadLine()
        Dim I As Integer = Nothing

        For I = 1 To 5

            If I > 1 Then Zeile = log.ReadLine()
            ' A file with fewer than five lines ends detection early, without an error.
            If Zeile Is Nothing Then Exit For

            ' Format B2063 is recognised only when five lines in a row are each exactly 88
            ' characters long, because the counter reaches 5 only if every one of the first five
            ' lines has that length.
            If Len(Zeile) = 88 Then
                iLenZeile = iLenZeile + 1
                If iLenZeile = 5 Then
                    My.Settings.AB2063 = "B"
                    FileB2063_LV(FileNameBasis) ' Datei Lesen und in Tabelle B2063
                    log.Close()
                    My.Settings.Save()
                    Exit For
                End If
            End If

            ' An XML header is recognised by a line containing "xml", "schema" and a year. The
            ' year checks run in the order 2009, 2015, 2021, 2011, so a line containing two year
            ' strings is taken as the earlier one.
            If Zeile.ToString Like "*xml*" And Zeile.ToString Like "*schema*" And Zeile.ToString Like "*2009*" Then
                My.Settings.AB2063 = "A2009"
                FileA2063_LV(FileNameBasis) ' Datei Lesen und in Tabelle A2063
                My.Settings.Save()
                log.Close()
                Exit For
            End If

            If Zeile.ToString Like "*xml*" And Zeile.ToString Like "*schema*" And Zeile.ToString Like "*2015*" Then
                My.Settings.AB2063 = "A2015"
                FileA2063_2015_LV(FileNameBasis)
                My.Settings.Save()
                log.Close()
                Exit For
            End If

            If Zeile.ToString Like "*xml*" And Zeile.ToString Like "*schema*" And Zeile.ToString Like "*2021*" Then
                My.Settings.AB2063 = "A2021"
                FileA2063_2021_LV(FileNameBasis)
                My.Settings.Save()
                log.Close()
                Exit For
            End If

            ' A 2011 schema is rejected with a message; no reader runs and the format setting
            ' stays unchanged.
            If Zeile.ToString Like "*xml*" And Zeile.ToString Like "*schema*" And Zeile.ToString Like "*2011*" Then
                MsgBox("Die Version 2011 wird nicht unterstützt")
                Exit For
            End If

        Next I
        log.Close()

    End Sub

    ''' <summary>
    ''' Opens a saved project (*.VD) only while nothing is loaded. DateiPrüfung runs first, and the
    ''' branches below then read My.Settings.AB2063.
    ''' </summary>
    Private Sub ProjektÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjektÖffnenToolStripMenuItem.Click

        If ToolStripStatusLabel1.Text <> "000" Then
            MsgBox("Das Projekt ist bereits eingelesen!", 64 + 0, "Information!")
            Exit Sub
        End If

        Dim fdlg As New OpenFileDialog
        With fdlg
            .InitialDirectory = My.Settings.StartordnerProjekteVD
            .Title = "Projekt öffnen (Format ÖNORM A2063 / 2009 oder B2063 / 1996)"
            .Filter = "Projekt V-Dat |*.VD"
            .FileName = ""
        End With

        If fdlg.ShowDialog = DialogResult.OK Then
            FileNameProjekt = fdlg.FileName
        Else
            ToolStripProgressBar1.Visible = False
            Exit Sub
        End If

        Dim MyFileTime As System.IO.FileInfo
        MyFileTime = New FileInfo(FileNameProjekt)
        Dialog_Ausgabe.SchreibenREGSET_Jahr(3, MyFileTime.CreationTime.Year.ToString())

        ' Runs before the format branches, so they see whatever value AB2063 holds after this
        ' call.
        DateiPrüfung(FileNameProjekt)

        If My.Settings.AB2063 = "B" Then

            DataGridView3.Visible = False
            DataGridView1.Visible = False
            DataGridView2.Visible = False

            ProjektB2063("", FileNameProjekt)

            ' Remembering the project path lets the plain Save command write back to this file
            ' instead of asking for a name.
            My.Settings.SpeicherPfad = FileNameProjekt
            My.Settings.Save()

            DataGridView3.Visible = True
            DataGridView1.Visible = True
            DataGridView2.Visible = True

            Me.Width = Me.Width - 2
            Me.Width = Me.Width + 2
            Me.Height = Me.Height - 2
            Me.Height = Me.Height + 2
            ' Unlike the new-base command, this branch does not call Me.Update after the resize;
            ' only the autosave timer is stopped.
            Timer1.Stop() ' Automatisches speichern
        End If


        ' ÖNORM

        If My.Settings.AB2063 = "A2009" Then

            DataGridView3.Visible = False
            DataGridView1.Visible = False
            DataGridView2.Visible = False

            ' The empty first argument is passed the same way as for the other formats; only the
            ' reader routine differs per format.
            ProjektA2063_2009("", FileNameProjekt)

            My.Settings.SpeicherPfad = FileNameProjekt
            My.Settings.Save()

            DataGridView3.Visible = True
            DataGridView1.Visible = True
            DataGridView2.Visible = True

            Me.Width = Me.Width - 2
            Me.Width = Me.Width + 2
            Me.Height = Me.Height - 2
            Me.Height = Me.Height + 2
            Timer1.Stop() ' Automatisches speichern

        End If

        ' ÖNORM A2063-2015 Projekt einlesen
        If My.Settings.AB2063 = "A2015" Then

            DataGridView3.Visible = False
            DataGridView1.Visible = False
            DataGridView2.Visible = False

            ProjektA2063_2015("", FileNameProjekt)

            My.Settings.SpeicherPfad = FileNameProjekt
            My.Settings.Save()

            DataGridView3.Visible = True
            DataGridView1.Visible = True
            DataGridView2.Visible = True

            Me.Width = Me.Width - 2
            Me.Width = Me.Width + 2
            Me.Height = Me.Height - 2
            Me.Height = Me.Height + 2
            Timer1.Stop() ' Automatisches speichern

        End If

        ' ÖNORM A2063-2021
        If My.Settings.AB2063 = "A2021" Then

            DataGridView3.Visible = False
            DataGridView1.Visible = False
            DataGridView2.Visible = False

            ProjektA2063_2021("", FileNameProjekt)

            My.Settings.SpeicherPfad = FileNameProjekt
            My.Settings.Save()

            DataGridView3.Visible = True
            DataGridView1.Visible = True
            DataGridView2.Visible = True

            Me.Width = Me.Width - 2
            Me.Width = Me.Width + 2
            Me.Height = Me.Height - 2
            Me.Height = Me.Height + 2
            Timer1.Stop() ' Automatisches speichern

        End If

    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click

        Close()

    End Sub


    Private Sub FüllenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FüllenToolStripMenuItem.Click

        Löschen_Spalte()

    End Sub

    ''' <summary>
    ''' Saves with the routine for the current format. When nothing is loaded ("000") nothing
    ''' happens. With no stored project path it falls back to Save As, so the first save of a newly
    ''' imported base always asks for a file name.
    ''' </summary>
    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click

        ' Projekt direkt Speichern
        If My.Settings.AB2063 = "B" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If

            If My.Settings.SpeicherPfad <> "" Then
                Projekt_speichernB2063()
            Else
                Projekt_speichern_unterB2063()
            End If
        End If

        If My.Settings.AB2063 = "A2009" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If

            If My.Settings.SpeicherPfad <> "" Then
                Projekt_speichernA2063_2009()
            Else
                Projekt_speichern_unterA2063_2009()
            End If
        End If

        If My.Settings.AB2063 = "A2015" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If

            If My.Settings.SpeicherPfad <> "" Then
                Projekt_speichernA2063_2015()
            Else
                Projekt_speichern_unterA2063_2015()
            End If
        End If

        If My.Settings.AB2063 = "A2021" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If

            If My.Settings.SpeicherPfad <> "" Then
                Projekt_speichernA2063_2021()
            Else
                Projekt_speichern_unterA2063_2021()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Save As always asks for a file name, but like Save it does nothing while no project is
    ''' loaded.
    ''' </summary>
    Private Sub SpeichernunterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernunterToolStripMenuItem.Click

        If My.Settings.AB2063 = "B" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If
            Projekt_speichern_unterB2063()
        End If

        If My.Settings.AB2063 = "A2009" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If
            Projekt_speichern_unterA2063_2009()
        End If

        If My.Settings.AB2063 = "A2015" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If
            Projekt_speichern_unterA2063_2015()
        End If

        If My.Settings.AB2063 = "A2021" Then
            If ToolStripStatusLabel1.Text = "000" Then
                Exit Sub
            End If
            Projekt_speichern_unterA2063_2021()
        End If

    End Sub


#Region "Optionen"
    Private Sub OptionenToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Clearing all marks first ensures that positions which have lost their prices since the last
    ''' run are unlocked before the priced ones are marked and locked again.
    ''' </summary>
    Private Sub AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.Click

        ' Zuerst alles aufheben
        AllePos_Markierung_aufheben()

        ' Sperren und Markieren der Positionen mit Preise
        AllePos_mitPreise_markieren()

    End Sub

    ''' <summary>
    ''' Clears the marks and locks set by the priced-positions command.
    ''' </summary>
    Private Sub AlleGesperrtenPositionenAufhebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleGesperrtenPositionenAufhebenToolStripMenuItem.Click

        ' An allen Positionen die Markierung aufheben
        AllePos_Markierung_aufheben()

    End Sub

    ''' <summary>
    ''' Alignment is switched on only when DataGridView1 has rows; comparing RowCount with Nothing
    ''' is a comparison with 0.
    ''' </summary>
    Private Sub PositionenAngleichenEINToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PositionenAngleichenEINToolStripMenuItem.Click

        If DataGridView1.RowCount = Nothing Then Exit Sub

        ' Sicherheitshalber zuerst ausschalten, dann neu einschalten
        Positionen_angleichen_AUS()
        Positionen_angleichen_EIN()

    End Sub

    ''' <summary>
    ''' Switches position alignment off with no row check, so it also runs on an empty grid.
    ''' </summary>
    Private Sub PositionenAngleichenAUSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PositionenAngleichenAUSToolStripMenuItem.Click

        Positionen_angleichen_AUS()


    End Sub
#End Region
#End Region

End Class
