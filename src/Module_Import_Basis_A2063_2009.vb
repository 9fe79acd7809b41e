' Reads an ÖNORM A2063 tender XML file into Form1's grids. FileA2063_LV copies the file to the
' temp folder and runs one schema-validating pass that also counts position tags for the progress
' bar. It then picks the top group level and hands over to Lesen. Lesen walks the group tree and
' keeps the current group numbers, headings, texts and prices in module fields. It passes each
' qualifying position to Form1.RowsDataGridView1 and each group total to Form1.RowsDataGridView2.
' FN_Punkt turns decimal points into commas, and VAPreiseProjektx builds a separate VAPreise
' element from twelve pairs of price shares.
Imports System.Xml
Imports System.IO
Imports System.IO.Directory
Imports System.Xml.Schema
Imports <xmlns="http://www.oenorm.at/schema/A2063/2009-06-01">


''' <summary>
''' Imports an A2063 2009 tender file into Form1's grids. All group, position and price fields are
''' module-level, so their values persist between positions and (but for HG and OG) between imports.
''' </summary>
Module Module_Import_Basis_A2063_2009

    ''' <summary>
    ''' Both FileA2063_LV and Lesen declare a parameter with this name, which hides the field.
    ''' Inside those methods the name always means the argument passed in, never this module field.
    ''' </summary>
    Dim FileNameBasis As String = Nothing

    ''' <summary>
    ''' Holds the same name as the temp copy that FileA2063_LV builds from literal pieces. That
    ''' method does not read this constant, so changing the constant alone does not change the name
    ''' or place of the copy.
    ''' </summary>
    Private Const TempFileName As String = "Kalk_Temp.onlv"
    ''' <summary>
    ''' Evaluated once, when the module is first used. FileA2063_LV reads the temp path again into
    ''' its own local variable sTempFeld rather than using this field.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp


    ''' <summary>
    ''' Count of position tags seen during the validating pass in FileA2063_LV. Lesen uses it as the
    ''' progress bar maximum, so the counting pass has to run, and ZeilenXML has to be reset, before
    ''' Lesen is called.
    ''' </summary>
    Dim ZeilenXML As Integer = 0

    ''' <summary>
    ''' Set back to 0 at the start of every import by FileA2063_LV. The row number handed to
    ''' RowsDataGridView1 does not come from this field but from Lesen's local counter intI.
    ''' </summary>
    Dim LfdPosNr As Integer = 0

    ''' <summary>
    ''' Header fields. Lesen fills Auftraggeber from auftraggeber/firma/name and Projektname from
    ''' kenndaten/vorhaben, and copies both into My.Settings. After Lesen returns, FileA2063_LV
    ''' shows the trimmed Auftraggeber in Form1's title bar.
    ''' </summary>
    Dim Ausschreiber As String
    Dim Auftraggeber As String
    Dim Preisbasis As String
    Dim LVVersion As String
    Dim Nr0 As String
    Dim Planer As String
    Dim Nr1 As String
    Dim Bieter As String
    Dim BieterNR As String
    Dim Projektname As String
    Dim ÜErgänzungsLV As String
    Dim ÜLB As String
    Dim StVBLB As String
    Dim NrC As String
    ''' <summary>
    ''' Headings (ueberschrift) of the current main, sub and service group, with ÜULG for the
    ''' sub-service group. Lesen overwrites each one only when it enters a list child that has
    ''' attributes. A child without attributes therefore inherits the heading of the child before
    ''' it.
    ''' </summary>
    Dim ÜHG As String
    Dim ÜOG As String
    Dim ÜLG As String
    Dim StVBLG As String
    Dim NrG As String
    Dim StVBULG1 As String
    Dim ULG As String
    Dim ÜULG As String
    Dim NrO As String
    Dim Angebotsabgabe As Date
    Dim Grundtext As String
    ''' <summary>
    ''' First attribute value of the current child of positionen, used as the middle part of Pos.
    ''' When the next child has no attributes, the value of the previous one is kept.
    ''' </summary>
    Dim GRundtextNR As String
    Dim NrL As String
    ''' <summary>
    ''' Holds the ftnr attribute of the folgeposition or ungeteilteposition element whose child is
    ''' being read. It forms the last part of Pos.
    ''' </summary>
    Dim FolgeposNR As String
    ''' <summary>
    ''' Current group numbers, each taken from the first attribute of an hg-, og- or lg-liste child.
    ''' FileA2063_LV clears only HG and OG before each import. LG keeps the last value of the
    ''' previous import until Lesen reads a new lg-liste child with attributes.
    ''' </summary>
    Dim HG As String
    Dim OG As String
    Dim LG As String
    ''' <summary>
    ''' Position number handed to the grid. It is ULG, GRundtextNR and FolgeposNR joined with no
    ''' separator, e.g. "01", "05" and "A" give "0105A".
    ''' </summary>
    Dim Pos As String
    ''' <summary>
    ''' Z holds the herkunftskennzeichen text, or an empty string when there is none. W is "W" for
    ''' wahlposition, "E" for eventualposition and empty otherwise, as found under the pzzv child of
    ''' the position.
    ''' </summary>
    Dim Z As String
    Dim W As String
    ''' <summary>
    ''' Kurztext is the trimmed join of stichwort, stichwort-kurz, a space and stichwort-luecke.
    ''' Menge is the quantity with a decimal comma and EH is the unit. Lesen adds a row only when
    ''' both Menge and EH are non-empty.
    ''' </summary>
    Dim Kurztext As String
    Dim Menge As String
    Dim EH As String
    Dim Langtext As String
    ''' <summary>
    ''' Base prices of the current position, kept as strings with decimal commas. All four are set
    ''' to "0,00" when the position has no preis content. Otherwise each is read separately from its
    ''' own element.
    ''' </summary>
    Dim BasisPRA1 As String
    Dim BasisPRA2 As String
    Dim BasisEP As String
    Dim BasisPP As String
    Dim SummeHGPRA1 As String
    Dim SummeHGPRA2 As String
    ''' <summary>
    ''' SummeHG, SummeOG and SummeLG hold the gesamt value under summe of the current main, sub and
    ''' service group. The second pass of each Lesen branch converts them with FN_Punkt before
    ''' handing them to RowsDataGridView2.
    ''' </summary>
    Dim SummeHG As String
    Dim SummeOGPRA1 As String
    Dim SummeOGPRA2 As String
    Dim SummeOG As String
    Dim SummeLGPRA1 As String
    Dim SummeLGPRA2 As String
    Dim SummeLG As String
    Dim SummeLVPRA1 As String
    Dim SummeLVPRA2 As String
    Dim SummeLV As String
    ''' <summary>
    ''' Module-level price-share fields for twelve slots. VAPreiseProjektx declares parameters with
    ''' exactly these names, and inside that function the parameters hide the fields.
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
    ''' Entry point for one import. It clears the main and sub group, resets progress and validation
    ''' state, and copies the file to the temp folder. It then runs one validating read that also
    ''' counts positions, decides the top group level and calls Lesen. Afterwards it rejects a list
    ''' without rows, sets the window title, builds and formats the other grids and runs the
    ''' follow-up calculations. A missing file or schema, or malformed XML, raises an exception that
    ''' is not caught in this method.
    ''' </summary>
    Public Sub FileA2063_LV(ByVal FileNameBasis As String)
        ' A list without main or sub groups must not keep those of the list read before.
        HG = Nothing : OG = Nothing

        ' ******************************************************************************************************************************************************
        ' ***************************************************  XML-Datei aus dem Filesystem auslesen  **********************************************************
        ' ******************************************************************************************************************************************************

        My.Settings.Schemaprüfung = Nothing
        ' The cleared message text is saved at once. ValidationCallBack appends each violation to
        ' it and saves again, so the message box further down lists only the violations of this
        ' file.
        My.Settings.Save()

        Dim intI As Integer = 0  ' Zähler für XML Schema Prüfung


        Form1.ToolStripProgressBar1.ForeColor = Color.Green

        ' Local copy of the user's temp folder. The temp file name below is built from this path
        ' plus literal pieces, giving Kalk_Temp.onlv directly inside it.
        Dim sTempFeld As String = My.Computer.FileSystem.SpecialDirectories.Temp

        ' The per-import counters restart at zero here. ZeilenXML has to start at zero because the
        ' counting loop below only ever adds to it, and the value from the previous import would
        ' otherwise inflate the progress bar maximum.
        LfdPosNr = 0
        ZeilenXML = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True
        Form1.ToolStripStatusLabel12.Text = "Basis-Datei wird gelesen, bitte warten.."

        ' Update repaints the form at once, so the status text and the empty progress bar appear
        ' before the long read starts. The read runs on the UI thread and does not give the form
        ' another chance to paint until it ends.
        Form1.Update()


        '*******************************************************************************************************************************
        '**********************************  Dateicopy in den Temp_Ordner **************************************************
        '*********************************************************************************************************************************
        If My.Computer.FileSystem.FileExists(sTempFeld & "" & "\" & "Kalk_Temp" & "." & "onlv") Then
            ' Any copy left from an earlier import is removed first. CopyFile below would replace
            ' it anyway, because its third argument is True.
            My.Computer.FileSystem.DeleteFile(sTempFeld & "" & "\" & "Kalk_Temp" & "." & "onlv")
        End If

        ' Copies the chosen file to the temp folder as Kalk_Temp.onlv. The validating reader and
        ' both XDocument loads in this module still open FileNameBasis itself.
        My.Computer.FileSystem.CopyFile(FileNameBasis, sTempFeld & "" & "\" & "Kalk_Temp" & "." & "onlv", True)
        '*********************************************************************************************************************************
        '*********************************************************************************************************************************


        'Schemaverletzungen in der Basis eruieren 
        Dim Schema As Xml.Schema.XmlSchemaSet = New Xml.Schema.XmlSchemaSet()
        ' The schema is expected in a folder named 2009 beside the program's executable. Passing
        ' Nothing as the namespace makes the set take the target namespace from the schema file. A
        ' missing or unreadable schema throws here, before the XML file is opened.
        Schema.Add(Nothing, My.Application.Info.DirectoryPath & "" & "\2009" & "\" & "onlv.xsd")

        Dim Settings As Xml.XmlReaderSettings = New Xml.XmlReaderSettings()
        ' With ValidationType.Schema, every node the reader returns is checked against the schema
        ' set while it is read. Validation and counting therefore need only a single pass over the
        ' file.
        Settings.ValidationType = Xml.ValidationType.Schema
        Settings.Schemas = Schema

        ' With a handler attached, schema violations do not throw XmlSchemaValidationException.
        ' The reader reports each one to ValidationCallBack and keeps going, so the whole file is
        ' scanned and every message is collected before the decision below.
        AddHandler Settings.ValidationEventHandler, AddressOf ValidationCallBack

        ' HG_Start and OG_Start are set after the scan when the file has a non-empty gliederung-hg
        ' or gliederung-og element. Together they choose the branch of Lesen.
        Dim HG_Start As Boolean = False

        Dim OG_Start As Boolean = False


        Dim xmlReader As XmlReader

        ' The reader opens the original file rather than the temp copy, and validates while the
        ' loop below counts.
        xmlReader = XmlReader.Create(FileNameBasis, Settings)


        ' Finally closes the reader even when Read throws on malformed XML. That exception still
        ' leaves FileA2063_LV before the document is loaded or Lesen runs.
        Try
        While xmlReader.Read()
            ' Name is the qualified name, prefix included, so both positions are counted with
            ' the prefix "on:" and without. End tags carry the same Name, so an element with
            ' content is counted twice, at its start and at its end.
            If xmlReader.Name = "on:folgeposition" Then
                ' ZeilenXML is module-level and set to 0 above. It is only used as the progress bar
                ' maximum.
                ZeilenXML += 1
            End If
            ' Only the prefix "on" and no prefix at all are matched; a file that binds the
            ' namespace to another prefix adds nothing here. Example: a file with three
            ' folgeposition elements that have content, written without a prefix, ends this loop
            ' with ZeilenXML at 6.
            If xmlReader.Name = "folgeposition" Then
                ZeilenXML += 1
            End If
            ' ungeteilteposition tags are counted the same way, so the maximum covers both kinds
            ' of position element that Lesen walks.
            If xmlReader.Name = "ungeteilteposition" Then
                ZeilenXML += 1
            End If
            If xmlReader.Name = "on:ungeteilteposition" Then
                ZeilenXML += 1
            End If
        End While

        Finally
            ' Closing the reader releases the file before XDocument.Load opens the same file again
            ' just below.
            xmlReader.Close()
        End Try

        Dim xml1 As XDocument = New XDocument()
        ' This second full read of the file loads it into memory only to test which group levels
        ' exist. Lesen then loads the file a third time on its own.
        xml1 = XDocument.Load(FileNameBasis)

        ' The Value of the first gliederung-hg descendant is tested. With no such element Value is
        ' Nothing, and an empty element gives "". In a VB string comparison both equal Nothing, so
        ' in either case HG_Start stays False.
        If xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gliederung-hg").Value <> Nothing Then
            HG_Start = True
        End If

        ' OG_Start only matters when HG_Start is False, because the branch choice below tests the
        ' main group level first.
        If xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gliederung-og").Value <> Nothing Then
            OG_Start = True
        End If

        ' The import is abandoned whenever AB2063 is Nothing. ValidationCallBack sets it to
        ' Nothing for every schema violation, so any violation ends here, and the text collected
        ' in Schemaprüfung is shown to the user.
        If My.Settings.AB2063 = Nothing Then
            MsgBox("Schemaverletzungen in der Basisdatei: " & vbCr & My.Settings.Schemaprüfung, MsgBoxStyle.OkOnly, "V-Dat ÖNORM Schemaprüfung:   Die Basis kann nicht eingelesen werden!")
            ' Lösche_Alles is called before each of the two early exits of this method.
            Lösche_Alles()
            Exit Sub
        End If

        ' "H" is used when a main group level exists, otherwise "O" when a sub group level exists,
        ' and otherwise "L". Example: a file with gliederung-og but no gliederung-hg is read with
        ' "O", so Lesen starts its walk at og-liste.
        If HG_Start Then
            Lesen(FileNameBasis, "H")
        ElseIf Not HG_Start And OG_Start Then
            Lesen(FileNameBasis, "O")
        Else
            Lesen(FileNameBasis, "L")
        End If



        ' ******************************************************************************************************************************************************
        ' ******************************************************************************************************************************************************

        My.Settings.EndungExport = "onlv"
        ' The export extension is saved here and again after the title is set, and both saves
        ' store the same value.
        My.Settings.Save()

        ' Checked after Lesen has run. Lesen calls RowsDataGridView1 only for positions that have
        ' both a quantity and a unit.
        If Form1.DataGridView1.Rows.Count = 0 Then

            MsgBox("Keine LV Positionen vorhanden!", MsgBoxStyle.Information, "Keine LV Positionen vorhanden!")
            Lösche_Alles()
            Exit Sub
        End If


        ' Must run after Lesen, which sets My.Settings.ProjektnameOriginalname and the
        ' Auftraggeber field. Both values are trimmed for the title.
        Form1.Text = " V-Dat ÖNORM A2063 / 2009  Basisdatei: " & FileNameBasis.ToString & "    Bauvorhaben: " & Trim(My.Settings.ProjektnameOriginalname) & "   Auftraggeber: " & Trim(Auftraggeber)


        My.Settings.EndungExport = "onlv"
        My.Settings.Save()

        ' The grid calls that follow run in this order only once DataGridView1 holds the imported
        ' rows.
        Form1.RowFormatGrid1()  '  Rows und Formatieren des Datagrid

        Form1.RowsDataGridView3()  ' Optionentabelle rows

        ' The row count is divided by six and converted from Double to text. Example: 60 rows show
        ' 10, and a count that is not a multiple of six shows a fraction.
        Form1.ToolStripStatusLabel3.Text = CStr(Form1.DataGridView1.Rows.Count / 6)
        Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"

        ' Position0 immer auswählen
        Form1.DataGridView1.Rows(0).Cells(11).Selected = True

        ' Called after Lesen has already handed every group total to RowsDataGridView2.
        Form1.RowsDataGridView2Summe()  ' Rows von DataGrIDView2 erzeugen
        Form1.RowFormatGrid3()
        Form1.RowFormatGrid2() ' Formatieren des DatagridView2

        ' Alles_Durchrechnen and then Vor_Druck run last, once every grid has its rows and
        ' formatting.
        Alles_Durchrechnen()

        Vor_Druck()
        ' Timer1 is stopped only at the end of a successful import. The two early exits above
        ' leave it as it was.
        Form1.Timer1.Stop()


        Form1.Update()

    End Sub

    ''' <summary>
    ''' Called by the validating reader for each schema violation. It clears AB2063, which makes
    ''' FileA2063_LV abandon the import. It also appends the message to Schemaprüfung and saves
    ''' after every message, so the stored text always holds all violations seen so far.
    ''' </summary>
    Private Sub ValidationCallBack(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        My.Settings.AB2063 = Nothing
        ' Each message is framed by carriage returns. After two violations the text reads: CR,
        ' first message, CR, CR, second message, CR.
        My.Settings.Schemaprüfung = My.Settings.Schemaprüfung & vbCr & e.Message & vbCr
        My.Settings.Save()
    End Sub


    ''' <summary>
    ''' Walks the loaded document in two passes. The first pass adds one DataGridView1 row per
    ''' qualifying position. The second adds one DataGridView2 row per group total. Gruppe selects
    ''' the top level: "H" starts at hg-liste, "O" at og-liste and "L" at lg-liste, and each branch
    ''' continues through ulg-liste, positionen and the two kinds of position element. Any other
    ''' value of Gruppe reads only the header and the price date.
    ''' </summary>
    Public Sub Lesen(ByVal FileNameBasis As String, ByVal Gruppe As String)

        Dim xml1 As XDocument = New XDocument()
        ' A fresh full load of the same file; it shares nothing with the document that
        ' FileA2063_LV loaded.
        xml1 = XDocument.Load(FileNameBasis)

        ' *************************************************************************
        Dim intI As Integer = 0  ' Zähler für XML 
        ' *************************************************************************


        'Kopftext1
        Projektname = xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}kenndaten").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}vorhaben").Value

        'Kopftext2
        Auftraggeber = xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}auftraggeber").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}firma").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}name").Value
        ' Both header values go into the settings so they outlast this method. Projektname is
        ' stored twice, once as the original name that FileA2063_LV shows in the title.
        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.Projektname = Projektname


        My.Settings.ProjektnameOriginalname = Projektname
        My.Settings.Save()

        ' ZeilenXML counts start and end tags of position elements from the validating pass. Value
        ' below grows by one for each added row, so the two numbers are counted differently.
        Form1.ToolStripProgressBar1.Maximum = ZeilenXML
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        ' Text of the first preisbasis element, used as the price base date. When the element is
        ' absent the result is Nothing, which equals "" in the test below.
        Dim Datumpreisbasis As String = xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisbasis").Value

        If Datumpreisbasis <> "" Then
            ' CDate parses the text with the current culture. On text it cannot read as a date it
            ' throws InvalidCastException, which ends Lesen before any row is added.
            My.Settings.Angebotsabgabe = CDate(Datumpreisbasis)
            My.Settings.Save()
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Preisbasis: " & Datumpreisbasis
        Else
            ' Without a price date, today's date is stored and the label asks the user to check
            ' it. Going through ToShortDateString drops the time of day.
            My.Settings.Angebotsabgabe = CDate(DateTime.Today.ToShortDateString)

            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Bitte Datum Preisbasis prüfen: " & DateTime.Today.ToShortDateString
            My.Settings.Save()
        End If


        ' Each case walks its part of the tree twice: first to read positions, then again from the
        ' top to read group totals.
        Select Case Gruppe
            Case "H"

                ' Each child of an hg-liste is one main group. A child without attributes keeps
                ' HG, SummeHG and ÜHG from the previous one, but its descendants are still walked.
                For Each HGListe In xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}hg-liste").Elements()
                    If HGListe.HasAttributes Then
                        ' This is the main-group total as written in the file, still with its
                        ' decimal point. The totals pass below reads it again through FN_Punkt.
                        SummeHG = HGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value
                        ' The first attribute is taken whatever its name, so the attribute order
                        ' in the file decides what becomes the group number.
                        HG = HGListe.FirstAttribute.Value
                        ÜHG = HGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                    End If

                    ' Descendants is used rather than Elements, so og-liste elements at any depth
                    ' below this main group are found.
                    For Each OGListe In HGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}og-liste").Elements()
                        If OGListe.HasAttributes Then
                            SummeOG = OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value
                            OG = OGListe.FirstAttribute.Value
                            ÜOG = OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                        End If

                        ' Each lg-liste child is a service group. LG is written into every row
                        ' that follows and into the service-group total rows of the second pass.
                        For Each LGListe In OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements()
                            If LGListe.HasAttributes Then
                                SummeLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value
                                LG = LGListe.FirstAttribute.Value
                                ÜLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                            End If

                            ' ULG forms the first part of Pos. A ulg-liste child without
                            ' attributes keeps the number of the previous one.
                            For Each ULGLS1 In LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ulg-liste").Elements()
                                If ULGLS1.HasAttributes Then
                                    ULG = ULGLS1.FirstAttribute.Value
                                    ÜULG = ULGLS1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                                End If


                                ' Each child of positionen is a base-text block. Its first
                                ' attribute becomes GRundtextNR, the middle part of Pos.
                                For Each GrundtextElement In ULGLS1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}positionen").Elements()
                                    If GrundtextElement.HasAttributes Then
                                        GRundtextNR = GrundtextElement.FirstAttribute.Value
                                    End If

                                    ' Elements() yields the children of each folgeposition, and
                                    ' each child's Parent is that folgeposition, whose ftnr
                                    ' attribute gives FolgeposNR. Only a child whose descendants
                                    ' hold a non-empty lvmenge and einheit becomes a row.
                                    For Each Folgepos In GrundtextElement.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}folgeposition").Elements()
                                        FolgeposNR = Folgepos.Parent.@ftnr
                                        ' A space is added only before stichwort-luecke, and Trim
                                        ' removes it when the gap text is missing. Example: "abc",
                                        ' "" and "" give "abc".
                                        Kurztext = Trim(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value _
                                                        & Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value _
                                                        & " " & Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)

                                        ' From here on Menge carries a decimal comma; for example,
                                        ' lvmenge 12.5 becomes 12,5.
                                        Menge = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lvmenge").Value)
                                        EH = Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                        ' Both tests compare strings, so Nothing and "" fail
                                        ' alike. A failing child is skipped, adds no row and does
                                        ' not advance the progress bar.
                                        If Menge <> Nothing Then
                                            If EH <> Nothing Then

                                                ' When the child has no preis content at all, the
                                                ' four prices are set to 0,00 rather than read from
                                                ' the file.
                                                If Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                                    BasisPRA1 = "0,00"
                                                    BasisPRA2 = "0,00"
                                                    BasisEP = "0,00"
                                                    BasisPP = "0,00"
                                                Else
                                                    ' Each price comes from the first matching
                                                    ' descendant of this child. In particular, gesamt is
                                                    ' the first gesamt element found anywhere beneath
                                                    ' it.
                                                    BasisPRA1 = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value)
                                                    BasisPRA2 = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value)
                                                    BasisEP = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                                                    BasisPP = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}pospreis").Value)
                                                End If


                                                '************************************* Z auslesen ********************************************
                                                If Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                                    ' The same descendant is searched twice: once for
                                                    ' the test and once to take its text.
                                                    Z = Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                                Else
                                                    Z = ""
                                                End If
                                                '************************************* W auslesen ********************************************
                                                W = ""
                                                ' Only descendants of direct pzzv children are
                                                ' scanned, so a pzzv nested deeper inside the
                                                ' position is not seen.
                                                For Each PosArt In Folgepos.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants

                                                    ' The last of the three kinds found under pzzv wins.
                                                    ' If none of them occurs, W stays empty.
                                                    If PosArt.Name.LocalName = "normalposition" Then
                                                        W = ""
                                                    End If

                                                    If PosArt.Name.LocalName = "wahlposition" Then
                                                        W = "W"
                                                    End If

                                                    If PosArt.Name.LocalName = "eventualposition" Then
                                                        W = "E"
                                                    End If
                                                Next
                                                ' Example: ULG "01", GRundtextNR "02" and FolgeposNR
                                                ' "A" give "0102A".
                                                Pos = (ULG & GRundtextNR & FolgeposNR)

                                                ' In the O and L branches HG is never read from the
                                                ' file, and in L neither is OG. They hold two spaces
                                                ' here, as each import clears them first.
                                                If HG = Nothing Then
                                                    HG = "  "
                                                End If

                                                If OG = Nothing Then
                                                    OG = "  "
                                                End If

                                                ' intI is local to Lesen, starts at 0 and is raised
                                                ' before each call, so the first row gets 1. Both
                                                ' kinds of position in every group share this one
                                                ' counter.
                                                intI += 1
                                                ' All values are passed as strings. The four Basis
                                                ' prices come either from this child or from the
                                                ' 0,00 defaults set above.
                                                Form1.RowsDataGridView1(intI, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                                ' The bar advances one step for each added row.
                                                ' Skipped children do not move it.
                                                Form1.ToolStripProgressBar1.Value += 1
                                            End If
                                        End If
                                    Next

                                    ' ungeteilteposition gets the same handling: its children are
                                    ' examined and its ftnr gives the last part of Pos. These rows
                                    ' are added after all folgeposition rows of the same base-text
                                    ' block, so the grid order differs from the file order when
                                    ' the two kinds are mixed.
                                    For Each UngeteilteLV In GrundtextElement.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ungeteilteposition").Elements()

                                        FolgeposNR = UngeteilteLV.Parent.@ftnr
                                        Kurztext = Trim(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value _
                                                        & UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value _
                                                        & " " & UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)

                                        ' Quantity with a decimal comma. As for folgeposition, it
                                        ' and the unit decide whether a row is added.
                                        Menge = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lvmenge").Value)
                                        EH = UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value


                                        If Menge <> Nothing Then
                                            If EH <> Nothing Then

                                                ' No preis content means all four prices are set to
                                                ' 0,00. Otherwise each price is the first matching
                                                ' descendant, converted with FN_Punkt.
                                                If UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                                    BasisPRA1 = "0,00"
                                                    BasisPRA2 = "0,00"
                                                    BasisEP = "0,00"
                                                    BasisPP = "0,00"
                                                Else
                                                    BasisPRA1 = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value)
                                                    BasisPRA2 = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value)
                                                    BasisEP = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                                                    BasisPP = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}pospreis").Value)
                                                End If


                                                '************************************* Z auslesen ********************************************
                                                If UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                                    Z = UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                                Else
                                                    Z = ""
                                                End If
                                                '************************************* W auslesen ********************************************
                                                W = ""
                                                ' Kind of position: "W" for wahlposition, "E" for
                                                ' eventualposition, empty for normalposition or when
                                                ' none is found. The last match under pzzv wins.
                                                For Each PosArt In UngeteilteLV.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants

                                                    If PosArt.Name.LocalName = "normalposition" Then
                                                        W = ""
                                                    End If

                                                    If PosArt.Name.LocalName = "wahlposition" Then
                                                        W = "W"
                                                    End If

                                                    If PosArt.Name.LocalName = "eventualposition" Then
                                                        W = "E"
                                                    End If
                                                Next
                                                ' Built the same way as for folgeposition, so a
                                                ' child of each kind with the same ftnr in one block
                                                ' gets the same Pos.
                                                Pos = (ULG & GRundtextNR & FolgeposNR)

                                                If HG = Nothing Then
                                                    HG = "  "
                                                End If

                                                If OG = Nothing Then
                                                    OG = "  "
                                                End If

                                                ' Shares intI with the folgeposition rows, so
                                                ' numbering continues across both kinds.
                                                intI += 1
                                                Form1.RowsDataGridView1(intI, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                                Form1.ToolStripProgressBar1.Value += 1
                                            End If
                                        End If
                                    Next

                                Next
                            Next
                        Next
                    Next
                Next


                ' Second pass over the same main groups, now adding one DataGridView2 row per
                ' main, sub and service group, each with its total. It runs only after all
                ' positions have been added.
                For Each HGListe In xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}hg-liste").Elements()
                    If HGListe.HasAttributes Then
                        ' FN_Punkt gives the total a decimal comma; for example, 1500.00 becomes
                        ' 1500,00.
                        SummeHG = FN_Punkt(HGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                        HG = HGListe.FirstAttribute.Value
                        ÜHG = HGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                        ' Main-group row: HG in the first slot, two spaces for the missing sub and
                        ' service group, and the heading and total in their own slots.
                        Form1.RowsDataGridView2(HG, "  ", "  ", ÜHG, "", "", SummeHG, "", "")
                    End If
                    For Each OGListe In HGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}og-liste").Elements()
                        If OGListe.HasAttributes Then
                            SummeOG = FN_Punkt(OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                            OG = OGListe.FirstAttribute.Value
                            ÜOG = OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                            ' Sub-group row. HG comes from the enclosing main group, which this
                            ' loop has just reassigned.
                            Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                        End If

                        ' Service-group rows carry the HG and OG of the groups walked last.
                        ' ulg-liste and positions are not visited again in this pass.
                        For Each LGListe In OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements()
                            If LGListe.HasAttributes Then
                                SummeLG = FN_Punkt(LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                                LG = LGListe.FirstAttribute.Value
                                ÜLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                                Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                            End If

                        Next
                    Next
                Next


            ' "O" branch: the same walk without the main-group level. HG stays as FileA2063_LV
            ' left it until the first row sets it to two spaces.
            Case "O"

                ' og-liste is searched anywhere in the document, so every sub group is visited
                ' however deep it lies.
                For Each OGListe In xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}og-liste").Elements()
                    If OGListe.HasAttributes Then
                        SummeOG = OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value
                        OG = OGListe.FirstAttribute.Value
                        ÜOG = OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                    End If

                    ' Service groups are searched at any depth below the current sub group, and
                    ' the first attribute of each becomes LG.
                    For Each LGListe In OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements()
                        If LGListe.HasAttributes Then
                            SummeLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value
                            LG = LGListe.FirstAttribute.Value
                            ÜLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                        End If

                        ' ULG and ÜULG are kept from the previous child when a ulg-liste child has
                        ' no attributes.
                        For Each ULGLS1 In LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ulg-liste").Elements()
                            If ULGLS1.HasAttributes Then
                                ULG = ULGLS1.FirstAttribute.Value
                                ÜULG = ULGLS1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                            End If


                            For Each GrundtextElement In ULGLS1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}positionen").Elements()
                                If GrundtextElement.HasAttributes Then
                                    GRundtextNR = GrundtextElement.FirstAttribute.Value
                                End If


                                ' As in the "H" branch, the children of folgeposition are
                                ' examined, and the parent's ftnr forms the last part of Pos.
                                For Each Folgepos In GrundtextElement.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}folgeposition").Elements()
                                    FolgeposNR = Folgepos.Parent.@ftnr
                                    Kurztext = Trim(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value _
                                                    & Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value _
                                                    & " " & Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)

                                    Menge = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lvmenge").Value)
                                    EH = Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                    ' A child lacking lvmenge or einheit text yields no row.
                                    If Menge <> Nothing Then
                                        If EH <> Nothing Then

                                            If Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                                BasisPRA1 = "0,00"
                                                BasisPRA2 = "0,00"
                                                BasisEP = "0,00"
                                                BasisPP = "0,00"
                                            Else
                                                BasisPRA1 = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value)
                                                BasisPRA2 = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value)
                                                BasisEP = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                                                BasisPP = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}pospreis").Value)
                                            End If


                                            '************************************* Z auslesen ********************************************
                                            If Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                                Z = Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                            Else
                                                Z = ""
                                            End If
                                            '************************************* W auslesen ********************************************
                                            W = ""
                                            For Each PosArt In Folgepos.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants

                                                If PosArt.Name.LocalName = "normalposition" Then
                                                    W = ""
                                                End If

                                                If PosArt.Name.LocalName = "wahlposition" Then
                                                    W = "W"
                                                End If

                                                If PosArt.Name.LocalName = "eventualposition" Then
                                                    W = "E"
                                                End If
                                            Next
                                            ' Example: ULG "03", GRundtextNR "10" and FolgeposNR
                                            ' "B" give "0310B".
                                            Pos = (ULG & GRundtextNR & FolgeposNR)

                                            ' HG is never read in this branch. The first row turns
                                            ' it into two spaces, and every later row reuses them.
                                            If HG = Nothing Then
                                                HG = "  "
                                            End If

                                            If OG = Nothing Then
                                                OG = "  "
                                            End If

                                            ' intI goes on counting across sub groups, so row
                                            ' numbers are unique within one call of Lesen.
                                            intI += 1
                                            Form1.RowsDataGridView1(intI, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                            Form1.ToolStripProgressBar1.Value += 1

                                        End If
                                    End If
                                Next

                                ' ungeteilteposition children follow the folgeposition rows of the
                                ' same base-text block.
                                For Each UngeteilteLV In GrundtextElement.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ungeteilteposition").Elements()


                                    FolgeposNR = UngeteilteLV.Parent.@ftnr
                                    Kurztext = Trim(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value _
                                                    & UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value _
                                                    & " " & UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)

                                    Menge = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lvmenge").Value)
                                    EH = UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                    If Menge <> Nothing Then
                                        If EH <> Nothing Then

                                            If UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                                BasisPRA1 = "0,00"
                                                BasisPRA2 = "0,00"
                                                BasisEP = "0,00"
                                                BasisPP = "0,00"
                                            Else
                                                BasisPRA1 = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value)
                                                BasisPRA2 = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value)
                                                BasisEP = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                                                BasisPP = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}pospreis").Value)
                                            End If


                                            '************************************* Z auslesen ********************************************
                                            If UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                                Z = UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                            Else
                                                Z = ""
                                            End If
                                            '************************************* W auslesen ********************************************
                                            W = ""
                                            For Each PosArt In UngeteilteLV.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants

                                                If PosArt.Name.LocalName = "normalposition" Then
                                                    W = ""
                                                End If

                                                If PosArt.Name.LocalName = "wahlposition" Then
                                                    W = "W"
                                                End If

                                                If PosArt.Name.LocalName = "eventualposition" Then
                                                    W = "E"
                                                End If
                                            Next

                                            ' Same join as above; ftnr comes from the
                                            ' ungeteilteposition that is the parent of this child.
                                            Pos = (ULG & GRundtextNR & FolgeposNR)


                                            If HG = Nothing Then
                                                HG = "  "
                                            End If

                                            If OG = Nothing Then
                                                OG = "  "
                                            End If

                                            intI += 1
                                            Form1.RowsDataGridView1(intI, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                            Form1.ToolStripProgressBar1.Value += 1

                                        End If
                                    End If


                                Next

                            Next
                        Next
                    Next


                Next


                ' Totals pass for sub and service groups. HG is whatever the position pass left,
                ' which is two spaces once any row was added.
                For Each OGListe In xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}og-liste").Elements()
                    If OGListe.HasAttributes Then
                        SummeOG = FN_Punkt(OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                        OG = OGListe.FirstAttribute.Value
                        ÜOG = OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                        ' Sub-group row with two spaces in the service-group slot, and the heading
                        ' and total placed in the sub-group slots.
                        Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                    End If

                    For Each LGListe In OGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements()
                        If LGListe.HasAttributes Then
                            SummeLG = FN_Punkt(LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                            LG = LGListe.FirstAttribute.Value
                            ÜLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value

                            ' Service-group row under the sub group assigned just above.
                            Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                        End If
                    Next
                Next


            ' "L" branch: only service groups exist, so HG and OG are both filled with two spaces
            ' when the first row is added.
            Case "L"

                ' Every lg-liste in the document is walked, whatever element encloses it.
                For Each LGListe In xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements()
                    If LGListe.HasAttributes Then
                        SummeLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value
                        LG = LGListe.FirstAttribute.Value
                        ÜLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                    End If

                    ' Sub-service groups of the current service group, found at any depth below
                    ' it.
                    For Each ULGLS1 In LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ulg-liste").Elements()
                        If ULGLS1.HasAttributes Then
                            ULG = ULGLS1.FirstAttribute.Value
                            ÜULG = ULGLS1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                        End If


                        For Each GrundtextElement In ULGLS1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}positionen").Elements()
                            If GrundtextElement.HasAttributes Then
                                GRundtextNR = GrundtextElement.FirstAttribute.Value
                            End If


                            ' Children of each folgeposition; the parent's ftnr gives FolgeposNR.
                            For Each Folgepos In GrundtextElement.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}folgeposition").Elements()
                                FolgeposNR = Folgepos.Parent.@ftnr
                                Kurztext = Trim(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value _
                                                & Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value _
                                                & " " & Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)

                                Menge = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lvmenge").Value)
                                EH = Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                ' A row needs both a quantity and a unit.
                                If Menge <> Nothing Then
                                    If EH <> Nothing Then

                                        If Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                            BasisPRA1 = "0,00"
                                            BasisPRA2 = "0,00"
                                            BasisEP = "0,00"
                                            BasisPP = "0,00"
                                        Else
                                            BasisPRA1 = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value)
                                            BasisPRA2 = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value)
                                            BasisEP = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                                            BasisPP = FN_Punkt(Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}pospreis").Value)
                                        End If


                                        '************************************* Z auslesen ********************************************
                                        If Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                            Z = Folgepos.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If
                                        '************************************* W auslesen ********************************************
                                        W = ""
                                        ' The last matching kind under pzzv decides W.
                                        For Each PosArt In Folgepos.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants

                                            If PosArt.Name.LocalName = "normalposition" Then
                                                W = ""
                                            End If

                                            If PosArt.Name.LocalName = "wahlposition" Then
                                                W = "W"
                                            End If

                                            If PosArt.Name.LocalName = "eventualposition" Then
                                                W = "E"
                                            End If
                                        Next

                                        ' Example: ULG "02", GRundtextNR "01" and FolgeposNR "C"
                                        ' give "0201C".
                                        Pos = (ULG & GRundtextNR & FolgeposNR)


                                        ' At the first row of an import, HG and OG are both
                                        ' Nothing here, because FileA2063_LV cleared them and this
                                        ' branch reads neither.
                                        If HG = Nothing Then
                                            HG = "  "
                                        End If

                                        If OG = Nothing Then
                                            OG = "  "
                                        End If

                                        ' Rows are numbered from 1 in the order they are added.
                                        intI += 1
                                        Form1.RowsDataGridView1(intI, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                        Form1.ToolStripProgressBar1.Value += 1
                                    End If
                                End If
                            Next

                            ' ungeteilteposition children get the same handling as folgeposition.
                            For Each UngeteilteLV In GrundtextElement.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ungeteilteposition").Elements()


                                FolgeposNR = UngeteilteLV.Parent.@ftnr
                                Kurztext = Trim(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value _
                                                & UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value _
                                                & " " & UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)

                                Menge = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lvmenge").Value)
                                EH = UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                If Menge <> Nothing Then
                                    If EH <> Nothing Then

                                        If UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                            BasisPRA1 = "0,00"
                                            BasisPRA2 = "0,00"
                                            BasisEP = "0,00"
                                            BasisPP = "0,00"
                                        Else
                                            BasisPRA1 = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value)
                                            BasisPRA2 = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value)
                                            BasisEP = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                                            BasisPP = FN_Punkt(UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}pospreis").Value)
                                        End If


                                        '************************************* Z auslesen ********************************************
                                        If UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                            Z = UngeteilteLV.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If
                                        '************************************* W auslesen ********************************************
                                        W = ""
                                        For Each PosArt In UngeteilteLV.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants

                                            If PosArt.Name.LocalName = "normalposition" Then
                                                W = ""
                                            End If

                                            If PosArt.Name.LocalName = "wahlposition" Then
                                                W = "W"
                                            End If

                                            If PosArt.Name.LocalName = "eventualposition" Then
                                                W = "E"
                                            End If
                                        Next

                                        Pos = (ULG & GRundtextNR & FolgeposNR)


                                        If HG = Nothing Then
                                            HG = "  "
                                        End If

                                        If OG = Nothing Then
                                            OG = "  "
                                        End If

                                        intI += 1
                                        Form1.RowsDataGridView1(intI, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)
                                        Form1.ToolStripProgressBar1.Value += 1
                                    End If
                                End If

                            Next

                        Next
                    Next
                Next
                ' Totals pass for service groups only. HG and OG are passed as the position pass
                ' left them.
                For Each LGListe In xml1.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements()
                    If LGListe.HasAttributes Then
                        ' The total is converted to a decimal comma before it is shown.
                        SummeLG = FN_Punkt(LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}gesamt").Value)
                        LG = LGListe.FirstAttribute.Value
                        ÜLG = LGListe.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ueberschrift").Value
                        ' One DataGridView2 row per service group, with the heading and total in
                        ' the service-group slots.
                        Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                    End If
                Next
        End Select

        ' ******************************************************************************************************************************************************
        ' ******************************************************************************************************************************************************
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds a VAPreise element with twelve children, VA01Preis to VA12Preis, each holding
    ''' preisanteil1, preisanteil2, gesamt and positionspreis. Only the two price shares are filled,
    ''' from the matching arguments; gesamt and positionspreis stay empty. The untyped parameters
    ''' hide the module fields of the same names.
    ''' </summary>
    Public Function VAPreiseProjektx(ByVal PRA1VA01, ByVal PRA1VA02, ByVal PRA1VA03, ByVal PRA1VA04, ByVal PRA1VA05, ByVal PRA1VA06, ByVal PRA1VA07, ByVal PRA1VA08, ByVal PRA1VA09, ByVal PRA1VA10, ByVal PRA1VA11, ByVal PRA1VA12, ByVal PRA2VA01, ByVal PRA2VA02, ByVal PRA2VA03, ByVal PRA2VA04, ByVal PRA2VA05, ByVal PRA2VA06, ByVal PRA2VA07, ByVal PRA2VA08, ByVal PRA2VA09, ByVal PRA2VA10, ByVal PRA2VA11, ByVal PRA2VA12) As XElement

        Dim LvParam As XElement


        ' Because of the default namespace import at the top of the file, every element in these
        ' literals is in the A2063 namespace. That is why the lookups below use the full namespace
        ' name.
        LvParam =
        <VAPreise>
            <%= "" %>
        </VAPreise>

        ' *************************************************
        Dim LvParamsub =
        <VA01Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA01Preis>

        ' The children are added one by one, so VA01Preis to VA12Preis appear in numeric order.
        LvParam.Add(LvParamsub)



        ' *************************************************
        Dim LvParamsub1 =
        <VA02Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA02Preis>

        ' VA02Preis follows VA01Preis and has the same four empty children.
        LvParam.Add(LvParamsub1)


        ' *************************************************
        Dim LvParamsub2 =
        <VA03Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA03Preis>

        LvParam.Add(LvParamsub2)
        ' *************************************************
        Dim LvParamsub3 =
        <VA04Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA04Preis>

        LvParam.Add(LvParamsub3)


        ' *************************************************
        Dim LvParamsub4 =
        <VA05Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA05Preis>

        LvParam.Add(LvParamsub4)

        ' *************************************************
        Dim LvParamsub5 =
        <VA06Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA06Preis>

        LvParam.Add(LvParamsub5)


        ' *************************************************
        Dim LvParamsub6 =
        <VA07Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA07Preis>

        LvParam.Add(LvParamsub6)

        ' *************************************************
        Dim LvParamsub7 =
        <VA08Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA08Preis>

        LvParam.Add(LvParamsub7)

        ' *************************************************
        Dim LvParamsub8 =
        <VA09Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA09Preis>

        LvParam.Add(LvParamsub8)


        ' *************************************************
        Dim LvParamsub9 =
        <VA10Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA10Preis>

        LvParam.Add(LvParamsub9)


        ' *************************************************
        Dim LvParamsub10 =
        <VA11Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA11Preis>

        LvParam.Add(LvParamsub10)

        ' *************************************************
        Dim LvParamsub11 =
        <VA12Preis>
            <preisanteil1><%= "" %></preisanteil1>
            <preisanteil2><%= "" %></preisanteil2>
            <gesamt><%= "" %></gesamt>
            <positionspreis><%= "" %></positionspreis>
        </VA12Preis>

        LvParam.Add(LvParamsub11)

        ' Setting Value on the sequence writes to its first match. Each VAnnPreis and each share
        ' element exists exactly once, so each assignment fills one element.
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA01
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA01
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA02
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA02
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA03
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA03

        ' VA04 and VA05 are filled the same way: preisanteil1 from PRA1, preisanteil2 from PRA2.
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA04
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA04
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA05
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA05

        ' Slot number in the parameter name matches the slot number in the element name.
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA06
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA06

        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA07
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA07

        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA08
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA08

        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA09
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA09

        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA10
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA10

        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA11
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA11

        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value = PRA1VA12
        LvParam.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value = PRA2VA12



        ' The caller receives the whole element. Nothing is written to disk or to the grids here.
        Return LvParam

    End Function


    '********************************************  Ausgewählte Funktionen *****************************************************
    '***************************************************************************************************************************

    Function FN_Punkt(ByVal sString) ' Dezimalpunkt durch Komma ersetzen

        ' Every dot becomes a comma, so "1234.56" becomes "1234,56", and text without a dot comes
        ' back unchanged. The untyped parameter and return value are Object, and Replace converts
        ' the parameter to String.
        sString = Replace(sString, ".", ",")
        Return sString


    End Function
End Module
