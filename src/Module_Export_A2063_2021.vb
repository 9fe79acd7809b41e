' Writes the price column selected in the main grid into a copy of the temporary ÖNORM A 2063
' (2021 schema) file and saves it under a name chosen in a save dialog. Export_A2063_2021 checks
' that a project is loaded and builds a suggested name from the export name settings. It then asks
' for the target path, stores it in the module field FileNameExport, and scans the temporary file
' once to find its top structural level before calling Lesen. Lesen loads the file, turns a tender
' list into an offer list, and clears old prices and bidder data. It then fills every position's
' price fields from consecutive six-row blocks of the grid, saves the document and reports the sum
' it wrote. Lesen therefore needs FileNameExport to have been set first, and the grid rows must
' line up with the document's positions in the same order.
Imports Kalk001.Module_Export_A2063_2009
Imports System.Xml

Module Module_Export_A2063_2021

    'ÖN A 2063-2021-ONLV Datei generieren


    Dim LfdPosNr As Integer = 0
    ''' <summary>
    ''' The user's temp folder; the file Kalk_Temp.onlv inside it is the source that both methods
    ''' read.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim FileNameBasis As String = Nothing
    ''' <summary>
    ''' Target path from the save dialog. It is assigned only in Export_A2063_2021 and read only by
    ''' Lesen when it saves, so it keeps the last chosen path across calls.
    ''' </summary>
    Dim FileNameExport As String
    Dim iGrid1 As Integer = 0
    Dim iGrid2 As Integer = 0
    ''' <summary>
    ''' Like the other initialisers in this module, these grid counts and the column index are taken
    ''' once, when the module's fields are first initialised, and are not refreshed on later
    ''' exports; for example, ZeilenGRID1 is 9 for a grid of 10 rows.
    ''' </summary>
    Dim ZeilenGRID1 As Integer = Form1.DataGridView1.Rows.Count - 1
    Dim ZeilenGRID2 As Integer = Form1.DataGridView2.Rows.Count - 3
    Dim CellColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X


    ''' <summary>
    ''' Shared scratch fields. While walking the document, Lesen assigns the project name, client,
    ''' position number, short text, quantity, unit, the four price strings, group numbers, headings
    ''' and group sums. After it returns they keep the values of the last element processed.
    ''' </summary>
    Dim Ausschreiber, Auftraggeber, Preisbasis, LVVersion, Nr0, Planer, Nr1, Bieter, BieterNR, Projektname, ÜErgänzungsLV, ÜLB, StVBLB, NrC, ÜHG, ÜOG, ÜLG, StVBLG, NrG, StVBULG1, ULG, ÜULG, NrO As String, Angebotsabgabe As Date
    Dim Grundtext, GRundtextNR, NrL, FolgeposNR, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, Langtext, BasisPRA1, BasisPRA2, BasisEP, BasisPP As String
    ''' <summary>
    ''' The group sums are declared as String, so the Double produced by dividing a summe/gesamt
    ''' value by 100 is stored in its text form.
    ''' </summary>
    Dim SummeHGPRA1, SummeHGPRA2, SummeHG, SummeOGPRA1, SummeOGPRA2, SummeOG As String
    Dim SummeLGPRA1, SummeLGPRA2, SummeLG As String
    Dim SummeLVPRA1, SummeLVPRA2, SummeLV As String
    Dim PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12 As String
    Dim PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12 As String
    Dim EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12 As String
    Dim PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12 As String
    ''' <summary>
    ''' Hold the four values for the element being priced, which are written to preisanteil1,
    ''' preisanteil2, gesamt and pospreis; each value comes from its own grid row.
    ''' </summary>
    Dim PRA1, PRA2, EP, PP As String

    ''' <summary>
    ''' Entry point of the export. It validates the state, asks for the target path and calls Lesen
    ''' with the top structural level found in the temporary file. It returns without writing
    ''' anything when no project is loaded or the dialog is cancelled.
    ''' </summary>
    Public Sub Export_A2063_2021()
        'Datei "Kalk_Temp" (Kennrorm der Datei) laden

        Dim FileName_Temp As String = Temp_Ordner & "\Kalk_Temp.onlv"
        Dim Endung As String
        ' The column of the current cell in DataGridView1 selects the variant to export; its
        ' column name becomes VA and can become part of the suggested file name.
        Dim VA_Spalte As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim VA As String = Form1.DataGridView1.Columns(VA_Spalte).Name

        ' A status label text of "000" is treated as no project loaded: the user gets a message
        ' and the method ends before any dialog is shown or any file is touched.
        If Form1.ToolStripStatusLabel1.Text = ("000") Then
            MsgBox("Kein Projekt geladen!")
            Exit Sub
        End If
        Dim ZeileMax As Integer = Form1.DataGridView1.Rows.Count - 1
        ' With a string operand, "= Nothing" in Visual Basic is also true for an empty string, so
        ' both an unset and an empty EndungExport setting fall back to the extension onlv.
        If My.Settings.EndungExport = Nothing Then
            Endung = "onlv"
        Else
            Endung = My.Settings.EndungExport
        End If

        ' Each enabled name part carries a trailing underscore, and a disabled part stays Nothing,
        ' which concatenates as an empty string. PreisbasisOrdnerName is never given a value here,
        ' so it always adds nothing.
        Dim PreisbasisOrdnerName, VarianteOrdnerName, DatumAngebotsabgabeOrdnerName, NameBauvorhabenOrdnerName, StrFreitextOrdnerName, Export_Ordnername, Variantenname As String
        PreisbasisOrdnerName = Nothing
        VarianteOrdnerName = Nothing
        DatumAngebotsabgabeOrdnerName = Nothing
        NameBauvorhabenOrdnerName = Nothing
        StrFreitextOrdnerName = Nothing


        If SettingsDateinameExport.Default.VARName = True Then
            VarianteOrdnerName = VA & "_"
        Else
            VarianteOrdnerName = Nothing
        End If

        If SettingsDateinameExport.Default.DatumAngebotsabgabe = True Then
            DatumAngebotsabgabeOrdnerName = My.Settings.Angebotsabgabe & "_"
        Else
            DatumAngebotsabgabeOrdnerName = Nothing
        End If

        If SettingsDateinameExport.Default.NameBauvorhaben = True Then
            ' The project name is trimmed before the underscore is appended, so blanks around the
            ' name don't end up inside the file name.
            NameBauvorhabenOrdnerName = Trim(My.Settings.Projektname) & "_"
        Else
            NameBauvorhabenOrdnerName = Nothing
        End If

        If SettingsDateinameExport.Default.Freitext = True Then
            StrFreitextOrdnerName = SettingsDateinameExport.Default.StrFreitext & "_"
        Else
            StrFreitextOrdnerName = Nothing
        End If

        ' The parts are joined in the order variant, price basis, offer date, project, free text.
        ' Example: with only the variant and project options on, column VA01 and project " Haus "
        ' give "VA01_Haus_".
        Export_Ordnername = VarianteOrdnerName & PreisbasisOrdnerName & DatumAngebotsabgabeOrdnerName & NameBauvorhabenOrdnerName & StrFreitextOrdnerName


        ' The trimmed combined name passes through Dateinamen_prüfen, and its result becomes the
        ' default file name offered in the dialog.
        Dim OrdnerName_ As String = Dateinamen_prüfen(Trim(Export_Ordnername))


        With Form1.SaveFileDialog1
            .AddExtension = True
            .Title = " V-Dat A2063 Ing. Hans Beispiel Variante Speichern"
            .InitialDirectory = My.Settings.StartordnerExportB2063
            ' DefaultExt together with AddExtension makes the dialog append Endung when the user
            ' types a name without an extension.
            .DefaultExt = Endung
            .Filter = "Export ÖN A2063 *." & Endung & "|*.onlv"
            .FileName = Trim(OrdnerName_)
        End With

        ' On cancel the progress bar is hidden and the method ends, leaving FileNameExport at its
        ' previous value and not calling Lesen.
        If Form1.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FileNameExport = Form1.SaveFileDialog1.FileName
        Else
            Form1.ToolStripProgressBar1.Visible = False
            Exit Sub
        End If


        Dim HGVorhanden As Boolean = False
        Dim OGVorhanden As Boolean = False


        ' A forward-only scan over the whole temporary file sets a flag whenever a node named
        ' hg-liste or og-liste is met. reader.Name is the qualified name as written, so the match
        ' depends on the file using these names without a prefix.
        Dim reader As XmlReader = XmlReader.Create(FileName_Temp)
        While reader.Read
            If reader.Name = "hg-liste" Then
                HGVorhanden = True
            End If
            If reader.Name = "og-liste" Then
                OGVorhanden = True
            End If
        End While
        ' The reader is closed here so the file is released before Lesen loads it again as an
        ' XDocument.
        reader.Close()


        ' The highest level present decides where the walk in Lesen starts: H when any hg-liste
        ' exists, O when only og-liste exists, and L otherwise, in which case lg-liste is taken as
        ' the top level.
        If HGVorhanden = True Then
            Lesen(FileName_Temp, "H")  ' obere Gliederungsebene vorhanden = HG
        ElseIf HGVorhanden = False And OGVorhanden = True Then
            Lesen(FileName_Temp, "O")   ' obere Gliederungsebene vorhanden = OG
        Else
            Lesen(FileName_Temp, "L")   ' obere Gliederungsebene vorhanden = LG
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the temporary file as an offer filled with the prices of the current column and
    ''' saves it to FileNameExport. G picks the list level where the position walk starts. Any value
    ''' other than H, O or L skips the walk entirely, so the file is saved with all prices cleared
    ''' and a reported sum of 0.
    ''' </summary>
    Public Sub Lesen(FileName_Temp As String, ByVal G As String) ' G=Gliederungsstufe
        ' Double keeps the cents of large totals such as 1234567.89.
        Dim Ausgabesumme As Double = 0
        Dim ZeileSumme As Integer = 0
        ' Read again from the current cell rather than passed in, so it matches the column used
        ' for the file name only while the selection is unchanged.
        Dim VA_Spalte As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim VA As String = Form1.DataGridView1.Columns(VA_Spalte).Name

        Dim doc As XDocument = New XDocument()

        Dim PosListenanzahl As Integer = 0
        'Datei "Kalk_Temp" (Kennrorm der Datei) laden
        doc = XDocument.Load(FileName_Temp)


        ' Grid row pointer, starting at 0. Each priced element uses the rows CellRowIndex to
        ' CellRowIndex + 3, and the pointer then moves on by 6. The grid must therefore list the
        ' priced elements in exactly the order of the document walk below.
        Dim CellRowIndex As Integer
        ' doc.Elements yields only the root element. Removing every VANamen and VAPreise element
        ' below it keeps the variant names and variant price blocks out of the exported file.
        For Each el As XElement In doc.Elements
            'Anzahl der Varianten Löschen 
            el.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()

            'Preise löschen
            el.Descendants(XName.Get("VAPreise", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()

        Next


        'Wenn ausschreibungs-lv vorhanden : AKTUELLE LISTE IMMER IN ON_A2063
        Dim tg As XElement
        ' Runs only when the tender list has child elements. Those children are added to a new
        ' angebots-lv element; because they still have a parent at that point, LINQ to XML adds
        ' copies, and the original list is then removed. The new list is appended to the first
        ' onlv root in this namespace, which must exist or First throws.
        If doc.Descendants(XName.Get("ausschreibungs-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements.Count <> 0 Then
            Dim al As XElement = doc.Descendants(XName.Get("ausschreibungs-lv", "http://www.oenorm.at/schema/A2063/2021-03-01"))(0)
            Dim aus As XElement
            tg = New XElement(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01"))
            tg.Add("")
            tg.Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
            aus = tg

            aus.Add(doc.Descendants(XName.Get("ausschreibungs-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements)
            al.Remove()

            doc.Elements(XName.Get("onlv", "http://www.oenorm.at/schema/A2063/2021-03-01")).First().Add(aus)
            ' Removes every attribute of every angebots-lv element, including the xmlns attribute
            ' added above, so the element takes its namespace from its XName alone.
            doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Attributes.Remove()
        End If

        ' These three header fields get fixed text, so the exported file names itself and the
        ' producing program regardless of what the source file contained.
        doc.Descendants(XName.Get("dateiname", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "Angebot.onlv"
        doc.Descendants(XName.Get("programmsystem", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "Kalkulation"
        doc.Descendants(XName.Get("programmversion", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "ÖN A2063"

        ' The list totals under both summe and summe-inkl-na are reset to 0.00. New position
        ' prices are written later, but these totals are not recalculated anywhere in this method.
        doc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"

        doc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe-inkl-na", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe-inkl-na", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe-inkl-na", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"

        ' These run after the ausschreibungs-lv conversion above, so they also reach the
        ' angebots-lv of a tender file. Each sets the first match only, and a missing path changes
        ' nothing.
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe-des-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summe-nachlaesse", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamtpreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("angebotspreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("ust", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("ustbetrag", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"

        ' Visits every element nested at least two levels inside each angebots-lv and sets the
        ' first preisanteil1, preisanteil2, gesamt and pospreis below it to 0.00. When a price
        ' field's parent is visited and holds only one field of that name, that field is reset.
        ' Any position skipped by the walk later therefore shows 0.00 rather than an old price.
        For Each al As XElement In doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements.Descendants

            al.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
            al.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
            al.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
            al.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "0.00"
        Next

        Dim BieterLücke As String
        ' Text that fills the bidder gaps, taken from the export name settings.
        BieterLücke = SettingsDateinameExport.Default.Bieterlücke

        ' Every al element inside an offer list that has at least one child node gets its content
        ' replaced by the BieterLücke text; an empty al element yields no nodes here and is left
        ' empty.
        For Each al As XNode In doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants(XName.Get("al", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes
            al.Parent.Value = BieterLücke
        Next

        ' The same replacement for bl elements inside the offer list, with the same rule for empty
        ' elements.
        For Each bl As XNode In doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants(XName.Get("bl", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes
            bl.Parent.Value = BieterLücke
        Next

        ' The bidder's company name, street, town, postcode and email in the offer's kenndaten are
        ' replaced by fixed placeholders, and the country is set to AUT. An offer without this
        ' element path gets no bidder data written.
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("name", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "_Bieter"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("strasse", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "_Strasse"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("ort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "_Ort"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("plz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "_PLZ"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("land", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "AUT"
        doc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("email", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "_email"




        ' The project name and client name are read from the first matching elements anywhere in
        ' the document. They are stored in the user settings, which are saved at once, before any
        ' price is written.
        Projektname = doc.Descendants(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("vorhaben", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
        Auftraggeber = doc.Descendants(XName.Get("auftraggeber", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("name", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value

        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.ProjektnameOriginalname = Projektname


        My.Settings.Save()

        ' All three cases apply the same pricing logic; they differ only in how many list levels
        ' they descend before reaching ulg-liste and positionen, and in which group sums they read
        ' afterwards.
        Select Case G
            Case "H"
                ' Walks hg-liste, og-liste, lg-liste, ulg-liste and positionen in document order.
                ' A position that is not inside an hg-liste is not visited in this case and
                ' consumes no grid rows.
                For Each hgElement In doc.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements

                    For Each ogElement In hgElement.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                        For Each lgElement In ogElement.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                            For Each ulgElement In lgElement.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                For Each position In ulgElement.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                    ' Each child element of a folgeposition is treated as one
                                    ' price target, and FolgeposNR comes from the ftnr attribute
                                    ' of the folgeposition itself.
                                    For Each al In position.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                        FolgeposNR = al.Parent.@ftnr

                                        ' The short text joins the first stichwort, stichwort-kurz
                                        ' and stichwort-luecke below the element and trims the
                                        ' result; like FolgeposNR, it is only kept in the module
                                        ' field.
                                        Kurztext = Trim(al.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & al.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & al.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        Menge = FN_Komma(al.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        EH = al.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value

                                        ' Only elements with both a quantity and a unit are
                                        ' priced. In Visual Basic string comparison an empty
                                        ' string equals Nothing, so an empty FN_Komma result or an
                                        ' empty einheit also skips the element, and a skipped
                                        ' element consumes no grid rows.
                                        If Menge <> Nothing _
                                           AndAlso EH <> Nothing Then

                                            ' Counts the child nodes of all preis elements below
                                            ' this one. Exactly 3 means an existing price block,
                                            ' whose values are overwritten in place in the Else
                                            ' branch. Any other count, including 0 when no preis
                                            ' exists, appends a new preis and a new pospreis.
                                            If al.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes.Count <> 3 Then


                                                ' Block layout: row CellRowIndex holds preisanteil1,
                                                ' +1 holds preisanteil2, +2 holds gesamt and +3
                                                ' holds pospreis. Example: with CellRowIndex 12,
                                                ' rows 12, 13, 14 and 15 of the selected column are
                                                ' read. If the grid has too few rows for the
                                                ' document's priced elements, Rows(...) throws.
                                                PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                                PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                                EP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                                PP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                                tg = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))

                                                With tg
                                                    .Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA1))
                                                    .Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA2))
                                                    .Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"), EP))
                                                    ' The xmlns attribute is removed again right after
                                                    ' being added, so the preis element is appended
                                                    ' without attributes and carries its namespace
                                                    ' through its XName.
                                                    .Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                                    Dim ae = tg
                                                    ae.Attribute("xmlns").Remove()
                                                    al.Add(ae)
                                                End With
                                                ' pospreis is appended after preis as a sibling,
                                                ' directly below the priced element.
                                                tg = New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01"), PP)
                                                tg.Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                                al.Add(tg)


                                                ' Removes every attribute of the pospreis elements
                                                ' below this element, which drops the xmlns just
                                                ' added, and then removes any direct nichtangeboten
                                                ' child.
                                                al.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Attributes.Remove()
                                                al.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()
                                                ' The sum adds the raw cell of row +3 through CSng,
                                                ' not the FN_Komma text. An empty cell (Nothing)
                                                ' adds 0, and text that CSng cannot convert throws
                                                ' InvalidCastException. The value is rounded to
                                                ' single precision before it is added to the Double.
                                                Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                            Else
                                                ' For an existing three-node block, the first
                                                ' occurrence of each field below this element gets
                                                ' the grid value, using the same row offsets as the
                                                ' new-block branch.
                                                al.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                                al.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                                al.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                                al.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                                Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                            End If
                                            ' Each priced element consumes six rows; rows +4 and
                                            ' +5 of the block are never read here.
                                            CellRowIndex = CellRowIndex + 6
                                        End If
                                    Next
                                    ' The same handling is applied to the children of
                                    ' ungeteilteposition, continuing with the same CellRowIndex.
                                    ' Here FolgeposNR is read from the child element's own ftnr
                                    ' attribute. All folgeposition children of a position are
                                    ' handled before its ungeteilteposition children.
                                    For Each nav As XElement In position.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                        FolgeposNR = nav.@ftnr

                                        Kurztext = Trim(nav.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & nav.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & nav.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        Menge = FN_Komma(nav.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        EH = nav.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value

                                        If Menge <> Nothing _
                                           AndAlso EH <> Nothing Then

                                            ' The same three-node rule decides between appending a
                                            ' new price block and overwriting an existing one.
                                            If nav.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes.Count <> 3 Then


                                                ' Reads the same four rows of the current block as
                                                ' for folgeposition children.
                                                PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                                PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                                EP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                                PP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                                tg = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))

                                                With tg
                                                    .Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA1))
                                                    .Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA2))
                                                    .Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"), EP))
                                                    .Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                                    Dim ae = tg
                                                    ae.Attribute("xmlns").Remove()
                                                    nav.Add(ae)
                                                End With
                                                tg = New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01"), PP)
                                                tg.Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                                nav.Add(tg)

                                                ' Removes the xmlns attribute just added to
                                                ' pospreis, along with any other attributes of
                                                ' pospreis elements below, and then removes a direct
                                                ' nichtangeboten child.
                                                nav.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Attributes.Remove()
                                                nav.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()
                                                ' Accumulated exactly as in the folgeposition
                                                ' branch, from the raw row +3 cell through CSng.
                                                Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                            Else
                                                nav.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                                nav.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                                nav.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                                nav.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                                Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                            End If
                                            ' Because the row pointer is shared, the grid must
                                            ' list these elements directly after the folgeposition
                                            ' children of the same position.
                                            CellRowIndex = CellRowIndex + 6
                                        End If
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next

                'Summen
                'hg Summen 
                For Each el In doc.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                    ' The sum loops only read the document and write module fields. For each hg
                    ' element with attributes they keep its summe/gesamt divided by 100, its first
                    ' attribute value and its first ueberschrift. Every element overwrites the
                    ' previous values, so after the loop the fields hold the last group's values.
                    If el.HasAttributes Then
                        ' Value is text, so Visual Basic converts it to Double for the division;
                        ' for example, 12345 becomes 123.45, and text that is not a number throws
                        ' InvalidCastException.
                        SummeHG = el.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value / 100
                        HG = el.FirstAttribute.Value
                        ÜHG = el.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                    End If
                    'og Summen 
                    For Each el2 In el.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                        ' Group fields at the og level are refreshed per og element that has
                        ' attributes; elements without attributes are still descended into.
                        If el2.HasAttributes Then
                            SummeOG = el2.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value / 100
                            OG = el2.FirstAttribute.Value
                            ÜOG = el2.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        End If
                        'lg Summen 
                        For Each el3 In el2.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                            ' Group fields at the lg level, with the same overwrite rule: only the
                            ' last lg element with attributes remains in the fields.
                            If el3.HasAttributes Then
                                SummeLG = el3.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value / 100
                                LG = el3.FirstAttribute.Value
                                ÜLG = el3.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                            End If
                        Next
                    Next

                Next


            ' The same walk without the hg level, used when the file has og-liste but no hg-liste.
            Case "O"
                ' Starts at every og-liste in the document; CellRowIndex keeps counting across all
                ' of them.
                For Each ogElement In doc.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                    For Each lgElement In ogElement.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                        For Each ulgElement In lgElement.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                            For Each position In ulgElement.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                ' One price target per child element of a folgeposition, numbered
                                ' by the folgeposition's ftnr.
                                For Each al In position.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                    FolgeposNR = al.Parent.@ftnr

                                    Kurztext = Trim(al.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & al.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & al.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    Menge = FN_Komma(al.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    EH = al.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value

                                    If Menge <> Nothing _
                                       AndAlso EH <> Nothing Then

                                        ' Exactly three child nodes below the preis elements means
                                        ' the values are overwritten in place; any other count
                                        ' appends new preis and pospreis elements.
                                        If al.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes.Count <> 3 Then


                                            ' Rows CellRowIndex to CellRowIndex + 3 of the
                                            ' selected column give the four values, in the order
                                            ' preisanteil1, preisanteil2, gesamt, pospreis.
                                            PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                            PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                            EP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                            PP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                            tg = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))

                                            With tg
                                                .Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA1))
                                                .Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA2))
                                                .Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"), EP))
                                                .Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                                Dim ae = tg
                                                ae.Attribute("xmlns").Remove()
                                                al.Add(ae)
                                            End With
                                            tg = New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01"), PP)
                                            tg.Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                            al.Add(tg)


                                            ' Strips the attributes from pospreis and removes a
                                            ' direct nichtangeboten child of the priced element.
                                            al.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Attributes.Remove()
                                            al.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()
                                            ' The raw row +3 cell is added through CSng; an
                                            ' unconvertible cell throws and stops the export
                                            ' before anything is saved.
                                            Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                        Else
                                            ' Writes into the first preisanteil1, preisanteil2,
                                            ' gesamt and pospreis below the element, in the same
                                            ' row order as the new-block branch.
                                            al.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                            al.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                            al.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                            al.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                            Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                        End If

                                        ' Advances to the next six-row block only for elements
                                        ' that had both a quantity and a unit.
                                        CellRowIndex = CellRowIndex + 6
                                    End If
                                Next
                                ' Children of ungeteilteposition follow the folgeposition children
                                ' of the same position and take their number from their own ftnr
                                ' attribute.
                                For Each ul As XElement In position.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                    FolgeposNR = ul.@ftnr

                                    Kurztext = Trim(ul.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & ul.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & ul.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    Menge = FN_Komma(ul.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    EH = ul.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value

                                    If Menge <> Nothing _
                                       AndAlso EH <> Nothing Then

                                        ' The same decision between appending a new price block
                                        ' and overwriting the three existing child nodes.
                                        If ul.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes.Count <> 3 Then


                                            PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                            PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                            EP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                            PP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                            tg = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))

                                            With tg
                                                .Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA1))
                                                .Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA2))
                                                .Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"), EP))
                                                .Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                                Dim ae = tg
                                                ae.Attribute("xmlns").Remove()
                                                ul.Add(ae)
                                            End With

                                            tg = New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01"), PP)
                                            tg.Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                            ul.Add(tg)

                                            ul.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Attributes.Remove()
                                            ul.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()
                                            ' Adds the position price of row +3 to the reported
                                            ' sum.
                                            Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                        Else
                                            ul.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                            ul.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                            ul.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                            ul.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                            Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                        End If
                                        ' The shared pointer moves on by six rows, keeping the
                                        ' grid and the document in step.
                                        CellRowIndex = CellRowIndex + 6
                                    End If

                                Next
                            Next
                        Next
                    Next
                Next
                'Summen
                'og Summen
                For Each el2 In doc.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements

                    ' Sums for the O case: each og element with attributes overwrites SummeOG, OG
                    ' and ÜOG, and the lg elements below it overwrite the lg fields; the document
                    ' itself is not changed.
                    If el2.HasAttributes Then
                        ' The gesamt text is converted to Double for the division by 100 and
                        ' stored back as text.
                        SummeOG = el2.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value / 100
                        OG = el2.FirstAttribute.Value
                        ÜOG = el2.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                    End If
                    'lg Summen 
                    For Each el3 In el2.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                        ' The lg fields keep only the values of the last lg element with
                        ' attributes below the last og element.
                        If el3.HasAttributes Then
                            SummeLG = el3.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value / 100
                            LG = el3.FirstAttribute.Value
                            ÜLG = el3.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                        End If

                    Next
                Next
            ' Flat case: the walk starts at each lg-liste, used when the file has neither hg-liste
            ' nor og-liste.
            Case "L"


                'LV
                For Each lgElement In doc.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                    ' ulg-liste and positionen are reached below each lg element, and CellRowIndex
                    ' keeps counting across all lg groups.
                    For Each ulgElement In lgElement.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                        For Each position In ulgElement.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                            If position.HasAttributes Then
                            End If
                            'Einzel-LV Teile
                            For Each al In position.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                ' FolgeposNR comes from the folgeposition that contains this child
                                ' element.
                                FolgeposNR = al.Parent.@ftnr

                                Kurztext = Trim(al.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & al.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & al.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                Menge = FN_Komma(al.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                EH = al.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value

                                ' An element without a quantity or a unit is left unpriced and
                                ' does not move the row pointer.
                                If Menge <> Nothing _
                                    AndAlso EH <> Nothing Then

                                    ' A count of exactly three child nodes in the preis elements
                                    ' keeps the existing block; anything else appends new preis
                                    ' and pospreis elements.
                                    If al.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes.Count <> 3 Then


                                        PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                        PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                        EP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                        PP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                        tg = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))

                                        With tg
                                            .Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA1))
                                            .Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA2))
                                            .Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"), EP))
                                            .Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                            Dim ae = tg
                                            ae.Attribute("xmlns").Remove()
                                            al.Add(ae)
                                        End With
                                        tg = New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01"), PP)
                                        tg.Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                        al.Add(tg)


                                        al.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Attributes.Remove()
                                        al.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()
                                        ' The raw position price cell is added to the reported sum
                                        ' through CSng.
                                        Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                    Else
                                        al.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                        al.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                        al.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                        al.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                        Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                    End If
                                    ' Moves to the next six-row block of the grid.
                                    CellRowIndex = CellRowIndex + 6
                                End If
                            Next
                            ' ungeteilteposition children are processed after the folgeposition
                            ' children of the same position, using their own ftnr attribute.
                            For Each ul As XElement In position.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                                FolgeposNR = ul.@ftnr


                                Kurztext = Trim(ul.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & ul.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value & ul.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                Menge = FN_Komma(ul.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                EH = ul.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value

                                If Menge <> Nothing _
                                    AndAlso EH <> Nothing Then

                                    ' The same three-node rule as above, applied to an
                                    ' ungeteilteposition child.
                                    If ul.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Nodes.Count <> 3 Then

                                        PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                        PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                        EP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                        PP = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)

                                        tg = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01"))

                                        With tg
                                            .Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA1))
                                            .Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01"), PRA2))
                                            .Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01"), EP))
                                            .Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                            Dim ae = tg
                                            ae.Attribute("xmlns").Remove()
                                            ul.Add(ae)
                                        End With
                                        tg = New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01"), PP)
                                        tg.Add(New XAttribute("xmlns", "http://www.oenorm.at/schema/A2063/2021-03-01"))
                                        ul.Add(tg)

                                        ul.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Attributes.Remove()
                                        ul.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2021-03-01")).Remove()
                                        ' Adds the position price of row +3, so the reported sum
                                        ' covers both new and overwritten blocks.
                                        Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                    Else
                                        ul.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex).Cells(VA_Spalte).Value)
                                        ul.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 1).Cells(VA_Spalte).Value)
                                        ul.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 2).Cells(VA_Spalte).Value)
                                        ul.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = FN_Komma(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                        Ausgabesumme = Ausgabesumme + CSng(Form1.DataGridView1.Rows(CellRowIndex + 3).Cells(VA_Spalte).Value)
                                    End If
                                    ' The last step of each priced element; the next element reads
                                    ' the following six rows.
                                    CellRowIndex = CellRowIndex + 6
                                End If

                            Next
                        Next
                    Next


                Next


                'Summen
                'lg Summen 
                For Each el3 In doc.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements
                    ' For each lg element with attributes, SummeLG, LG and ÜLG are overwritten, so
                    ' the last such group wins; these are the only sums read in the L case.
                    If el3.HasAttributes Then
                        SummeLG = el3.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value / 100
                        LG = el3.FirstAttribute.Value
                        ÜLG = el3.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                    End If

                Next

        End Select

        ' Writes the modified document to the chosen path. Unless that path is the temporary file
        ' itself, Kalk_Temp.onlv stays as it was, because all changes were made in memory.
        doc.Save(FileNameExport)
        '----------------
        MsgBox("Ausgabesumme von Spalte < " & VA & " > auf Datenträger netto: " & "€ " & FormatNumber(Ausgabesumme, UseParensForNegativeNumbers:=TriState.True).ToString, Title:=VA & " > Ausgabe auf Datenträger " & "ÖN A2063 / 2021")
        Ausgabesumme = 0

    End Sub


End Module
