' Saves the open project from the temporary working copy Kalk_Temp.onlv, either to the path stored
' in settings or to a path the user picks in a dialog. Both public save routines reset the
' status-bar progress bar and load the working copy as XML to see which grouping levels it uses.
' They then pass a group letter to Lesen, which hands the working copy, the variant names and a
' per-position price selector to Projekt_schreiben. The target path travels through the module
' field FileNameProjektA2063, so it has to be set before Lesen runs. The save-as routine stops
' Timer1 while its dialog is open and restarts it on both the cancel and the success path.
Imports System.IO.Compression


Partial Module Module_Projekt_speichern_A2063_2015

    ''' <summary>
    ''' Writes the project to FileNameProjektA2063: the working copy FileName with the variant
    ''' names and each priced position's twelve variant prices, as the 2015 project reader reads them.
    ''' </summary>
    Public Sub Lesen(ByVal FileName As String, ByVal Gruppe As String)
        ' The lambda gets a row index i and builds its argument from columns 12 through 23 of row
        ' i and then of row i + 1. Each call therefore reads two consecutive Preis rows, 24 values
        ' in all, and row i + 1 must exist for every index it is called with.
        Projekt_schreiben(FileName, Gruppe, "http://www.oenorm.at/schema/A2063/2015-07-15", Namen(), FileNameProjektA2063,
            Function(i) Module_Import_Basis_A2063_2015.VAPreiseProjektx(Preis(i, 12), Preis(i, 13), Preis(i, 14), Preis(i, 15), Preis(i, 16), Preis(i, 17), Preis(i, 18), Preis(i, 19), Preis(i, 20), Preis(i, 21), Preis(i, 22), Preis(i, 23),
                                                                      Preis(i + 1, 12), Preis(i + 1, 13), Preis(i + 1, 14), Preis(i + 1, 15), Preis(i + 1, 16), Preis(i + 1, 17), Preis(i + 1, 18), Preis(i + 1, 19), Preis(i + 1, 20), Preis(i + 1, 21), Preis(i + 1, 22), Preis(i + 1, 23)))
    End Sub

    Dim FileNameExport, Ausschreiber, Auftraggeber, Preisbasis, LVVersion, Nr0, Planer,
           Nr1, Bieter, BieterNR, Projektname, ÜErgänzungsLV, ÜLB, StVBLB, NrC, ÜHG, ÜOG, ÜLG, StVBLG, NrG, StVBULG1, ULG, ÜULG, NrO, Grundtext,
          GRundtextNR, NrL, FolgeposNR, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, Langtext, BasisPRA1, BasisPRA2, BasisEP, BasisPP, SummeHGPRA1, SummeHGPRA2, SummeHG, SummeOGPRA1, SummeOGPRA2, SummeOG, SummeLGPRA1, SummeLGPRA2, SummeLG, SummeLVPRA1, SummeLVPRA2, SummeLV As String
    Dim Angebotsabgabe As Date
    Dim PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12 As String
    Dim PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12 As String
    Dim EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12 As String
    Dim PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12 As String
    Dim PRA1, PRA2, EP, PP As String
    Dim LfdPosNr As Integer = 0
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim VerglPosLV As String
    Dim FileNameBasis As String = Nothing
    Dim iGrid1 As Integer = 0, iGrid2 As Integer = 0
    Dim CellColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X
    ''' <summary>
    ''' The initializer reads the grid only when the module is first used, so each save routine
    ''' reads the row count again before sizing the progress bar.
    ''' </summary>
    Dim Zeilen As Integer = Form1.DataGridView1.Rows.Count - 1
    Dim NameBauvorhaben As String = Nothing
    Dim FileName As String
    ''' <summary>
    ''' Shared target path that Lesen passes on to Projekt_schreiben. Both save routines assign it
    ''' before calling Lesen.
    ''' </summary>
    Dim FileNameProjektA2063 As String

    Public Sub Projekt_speichernA2063_2015()
        Zeilen = Form1.DataGridView1.Rows.Count - 1

        ' The row count is read again at the start of each save. For example, 59 rows gives
        ' 60/6 = 10, while 62 rows gives 63/6 = 10.5, which CInt rounds
        ' to even (10). An empty grid gives 0.
        Form1.ToolStripProgressBar1.Maximum = CInt((Zeilen + 1) / 6)
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        Dim PRA1VA01 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(11).Name.ToString(), 24))
        Dim PRA1VA02 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(12).Name.ToString(), 24))
        Dim PRA1VA03 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(13).Name.ToString(), 24))
        Dim PRA1VA04 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(14).Name.ToString(), 24))
        Dim PRA1VA05 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(15).Name.ToString(), 24))
        Dim PRA1VA06 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(16).Name.ToString(), 24))
        Dim PRA1VA07 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(17).Name.ToString(), 24))
        Dim PRA1VA08 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(18).Name.ToString(), 24))
        Dim PRA1VA09 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(19).Name.ToString(), 24))
        Dim PRA1VA10 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(20).Name.ToString(), 24))
        Dim PRA1VA11 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(21).Name.ToString(), 24))
        Dim PRA1VA12 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(22).Name.ToString(), 24))
        Dim PRA1VA13 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(23).Name.ToString(), 24))

        Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
        ' Both routines read the same working copy in the temp folder, and XDocument.Load throws
        ' if that file does not exist.
        Dim FileNameVariableLV = Temp_Ordner + "\Kalk_Temp" + ".onlv"

        ' The plain save writes to the project that is open (SpeicherPfad, set on opening and by
        ' "save as").
        FileNameProjektA2063 = My.Settings.SpeicherPfad
        Form1.Text = " V-Dat ÖNORM A2063 / 2015  Projekt:  " & FileNameProjektA2063 & "    " & My.Settings.Projektname

        Form1.ToolStripStatusLabel12.Text = "Speichern..."

        Dim hg As Boolean = False
        Dim og As Boolean = False
        Dim docA2063 As New XDocument
        Dim nsA2063 As XNamespace = "http://www.oenorm.at/schema/A2063/2015-07-15"
        ' Descendants(...).Value returns the text of the first matching element, or Nothing if
        ' there is none. Because VB compares strings with Nothing as if it were empty, an element
        ' with empty text counts the same as a missing one.
        docA2063 = XDocument.Load(FileNameVariableLV)

        If docA2063.Descendants(nsA2063 + "gliederung-hg").Value <> Nothing Then
            hg = True
        End If
        If docA2063.Descendants(nsA2063 + "gliederung-og").Value <> Nothing Then
            og = True
        End If

        ' H takes precedence whenever main-group text is present, even if og text is present too.
        ' O is used only without H, and L when neither is found. For example, a list whose only
        ' grouping is gliederung-og gets "O".
        If hg = True Then
            Call Module_Projekt_speichern_A2063_2015.Lesen(FileNameVariableLV, "H")
        ElseIf hg = False And og = True Then
            Call Module_Projekt_speichern_A2063_2015.Lesen(FileNameVariableLV, "O")
        Else
            Call Module_Projekt_speichern_A2063_2015.Lesen(FileNameVariableLV, "L")
        End If

        Form1.ToolStripStatusLabel12.Text = ""
        Form1.ToolStripProgressBar1.Visible = False

        ' Restarts the timer once the write has finished.
        Form1.Timer1.Start()

        ' The bar is already hidden, so the green colour takes effect the next time it is shown.
        Form1.ToolStripProgressBar1.ForeColor = Color.Green

    End Sub
    Public Sub Projekt_speichern_unterA2063_2015()
        Zeilen = Form1.DataGridView1.Rows.Count - 1

        Form1.ToolStripProgressBar1.Maximum = CInt((Zeilen + 1) / 6)
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        Dim PRA1VA01 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(11).Name.ToString(), 24))
        Dim PRA1VA02 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(12).Name.ToString(), 24))
        Dim PRA1VA03 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(13).Name.ToString(), 24))
        Dim PRA1VA04 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(14).Name.ToString(), 24))
        Dim PRA1VA05 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(15).Name.ToString(), 24))
        Dim PRA1VA06 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(16).Name.ToString(), 24))
        Dim PRA1VA07 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(17).Name.ToString(), 24))
        Dim PRA1VA08 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(18).Name.ToString(), 24))
        Dim PRA1VA09 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(19).Name.ToString(), 24))
        Dim PRA1VA10 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(20).Name.ToString(), 24))
        Dim PRA1VA11 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(21).Name.ToString(), 24))
        Dim PRA1VA12 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(22).Name.ToString(), 24))
        Dim PRA1VA13 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(23).Name.ToString(), 24))

        Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim FileNameVariableLV = Temp_Ordner + "\Kalk_Temp" + ".onlv"

        ' Stops the timer while the dialog is open. Every exit below starts it again.
        Form1.Timer1.Stop()

        Dim FreitextVor As String = Nothing

        Dim DatumAngebotsabgabe As String = Nothing
        Dim FreitextNach As String = Nothing
        Dim NameProjekt As String = Nothing

        ' Each enabled name part ends in "_", and each disabled part stays Nothing. Nothing
        ' concatenates as an empty string, so switched-off parts simply drop out of the suggested
        ' name.
        If SettingsDateinameProjekt.Default.FreitextVor = True Then
            FreitextVor = SettingsDateinameProjekt.Default.StrFreitextVor + "_"
        Else
            FreitextVor = Nothing
        End If

        If SettingsDateinameProjekt.Default.DatumAngebotsabgabe = True Then
            DatumAngebotsabgabe = My.Settings.Angebotsabgabe & "_"
        Else
            DatumAngebotsabgabe = Nothing
        End If

        If SettingsDateinameProjekt.Default.NameBauvorhaben = True Then
            NameBauvorhaben = Trim(My.Settings.Projektname) + "_"
        Else
            NameBauvorhaben = Nothing
        End If

        If SettingsDateinameProjekt.Default.FreitextNach = True Then
            FreitextNach = SettingsDateinameProjekt.Default.StrFreitextNach + "_"
        Else
            FreitextNach = Nothing
        End If

        ' For example, with FreitextVor "Angebot" and project name "  Halle " enabled and the
        ' other parts off, this gives "Angebot_" + "Halle_" = "Angebot_Halle_". The outer Trim
        ' removes only spaces, so the trailing underscore stays.
        Dim FileName As String = Dateinamen_prüfen(Trim(FreitextVor + "" + DatumAngebotsabgabe + "" + NameBauvorhaben + "" + FreitextNach))

        Dim SaveFileDiAusgabeLVG As SaveFileDialog = Form1.SaveFileDialog1
        With SaveFileDiAusgabeLVG
            'Define the settings as desired - return the outcome as desired

            .AddExtension = True
            .Title = " V-Dat A2063 Ing. Max Mustermann  Projekt Speichern unter..."
            .InitialDirectory = My.Settings.StartordnerProjekteVD
            ' With AddExtension set, .VD is appended when the user types a name without an
            ' extension.
            .DefaultExt = ".VD"
            .Filter = ("V-Dat A2063, B2063 Projekt *.VD|*.VD")
            .FileName = FileName

        End With
        ' Only an OK result replaces the target path. Any other result leaves FileNameProjektA2063
        ' unchanged and writes nothing.
        If Form1.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FileNameProjektA2063 = Form1.SaveFileDialog1.FileName
        Else
            Form1.ToolStripProgressBar1.Visible = False
            ' Cancelling also switches off the automatic-saving setting before the timer is
            ' restarted.
            My.Settings.AutomatischesSpeichern = False
            Form1.Timer1.Start()
            Exit Sub
        End If

        ' The chosen path is stored as SpeicherPfad and saved before writing. A later plain save,
        ' which reads SpeicherPfad, then targets this new file.
        My.Settings.SpeicherPfad = FileNameProjektA2063
        My.Settings.Save()
        Form1.Text = " V-Dat ÖNORM A2063 / 2015  Projekt:  " & FileNameProjektA2063 & "    " & My.Settings.Projektname

        Dim hg As Boolean = False
        Dim og As Boolean = False
        Dim docA2063 As New XDocument
        Dim nsA2063 As XNamespace = "http://www.oenorm.at/schema/A2063/2015-07-15"
        docA2063 = XDocument.Load(FileNameVariableLV)

        If docA2063.Descendants(nsA2063 + "gliederung-hg").Value <> Nothing Then
            hg = True
        End If
        If docA2063.Descendants(nsA2063 + "gliederung-og").Value <> Nothing Then
            og = True
        End If

        If hg = True Then
            Call Module_Projekt_speichern_A2063_2015.Lesen(FileNameVariableLV, "H")
        ElseIf hg = False And og = True Then
            Call Module_Projekt_speichern_A2063_2015.Lesen(FileNameVariableLV, "O")
        Else
            Call Module_Projekt_speichern_A2063_2015.Lesen(FileNameVariableLV, "L")
        End If

        ' Here the status text is set only after writing. Form1.Update forces one repaint so it
        ' shows briefly, and it is cleared right after.
        Form1.ToolStripStatusLabel12.Text = "Speichern..."
        Form1.Update()
        Form1.ToolStripStatusLabel12.Text = ""
        Form1.ToolStripProgressBar1.Visible = False

        ' Settings are saved a second time after the write, so changes made during it are
        ' persisted as well.
        My.Settings.Save()

        Form1.Timer1.Start()
        Form1.ToolStripProgressBar1.ForeColor = Color.Green
    End Sub

End Module
