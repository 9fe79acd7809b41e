''' <summary>
''' Imports a bill of quantities in the A2063 2021 schema into Form1's grids, and separately builds
''' a VAPreise element for twelve VA price blocks. FileA2063_2021_LV validates the file against
''' onlv.xsd while counting position elements, stops if ValidationCallBack reported errors, and
''' picks hg, og or lg lists as the top level for Lesen. Lesen walks the groups down to positions,
''' passing each entry with quantity and unit to Form1.RowsDataGridView1, then walks the groups
''' again for their totals. Group numbers reach each position through module-level fields the loops
''' overwrite, so nesting order decides a row's group.
''' </summary>
Module Module_Import_Basis_A2063_2021
    ''' <summary>
    ''' These fields live at module level, so they keep their values between positions, between
    ''' calls to Lesen and, except HG, OG and ZeilenXML, between imports. The group loops rely on
    ''' this: a position takes whatever HG, OG, LG, ULG and GRundtextNR were last set to.
    ''' </summary>
    Dim LfdPosNr As Integer = 0
    ''' <summary>
    ''' Module-wide temp folder path; FileA2063_2021_LV declares a local TEMP_Ordner, which hides
    ''' this field inside that method because Visual Basic names ignore case.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    ''' <summary>
    ''' FileA2063_2021_LV and Lesen both take a parameter with this name, so inside them the
    ''' parameter is used and this field is left as it is.
    ''' </summary>
    Dim FileNameBasis As String = Nothing
    ''' <summary>
    ''' Fixed name for the temp copy, so every import replaces the copy that the previous import
    ''' left in the same folder.
    ''' </summary>
    Private Const TempFileName As String = "Kalk_Temp.onlv"
    ''' <summary>
    ''' Filled by the validating read in FileA2063_2021_LV and then used by Lesen as the progress
    ''' bar maximum; it is reset to 0 at the start of every import, so counts from different files
    ''' never add up.
    ''' </summary>
    Dim ZeilenXML As Integer = 0
    Dim Ausschreiber, Auftraggeber, Preisbasis, LVVersion, Nr0, Planer As String
    Dim Nr1, Bieter, BieterNR As String
    ''' <summary>
    ''' ÜHG, ÜOG, ÜLG and ÜULG take the first ueberschrift text under the current group element
    ''' whenever Lesen enters a group with attributes; the summary passes hand ÜHG, ÜOG and ÜLG on
    ''' to DataGridView2.
    ''' </summary>
    Dim Projektname, ÜErgänzungsLV, ÜLB, StVBLB, NrC, ÜHG, ÜOG, ÜLG, StVBLG, NrG, StVBULG1, ULG, ÜULG, NrO As String
    Dim Angebotsabgabe As Date
    ''' <summary>
    ''' GRundtextNR and FolgeposNR form the last two parts of the position number built in Lesen;
    ''' GRundtextNR keeps its value from the last positionen child that had attributes.
    ''' </summary>
    Dim Grundtext, GRundtextNR, NrL, FolgeposNR As String
    ''' <summary>
    ''' Per-row values handed to Form1.RowsDataGridView1. HG and OG are replaced by two spaces when
    ''' empty, so after the first row of a list without those groups they hold two spaces rather
    ''' than Nothing.
    ''' </summary>
    Dim HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, Langtext As String
    ''' <summary>
    ''' Set for every written row: either all four are "0,00" when the entry has no preis text, or
    ''' each one is read from its own element through FN_Punkt.
    ''' </summary>
    Dim BasisPRA1, BasisPRA2, BasisEP, BasisPP As String
    ''' <summary>
    ''' Lesen sets the group totals in both passes, raw text in the position pass and FN_Punkt
    ''' output in the summary pass; the summary pass hands its own values to DataGridView2.
    ''' </summary>
    Dim SummeHGPRA1, SummeHGPRA2, SummeHG As String
    Dim SummeOGPRA1, SummeOGPRA2, SummeOG As String
    Dim SummeLGPRA1, SummeLGPRA2, SummeLG As String
    Dim SummeLVPRA1, SummeLVPRA2, SummeLV As String

    ''' <summary>
    ''' The PRA1 and PRA2 fields share their names with the 24 parameters of VAPreiseProjektx, and
    ''' those parameters hide these fields inside that function.
    ''' </summary>
    Dim PRA1VA01 As String
    Dim PRA1VA02 As String
    Dim PRA1VA03 As String
    Dim PRA1VA04 As String
    Dim PRA1VA05 As String
    Dim PRA1VA06 As String
    Dim PRA1VA07 As String
    Dim PRA1VA08 As String
    Dim PRA1VA09 As String
    Dim PRA1VA10 As String
    Dim PRA1VA11 As String
    Dim PRA1VA12 As String
    Dim PRA2VA01 As String
    Dim PRA2VA02 As String
    Dim PRA2VA03 As String
    Dim PRA2VA04 As String
    Dim PRA2VA05 As String
    Dim PRA2VA06 As String
    Dim PRA2VA07 As String
    Dim PRA2VA08 As String
    Dim PRA2VA09 As String
    Dim PRA2VA10 As String
    Dim PRA2VA11 As String
    Dim PRA2VA12 As String
    Dim EPVA01 As String
    Dim EPVA02 As String
    Dim EPVA03 As String
    Dim EPVA04 As String
    Dim EPVA05 As String
    Dim EPVA06 As String
    Dim EPVA07 As String
    Dim EPVA08 As String
    Dim EPVA09 As String
    Dim EPVA10 As String
    Dim EPVA11 As String
    Dim EPVA12 As String
    Dim PPVA01 As String
    Dim PPVA02 As String
    Dim PPVA03 As String
    Dim PPVA04 As String
    Dim PPVA05 As String
    Dim PPVA06 As String
    Dim PPVA07 As String
    Dim PPVA08 As String
    Dim PPVA09 As String
    Dim PPVA10 As String
    Dim PPVA11 As String
    Dim PPVA12 As String

    ''' <summary>
    ''' Imports one file in a fixed order: reset per-import state, validate and count, reject on
    ''' schema errors, dispatch to Lesen by top group level, then abort on an empty grid or format
    ''' the form. Each abort path calls Lösche_Alles and exits before any grid formatting or
    ''' calculation runs.
    ''' </summary>
    Sub FileA2063_2021_LV(ByVal FileNameBasis As String)
        ' A list without main or sub groups must not keep those of the list read before.
        HG = Nothing : OG = Nothing
        ' Cleared before validation so the rejection message lists only the errors of this file;
        ' ValidationCallBack appends to this text.
        My.Settings.Schemaprüfung = Nothing
        My.Settings.Save()
        Dim Zeile As Integer = 0
        Form1.ToolStripProgressBar1.ForeColor = Color.Green
        Dim TEMP_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
        ' LfdPosNr and ZeilenXML restart at 0, so the count below belongs to this file alone.
        LfdPosNr = 0
        ZeilenXML = 0
        ' The progress bar restarts at 0 here; Lesen sets its maximum later, once ZeilenXML is
        ' known.
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True
        ' Form1.Update repaints the status text and progress bar immediately, before the
        ' validation and loading steps keep the UI thread busy.
        Form1.ToolStripStatusLabel12.Text = "Basis-Datei wird gelesen, bitte warten.."
        Form1.Update()
        ' A leftover copy is deleted first, and the copy below also passes overwrite True, so a
        ' fresh copy of the chosen file ends up under the fixed temp name.
        If My.Computer.FileSystem.FileExists(TEMP_Ordner & "\" & TempFileName) Then
            My.Computer.FileSystem.DeleteFile(TEMP_Ordner & "\" & TempFileName)
        End If
        My.Computer.FileSystem.CopyFile(FileNameBasis, TEMP_Ordner & "\" & TempFileName, True)

        ' The schema is loaded from the 2021 folder beside the program; passing Nothing as the
        ' target namespace makes the set use the namespace declared in the schema file itself.
        Dim schemaSet As New System.Xml.Schema.XmlSchemaSet()
        schemaSet.Add(Nothing, My.Application.Info.DirectoryPath & "\2021\onlv.xsd")
        Dim ValidierungsKriterien As New System.Xml.XmlReaderSettings()
        ValidierungsKriterien.ValidationType = System.Xml.ValidationType.Schema
        ValidierungsKriterien.Schemas = schemaSet
        ' Schema violations go to ValidationCallBack instead of raising exceptions, so the Read
        ' loop runs to the end and collects every error. A file that is not well-formed XML still
        ' throws; the Finally only closes the reader, and the exception leaves this method.
        AddHandler ValidierungsKriterien.ValidationEventHandler, AddressOf ValidationCallBack
        ' These flags are set by the XDocument test further down, not by the reader loop.
        Dim HGVorhanden As Boolean = False
        Dim OGVorhanden As Boolean = False
        ' The reader opens the chosen file itself, not the temp copy, and validates it while the
        ' loop below reads.
        Dim tempReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(FileNameBasis, ValidierungsKriterien)
        Try
        ' One pass does two jobs: it drives validation and counts position elements. Read also
        ' stops on end tags, whose Name equals the start tag's, so a folgeposition with content
        ' adds 2 and an empty one adds 1. Example: three non-empty folgeposition elements and one
        ' empty ungeteilteposition give ZeilenXML = 7.
        While tempReader.Read()
            ' Names are compared literally, prefix included, so only elements written without a
            ' prefix or with the on: prefix are counted; any other prefix adds nothing.
            If tempReader.Name = "on:folgeposition" Then ZeilenXML += 1
            If tempReader.Name = "folgeposition" Then ZeilenXML += 1
            If tempReader.Name = "ungeteilteposition" Then ZeilenXML += 1
            If tempReader.Name = "on:ungeteilteposition" Then ZeilenXML += 1
        End While
        Finally
            tempReader.Close()
        End Try

        ' The file is loaded a second time as an XDocument only to test which group lists it has;
        ' this load runs whether or not validation found errors.
        Dim xDoc123 As XDocument = New XDocument()
        xDoc123 = XDocument.Load(FileNameBasis)
        ' Value on a Descendants query is the text of the first match, or Nothing when there is
        ' none; an element with empty text also leaves the flag False, because Visual Basic treats
        ' Nothing and "" as equal in string comparison.
        If xDoc123.Descendants(XName.Get("gliederung-hg", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> Nothing Then HGVorhanden = True
        ' The og test runs independently, but its result only matters when no hg text was found.
        If xDoc123.Descendants(XName.Get("gliederung-og", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> Nothing Then OGVorhanden = True

        ' AB2063 being Nothing is the rejection signal: ValidationCallBack clears it on each
        ' schema error, so the file is refused with the collected Schemaprüfung text and the form
        ' is reset through Lösche_Alles.
        If My.Settings.AB2063 = Nothing Then
            MsgBox("Schemaverletzungen in der Basisdatei: " & vbCr & My.Settings.Schemaprüfung, , "V-Dat ÖNORM Schemaprüfung:   Die Basis kann nicht eingelesen werden!")
            Lösche_Alles()
            Exit Sub
        End If

        ' Top-level choice: "H" when gliederung-hg has text, "O" when only gliederung-og has text,
        ' and "L" in every other case, including a file with neither.
        If HGVorhanden = True Then
            Lesen(FileNameBasis, "H")
        ElseIf HGVorhanden = False And OGVorhanden = True Then
            Lesen(FileNameBasis, "O")
        Else
            Lesen(FileNameBasis, "L")
        End If

        ' Saved before the empty-grid check, so the export extension is "onlv" even when the
        ' import is aborted just below.
        My.Settings.EndungExport = "onlv"
        My.Settings.Save()

        ' A file that passes the schema but yields no entry with both lvmenge and einheit ends
        ' here; the Rows(0) access further down depends on this check.
        If Form1.DataGridView1.Rows.Count = 0 Then
            MsgBox("Keine LV Positionen vorhanden!", vbInformation, "Keine LV Positionen vorhanden!")
            Lösche_Alles()
            Exit Sub
        End If


        ' The title shows the path as given, the trimmed ProjektnameOriginalname that Lesen
        ' stored, and the Auftraggeber field that Lesen filled.
        Form1.Text = " V-Dat ÖNORM A2063 / 2021  Basisdatei: " & (FileNameBasis.ToString) & "    Bauvorhaben: " & Trim(My.Settings.ProjektnameOriginalname) & "   Auftraggeber: " & Trim(Auftraggeber)
        My.Settings.EndungExport = "onlv"
        My.Settings.Save()
        'DatagridView 1 bzw Main Formatieren
        Form1.RowFormatGrid1()
        ' The formatting and summing calls run only after the empty-grid check, so they always
        ' find at least one position row, and they come before Alles_Durchrechnen and Vor_Druck.
        Form1.RowsDataGridView3() ''VA Preise
        ' Treats every six rows of DataGridView1 as one position; / is floating division, so 120
        ' rows show 20 while 125 rows would show a fractional number.
        Form1.ToolStripStatusLabel3.Text = (Form1.DataGridView1.Rows.Count / 6) 'Anz. Positionen
        Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"
        ' Selects column 11 of the first row; row 0 exists because of the empty-grid check above.
        Form1.DataGridView1.Rows(0).Cells(11).Selected = True
        Form1.RowsDataGridView2Summe()
        Form1.RowFormatGrid3()
        Form1.RowFormatGrid2()
        Alles_Durchrechnen()
        Vor_Druck()
        Form1.Timer1.Stop()
        Form1.Update()

    End Sub

    ''' <summary>
    ''' Runs once per validation event during the Read loop in FileA2063_2021_LV. Each call clears
    ''' AB2063, which marks the file as rejected, and saves the settings, so a file with many errors
    ''' saves many times.
    ''' </summary>
    Private Sub ValidationCallBack(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        My.Settings.AB2063 = Nothing
        ' Messages pile up in the order the reader reports them, each wrapped in carriage returns;
        ' this text is what the rejection message box shows.
        My.Settings.Schemaprüfung = My.Settings.Schemaprüfung & vbCr & e.Message & vbCr
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Reads the file again and fills the grids. Gruppe picks the outermost list: hg-liste,
    ''' og-liste or lg-liste; any other value matches no case, so only header data and the
    ''' Preisbasis label are set. Each case runs a position pass adding DataGridView1 rows, then a
    ''' summary pass adding group totals to DataGridView2.
    ''' </summary>
    Sub Lesen(ByVal FileNameBasis As String, ByVal Gruppe As String)
        Dim xDoc As XDocument = New XDocument()
        xDoc = XDocument.Load(FileNameBasis)
        ' Row counter local to this call, shared by both position kinds, so rows are numbered 1,
        ' 2, 3 in file order: within each positionen child, all folgeposition entries first, then
        ' all ungeteilteposition entries.
        Dim Zeile As Integer = 0
        ' Project and client names come from the first match anywhere in the document; a missing
        ' element yields Nothing.
        Projektname = xDoc.Descendants(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("vorhaben", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
        Auftraggeber = xDoc.Descendants(XName.Get("auftraggeber", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("name", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value ' neues OENorm Format
        ' Both project name settings receive the same value; the window title in FileA2063_2021_LV
        ' reads ProjektnameOriginalname.
        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.Projektname = Projektname
        My.Settings.ProjektnameOriginalname = Projektname
        My.Settings.Save()
        ' The maximum is the tag count from validation; each row written below advances the bar by
        ' 1 towards it.
        Form1.ToolStripProgressBar1.Maximum = ZeilenXML
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True
        ' This local Preisbasis hides the module field of the same name. When the file has
        ' preisbasis text it becomes the stored Angebotsabgabe; otherwise today's short date
        ' string is stored and the label asks the user to check it.
        Dim Preisbasis As String = xDoc.Descendants(XName.Get("preisbasis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
        If Preisbasis <> "" Then
            My.Settings.Angebotsabgabe = Preisbasis
            My.Settings.Save()
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Preisbasis: " & Preisbasis
        Else
            ' Today's date is stored as a short date string in the current culture, and the label
            ' shows the same string.
            My.Settings.Angebotsabgabe = Date.Today.ToShortDateString
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Bitte Datum Preisbasis prüfen: " & Date.Today.ToShortDateString
            My.Settings.Save()
        End If
        ' The summary pass of each case reads nothing from its position pass except the HG and OG
        ' values that pass left behind.
        Select Case Gruppe
            Case "H"
                ' Outer loop over every child of every hg-liste element. A child without
                ' attributes keeps HG, ÜHG and SummeHG from the child before it, so its nested
                ' positions are filed under that earlier group.
                For Each xHG In xDoc.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    If xHG.HasAttributes Then
                        ' Descendants also reaches the summe elements of nested og and lg lists;
                        ' Value takes the first gesamt in document order, so the group's own total
                        ' must come before its sub-lists to be read here. The same holds for the
                        ' ueberschrift below.
                        SummeHG = xHG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        ' FirstAttribute is the first attribute in document order, whatever its
                        ' name, so the group number must be the first attribute of the element.
                        HG = xHG.FirstAttribute.Value
                        ÜHG = xHG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                    End If

                    ' Descendants finds og-liste at any depth under this hg element, and only its
                    ' direct children count as groups; the same pattern repeats for lg-liste,
                    ' ulg-liste and positionen below.
                    For Each xOG In xHG.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        If xOG.HasAttributes Then
                            SummeOG = xOG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                            OG = xOG.FirstAttribute.Value
                            ÜOG = xOG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        End If

                        ' LG set here goes into every row written inside this loop; SummeLG is
                        ' read again in the summary pass.
                        For Each xLG In xOG.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                            If xLG.HasAttributes Then
                                SummeLG = xLG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                LG = xLG.FirstAttribute.Value
                                ÜLG = xLG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                            End If

                            ' ULG becomes the first part of every position number built inside
                            ' this loop, and a ulg child without attributes keeps the previous
                            ' ULG.
                            For Each xULG In xLG.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                If xULG.HasAttributes Then
                                    ULG = xULG.FirstAttribute.Value
                                    ÜULG = xULG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                End If

                                ' Each child of a positionen element is one base text; its first
                                ' attribute becomes GRundtextNR, and a child without attributes
                                ' reuses the number of the one before.
                                For Each xGRundtext In xULG.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                    If xGRundtext.HasAttributes Then GRundtextNR = xGRundtext.FirstAttribute.Value

                                    ' Iterates the children of each folgeposition, not the
                                    ' folgeposition elements themselves. Every child is tried, and
                                    ' only one whose subtree holds both a non-empty lvmenge and a
                                    ' non-empty einheit becomes a row; a folgeposition whose
                                    ' quantity and unit sit under one child thus gives one row.
                                    For Each xFolgePos In xGRundtext.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                        ' Parent is the folgeposition element, so FolgeposNR is
                                        ' its ftnr attribute, read without a namespace; a missing
                                        ' attribute gives Nothing, and the position number then
                                        ' ends with the base text number.
                                        FolgeposNR = xFolgePos.Parent.@ftnr
                                        ' The short text joins stichwort and stichwort-kurz
                                        ' directly, adds a space and stichwort-luecke, then trims
                                        ' both ends. Example: "Wand", "" and "" become "Wand " and
                                        ' then "Wand".
                                        Kurztext = Trim(xFolgePos.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value &
                                            xFolgePos.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & " " &
                                            xFolgePos.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        ' Menge goes through FN_Punkt from the A2063 2009 module;
                                        ' a row is written only when both the result and EH are
                                        ' non-empty, since Visual Basic treats "" as equal to
                                        ' Nothing.
                                        Menge = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        EH = xFolgePos.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        If Menge <> Nothing AndAlso EH <> Nothing Then
                                            ' A missing or empty preis gives four zero prices in
                                            ' "0,00" form; otherwise each value is the first
                                            ' matching element under this child, and a missing one
                                            ' passes Nothing to FN_Punkt.
                                            If xFolgePos.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                                BasisPRA1 = "0,00"
                                                BasisPRA2 = "0,00"
                                                BasisEP = "0,00"
                                                BasisPP = "0,00"
                                            Else
                                                BasisPRA1 = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                                BasisPRA2 = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                                ' BasisEP takes the first gesamt under this child in
                                                ' document order, which is the one inside preis only
                                                ' if no other gesamt comes before it.
                                                BasisEP = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                                BasisPP = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            End If
                                            ' Z becomes the herkunftskennzeichen text, or "" when
                                            ' the element is missing or empty, so Z is never
                                            ' Nothing when it is passed on.
                                            If xFolgePos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> "" Then
                                                Z = xFolgePos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                            Else
                                                Z = ""
                                            End If
                                            ' Only descendants of a pzzv that is a direct child
                                            ' are checked. When several markers occur, the last
                                            ' one wins. If none is found, W stays empty.
                                            W = ""
                                            ' Example: a pzzv holding normalposition and then
                                            ' eventualposition gives "E"; a pzzv holding neither
                                            ' marker leaves W at "".
                                            For Each xzusatz In xFolgePos.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                                If xzusatz.Name.LocalName = "normalposition" Then W = ""
                                                If xzusatz.Name.LocalName = "wahlposition" Then W = "W"
                                                If xzusatz.Name.LocalName = "eventualposition" Then W = "E"
                                            Next

                                            ' The position number is plain concatenation, so ULG
                                            ' "01", base text "02" and FolgeposNR "A" give
                                            ' "0102A". Each part keeps its last value when an
                                            ' element lacks attributes, so a row inherits whatever
                                            ' was set last.
                                            Pos = ULG & GRundtextNR & FolgeposNR
                                            ' Two spaces replace an empty group number for the
                                            ' grid. The field itself is overwritten, so later rows
                                            ' and the summary pass see two spaces instead of
                                            ' Nothing.
                                            If HG = Nothing Then HG = "  "
                                            If OG = Nothing Then OG = "  "

                                            ' Incremented only for rows actually written, so
                                            ' children that fail the quantity and unit test leave
                                            ' no gap in the numbering.
                                            Zeile = Zeile + 1
                                            'Übergabe (Datagridview1)
                                            Form1.RowsDataGridView1(Zeile, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                            Form1.ToolStripProgressBar1.Value = Form1.ToolStripProgressBar1.Value + 1

                                        End If
                                    Next

                                    ' Same handling for ungeteilteposition children, run after all
                                    ' folgeposition children of this base text; FolgeposNR becomes
                                    ' the ftnr of the ungeteilteposition element.
                                    For Each xUnget In xGRundtext.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                        FolgeposNR = xUnget.Parent.@ftnr
                                        Kurztext = Trim(xUnget.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value &
                                            xUnget.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & " " &
                                            xUnget.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)

                                        Menge = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        EH = xUnget.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        ' Same filter as for folgeposition: without both quantity
                                        ' and unit no row is written, and the fields set above
                                        ' simply carry into the next iteration.
                                        If Menge <> Nothing AndAlso EH <> Nothing Then
                                            If xUnget.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                                BasisPRA1 = "0,00"
                                                BasisPRA2 = "0,00"
                                                BasisEP = "0,00"
                                                BasisPP = "0,00"
                                            Else
                                                BasisPRA1 = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                                BasisPRA2 = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                                BasisEP = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                                BasisPP = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            End If
                                            If xUnget.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> "" Then
                                                Z = xUnget.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                            Else
                                                Z = ""
                                            End If

                                            ' The last marker found wins. Without one, W stays empty.
                                            W = ""
                                            ' Only descendants of a pzzv that is a direct child of
                                            ' this element are examined; a marker elsewhere in its
                                            ' subtree is ignored.
                                            For Each xzusatz In xUnget.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                                If xzusatz.Name.LocalName = "normalposition" Then W = ""
                                                If xzusatz.Name.LocalName = "wahlposition" Then W = "W"
                                                If xzusatz.Name.LocalName = "eventualposition" Then W = "E"
                                            Next
                                            ' An ungeteilteposition row shares ULG and GRundtextNR
                                            ' with the folgeposition rows of the same base text
                                            ' and differs only by FolgeposNR.
                                            Pos = ULG & GRundtextNR & FolgeposNR
                                            If HG = Nothing Then HG = "  "
                                            If OG = Nothing Then OG = "  "

                                            Zeile = Zeile + 1
                                            'Übergabe (Datagridview1)
                                            Form1.RowsDataGridView1(Zeile, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                            Form1.ToolStripProgressBar1.Value = Form1.ToolStripProgressBar1.Value + 1

                                        End If
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next

                ' Summary pass: walks the same hg-liste children again and adds a DataGridView2
                ' row for each one with attributes; children without attributes add nothing.
                ' Totals now go through FN_Punkt, replacing the raw values read in the position
                ' pass.
                For Each xHG In xDoc.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    If xHG.HasAttributes Then
                        SummeHG = Module_Import_Basis_A2063_2009.FN_Punkt(xHG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                        HG = xHG.FirstAttribute.Value
                        ÜHG = xHG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        ' A main group row fills the HG column, two spaces for OG and LG, the
                        ' heading in the first text slot and the total in the first total slot; og
                        ' and lg rows below shift heading and total one slot to the right each.
                        Form1.RowsDataGridView2(HG, "  ", "  ", ÜHG, "", "", SummeHG, "", "")
                    End If

                    For Each xOG In xHG.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        If xOG.HasAttributes Then
                            SummeOG = Module_Import_Basis_A2063_2009.FN_Punkt(xOG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                            OG = xOG.FirstAttribute.Value
                            ÜOG = xOG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                            ' HG here is the value just set by the enclosing hg loop, so each og
                            ' row carries the number of its parent group.
                            Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                        End If

                        For Each xLG In xOG.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                            If xLG.HasAttributes Then
                                SummeLG = Module_Import_Basis_A2063_2009.FN_Punkt(xLG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                LG = xLG.FirstAttribute.Value
                                ÜLG = xLG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                ' Only lg levels get a summary row; ulg groups and positions are
                                ' not visited in this pass.
                                Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                            End If
                        Next
                    Next
                Next
            ' Used when the file has og lists but no hg text. HG is not read from the file in this
            ' case, so it stays Nothing from FileA2063_2021_LV until the first written row
            ' replaces it with two spaces.
            Case "O"
                ' Starts directly at og-liste; below that the nesting and per-row rules match the
                ' "H" case.
                For Each xOG In xDoc.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    If xOG.HasAttributes Then
                        SummeOG = xOG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        OG = xOG.FirstAttribute.Value
                        ÜOG = xOG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                    End If

                    For Each xLG In xOG.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        If xLG.HasAttributes Then
                            SummeLG = xLG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                            LG = xLG.FirstAttribute.Value
                            ÜLG = xLG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        End If

                        For Each xULG In xLG.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                            If xULG.HasAttributes Then
                                ULG = xULG.FirstAttribute.Value
                                ÜULG = xULG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                            End If

                            For Each xGRundtext In xULG.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                If xGRundtext.HasAttributes Then GRundtextNR = xGRundtext.FirstAttribute.Value

                                For Each xFolgePos In xGRundtext.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                    FolgeposNR = xFolgePos.Parent.@ftnr
                                    Kurztext = Trim(xFolgePos.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value &
                                        xFolgePos.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & " " &
                                        xFolgePos.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    Menge = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    EH = xFolgePos.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    If Menge <> Nothing AndAlso EH <> Nothing Then
                                        If xFolgePos.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                            BasisPRA1 = "0,00"
                                            BasisPRA2 = "0,00"
                                            BasisEP = "0,00"
                                            BasisPP = "0,00"
                                        Else
                                            BasisPRA1 = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            BasisPRA2 = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            BasisEP = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            BasisPP = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        End If
                                        If xFolgePos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> "" Then
                                            Z = xFolgePos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        Else
                                            Z = ""
                                        End If
                                        ' The last marker found wins. Without one, W stays empty.
                                        W = ""
                                        For Each xzusatz In xFolgePos.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                            If xzusatz.Name.LocalName = "normalposition" Then W = ""
                                            If xzusatz.Name.LocalName = "wahlposition" Then W = "W"
                                            If xzusatz.Name.LocalName = "eventualposition" Then W = "E"
                                        Next

                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        ' On the first written row HG is still Nothing here,
                                        ' becomes two spaces, and keeps that value for every later
                                        ' row of this file.
                                        If HG = Nothing Then HG = "  "
                                        If OG = Nothing Then OG = "  "

                                        Zeile = Zeile + 1
                                        'Übergabe (Datagridview1)
                                        Form1.RowsDataGridView1(Zeile, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                        Form1.ToolStripProgressBar1.Value = Form1.ToolStripProgressBar1.Value + 1

                                    End If
                                Next

                                ' ungeteilteposition children follow the folgeposition children of
                                ' the same base text, as in the "H" case.
                                For Each xUnget In xGRundtext.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                    FolgeposNR = xUnget.Parent.@ftnr
                                    Kurztext = Trim(xUnget.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value &
                                        xUnget.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & " " &
                                        xUnget.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)

                                    Menge = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    EH = xUnget.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    If Menge <> Nothing AndAlso EH <> Nothing Then
                                        If xUnget.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                            BasisPRA1 = "0,00"
                                            BasisPRA2 = "0,00"
                                            BasisEP = "0,00"
                                            BasisPP = "0,00"
                                        Else
                                            BasisPRA1 = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            BasisPRA2 = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            BasisEP = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                            BasisPP = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        End If
                                        If xUnget.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> "" Then
                                            Z = xUnget.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        Else
                                            Z = ""
                                        End If

                                        ' The last marker found wins. Without one, W stays empty.
                                        W = ""
                                        For Each xzusatz In xUnget.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                            If xzusatz.Name.LocalName = "normalposition" Then W = ""
                                            If xzusatz.Name.LocalName = "wahlposition" Then W = "W"
                                            If xzusatz.Name.LocalName = "eventualposition" Then W = "E"
                                        Next
                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        If HG = Nothing Then HG = "  "
                                        If OG = Nothing Then OG = "  "

                                        Zeile = Zeile + 1
                                        'Übergabe (Datagridview1)
                                        Form1.RowsDataGridView1(Zeile, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                        Form1.ToolStripProgressBar1.Value = Form1.ToolStripProgressBar1.Value + 1

                                    End If
                                Next
                            Next
                        Next
                    Next
                Next

                ' Summary pass for og and lg lists; it passes the HG value left by the position
                ' pass, which is two spaces once any row was written and Nothing if none was.
                For Each xOG In xDoc.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    If xOG.HasAttributes Then
                        SummeOG = Module_Import_Basis_A2063_2009.FN_Punkt(xOG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                        OG = xOG.FirstAttribute.Value
                        ÜOG = xOG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                    End If

                    For Each xLG In xOG.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        If xLG.HasAttributes Then
                            SummeLG = Module_Import_Basis_A2063_2009.FN_Punkt(xLG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                            LG = xLG.FirstAttribute.Value
                            ÜLG = xLG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                            Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                        End If
                    Next
                Next
            ' Used when neither gliederung-hg nor gliederung-og has text. HG and OG were both set
            ' to Nothing in FileA2063_2021_LV, so once the first row is written every later row
            ' and every summary row gets two spaces for them.
            Case "L"
                ' Iterates every lg-liste in the document at any depth, then descends through
                ' ulg-liste and positionen as in the other cases.
                For Each xLG In xDoc.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    If xLG.HasAttributes Then
                        SummeLG = xLG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        LG = xLG.FirstAttribute.Value
                        ÜLG = xLG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                    End If

                    For Each xULG In xLG.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        If xULG.HasAttributes Then
                            ULG = xULG.FirstAttribute.Value
                            ÜULG = xULG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        End If

                        For Each xGRundtext In xULG.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                            If xGRundtext.HasAttributes Then GRundtextNR = xGRundtext.FirstAttribute.Value

                            For Each xFolgePos In xGRundtext.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                FolgeposNR = xFolgePos.Parent.@ftnr
                                Kurztext = Trim(xFolgePos.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value &
                                    xFolgePos.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & " " &
                                    xFolgePos.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)

                                Menge = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                EH = xFolgePos.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                If Menge <> Nothing AndAlso EH <> Nothing Then
                                    If xFolgePos.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                        BasisPRA1 = "0,00"
                                        BasisPRA2 = "0,00"
                                        BasisEP = "0,00"
                                        BasisPP = "0,00"
                                    Else
                                        BasisPRA1 = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        BasisPRA2 = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        BasisEP = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        BasisPP = Module_Import_Basis_A2063_2009.FN_Punkt(xFolgePos.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    End If
                                    If xFolgePos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> "" Then
                                        Z = xFolgePos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    Else
                                        Z = ""
                                    End If
                                    ' The last marker found wins. Without one, W stays empty.
                                    W = ""
                                    For Each xzusatz In xFolgePos.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                        If xzusatz.Name.LocalName = "normalposition" Then W = ""
                                        If xzusatz.Name.LocalName = "wahlposition" Then W = "W"
                                        If xzusatz.Name.LocalName = "eventualposition" Then W = "E"
                                    Next

                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    Zeile = Zeile + 1
                                    'Übergabe (Datagridview1)
                                    Form1.RowsDataGridView1(Zeile, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                    Form1.ToolStripProgressBar1.Value = Form1.ToolStripProgressBar1.Value + 1

                                End If
                            Next

                            ' ungeteilteposition children are handled after the folgeposition
                            ' children of the same base text, so their rows come later in the
                            ' grid.
                            For Each xUnget In xGRundtext.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                FolgeposNR = xUnget.Parent.@ftnr
                                Kurztext = Trim(xUnget.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value &
                                    xUnget.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & " " &
                                    xUnget.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)

                                Menge = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                EH = xUnget.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                If Menge <> Nothing AndAlso EH <> Nothing Then
                                    If xUnget.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                        BasisPRA1 = "0,00"
                                        BasisPRA2 = "0,00"
                                        BasisEP = "0,00"
                                        BasisPP = "0,00"
                                    Else
                                        BasisPRA1 = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        BasisPRA2 = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        BasisEP = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        BasisPP = Module_Import_Basis_A2063_2009.FN_Punkt(xUnget.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    End If
                                    If xUnget.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value <> "" Then
                                        Z = xUnget.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    Else
                                        Z = ""
                                    End If

                                    ' The last marker found wins. Without one, W stays empty.
                                    W = ""
                                    For Each xzusatz In xUnget.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                        If xzusatz.Name.LocalName = "normalposition" Then W = ""
                                        If xzusatz.Name.LocalName = "wahlposition" Then W = "W"
                                        If xzusatz.Name.LocalName = "eventualposition" Then W = "E"
                                    Next
                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    Zeile = Zeile + 1
                                    'Übergabe (Datagridview1)
                                    Form1.RowsDataGridView1(Zeile, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                    Form1.ToolStripProgressBar1.Value = Form1.ToolStripProgressBar1.Value + 1

                                End If
                            Next
                        Next
                    Next
                Next

                ' Only lg totals are added in this case, one DataGridView2 row for each lg-liste
                ' child with attributes.
                For Each xLG In xDoc.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    If xLG.HasAttributes Then
                        SummeLG = Module_Import_Basis_A2063_2009.FN_Punkt(xLG.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                        LG = xLG.FirstAttribute.Value
                        ÜLG = xLG.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                    End If

                Next

        End Select

    End Sub
    ''' <summary>
    ''' Builds a VAPreise element in the A2063 2021 namespace with children VA01Preis to VA12Preis,
    ''' each holding preisanteil1, preisanteil2, gesamt and positionspreis. Only the two preisanteil
    ''' values are filled, from the 24 parameters without a declared type, matched by the number in
    ''' their names; gesamt and positionspreis stay empty. The result is a new element not attached
    ''' to any document.
    ''' </summary>
    Function VAPreiseProjektx(ByVal PRA1VA01, ByVal PRA1VA02, ByVal PRA1VA03, ByVal PRA1VA04, ByVal PRA1VA05, ByVal PRA1VA06, ByVal PRA1VA07, ByVal PRA1VA08,
                            ByVal PRA1VA09, ByVal PRA1VA10, ByVal PRA1VA11, ByVal PRA1VA12, ByVal PRA2VA01, ByVal PRA2VA02, ByVal PRA2VA03, ByVal PRA2VA04, ByVal PRA2VA05, ByVal PRA2VA06, ByVal PRA2VA07, ByVal PRA2VA08,
                            ByVal PRA2VA09, ByVal PRA2VA10, ByVal PRA2VA11, ByVal PRA2VA12) As XElement


        ' New Format LV
        Dim NewDocelem1a As XElement
        ' Five variables per VA block, the block element and its four price children; the numbers
        ' in the names step by 5 from one block to the next, as in 2a, 7a, 12a.
        Dim NewDocelem2a, NewDocelem3a1, NewDocelem3a2, NewDocelem3a3, NewDocelem3a4 As XElement
        Dim NewDocelem7a, NewDocelem8a1, NewDocelem8a2, NewDocelem8a3, NewDocelem8a4 As XElement
        Dim NewDocelem12a, NewDocelem13a1, NewDocelem13a2, NewDocelem13a3, NewDocelem13a4 As XElement
        Dim NewDocelem17a, NewDocelem18a1, NewDocelem18a2, NewDocelem18a3, NewDocelem18a4 As XElement
        Dim NewDocelem22a, NewDocelem23a1, NewDocelem23a2, NewDocelem23a3, NewDocelem23a4 As XElement
        Dim NewDocelem27a, NewDocelem28a1, NewDocelem28a2, NewDocelem28a3, NewDocelem28a4 As XElement
        Dim NewDocelem32a, NewDocelem33a1, NewDocelem33a2, NewDocelem33a3, NewDocelem33a4 As XElement
        Dim NewDocelem37a, NewDocelem38a1, NewDocelem38a2, NewDocelem38a3, NewDocelem38a4 As XElement
        Dim NewDocelem42a, NewDocelem43a1, NewDocelem43a2, NewDocelem43a3, NewDocelem43a4 As XElement
        Dim NewDocelem47a, NewDocelem48a1, NewDocelem48a2, NewDocelem48a3, NewDocelem48a4 As XElement
        Dim NewDocelem52a, NewDocelem53a1, NewDocelem53a2, NewDocelem53a3, NewDocelem53a4 As XElement
        Dim NewDocelem57a, NewDocelem58a1, NewDocelem58a2, NewDocelem58a3, NewDocelem58a4 As XElement

        '**********************************************************************************
        'mit Namespace

        NewDocelem1a = New XElement(XName.Get("VAPreise", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        ' Adding an empty string gives the element empty text content, so it serializes as a start
        ' and end tag pair instead of a self-closing tag; every price child below gets the same
        ' treatment.
        NewDocelem1a.Add("")
        ' Declares the namespace as the default on VAPreise, so it and its children serialize
        ' without a prefix; each VA block repeats this declaration on itself.
        NewDocelem1a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))

        ' First block; the four price children are added in the order preisanteil1, preisanteil2,
        ' gesamt, positionspreis, and the eleven blocks after it repeat this layout with their own
        ' VA number.
        NewDocelem2a = New XElement(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem3a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem3a1.Add("")
        NewDocelem2a.Add(NewDocelem3a1)
        NewDocelem3a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem3a2.Add("")
        NewDocelem2a.Add(NewDocelem3a2)
        NewDocelem3a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem3a3.Add("")
        NewDocelem2a.Add(NewDocelem3a3)
        NewDocelem3a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem3a4.Add("")
        NewDocelem2a.Add(NewDocelem3a4)

        NewDocelem2a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        ' Blocks are appended in number order, so VAPreise lists VA01Preis through VA12Preis in
        ' sequence.
        NewDocelem1a.Add(NewDocelem2a)

        NewDocelem7a = New XElement(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem8a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem8a1.Add("")
        NewDocelem7a.Add(NewDocelem8a1)
        NewDocelem8a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem8a2.Add("")
        NewDocelem7a.Add(NewDocelem8a2)
        NewDocelem8a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem8a3.Add("")
        NewDocelem7a.Add(NewDocelem8a3)
        NewDocelem8a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem8a4.Add("")
        NewDocelem7a.Add(NewDocelem8a4)

        NewDocelem7a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem7a)

        NewDocelem12a = New XElement(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem13a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem13a1.Add("")
        NewDocelem12a.Add(NewDocelem13a1)
        NewDocelem13a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem13a2.Add("")
        NewDocelem12a.Add(NewDocelem13a2)
        NewDocelem13a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem13a3.Add("")
        NewDocelem12a.Add(NewDocelem13a3)
        NewDocelem13a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem13a4.Add("")
        NewDocelem12a.Add(NewDocelem13a4)

        NewDocelem12a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem12a)

        NewDocelem17a = New XElement(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem18a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem18a1.Add("")
        NewDocelem17a.Add(NewDocelem18a1)
        NewDocelem18a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem18a2.Add("")
        NewDocelem17a.Add(NewDocelem18a2)
        NewDocelem18a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem18a3.Add("")
        NewDocelem17a.Add(NewDocelem18a3)
        NewDocelem18a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem18a4.Add("")
        NewDocelem17a.Add(NewDocelem18a4)

        NewDocelem17a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem17a)

        NewDocelem22a = New XElement(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem23a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem23a1.Add("")
        NewDocelem22a.Add(NewDocelem23a1)
        NewDocelem23a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem23a2.Add("")
        NewDocelem22a.Add(NewDocelem23a2)
        NewDocelem23a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem23a3.Add("")
        NewDocelem22a.Add(NewDocelem23a3)
        NewDocelem23a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem23a4.Add("")
        NewDocelem22a.Add(NewDocelem23a4)

        NewDocelem22a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem22a)

        NewDocelem27a = New XElement(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem28a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem28a1.Add("")
        NewDocelem27a.Add(NewDocelem28a1)
        NewDocelem28a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem28a2.Add("")
        NewDocelem27a.Add(NewDocelem28a2)
        NewDocelem28a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem28a3.Add("")
        NewDocelem27a.Add(NewDocelem28a3)
        NewDocelem28a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem28a4.Add("")
        NewDocelem27a.Add(NewDocelem28a4)

        NewDocelem27a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem27a)

        NewDocelem32a = New XElement(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem33a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem33a1.Add("")
        NewDocelem32a.Add(NewDocelem33a1)
        NewDocelem33a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem33a2.Add("")
        NewDocelem32a.Add(NewDocelem33a2)
        NewDocelem33a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem33a3.Add("")
        NewDocelem32a.Add(NewDocelem33a3)
        NewDocelem33a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem33a4.Add("")
        NewDocelem32a.Add(NewDocelem33a4)

        NewDocelem32a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem32a)

        NewDocelem37a = New XElement(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem38a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem38a1.Add("")
        NewDocelem37a.Add(NewDocelem38a1)
        NewDocelem38a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem38a2.Add("")
        NewDocelem37a.Add(NewDocelem38a2)
        NewDocelem38a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem38a3.Add("")
        NewDocelem37a.Add(NewDocelem38a3)
        NewDocelem38a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem38a4.Add("")
        NewDocelem37a.Add(NewDocelem38a4)

        NewDocelem37a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem37a)

        NewDocelem42a = New XElement(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem43a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem43a1.Add("")
        NewDocelem42a.Add(NewDocelem43a1)
        NewDocelem43a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem43a2.Add("")
        NewDocelem42a.Add(NewDocelem43a2)
        NewDocelem43a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem43a3.Add("")
        NewDocelem42a.Add(NewDocelem43a3)
        NewDocelem43a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem43a4.Add("")
        NewDocelem42a.Add(NewDocelem43a4)

        NewDocelem42a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem42a)

        NewDocelem47a = New XElement(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem48a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem48a1.Add("")
        NewDocelem47a.Add(NewDocelem48a1)
        NewDocelem48a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem48a2.Add("")
        NewDocelem47a.Add(NewDocelem48a2)
        NewDocelem48a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem48a3.Add("")
        NewDocelem47a.Add(NewDocelem48a3)
        NewDocelem48a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem48a4.Add("")
        NewDocelem47a.Add(NewDocelem48a4)

        NewDocelem47a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem47a)

        NewDocelem52a = New XElement(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem53a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem53a1.Add("")
        NewDocelem52a.Add(NewDocelem53a1)
        NewDocelem53a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem53a2.Add("")
        NewDocelem52a.Add(NewDocelem53a2)
        NewDocelem53a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem53a3.Add("")
        NewDocelem52a.Add(NewDocelem53a3)
        NewDocelem53a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem53a4.Add("")
        NewDocelem52a.Add(NewDocelem53a4)

        NewDocelem52a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem52a)

        NewDocelem57a = New XElement(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem58a1 = New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem58a1.Add("")
        NewDocelem57a.Add(NewDocelem58a1)
        NewDocelem58a2 = New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem58a2.Add("")
        NewDocelem57a.Add(NewDocelem58a2)
        NewDocelem58a3 = New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem58a3.Add("")
        NewDocelem57a.Add(NewDocelem58a3)
        NewDocelem58a4 = New XElement(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2021-03-01"))
        NewDocelem58a4.Add("")
        NewDocelem57a.Add(NewDocelem58a4)

        NewDocelem57a.Add(New XAttribute(XName.Get("xmlns", ""), XNamespace.Get("http://www.oenorm.at/schema/A2063/2021-03-01")))
        NewDocelem1a.Add(NewDocelem57a)
        '**********************************************************************************

        'Pre-Variante A01 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA01
        ' Assigning Value on a query sets the first matching element; every VA block holds exactly
        ' one preisanteil1 and one preisanteil2, so each pair of assignments fills only its own
        ' block and replaces the empty text added earlier.
        NewDocelem1a.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA01

        'Pre-Variante A02 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA02
        NewDocelem1a.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA02

        'Pre-Variante A03 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA03
        NewDocelem1a.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA03

        'Pre-Variante A04 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA04
        NewDocelem1a.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA04

        'Pre-Variante A05 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA05
        NewDocelem1a.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA05

        'Pre-Variante A06 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA06
        NewDocelem1a.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA06

        'Pre-Variante A07 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA07
        NewDocelem1a.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA07

        'Pre-Variante A08 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA08
        NewDocelem1a.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA08

        'Pre-Variante A09 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA09
        NewDocelem1a.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA09

        'Pre-Variante A10 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA10
        NewDocelem1a.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA10

        'Pre-Variante A11 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA11
        NewDocelem1a.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA11

        'Pre-Variante A12 PreisAnteil1 & 2
        NewDocelem1a.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA1VA12
        ' Last block: PRA1VA12 and PRA2VA12 go into VA12Preis, after which all 24 parameters have
        ' been placed.
        NewDocelem1a.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value() = PRA2VA12

        ' Returns the root element; placing it into a document or saving it is left to the caller.
        Return NewDocelem1a
    End Function

End Module
