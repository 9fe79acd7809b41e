' Saves the open project in the ÖNORM A2063 2021 format, either to the path already held in
' My.Settings.SpeicherPfad or, in the save-as routine, to a path picked in Form1's save dialog.
' Both routines size Form1's progress bar from the grid's row count. Both load Kalk_Temp.onlv from
' the temp folder to see whether it contains gliederung-hg or gliederung-og elements, then pass
' that file and a level letter to Lesen. Lesen hands these on to Projekt_schreiben together with
' the 2021 namespace, Namen() and a price selector. The module field FileNameProjektA2063 carries
' the target path from the calling routine into Lesen, so it must be set before Lesen runs.
Partial Module Module_Projekt_speichern_A2063_2021

    ''' <summary>
    ''' Writes the project to FileNameProjektA2063: the working copy FileName with the variant
    ''' names and each priced position's twelve variant prices, as the 2021 project reader reads them.
    ''' </summary>
    Public Sub Lesen(ByVal FileName As String, ByVal Gruppe As String)
        ' For an index i the selector reads columns 12 to 23 of Preis at i and again at i + 1, so
        ' it passes 24 values in column order: the first twelve from i, the next twelve from i +
        ' 1. For example, i = 4 passes Preis(4, 12) … Preis(4, 23), then Preis(5, 12) … Preis(5,
        ' 23). The parameter FileName shadows the module field of the same name, so that field is
        ' not touched here.
        Projekt_schreiben(FileName, Gruppe, "http://www.oenorm.at/schema/A2063/2021-03-01", Namen(), FileNameProjektA2063,
            Function(i) Module_Import_Basis_A2063_2021.VAPreiseProjektx(Preis(i, 12), Preis(i, 13), Preis(i, 14), Preis(i, 15), Preis(i, 16), Preis(i, 17), Preis(i, 18), Preis(i, 19), Preis(i, 20), Preis(i, 21), Preis(i, 22), Preis(i, 23),
                                                                      Preis(i + 1, 12), Preis(i + 1, 13), Preis(i + 1, 14), Preis(i + 1, 15), Preis(i + 1, 16), Preis(i + 1, 17), Preis(i + 1, 18), Preis(i + 1, 19), Preis(i + 1, 20), Preis(i + 1, 21), Preis(i + 1, 22), Preis(i + 1, 23)))
    End Sub
    ''' <summary>
    ''' Of these fields, the methods below use only FileNameProjektA2063: each save routine assigns
    ''' it before calling Lesen, and Lesen reads it as the target path. Temp_Ordner receives the
    ''' user's temp folder when the module is first used.
    ''' </summary>
    Dim LfdPosNr As Integer = 0, FileNameExport As String, FileNameBasis As String = Nothing, Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp,
            Ausschreiber, Auftraggeber, Preisbasis, LVVersion, Nr0, Planer, Nr1, Bieter, BieterNR, Projektname As String,
             ÜErgänzungsLV, ÜLB, StVBLB, NrC, ÜHG, ÜOG, ÜLG, StVBLG, NrG, StVBULG1, ULG, ÜULG, NrO As String, Angebotsabgabe As Date,
             Grundtext, GRundtextNR, NrL, FolgeposNR, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, Langtext, BasisPRA1, BasisPRA2, BasisEP, BasisPP,
             SummeHGPRA1, SummeHGPRA2, SummeHG, SummeOGPRA1, SummeOGPRA2, SummeOG, SummeLGPRA1, SummeLGPRA2, SummeLG,
             SummeLVPRA1, SummeLVPRA2, SummeLV,
            PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12,
            PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12,
            EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12,
            PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12,
            PRA1, PRA2, EP, PP, VerglPosLV, FileName, FileNameProjektA2063 As String
    ''' <summary>
    ''' These fields are initialised once, when the module is first used. CellColInd keeps the grid
    ''' state of that moment and is not refreshed on later saves; Zeilen is read again at each save.
    ''' </summary>
    Dim iGrid1 As Integer = 0, iGrid2 As Integer = 0,
            CellColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X, Zeilen As Integer = Form1.DataGridView1.Rows.Count - 1, NameBauvorhaben As String = Nothing
    ''' <summary>
    ''' Saves without asking for a path, using the path held in My.Settings.SpeicherPfad; unlike the
    ''' save-as routine it does not stop Timer1 first and does not call My.Settings.Save.
    ''' </summary>
    Public Sub Projekt_speichernA2063_2021()
        Zeilen = Form1.DataGridView1.Rows.Count - 1

        ' Rows.Count divided by 6 gives a Double that is rounded to the nearest Integer on
        ' assignment, with halves going to the even value: 40 rows give 6.67, so 7, and 39 rows
        ' give 6.5, so 6.
        Form1.ToolStripProgressBar1.Maximum = (Zeilen + 1) / 6
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        Dim CurrentlSekunden As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(11).Name.ToString(), 24))
        Dim CurrentMinuten As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(12).Name.ToString(), 24))
        Dim CurrentStunde As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(13).Name.ToString(), 24))
        Dim CurrentTag As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(14).Name.ToString(), 24))
        Dim CurrentMonat As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(15).Name.ToString(), 24))
        Dim CurrentJAhr As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(16).Name.ToString(), 24))
        Dim CurrentUrzeit As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(17).Name.ToString(), 24))
        Dim CurrentStundeAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(18).Name.ToString(), 24))
        Dim CurrentMinutenAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(19).Name.ToString(), 24))
        Dim CurrentTagAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(20).Name.ToString(), 24))
        Dim CurrentMonatAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(21).Name.ToString(), 24))
        Dim CurrentJAhrAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(22).Name.ToString(), 24))
        Dim CurrentUrzeitAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(23).Name.ToString(), 24))
        Dim MeinTemp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
        ' The level check and Lesen both read this fixed temp file, so it must exist and hold
        ' well-formed XML before saving; XDocument.Load throws otherwise.
        Dim TemporaereDateiEinlesen2 As String = MeinTemp_Ordner & "\Kalk_Temp.onlv"

        ' The plain save writes to the project that is open (SpeicherPfad, set on opening and by
        ' "save as").
        FileNameProjektA2063 = My.Settings.SpeicherPfad
        Form1.Text = " V-Dat ÖNORM A2063 / 2021  Projekt:  " & FileNameProjektA2063 & "    " & My.Settings.Projektname
        Form1.ToolStripStatusLabel12.Text = "Speichern..."

        Dim HGvorhanden As Boolean = False, OGvorhanden As Boolean = False
        Dim DateinameImpHG As New XDocument
        DateinameImpHG = XDocument.Load(TemporaereDateiEinlesen2)
        ' Value yields the text of the first matching element, or Nothing if there is none, and
        ' VB's String comparison treats Nothing and "" as equal, so an element that is present but
        ' empty counts as absent.
        If DateinameImpHG.Descendants(XName.Get("gliederung-hg", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> Nothing Then
            HGvorhanden = True
        End If
        If DateinameImpHG.Descendants(XName.Get("gliederung-og", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> Nothing Then
            OGvorhanden = True
        End If
        ' The check runs top level first: a file with gliederung-hg is saved with "H" even if it
        ' also has gliederung-og, "O" needs gliederung-og without gliederung-hg, and a file with
        ' neither falls back to "L".
        If HGvorhanden = True Then
            Call Lesen(TemporaereDateiEinlesen2, "H")
        Else
            If HGvorhanden = False And OGvorhanden = True Then
                Call Lesen(TemporaereDateiEinlesen2, "O")
            Else
                Call Lesen(TemporaereDateiEinlesen2, "L")
            End If
        End If

        Form1.ToolStripStatusLabel12.Text = ""
        Form1.ToolStripProgressBar1.Visible = False
        Form1.Timer1.Start() ' Timer für Automatische Sicherung der Projektdatei in Tem_Ordern starten
        Form1.ToolStripProgressBar1.ForeColor = Color.Green
    End Sub
    ''' <summary>
    ''' Asks for a target path, stores it as the new SpeicherPfad and then saves like the plain
    ''' routine; Timer1 is stopped for the dialog and the write and started again on both the cancel
    ''' and the success exit.
    ''' </summary>
    Public Sub Projekt_speichern_unterA2063_2021()
        Zeilen = Form1.DataGridView1.Rows.Count - 1

        Form1.ToolStripProgressBar1.Maximum = (Zeilen + 1) / 6
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        Dim CurrentlSekunden As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(11).Name.ToString(), 24))
        Dim CurrentMinuten As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(12).Name.ToString(), 24))
        Dim CurrentStunde As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(13).Name.ToString(), 24))
        Dim CurrentTag As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(14).Name.ToString(), 24))
        Dim CurrentMonat As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(15).Name.ToString(), 24))
        Dim CurrentJAhr As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(16).Name.ToString(), 24))
        Dim CurrentUrzeit As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(17).Name.ToString(), 24))
        Dim CurrentStundeAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(18).Name.ToString(), 24))
        Dim CurrentMinutenAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(19).Name.ToString(), 24))
        Dim CurrentTagAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(20).Name.ToString(), 24))
        Dim CurrentMonatAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(21).Name.ToString(), 24))
        Dim CurrentJAhrAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(22).Name.ToString(), 24))
        Dim CurrentUrzeitAngebot As String = Module_Import_Basis_B2063.Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(23).Name.ToString(), 24))
        Dim MeinTemp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim TemporaereDateiEinlesen2 As String = MeinTemp_Ordner & "\Kalk_Temp.onlv"
        Form1.Timer1.Stop() ' Timer für Automatische Sicherung der Projektdatei in Temp_Ordner stoppen solange gespeichert/gesichert wird

        '----------------------------------------------------------------------------------------------------------
        ' Dialogfenster Projekt Speichern-------------------------------------------------------------------------
        Dim TextFreivor_Temp As String = Nothing, Datum_Angebotsabgabe_Temp As String = Nothing, FreitexFreinach_Temp, Dateiname_Temp As String
        ' The proposed file name joins up to four optional parts in a fixed order (text before,
        ' offer date, project name, text after), each followed by "_"; a part that is switched off
        ' is Nothing and adds nothing when concatenated.
        If SettingsDateinameProjekt.Default.FreitextVor = True Then 'Freizeichen vor Dateiname-------------
            TextFreivor_Temp = SettingsDateinameProjekt.Default.StrFreitextVor & "_"
        Else
            TextFreivor_Temp = Nothing
        End If
        If SettingsDateinameProjekt.Default.DatumAngebotsabgabe = True Then 'Datum_Angebotsabgabe_temp
            Datum_Angebotsabgabe_Temp = My.Settings.Angebotsabgabe & "_"
        Else
            Datum_Angebotsabgabe_Temp = Nothing
        End If
        If SettingsDateinameProjekt.Default.NameBauvorhaben = True Then
            ' NameBauvorhaben is a module field, so the value set here remains after this routine
            ' returns.
            NameBauvorhaben = Trim(My.Settings.Projektname) & "_"
        Else
            NameBauvorhaben = Nothing
        End If
        If SettingsDateinameProjekt.Default.FreitextNach = True Then 'Freizeichen nach dem Dateiname-------------
            FreitexFreinach_Temp = SettingsDateinameProjekt.Default.StrFreitextNach & "_"
        Else
            FreitexFreinach_Temp = Nothing
        End If
        ' Trim removes only spaces, so the "_" after the last part remains: with only the project
        ' name "Haus" and the text after "V1" switched on, the string passed to Dateinamen_prüfen
        ' is "Haus_V1_".
        Dateiname_Temp = Module_Import_Basis_B2063.Dateinamen_prüfen(Trim(TextFreivor_Temp & Datum_Angebotsabgabe_Temp & NameBauvorhaben & FreitexFreinach_Temp)) ' Vorbesetzung Dateiname

        With Form1.SaveFileDialog1
            ' With AddExtension set, the dialog appends the default extension when the user types
            ' a name without one, and the filter offers only *.VD files.
            .AddExtension = True
            .Title = " V-Dat A2063 Ing. Hans Beispiel  Projekt Speichern unter..."
            .InitialDirectory = My.Settings.StartordnerProjekteVD
            ' Mögliche Dateityp festlegen
            .DefaultExt = ".VD"
            .Filter = "V-Dat A2063, B2063 Projekt *.VD|*.VD"
            .FileName = Dateiname_Temp
        End With

        If Form1.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FileNameProjektA2063 = Form1.SaveFileDialog1.FileName
        Else
            ' On cancel nothing is written and SpeicherPfad keeps its old value; automatic saving
            ' is switched off in the settings and the timer is restarted before leaving.
            Form1.ToolStripProgressBar1.Visible = False
            My.Settings.AutomatischesSpeichern = False
            Form1.Timer1.Start()
            Exit Sub
        End If
        ' The new path is stored and persisted before the project is written, so the plain save
        ' targets it from now on, even if the write below throws.
        My.Settings.SpeicherPfad = FileNameProjektA2063
        My.Settings.Save()

        Form1.Text = " V-Dat ÖNORM A2063 / 2021  Projekt:  " & FileNameProjektA2063 & "    " & My.Settings.Projektname
        ' 'Terminierung von HG, OG, LG prüfen und entsprechend bearbeiten
        Dim HGvorhanden As Boolean = False, OGvorhanden As Boolean = False
        Dim DateinameImpHG As New XDocument
        ' This is the same level check as in the plain save; it runs only after the dialog, so a
        ' cancelled dialog never loads the temp file.
        DateinameImpHG = XDocument.Load(TemporaereDateiEinlesen2)
        If DateinameImpHG.Descendants(XName.Get("gliederung-hg", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> Nothing Then
            HGvorhanden = True
        End If
        If DateinameImpHG.Descendants(XName.Get("gliederung-og", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> Nothing Then
            OGvorhanden = True
        End If

        If HGvorhanden = True Then
            Call Lesen(TemporaereDateiEinlesen2, "H")
        Else
            If HGvorhanden = False And OGvorhanden = True Then
                Call Lesen(TemporaereDateiEinlesen2, "O")
            Else
                Call Lesen(TemporaereDateiEinlesen2, "L")
            End If
        End If

        Form1.ToolStripStatusLabel12.Text = "Speichern..."
        Form1.Update()
        Form1.ToolStripStatusLabel12.Text = ""
        Form1.ToolStripProgressBar1.Visible = False
        My.Settings.Save()
        Form1.Timer1.Start() ' Timer für Automatische Sicherung der Projektdatei in Tem_Ordern starten
        Form1.ToolStripProgressBar1.ForeColor = Color.Green

    End Sub
End Module
