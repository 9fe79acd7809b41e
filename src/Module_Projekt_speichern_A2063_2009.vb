' Saves the calculation grid back into an ÖNORM A2063 2009 project file, either to the project
' path already stored in settings or to a path chosen in a save dialog. Both entry points load the
' temporary working copy Kalk_Temp.onlv from the temp folder and check whether it has a main-group
' or sub-group structure to pick the level. They then call Lesen, which hands the file to
' Projekt_schreiben together with a lambda that builds a VAPreise element from two grid rows
' through Preis. The module field FileNameProjektA2063 carries the target path from the entry
' points into Lesen, so it must be set before Lesen runs.
Partial Module Module_Projekt_speichern_A2063_2009

    ''' <summary>
    ''' Writes the project to FileNameProjektA2063: the working copy FileName with the variant
    ''' names and each priced position's twelve variant prices, as the 2009 project reader reads them.
    ''' </summary>
    Public Sub Lesen(ByVal FileName As String, ByVal Gruppe As String)
        ' The lambda gets the first row i of a six-row block and formats rows i and i+1, columns
        ' 12 through 23 of each, giving 24 strings. For example, the third priced position has i =
        ' 12, so rows 12 and 13 are read. FileNameProjektA2063 is read here as the target, so the
        ' caller must have set it first.
        Projekt_schreiben(FileName, Gruppe, "http://www.oenorm.at/schema/A2063/2009-06-01", Namen(), FileNameProjektA2063,
            Function(i) Module_Import_Basis_A2063_2009.VAPreiseProjektx(Preis(i, 12), Preis(i, 13), Preis(i, 14), Preis(i, 15), Preis(i, 16), Preis(i, 17), Preis(i, 18), Preis(i, 19), Preis(i, 20), Preis(i, 21), Preis(i, 22), Preis(i, 23),
                                                                      Preis(i + 1, 12), Preis(i + 1, 13), Preis(i + 1, 14), Preis(i + 1, 15), Preis(i + 1, 16), Preis(i + 1, 17), Preis(i + 1, 18), Preis(i + 1, 19), Preis(i + 1, 20), Preis(i + 1, 21), Preis(i + 1, 22), Preis(i + 1, 23)))
    End Sub

    ''' <summary>
    ''' Shared by the three A2063 project writers. Old VANamen and VAPreise go first, so a second
    ''' save does not repeat them. The positions are walked from level Gruppe in the order the
    ''' project readers fill the grid: in each positionen child the folgeposition children, then
    ''' the ungeteilteposition children; each one with quantity and unit is one six-row block, and
    ''' VAPreise(first row) is appended after its base prices.
    ''' </summary>
    Friend Sub Projekt_schreiben(FileName As String, Gruppe As String, ns As XNamespace, VANamen As XElement, Ziel As String, VAPreise As Func(Of Integer, XElement))
        ' Only the working copy is loaded and changed in memory; the result goes to Ziel, so
        ' FileName stays unchanged unless both paths are the same.
        Dim xDoc As XDocument = XDocument.Load(FileName)
        xDoc.Descendants(ns + "VANamen").Remove()
        xDoc.Descendants(ns + "VAPreise").Remove()
        Dim Zeile As Integer = 0
        ' "H" selects hg-liste, "O" selects og-liste, and any other value, including "L", falls
        ' back to lg-liste. ToList takes a snapshot of the positions before elements are added
        ' inside the loop.
        For Each xPos In xDoc.Descendants(ns + If(Gruppe = "H", "hg-liste", If(Gruppe = "O", "og-liste", "lg-liste"))).Descendants(ns + "positionen").Elements().ToList()
            ' All folgeposition entries of a position come before its ungeteilteposition entries.
            ' ToList again fixes the list before C.Add changes the tree.
            For Each C In xPos.Descendants(ns + "folgeposition").Elements().Concat(xPos.Descendants(ns + "ungeteilteposition").Elements()).ToList()
                ' On a collection, Value gives the first element's text, or Nothing when there is
                ' no such element. Because Nothing compares equal to an empty string here, an
                ' lvmenge or einheit that is missing or empty both skip the position.
                If C.Descendants(ns + "lvmenge").Value <> Nothing AndAlso C.Descendants(ns + "einheit").Value <> Nothing Then
                    C.Add(VAPreise(Zeile))
                    ' Zeile grows only for positions that were written. Each one therefore takes
                    ' the next six grid rows: 0, 6, 12 and so on. If the grid and the file
                    ' disagree on which positions are priced, every later position gets the wrong
                    ' rows.
                    Zeile += 6
                End If
            Next
        Next
        ' The new names element goes last under the root, after the removal above, so the file
        ' holds exactly one copy.
        xDoc.Root.Add(VANamen)
        xDoc.Save(Ziel)
    End Sub

    ''' <summary>A grid price as the project readers take it back: dot decimals, no grouping.</summary>
    Friend Function Preis(Zeile As Integer, Spalte As Integer) As String
        ' CDbl turns an unset cell (Nothing) into 0, which is written as "0.00". A value of 1234.5
        ' becomes "1234.50".
        Return CDbl(Form1.DataGridView1.Rows(Zeile).Cells(Spalte).Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function

    Dim FileNameExport As String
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
    Dim GRundtextNR As String
    Dim NrL As String
    Dim FolgeposNR As String
    Dim HG As String
    Dim OG As String
    Dim LG As String
    Dim Pos As String
    Dim Z As String
    Dim W As String
    Dim Kurztext As String
    Dim Menge As String
    Dim EH As String
    Dim Langtext As String
    Dim BasisPRA1 As String
    Dim BasisPRA2 As String
    Dim BasisEP As String
    Dim BasisPP As String
    Dim SummeHGPRA1 As String
    Dim SummeHGPRA2 As String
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
    Dim PRA1 As String
    Dim PRA2 As String
    Dim EP As String
    Dim PP As String
    Dim VerglPosLV As String
    ''' <summary>
    ''' Both save routines declare a local FileName that hides this field, so the field is not the
    ''' working-copy path they pass on.
    ''' </summary>
    Dim FileName As String
    ''' <summary>
    ''' Set by the plain save from SpeicherPfad and by the save-as dialog; Lesen reads it as the
    ''' output path.
    ''' </summary>
    Dim FileNameProjektA2063 As String

    Dim LfdPosNr As Integer = 0

    ''' <summary>
    ''' Read once when the module is first used, like the other initialised fields.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim FileNameBasis As String = Nothing

    Dim iGrid1 As Integer = 0
    Dim iGrid2 As Integer = 0
    ''' <summary>
    ''' Module fields are initialised once, when the module is first used, so this column index is
    ''' not re-read on later saves; the row count below is read again at the start of each save.
    ''' </summary>
    Dim CellColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X
    Dim Zeilen As Integer = Form1.DataGridView1.Rows.Count - 1
    ''' <summary>
    ''' Set only in the save-as routine, from the trimmed project name followed by "_". Because it
    ''' is a module field, the value stays between calls.
    ''' </summary>
    Dim NameBauvorhaben As String = Nothing

    Public Sub Projekt_speichernA2063_2009()
        Zeilen = Form1.DataGridView1.Rows.Count - 1
        ' The progress maximum is one step per six-row block. With 30 rows, Zeilen is 29 and the
        ' maximum is 30 / 6 = 5. A fractional result is rounded when it is assigned to the Integer
        ' property.
        Form1.ToolStripProgressBar1.Maximum = (Zeilen + 1) / 6
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        ' RSet right-aligns each column name in 24 characters: a shorter name is padded with
        ' spaces on the left, and a longer one is cut to its first 24 characters.
        ' Dateinamen_prüfen is then applied to the padded text.
        Dim ColumnName1 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(11).Name.ToString, 24))
        Dim ColumnName2 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(12).Name.ToString, 24))
        Dim ColumnName3 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(13).Name.ToString, 24))
        Dim ColumnName4 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(14).Name.ToString, 24))
        Dim ColumnName5 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(15).Name.ToString, 24))
        Dim ColumnName6 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(16).Name.ToString, 24))
        Dim ColumnName7 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(17).Name.ToString, 24))
        Dim ColumnName8 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(18).Name.ToString, 24))
        Dim ColumnName9 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(19).Name.ToString, 24))
        Dim ColumnName10 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(20).Name.ToString, 24))
        Dim ColumnName11 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(21).Name.ToString, 24))
        Dim ColumnName12 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(22).Name.ToString, 24))
        Dim ColumnNameSumme As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(23).Name.ToString, 24))

        Dim WorkingDirectory As String = My.Computer.FileSystem.SpecialDirectories.Temp
        ' The temp working copy is the source for the export; the grid prices are merged into a
        ' copy of it.
        Dim FileName As String = WorkingDirectory & "\Kalk_Temp.onlv"

        ' The plain save writes to the project that is open (SpeicherPfad, set on opening and by
        ' "save as").
        FileNameProjektA2063 = My.Settings.SpeicherPfad
        Form1.Text = " V-Dat ÖNORM A2063 / 2009  Projekt:  " & FileNameProjektA2063 & "    " & My.Settings.Projektname
        Form1.ToolStripStatusLabel12.Text = "Speichern..."

        Dim HG As Boolean = False
        Dim OG As Boolean = False
        Dim xmlReader As New Xml.Linq.XDocument

        ' The file is loaded here only to find the structure level; Lesen loads it again on its
        ' own.
        xmlReader = XDocument.Load(FileName)
        If xmlReader.Descendants(XName.Get("gliederung-hg", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> Nothing Then
            HG = True
        End If
        If xmlReader.Descendants(XName.Get("gliederung-og", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> Nothing Then
            OG = True
        End If
        ' A main-group structure wins even when sub-groups also exist; if neither has any content,
        ' the service-group level "L" is used.
        If HG = True Then
            Lesen(FileName, "H")
        ElseIf HG = False And OG = True Then
            Lesen(FileName, "O")
        Else
            Lesen(FileName, "L")
        End If
        Form1.ToolStripStatusLabel12.Text = ""

        Form1.ToolStripProgressBar1.Visible = False
        ' The timer is restarted after every plain save.
        Form1.Timer1.Start()
        Form1.ToolStripProgressBar1.ForeColor = Color.Green
    End Sub

    Public Sub Projekt_speichern_unterA2063_2009()
        Zeilen = Form1.DataGridView1.Rows.Count - 1

        Form1.ToolStripProgressBar1.Maximum = (Zeilen + 1) / 6
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        Dim ColumnName1 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(11).Name.ToString, 24))
        Dim ColumnName2 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(12).Name.ToString, 24))
        Dim ColumnName3 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(13).Name.ToString, 24))
        Dim ColumnName4 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(14).Name.ToString, 24))
        Dim ColumnName5 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(15).Name.ToString, 24))
        Dim ColumnName6 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(16).Name.ToString, 24))
        Dim ColumnName7 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(17).Name.ToString, 24))
        Dim ColumnName8 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(18).Name.ToString, 24))
        Dim ColumnName9 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(19).Name.ToString, 24))
        Dim ColumnName10 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(20).Name.ToString, 24))
        Dim ColumnName11 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(21).Name.ToString, 24))
        Dim ColumnName12 As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(22).Name.ToString, 24))
        Dim ColumnNameSumme As String = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns.Item(23).Name.ToString, 24))

        Dim WorkingDirectory As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim FileName As String = WorkingDirectory & "\Kalk_Temp.onlv"

        ' The timer is stopped before the dialog opens and restarted on both the cancel path and
        ' the success path.
        Form1.Timer1.Stop()

        Dim Freitext1 As String = Nothing
        Dim Freitext2 As String = Nothing
        Dim Freitext3 As String = Nothing
        ' Each enabled part of the suggested file name ends in "_". For example, a leading free
        ' text "Angebot" and project name "Schule" give "Angebot_Schule_". Trim removes only outer
        ' spaces, so the trailing "_" stays.
        If SettingsDateinameProjekt.Default.FreitextVor = True Then
            Freitext1 = SettingsDateinameProjekt.Default.StrFreitextVor & "_"
        Else : Freitext1 = Nothing
        End If
        If SettingsDateinameProjekt.Default.DatumAngebotsabgabe = True Then
            Freitext2 = My.Settings.Angebotsabgabe & "_"
        Else : Freitext2 = Nothing
        End If
        If SettingsDateinameProjekt.Default.NameBauvorhaben = True Then
            NameBauvorhaben = Trim(My.Settings.Projektname) & "_"
        Else : NameBauvorhaben = Nothing
        End If
        If SettingsDateinameProjekt.Default.FreitextNach = True Then
            Freitext3 = SettingsDateinameProjekt.Default.StrFreitextNach & "_"
        Else : Freitext3 = Nothing
        End If
        Dim DateinameProjekt As String = Dateinamen_prüfen(Trim(Freitext1 & Freitext2 & NameBauvorhaben & Freitext3))

        With Form1.SaveFileDialog1
            .AddExtension = True
            .Title = " V-Dat A2063 Ing. Karl Beispiel  Projekt Speichern unter..."
            .InitialDirectory = My.Settings.StartordnerProjekteVD
            ' With AddExtension on, a name typed without an extension gets ".VD" added.
            .DefaultExt = ".VD"
            .Filter = "V-Dat A2063, B2063 Projekt *.VD|*.VD"
            .FileName = DateinameProjekt
        End With
        If Form1.SaveFileDialog1.ShowDialog = DialogResult.OK Then
            FileNameProjektA2063 = Form1.SaveFileDialog1.FileName
        Else
            ' On cancel nothing is written. Automatic saving is switched off, and the timer is
            ' restarted before leaving.
            Form1.ToolStripProgressBar1.Visible = False
            My.Settings.AutomatischesSpeichern = False
            Form1.Timer1.Start()
            Exit Sub
        End If

        ' Storing the chosen path makes later plain saves write to this file, and Save keeps it
        ' after a restart.
        My.Settings.SpeicherPfad = FileNameProjektA2063
        My.Settings.Save()
        Form1.Text = " V-Dat ÖNORM A2063 / 2009  Projekt:  " & FileNameProjektA2063 & "    " & My.Settings.Projektname

        Dim HG As Boolean = False
        Dim OG As Boolean = False
        Dim xmlReader As New Xml.Linq.XDocument

        xmlReader = XDocument.Load(FileName)
        If xmlReader.Descendants(XName.Get("gliederung-hg", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> Nothing Then
            HG = True
        End If
        If xmlReader.Descendants(XName.Get("gliederung-og", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> Nothing Then
            OG = True
        End If
        If HG = True Then
            Lesen(FileName, "H")
        ElseIf HG = False And OG = True Then
            Lesen(FileName, "O")
        Else
            Lesen(FileName, "L")
        End If

        ' The status text is set only after writing has finished; Update repaints it once before
        ' it is cleared.
        Form1.ToolStripStatusLabel12.Text = "Speichern..."
        Form1.Update()
        Form1.ToolStripStatusLabel12.Text = ""
        Form1.ToolStripProgressBar1.Visible = False
        ' Settings are saved a second time after the export, which also stores any settings
        ' changed during the export.
        My.Settings.Save()
        Form1.Timer1.Start()
        Form1.ToolStripProgressBar1.ForeColor = Color.Green
    End Sub

End Module
