' Reads an ÖNORM A2063 (2015 schema) file into the main form. FileA2063_2015_LV validates the file
' against the bundled onlv.xsd while counting its position elements, picks the highest grouping
' level present, and hands off to Lesen. Lesen walks the XML and sends one row per item with
' quantity and unit to DataGridView1, and one heading/sum row per group to DataGridView2. Module
' fields carry state between these steps: ZeilenXML passes the count to Lesen as the progress
' maximum, and the group and position fields hold current values while the nested loops run.
' Validation results travel through My.Settings, where ValidationCallBack clears AB2063 and
' appends to Schemaprüfung for the caller to check.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Math
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports Microsoft.VisualBasic.FileIO
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Schema
Imports Kalk001.Module_Export_LV2015
Imports <xmlns="http://www.oenorm.at/schema/A2063/2015-07-15">

Module Module_Import_Basis_A2063_2015

    ''' <summary>
    ''' Fixed name of the temp-folder copy. It is deleted and recopied on every import, so only the
    ''' most recent basis file is held there.
    ''' </summary>
    Const TempFileName = "Kalk_Temp.onlv"

    Private Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Private LfdPosNr As Integer = Nothing
    ''' <summary>
    ''' Both methods take a parameter of this name, which shadows the field, so the shown code never
    ''' reads or writes it.
    ''' </summary>
    Private FileNameBasis As String = Nothing
    ''' <summary>
    ''' Set by the counting pass in FileA2063_2015_LV and read by Lesen as the progress bar maximum,
    ''' so Lesen relies on that pass having run first in the same import.
    ''' </summary>
    Private ZeilenXML As Integer = Nothing

    ''' <summary>
    ''' These fields hold the current group numbers, headings, sums and position values while Lesen
    ''' walks the tree. They are overwritten element by element and never reset between groups, so a
    ''' group element without attributes keeps the number of the one before it. Values also survive
    ''' into the next call, except HG and OG, which FileA2063_2015_LV clears.
    ''' </summary>
    Private Ausschreiber As String
    Private Auftraggeber As String
    Private Preisbasis As String
    Private LVVersion As String
    Private Nr0 As String
    Private Planer As String
    Private Nr1 As String
    Private Bieter As String
    Private BieterNR As String
    Private Projektname As String
    Private ÜErgänzungsLV As String
    Private ÜLB As String
    Private StVBLB As String
    Private NrC As String
    Private ÜHG As String
    Private ÜOG As String
    Private ÜLG As String
    Private StVBLG As String
    Private NrG As String
    Private StVBULG1 As String
    Private ULG As String
    Private ÜULG As String
    Private NrO As String
    ''' <summary>
    ''' Receives the preisbasis text through an implicit String-to-Date conversion in Lesen and is
    ''' then stored in My.Settings.
    ''' </summary>
    Private Angebotsabgabe As Date
    Private Grundtext As String
    Private GRundtextNR As String
    Private NrL As String
    Private FolgeposNR As String
    Private HG As String
    Private OG As String
    Private LG As String
    Private Pos As String
    Private Z As String
    Private W As String
    Private Kurztext As String
    Private Menge As String
    Private EH As String
    Private Langtext As String
    Private BasisPRA1 As String
    Private BasisPRA2 As String
    Private BasisEP As String
    Private BasisPP As String
    Private SummeHGPRA1 As String
    Private SummeHGPRA2 As String
    Private SummeHG As String
    Private SummeOGPRA1 As String
    Private SummeOGPRA2 As String
    Private SummeOG As String
    Private SummeLGPRA1 As String
    Private SummeLGPRA2 As String
    Private SummeLG As String
    Private SummeLVPRA1 As String
    Private SummeLVPRA2 As String
    Private SummeLV As String
    Private PRA1VA01 As String
    Private PRA1VA02 As String
    Private PRA1VA03 As String
    Private PRA1VA04 As String
    Private PRA1VA05 As String
    Private PRA1VA06 As String
    Private PRA1VA07 As String
    Private PRA1VA08 As String
    Private PRA1VA09 As String
    Private PRA1VA10 As String
    Private PRA1VA11 As String
    Private PRA1VA12 As String
    Private PRA2VA01 As String
    Private PRA2VA02 As String
    Private PRA2VA03 As String
    Private PRA2VA04 As String
    Private PRA2VA05 As String
    Private PRA2VA06 As String
    Private PRA2VA07 As String
    Private PRA2VA08 As String
    Private PRA2VA09 As String
    Private PRA2VA10 As String
    Private PRA2VA11 As String
    Private PRA2VA12 As String
    Private EPVA01 As String
    Private EPVA02 As String
    Private EPVA03 As String
    Private EPVA04 As String
    Private EPVA05 As String
    Private EPVA06 As String
    Private EPVA07 As String
    Private EPVA08 As String
    Private EPVA09 As String
    Private EPVA10 As String
    Private EPVA11 As String
    Private EPVA12 As String
    Private PPVA01 As String
    Private PPVA02 As String
    Private PPVA03 As String
    Private PPVA04 As String
    Private PPVA05 As String
    Private PPVA06 As String
    Private PPVA07 As String
    Private PPVA08 As String
    Private PPVA09 As String
    Private PPVA10 As String
    Private PPVA11 As String
    Private PPVA12 As String

    ''' <summary>
    ''' Runs one import in a fixed order: reset state, validate and count in one streaming pass,
    ''' detect the grouping level, read via Lesen, reject an empty result, then run the form's
    ''' follow-up routines. A schema error or an empty grid ends the method early after
    ''' Lösche_Alles, so none of the later steps run for a rejected file.
    ''' </summary>
    Sub FileA2063_2015_LV(FileNameBasis As String)
        ' A list without main or sub groups must not keep those of the list read before.
        HG = Nothing : OG = Nothing

        ' Clears the messages collected by ValidationCallBack for the previous file; otherwise the
        ' error box at the AB2063 check would repeat old violations.
        My.Settings.Schemaprüfung = Nothing
        My.Settings.Save()

        Dim zelle As Integer = Nothing

        Form1.ToolStripProgressBar1.ForeColor = Color.Green

        Dim Temp = My.Computer.FileSystem.SpecialDirectories.Temp

        ' ZeilenXML must start at 0, or counts from an earlier import would be added to this one
        ' and inflate the progress maximum.
        LfdPosNr = 0
        ZeilenXML = 0

        ' Nothing converts to 0 for the Integer Value, so the bar restarts at the left before
        ' Lesen sets its maximum.
        Form1.ToolStripProgressBar1.Value = Nothing
        Form1.ToolStripProgressBar1.Visible = True

        Form1.ToolStripStatusLabel12.Text = "Basis-Datei wird gelesen, bitte warten.."

        ' Forces a repaint now. The reading below runs on the UI thread and blocks message
        ' processing, so without this call the status text would not appear until the import is
        ' over.
        Form1.Update()

        'bricht das Programm ab, dagher muss die TempFile, sofern existent, gelöscht werden
        'Wenn vorher keine Basis geöffnet wurde, muss der Ordner bereinigt werden

        If My.Computer.FileSystem.FileExists(Temp & "\" & TempFileName) Then
            My.Computer.FileSystem.DeleteFile(Temp & "\" & TempFileName)
        End If

        ' The third argument allows overwriting. The reading below still uses FileNameBasis
        ' itself, not this copy.
        My.Computer.FileSystem.CopyFile(FileNameBasis, Temp & "\" & TempFileName, True)

        Dim schema As New Xml.Schema.XmlSchemaSet()
        ' Passing Nothing as the target namespace lets the schema file supply its own. The path is
        ' relative to the program folder; if onlv.xsd is missing or invalid, Add throws before
        ' anything is read.
        schema.Add(Nothing, My.Application.Info.DirectoryPath & "\2015\onlv.xsd")

        ' Validate against the schema  
        Dim settings As New XmlReaderSettings()
        settings.ValidationType = ValidationType.Schema
        settings.Schemas = schema
        ' With a handler attached, schema violations go to ValidationCallBack and reading
        ' continues, instead of XmlReader throwing on the first error. A file that is not
        ' well-formed XML still throws from Read.
        AddHandler settings.ValidationEventHandler, AddressOf ValidationCallBack

        Dim GliederungVorhanden As Boolean = False
        Dim GliederungVorhandenOG As Boolean = False

        Dim reader As XmlReader = XmlReader.Create(FileNameBasis, settings)

        Try
        ' One pass both validates the whole document and counts positions. reader.Name is the
        ' qualified name, so both the on:-prefixed and unprefixed forms are tested. End tags match
        ' as well, so a folgeposition with a separate closing tag adds 2, while an empty
        ' folgeposition element adds 1.
        Do While (reader.Read())
            If reader.Name = "on:folgeposition" Then ZeilenXML += 1
            If reader.Name = "folgeposition" Then ZeilenXML += 1
            If reader.Name = "ungeteilteposition" Then ZeilenXML += 1
            If reader.Name = "on:ungeteilteposition" Then ZeilenXML += 1
        Loop
        Finally
            ' Closes the file handle even when Read throws on malformed XML; the exception still
            ' leaves this method.
            reader.Close()
        End Try

        Dim xDoc As New XDocument

        ' The full document is loaded here only to detect the grouping level; Lesen loads the same
        ' file again on its own.
        xDoc = XDocument.Load(FileNameBasis)

        ' The Value extension returns the text of the first matching element, or Nothing when
        ' there is none. VB compares Nothing as an empty string, so the flag is set only when the
        ' first gliederung-hg element has non-empty text. The namespace string matches the
        ' module's default XML import.
        If xDoc.Descendants(XName.Get("gliederung-hg", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value <> Nothing Then GliederungVorhanden = True

        If xDoc.Descendants(XName.Get("gliederung-og", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value <> Nothing Then GliederungVorhandenOG = True

        ' ValidationCallBack clears AB2063 on each violation, so any schema error lands here. An
        ' AB2063 setting that was already empty before the import also stops it, so the setting
        ' must hold a value when this method starts.
        If My.Settings.AB2063 = Nothing Then
            MsgBox("Schemaverletzungen in der Basisdatei: " & vbCr & My.Settings.Schemaprüfung, , "V-Dat ÖNORM Schemaprüfung:   Die Basis kann nicht eingelesen werden!")
            Lösche_Alles()
            Exit Sub
        End If

        ' HG takes precedence. A file declaring both hg and og structure is read in mode "H", one
        ' with only og structure in mode "O", and one with neither in mode "L", starting from the
        ' LG level.
        If GliederungVorhanden = True Then

            Lesen(FileNameBasis, "H")

        ElseIf GliederungVorhanden = False And GliederungVorhandenOG = True Then

            Lesen(FileNameBasis, "O")

        Else

            Lesen(FileNameBasis, "L")

        End If


        ' Stored before the empty check below, so the extension is saved even when the import is
        ' then rejected.
        My.Settings.EndungExport = "onlv"

        My.Settings.Save()

        ' Rows.Count is compared with Nothing, which is 0 for an Integer, so this fires only when
        ' no row at all was added. Passing it guarantees that row 0 exists for the selection
        ' below.
        If Form1.DataGridView1.Rows.Count = Nothing Then
            MsgBox("Keine LV Positionen vorhanden!", MsgBoxStyle.Information, "Keine LV Positionen vorhanden!")
            Lösche_Alles()
            Exit Sub
        End If

        ' ProjektnameOriginalname was written by Lesen from the vorhaben element, and Auftraggeber
        ' is the module field Lesen filled.
        Form1.Text = " V-Dat ÖNORM A2063 / 2015  Basisdatei: " & FileNameBasis.ToString & "    Bauvorhaben: " & Trim(My.Settings.ProjektnameOriginalname) & "   Auftraggeber: " & Trim(Auftraggeber)

        My.Settings.EndungExport = "onlv"
        My.Settings.Save()

        Form1.RowFormatGrid1()

        Form1.RowsDataGridView3()
        ' The Double quotient is turned into text for the label. For example, 60 grid rows show
        ' "10", while a count not divisible by 6 shows a fraction.
        Form1.ToolStripStatusLabel3.Text = Form1.DataGridView1.Rows.Count / 6

        Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"

        ' Selects the twelfth cell of the first row, so DataGridView1 needs at least twelve
        ' columns.
        Form1.DataGridView1.Rows(0).Cells(11).Selected = True

        Form1.RowsDataGridView2Summe()
        Form1.RowFormatGrid3()
        Form1.RowFormatGrid2()

        ' Runs only after the Form1 grid-filling and formatting routines above have finished.
        Alles_Durchrechnen()

        Vor_Druck()

        Form1.Timer1.Stop()
        Form1.Update()

    End Sub
    ''' <summary>
    ''' Called by the validating reader once per violation. Each call clears the AB2063 flag that
    ''' the caller checks, then appends the message framed by carriage returns. Settings are saved
    ''' on every call, so all messages for the file accumulate in Schemaprüfung.
    ''' </summary>
    Private Sub ValidationCallBack(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)

        My.Settings.AB2063 = Nothing

        My.Settings.Schemaprüfung = My.Settings.Schemaprüfung & vbCr & e.Message & vbCr

        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Reads positions and group data in two passes per mode. The first pass walks down to each
    ''' folgeposition and ungeteilteposition and sends rows to Form1.RowsDataGridView1; the second
    ''' walks only the group levels and sends heading and sum rows to Form1.RowsDataGridView2.
    ''' Gruppe selects where the walk starts: "H" at hg-liste, "O" at og-liste, "L" at lg-liste.
    ''' Levels above the start keep whatever HG and OG already hold.
    ''' </summary>
    Sub Lesen(FileNameBasis As String, Gruppe As String)

        Dim xDoc As New XDocument

        xDoc = XDocument.Load(FileNameBasis)

        ' Row counter local to this call. It starts at 0 and is raised before each row, so the
        ' first row goes out as 1 and numbering continues across all groups and both position
        ' kinds.
        Dim zelle As Integer = Nothing

        ' Unprefixed names in these XML axis expressions resolve to the A2063/2015 namespace
        ' imported at the top of the file. The ... axis searches all descendants, and Value yields
        ' the first match's text, or Nothing when the element is absent.
        Projektname = xDoc...<kenndaten>.<vorhaben>.Value

        Auftraggeber = xDoc...<auftraggeber>.<firma>.<name>.Value    ' Firmenname dieses Unternehmens

        ' ProjektnameOriginalname is read back by FileA2063_2015_LV for the window title.
        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.Projektname = Projektname
        My.Settings.ProjektnameOriginalname = Projektname


        My.Settings.Save()

        ' ZeilenXML must already be counted. Each row written below adds 1 to Value, and a
        ' progress bar throws if Value is set past Maximum.
        Form1.ToolStripProgressBar1.Maximum = ZeilenXML
        Form1.ToolStripProgressBar1.Value = Nothing
        Form1.ToolStripProgressBar1.Visible = True

        Preisbasis = xDoc...<preisbasis>.Value

        ' A missing preisbasis element gives Nothing, which VB treats as equal to "", so that case
        ' also takes the Else branch.
        If Preisbasis <> "" Then

            ' Implicit String-to-Date conversion using the current culture; preisbasis text that
            ' cannot be read as a date throws here.
            Angebotsabgabe = Preisbasis
            My.Settings.Angebotsabgabe = Angebotsabgabe
            My.Settings.Save()


            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Preisbasis: " & Preisbasis
        Else
            ' The short date string is converted back to Date, which gives today at midnight.
            Angebotsabgabe = Date.Today.ToShortDateString
            My.Settings.Angebotsabgabe = Angebotsabgabe
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Bitte Datum Preisbasis prüfen: " & Date.Today.ToShortDateString
            My.Settings.Save()
        End If

        Select Case Gruppe

            Case "H"

                ' Elements() yields the direct children of every hg-liste found at any depth. Each
                ' child with attributes is treated as a group, and its first attribute supplies
                ' the HG number.
                For Each hauptgruppen In xDoc...<hg-liste>.Elements()

                    ' A child without attributes leaves HG, SummeHG and ÜHG from the previous
                    ' group, and its nested lists are still walked.
                    If hauptgruppen.HasAttributes Then

                        SummeHG = hauptgruppen...<summe>.<gesamt>.Value

                        HG = hauptgruppen.FirstAttribute.Value

                        ÜHG = hauptgruppen...<ueberschrift>.Value

                    End If


                    ' The descendant axis finds og-liste anywhere below this HG child, not only as
                    ' a direct child.
                    For Each obergruppe In hauptgruppen...<og-liste>.Elements()

                        If obergruppe.HasAttributes Then

                            SummeOG = obergruppe...<summe>.<gesamt>.Value

                            OG = obergruppe.FirstAttribute.Value

                            ÜOG = obergruppe...<ueberschrift>.Value

                        End If

                        For Each lGruppe In obergruppe...<lg-liste>.Elements()

                            'LG

                            If lGruppe.HasAttributes Then

                                SummeLG = lGruppe...<summe>.<gesamt>.Value

                                LG = lGruppe.FirstAttribute.Value

                                ÜLG = lGruppe...<ueberschrift>.Value

                            End If

                            ' Each child of ulg-liste with attributes sets ULG. A child without
                            ' attributes keeps the previous ULG, which then becomes the leading
                            ' part of Pos.
                            For Each UntLGruppe In lGruppe...<ulg-liste>.Elements()

                                If UntLGruppe.HasAttributes Then

                                    ULG = UntLGruppe.FirstAttribute.Value

                                    ÜULG = UntLGruppe...<ueberschrift>.Value

                                End If

                                ' Children of positionen. The first attribute of each becomes
                                ' GRundtextNR, the middle part of Pos.
                                For Each Positionen In UntLGruppe...<positionen>.Elements()

                                    If Positionen.HasAttributes Then

                                        GRundtextNR = Positionen.FirstAttribute.Value

                                    End If

                                    ' Iterates the child elements of each folgeposition, not the
                                    ' folgeposition elements themselves. Each child is then tested
                                    ' for its own lvmenge and einheit descendants.
                                    For Each OZeileElem In Positionen...<folgeposition>.Elements()       'Grundleistungen

                                        ' OZeileElem is a child of folgeposition, so Parent is
                                        ' that folgeposition and ftnr is read from it. The
                                        ' attribute axis ignores the default namespace, and a
                                        ' missing attribute gives Nothing.
                                        FolgeposNR = OZeileElem.Parent.@ftnr

                                        ' Example: stichwort "Aushub" with empty stichwort-kurz
                                        ' and stichwort-luecke gives "Aushub " before Trim and
                                        ' "Aushub" after. Absent elements contribute nothing.
                                        Kurztext = Trim(OZeileElem...<stichwort>.Value & OZeileElem...<stichwort-kurz>.Value & " " & OZeileElem...<stichwort-luecke>.Value)


                                        Menge = FN_Punkt(OZeileElem...<lvmenge>.Value)
                                        EH = OZeileElem...<einheit>.Value

                                        ' Only children with both a non-empty quantity after
                                        ' FN_Punkt and a unit produce a row. Others are skipped
                                        ' without advancing the progress bar.
                                        If Menge <> Nothing AndAlso EH <> Nothing Then

                                            ' When the preis element is missing or empty, all four
                                            ' price values are set to zero text. Otherwise each is
                                            ' read from the first matching descendant.
                                            If OZeileElem...<preis>.Value = Nothing Then

                                                ' Zero is written as text with a decimal comma.
                                                BasisPRA1 = "0,00"

                                                BasisPRA2 = "0,00"

                                                BasisEP = "0,00"

                                                BasisPP = "0,00"

                                            Else

                                                BasisPRA1 = FN_Punkt(OZeileElem...<preisanteil1>.Value)

                                                BasisPRA2 = FN_Punkt(OZeileElem...<preisanteil2>.Value)

                                                BasisEP = FN_Punkt(OZeileElem...<gesamt>.Value)

                                                BasisPP = FN_Punkt(OZeileElem...<pospreis>.Value)


                                            End If

                                            ' A missing or empty herkunftskennzeichen gives "".
                                            If OZeileElem...<herkunftskennzeichen>.Value <> "" Then Z = OZeileElem...<herkunftskennzeichen>.Value Else Z = ""


                                            ' The last matching element in document order decides.
                                            ' If pzzv holds none of the three, W stays empty.
                                            W = ""
                                            ' The single-dot axis looks for pzzv only as a direct
                                            ' child of OZeileElem, then checks every element
                                            ' nested inside it.
                                            For Each element In OZeileElem.<pzzv>.Descendants

                                                If element.Name.LocalName = "normalposition" Then W = ""

                                                If element.Name.LocalName = "wahlposition" Then W = "W"

                                                If element.Name.LocalName = "eventualposition" Then W = "E"

                                            Next


                                            ' Plain concatenation with no separator. For example,
                                            ' ULG "01", GRundtextNR "02" and FolgeposNR "A" give
                                            ' "0102A".
                                            Pos = ULG & GRundtextNR & FolgeposNR

                                            ' In modes "O" and "L" no HG is read, so HG is still
                                            ' Nothing from the reset and becomes two spaces here.
                                            ' The same applies to OG in mode "L". Once set, the
                                            ' value stays two spaces for the rest of the call.
                                            If HG = Nothing Then HG = "  "
                                            If OG = Nothing Then OG = "  "

                                            ' The counter is shared by both position loops. For
                                            ' one positionen element with three rows from
                                            ' folgeposition children and two from
                                            ' ungeteilteposition children, the indexes run 1 to 5.
                                            zelle += 1
                                            Form1.RowsDataGridView1(zelle, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)

                                            Form1.ToolStripProgressBar1.Value += 1

                                        End If
                                    Next

                                    ' Same handling as the folgeposition loop above. Within each
                                    ' positionen, all folgeposition rows are sent before any
                                    ' ungeteilteposition rows, whatever their order in the file.
                                    For Each OZeileElem In Positionen...<ungeteilteposition>.Elements()       'Grundleistungen

                                        FolgeposNR = OZeileElem.Parent.@ftnr

                                        Kurztext = Trim(OZeileElem...<stichwort>.Value & OZeileElem...<stichwort-kurz>.Value & " " & OZeileElem...<stichwort-luecke>.Value)


                                        Menge = FN_Punkt(OZeileElem...<lvmenge>.Value)
                                        EH = OZeileElem...<einheit>.Value

                                        If Menge <> Nothing AndAlso EH <> Nothing Then

                                            If OZeileElem...<preis>.Value = Nothing Then

                                                BasisPRA1 = "0,00"

                                                BasisPRA2 = "0,00"

                                                BasisEP = "0,00"

                                                BasisPP = "0,00"

                                            Else

                                                BasisPRA1 = FN_Punkt(OZeileElem...<preisanteil1>.Value)

                                                BasisPRA2 = FN_Punkt(OZeileElem...<preisanteil2>.Value)

                                                BasisEP = FN_Punkt(OZeileElem...<gesamt>.Value)

                                                BasisPP = FN_Punkt(OZeileElem...<pospreis>.Value)


                                            End If

                                            If OZeileElem...<herkunftskennzeichen>.Value <> "" Then Z = OZeileElem...<herkunftskennzeichen>.Value Else Z = ""


                                            W = ""
                                            For Each element In OZeileElem.<pzzv>.Descendants

                                                If element.Name.LocalName = "normalposition" Then W = ""

                                                If element.Name.LocalName = "wahlposition" Then W = "W"

                                                If element.Name.LocalName = "eventualposition" Then W = "E"

                                            Next


                                            Pos = ULG & GRundtextNR & FolgeposNR

                                            If HG = Nothing Then HG = "  "
                                            If OG = Nothing Then OG = "  "

                                            zelle += 1
                                            Form1.RowsDataGridView1(zelle, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)

                                            Form1.ToolStripProgressBar1.Value += 1

                                        End If

                                    Next


                                Next
                            Next


                        Next
                    Next
                Next

                ' Second pass over the same hg-liste children, now only for headings and sums.
                ' Sums are converted with FN_Punkt here, replacing the values stored in the first
                ' pass.
                For Each hauptgruppen In xDoc...<hg-liste>.Elements()

                    If hauptgruppen.HasAttributes Then

                        SummeHG = FN_Punkt(hauptgruppen...<summe>.<gesamt>.Value)

                        HG = hauptgruppen.FirstAttribute.Value

                        ÜHG = hauptgruppen...<ueberschrift>.Value


                        ' The level decides which argument slots are filled. An HG row puts its
                        ' heading in the fourth slot and its sum in the seventh, with two spaces
                        ' for OG and LG.
                        Form1.RowsDataGridView2(HG, "  ", "  ", ÜHG, "", "", SummeHG, "", "")

                    End If

                    For Each obergruppe In hauptgruppen...<og-liste>.Elements()

                        If obergruppe.HasAttributes Then

                            SummeOG = FN_Punkt(obergruppe...<summe>.<gesamt>.Value)

                            OG = obergruppe.FirstAttribute.Value

                            ÜOG = obergruppe...<ueberschrift>.Value


                            ' An OG row carries the enclosing HG, its heading in the fifth slot
                            ' and its sum in the eighth.
                            Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")

                        End If

                        For Each lGruppe In obergruppe...<lg-liste>.Elements()

                            'LG

                            If lGruppe.HasAttributes Then

                                SummeLG = FN_Punkt(lGruppe...<summe>.<gesamt>.Value)

                                LG = lGruppe.FirstAttribute.Value

                                ÜLG = lGruppe...<ueberschrift>.Value

                                ' An LG row carries HG and OG, with its heading in the sixth slot
                                ' and its sum in the ninth. ULG levels get no summary row.
                                Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                            End If

                        Next

                    Next

                Next


            ' Same walk as mode "H", starting at og-liste. HG is never read from the file in this
            ' mode.
            Case "O"

                For Each obergruppe In xDoc...<og-liste>.Elements()

                    If obergruppe.HasAttributes Then

                        SummeOG = obergruppe...<summe>.<gesamt>.Value

                        OG = obergruppe.FirstAttribute.Value

                        ÜOG = obergruppe...<ueberschrift>.Value

                    End If

                    For Each lGruppe In obergruppe...<lg-liste>.Elements()

                        'LG

                        If lGruppe.HasAttributes Then

                            SummeLG = lGruppe...<summe>.<gesamt>.Value

                            LG = lGruppe.FirstAttribute.Value

                            ÜLG = lGruppe...<ueberschrift>.Value

                        End If

                        For Each UntLGruppe In lGruppe...<ulg-liste>.Elements()

                            If UntLGruppe.HasAttributes Then

                                ULG = UntLGruppe.FirstAttribute.Value

                                ÜULG = UntLGruppe...<ueberschrift>.Value

                            End If

                            For Each Positionen In UntLGruppe...<positionen>.Elements()

                                If Positionen.HasAttributes Then

                                    GRundtextNR = Positionen.FirstAttribute.Value

                                End If

                                ' Per-item handling is the same as in mode "H".
                                For Each OZeileElem In Positionen...<folgeposition>.Elements()       'Grundleistungen

                                    FolgeposNR = OZeileElem.Parent.@ftnr

                                    Kurztext = Trim(OZeileElem...<stichwort>.Value & OZeileElem...<stichwort-kurz>.Value & " " & OZeileElem...<stichwort-luecke>.Value)


                                    Menge = FN_Punkt(OZeileElem...<lvmenge>.Value)
                                    EH = OZeileElem...<einheit>.Value

                                    If Menge <> Nothing AndAlso EH <> Nothing Then

                                        If OZeileElem...<preis>.Value = Nothing Then

                                            BasisPRA1 = "0,00"

                                            BasisPRA2 = "0,00"

                                            BasisEP = "0,00"

                                            BasisPP = "0,00"

                                        Else

                                            BasisPRA1 = FN_Punkt(OZeileElem...<preisanteil1>.Value)

                                            BasisPRA2 = FN_Punkt(OZeileElem...<preisanteil2>.Value)

                                            BasisEP = FN_Punkt(OZeileElem...<gesamt>.Value)

                                            BasisPP = FN_Punkt(OZeileElem...<pospreis>.Value)


                                        End If

                                        If OZeileElem...<herkunftskennzeichen>.Value <> "" Then Z = OZeileElem...<herkunftskennzeichen>.Value Else Z = ""


                                        W = ""
                                        For Each element In OZeileElem.<pzzv>.Descendants

                                            If element.Name.LocalName = "normalposition" Then W = ""

                                            If element.Name.LocalName = "wahlposition" Then W = "W"

                                            If element.Name.LocalName = "eventualposition" Then W = "E"

                                        Next

                                        Pos = ULG & GRundtextNR & FolgeposNR

                                        If HG = Nothing Then HG = "  "
                                        If OG = Nothing Then OG = "  "

                                        zelle += 1
                                        Form1.RowsDataGridView1(zelle, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)

                                        Form1.ToolStripProgressBar1.Value += 1

                                    End If

                                Next

                                For Each OZeileElem In Positionen...<ungeteilteposition>.Elements()       'Grundleistungen

                                    FolgeposNR = OZeileElem.Parent.@ftnr

                                    Kurztext = Trim(OZeileElem...<stichwort>.Value & OZeileElem...<stichwort-kurz>.Value & " " & OZeileElem...<stichwort-luecke>.Value)


                                    Menge = FN_Punkt(OZeileElem...<lvmenge>.Value)
                                    EH = OZeileElem...<einheit>.Value

                                    If Menge <> Nothing AndAlso EH <> Nothing Then

                                        If OZeileElem...<preis>.Value = Nothing Then

                                            BasisPRA1 = "0,00"

                                            BasisPRA2 = "0,00"

                                            BasisEP = "0,00"

                                            BasisPP = "0,00"

                                        Else

                                            BasisPRA1 = FN_Punkt(OZeileElem...<preisanteil1>.Value)

                                            BasisPRA2 = FN_Punkt(OZeileElem...<preisanteil2>.Value)

                                            BasisEP = FN_Punkt(OZeileElem...<gesamt>.Value)

                                            BasisPP = FN_Punkt(OZeileElem...<pospreis>.Value)


                                        End If

                                        If OZeileElem...<herkunftskennzeichen>.Value <> "" Then Z = OZeileElem...<herkunftskennzeichen>.Value Else Z = ""


                                        W = ""
                                        For Each element In OZeileElem.<pzzv>.Descendants

                                            If element.Name.LocalName = "normalposition" Then W = ""

                                            If element.Name.LocalName = "wahlposition" Then W = "W"

                                            If element.Name.LocalName = "eventualposition" Then W = "E"

                                        Next

                                        Pos = ULG & GRundtextNR & FolgeposNR

                                        If HG = Nothing Then HG = "  "
                                        If OG = Nothing Then OG = "  "

                                        zelle += 1
                                        Form1.RowsDataGridView1(zelle, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)

                                        Form1.ToolStripProgressBar1.Value += 1

                                    End If

                                Next


                            Next
                        Next


                    Next
                Next

                ' Summary pass for mode "O", covering OG and LG levels only.
                For Each obergruppe In xDoc...<og-liste>.Elements()

                    If obergruppe.HasAttributes Then

                        SummeOG = FN_Punkt(obergruppe...<summe>.<gesamt>.Value)

                        OG = obergruppe.FirstAttribute.Value

                        ÜOG = obergruppe...<ueberschrift>.Value


                        ' HG here is two spaces if at least one position row was written,
                        ' otherwise still Nothing from the reset.
                        Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")

                    End If

                    For Each lGruppe In obergruppe...<lg-liste>.Elements()

                        'LG

                        If lGruppe.HasAttributes Then

                            SummeLG = FN_Punkt(lGruppe...<summe>.<gesamt>.Value)

                            LG = lGruppe.FirstAttribute.Value

                            ÜLG = lGruppe...<ueberschrift>.Value

                            Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                        End If

                    Next

                Next

            ' Same walk starting at lg-liste. Neither HG nor OG is read from the file.
            Case "L"

                For Each lGruppe In xDoc...<lg-liste>.Elements()

                    'LG

                    If lGruppe.HasAttributes Then

                        SummeLG = lGruppe...<summe>.<gesamt>.Value

                        LG = lGruppe.FirstAttribute.Value

                        ÜLG = lGruppe...<ueberschrift>.Value

                    End If

                    For Each UntLGruppe In lGruppe...<ulg-liste>.Elements()

                        If UntLGruppe.HasAttributes Then

                            ULG = UntLGruppe.FirstAttribute.Value

                            ÜULG = UntLGruppe...<ueberschrift>.Value

                        End If

                        For Each Positionen In UntLGruppe...<positionen>.Elements()

                            If Positionen.HasAttributes Then

                                GRundtextNR = Positionen.FirstAttribute.Value

                            End If

                            ' Per-item handling is the same as in mode "H".
                            For Each OZeileElem In Positionen...<folgeposition>.Elements()       'Grundleistungen

                                FolgeposNR = OZeileElem.Parent.@ftnr

                                Kurztext = Trim(OZeileElem...<stichwort>.Value & OZeileElem...<stichwort-kurz>.Value & " " & OZeileElem...<stichwort-luecke>.Value)


                                Menge = FN_Punkt(OZeileElem...<lvmenge>.Value)
                                EH = OZeileElem...<einheit>.Value

                                If Menge <> Nothing AndAlso EH <> Nothing Then

                                    If OZeileElem...<preis>.Value = Nothing Then

                                        BasisPRA1 = "0,00"

                                        BasisPRA2 = "0,00"

                                        BasisEP = "0,00"

                                        BasisPP = "0,00"

                                    Else

                                        BasisPRA1 = FN_Punkt(OZeileElem...<preisanteil1>.Value)

                                        BasisPRA2 = FN_Punkt(OZeileElem...<preisanteil2>.Value)

                                        BasisEP = FN_Punkt(OZeileElem...<gesamt>.Value)

                                        BasisPP = FN_Punkt(OZeileElem...<pospreis>.Value)


                                    End If

                                    If OZeileElem...<herkunftskennzeichen>.Value <> "" Then Z = OZeileElem...<herkunftskennzeichen>.Value Else Z = ""


                                    W = ""
                                    For Each element In OZeileElem.<pzzv>.Descendants

                                        If element.Name.LocalName = "normalposition" Then W = ""

                                        If element.Name.LocalName = "wahlposition" Then W = "W"

                                        If element.Name.LocalName = "eventualposition" Then W = "E"

                                    Next

                                    Pos = ULG & GRundtextNR & FolgeposNR

                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    zelle += 1
                                    Form1.RowsDataGridView1(zelle, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)

                                    Form1.ToolStripProgressBar1.Value += 1

                                End If

                            Next

                            For Each OZeileElem In Positionen...<ungeteilteposition>.Elements()       'Grundleistungen

                                FolgeposNR = OZeileElem.Parent.@ftnr

                                Kurztext = Trim(OZeileElem...<stichwort>.Value & OZeileElem...<stichwort-kurz>.Value & " " & OZeileElem...<stichwort-luecke>.Value)


                                Menge = FN_Punkt(OZeileElem...<lvmenge>.Value)
                                EH = OZeileElem...<einheit>.Value

                                If Menge <> Nothing AndAlso EH <> Nothing Then

                                    If OZeileElem...<preis>.Value = Nothing Then

                                        BasisPRA1 = "0,00"

                                        BasisPRA2 = "0,00"

                                        BasisEP = "0,00"

                                        BasisPP = "0,00"

                                    Else

                                        BasisPRA1 = FN_Punkt(OZeileElem...<preisanteil1>.Value)

                                        BasisPRA2 = FN_Punkt(OZeileElem...<preisanteil2>.Value)

                                        BasisEP = FN_Punkt(OZeileElem...<gesamt>.Value)

                                        BasisPP = FN_Punkt(OZeileElem...<pospreis>.Value)


                                    End If

                                    If OZeileElem...<herkunftskennzeichen>.Value <> "" Then Z = OZeileElem...<herkunftskennzeichen>.Value Else Z = ""


                                    W = ""
                                    For Each element In OZeileElem.<pzzv>.Descendants

                                        If element.Name.LocalName = "normalposition" Then W = ""

                                        If element.Name.LocalName = "wahlposition" Then W = "W"

                                        If element.Name.LocalName = "eventualposition" Then W = "E"

                                    Next

                                    Pos = ULG & GRundtextNR & FolgeposNR

                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    zelle += 1
                                    Form1.RowsDataGridView1(zelle, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)

                                    Form1.ToolStripProgressBar1.Value += 1

                                End If

                            Next

                        Next
                    Next

                Next

                For Each lGruppe In xDoc...<lg-liste>.Elements()

                    'LG

                    If lGruppe.HasAttributes Then

                        SummeLG = FN_Punkt(lGruppe...<summe>.<gesamt>.Value)

                        LG = lGruppe.FirstAttribute.Value

                        ÜLG = lGruppe...<ueberschrift>.Value

                        ' HG and OG are two spaces after the first position row was written,
                        ' otherwise Nothing from the reset.
                        Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                    End If

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Builds a VAPreise element with twelve blocks, VA01Preis to VA12Preis, and copies two price
    ''' parts per block from the arguments: PRA1VAnn into preisanteil1 and PRA2VAnn into
    ''' preisanteil2. The gesamt and positionspreis elements are left empty. The parameters carry no
    ''' type and are therefore Object. They shadow the module fields of the same names, which this
    ''' function never touches.
    ''' </summary>
    Function VAPreiseProjektx(PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12) As XElement

        ' The literal's xmlns equals the module's imported default namespace, so the unprefixed
        ' axis names below find these elements.
        Dim xd As XElement = _
        <VAPreise
            xmlns="http://www.oenorm.at/schema/A2063/2015-07-15">
            <VA01Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA01Preis>
            <VA02Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA02Preis>
            <VA03Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA03Preis>
            <VA04Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA04Preis>
            <VA05Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA05Preis>
            <VA06Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA06Preis>
            <VA07Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA07Preis>
            <VA08Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA08Preis>
            <VA09Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA09Preis>
            <VA10Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA10Preis>
            <VA11Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA11Preis>
            <VA12Preis>
                <preisanteil1></preisanteil1>
                <preisanteil2></preisanteil2>
                <gesamt></gesamt>
                <positionspreis></positionspreis>
            </VA12Preis>
        </VAPreise>

        ' Assigning Value on the axis result sets the text of the first matching element. Each
        ' VAnnPreis block holds exactly one preisanteil1 and one preisanteil2, so each assignment
        ' reaches exactly one element.
        xd...<VA01Preis>.<preisanteil1>.Value = PRA1VA01
        xd...<VA01Preis>.<preisanteil2>.Value = PRA2VA01

        xd...<VA02Preis>.<preisanteil1>.Value = PRA1VA02
        xd...<VA02Preis>.<preisanteil2>.Value = PRA2VA02

        xd...<VA03Preis>.<preisanteil1>.Value = PRA1VA03
        xd...<VA03Preis>.<preisanteil2>.Value = PRA2VA03

        xd...<VA04Preis>.<preisanteil1>.Value = PRA1VA04
        xd...<VA04Preis>.<preisanteil2>.Value = PRA2VA04

        xd...<VA05Preis>.<preisanteil1>.Value = PRA1VA05
        xd...<VA05Preis>.<preisanteil2>.Value = PRA2VA05

        xd...<VA06Preis>.<preisanteil1>.Value = PRA1VA06
        xd...<VA06Preis>.<preisanteil2>.Value = PRA2VA06

        xd...<VA07Preis>.<preisanteil1>.Value = PRA1VA07
        xd...<VA07Preis>.<preisanteil2>.Value = PRA2VA07

        xd...<VA08Preis>.<preisanteil1>.Value = PRA1VA08
        xd...<VA08Preis>.<preisanteil2>.Value = PRA2VA08

        xd...<VA09Preis>.<preisanteil1>.Value = PRA1VA09
        xd...<VA09Preis>.<preisanteil2>.Value = PRA2VA09

        xd...<VA10Preis>.<preisanteil1>.Value = PRA1VA10
        xd...<VA10Preis>.<preisanteil2>.Value = PRA2VA10

        xd...<VA11Preis>.<preisanteil1>.Value = PRA1VA11
        xd...<VA11Preis>.<preisanteil2>.Value = PRA2VA11

        xd...<VA12Preis>.<preisanteil1>.Value = PRA1VA12
        xd...<VA12Preis>.<preisanteil2>.Value = PRA2VA12

        Return xd

    End Function

End Module
