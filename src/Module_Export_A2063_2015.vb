''' <summary>
''' Writes one price column of the estimate into an A2063 2015 tender file. All XML names use the
''' 2015-07-15 namespace.
''' </summary>
Module Module_Export_A2063_2015
    ''' <summary>
    ''' FileNameExport carries the path chosen in the save dialog from Export_A2063_2015 to the Save
    ''' call at the end of Lesen. Lesen reads it without checking it. It therefore relies on
    ''' Export_A2063_2015 having set it first; called on its own, Lesen saves to whatever value this
    ''' field holds at that moment.
    ''' </summary>
    Dim FileNameBasis, FileNameExport As String
    ''' <summary>
    ''' The temp folder is read once, when the module is first used. Export_A2063_2015 adds the
    ''' backslash itself before the file name, so this value is used as a bare folder path.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp

    ''' <summary>
    ''' Of the fields on this line, Lesen fills Auftraggeber with the name of the first firma under
    ''' an auftraggeber element in the loaded document, and then stores it in the user settings.
    ''' </summary>
    Dim Ausschreiber, Auftraggeber, Preisbasis, LVVersion, Nr0, Planer, Nr1, Bieter, BieterNR As String
    ''' <summary>
    ''' Lesen writes this module-level Projektname from the vorhaben text under kenndaten.
    ''' Export_A2063_2015 declares a local of the same name, so its file-name part never touches
    ''' this field.
    ''' </summary>
    Dim Projektname As String
    ''' <summary>
    ''' ÜHG, ÜOG and ÜLG receive group headings in the read-only passes at the end of each Select
    ''' Case branch in Lesen. Each group with attributes overwrites the previous value, so after
    ''' Lesen they hold the heading of the last such group visited.
    ''' </summary>
    Dim ÜErgänzungsLV, ÜLB, StVBLB, NrC, ÜHG, ÜOG, ÜLG, StVBLG, NrG, StVBULG1, ULG, ÜULG, NrO As String
    ''' <summary>
    ''' Export_A2063_2015 declares a String local named Angebotsabgabe, which hides this Date field
    ''' inside that method. The offer-date part of the file name comes from the settings, not from
    ''' here.
    ''' </summary>
    Dim Angebotsabgabe As Date
    Dim Grundtext, GRundtextNR As String
    ''' <summary>
    ''' FolgeposNR is overwritten for every position the walk visits, priced or not. After Lesen it
    ''' therefore holds the ftnr of the last visited position, even if that position was skipped by
    ''' the quantity and unit check.
    ''' </summary>
    Dim NrL, FolgeposNR As String
    ''' <summary>
    ''' HG, OG and LG take the value of the first attribute of a group element, whatever that
    ''' attribute's name, in the read-only passes of Lesen.
    ''' </summary>
    Dim HG, OG, LG, Pos, Z, W As String
    ''' <summary>
    ''' Kurztext, Menge and EH are refilled for each position. Menge and EH decide whether the
    ''' position is priced and whether it consumes grid rows. Kurztext is stored but not written
    ''' back to the document.
    ''' </summary>
    Dim Kurztext, Menge, EH, Langtext As String
    Dim BasisPRA1, BasisPRA2, BasisEP, BasisPP As String
    ''' <summary>
    ''' SummeHG, SummeOG and SummeLG receive a Double divided by 100, stored into a String. The text
    ''' form therefore follows the current culture: in a German-language culture a total of 12345
    ''' becomes 123.45, which is stored as the text 123,45.
    ''' </summary>
    Dim SummeHGPRA1, SummeHGPRA2, SummeHG As String
    Dim SummeOGPRA1, SummeOGPRA2, SummeOG As String
    Dim SummeLGPRA1, SummeLGPRA2, SummeLG As String
    Dim SummeLVPRA1, SummeLVPRA2, SummeLV As String
    Dim PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06 As String
    Dim PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12 As String
    Dim PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06 As String
    Dim PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12 As String
    Dim EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06 As String
    Dim EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12 As String
    Dim PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06 As String
    Dim PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12 As String
    Dim LfdPosNr As Integer = 0
    ''' <summary>
    ''' PRA1, PRA2, EP and PP are filled only when a new preis element is appended; the overwrite
    ''' branch formats the grid values inline. After Lesen they hold the strings of the last
    ''' appended position.
    ''' </summary>
    Dim PRA1, PRA2, EP, PP As String
    Dim iGrid1 As Integer = 0
    Dim iGrid2 As Integer = 0
    ''' <summary>
    ''' Module field initializers run once, when the module is first used, so these row counts and
    ''' the column index reflect the grid at that moment, not at each export. Export_A2063_2015
    ''' declares its own local ZeilenGRID1.
    ''' </summary>
    Dim ZeilenGRID1 As Integer = Form1.DataGridView1.Rows.Count - 1
    ''' <summary>
    ''' ZeilenGRID2 drops three rows from the row count of DataGridView2, so a grid with two rows
    ''' gives -1. Like the other initializers here, it is evaluated once and is not refreshed when
    ''' rows are added later.
    ''' </summary>
    Dim ZeilenGRID2 As Integer = Form1.DataGridView2.Rows.Count - 3
    ''' <summary>
    ''' CellColInd captures the current column index only once. Export_A2063_2015 and Lesen each
    ''' read CurrentCellAddress.X again, so the exported column follows the current cell at export
    ''' time, not this field.
    ''' </summary>
    Dim CellColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X

    ''' <summary>
    ''' Builds a proposed file name from the enabled parts, asks for a target path, then detects the
    ''' topmost grouping level and hands off to Lesen. Cancelling the dialog ends the export without
    ''' reading the temp file.
    ''' </summary>
    Sub Export_A2063_2015()

        ' The source is always Kalk_Temp.onlv in the user's temp folder. XmlReader.Create throws
        ' if that file does not exist.
        Dim FileName_Temp As String = Temp_Ordner & "\Kalk_Temp.onlv"

        ' The exported column is the one holding the current cell. With no current cell, X is -1
        ' and the column lookup throws.
        Dim Spalte As Integer = Form1.DataGridView1.CurrentCellAddress.X
        ' The column's Name property, not its header text, supplies the variant part of the
        ' proposed file name. Lesen looks up the same name again for its closing message.
        Dim nameSpalte As String = Form1.DataGridView1.Columns(Spalte).Name

        ' A status text of "000" marks that no project is loaded, and the export stops before any
        ' dialog is shown.
        If Form1.ToolStripStatusLabel1.Text = "000" Then
            MsgBox("Kein Projekt geladen!")
            Exit Sub
        Else
        End If

        ' This local hides the module field of the same name for the rest of the method. It counts
        ' the grid at export time rather than at module start.
        Dim ZeilenGRID1 As Integer = Form1.DataGridView1.Rows.Count - 1
        Dim EndungExport As String
        ' An unset extension setting falls back to onlv. The filter pattern below always matches
        ' *.onlv.
        If My.Settings.EndungExport = Nothing Then
            ' An empty string also compares equal to Nothing in Visual Basic, so a blank setting
            ' takes this branch as well and the default extension becomes onlv.
            EndungExport = "onlv"
        Else
            EndungExport = My.Settings.EndungExport
        End If

        ' Angebotsabgabe and Projektname here are locals that hide the module fields of the same
        ' names. They only collect file-name parts, and their values end with this method.
        Dim Variante, Angebotsabgabe, Projektname, Dateiname, SPName As String
        Dim bVARName, bAngebotsabgabe, bProjektname, bFreitext As Boolean
        Variante = Nothing
        Angebotsabgabe = Nothing
        Projektname = Nothing
        Dateiname = Nothing
        SPName = Nothing

        ' Each enabled part ends with an underscore, so a column named V1 and a project named Bau
        ' give "V1_Bau_" before Dateinamen_prüfen is applied.
        If SettingsDateinameExport.Default.VARName = True Then
            Variante = nameSpalte & "_"
        Else
            ' A disabled part stays Nothing, which joins as an empty string. Only the enabled
            ' parts appear, always in the fixed order variant, offer date, project name, free
            ' text. For example, with only the variant and the free text enabled, the parts V1 and
            ' Angebot give V1_Angebot_.
            Variante = Nothing
        End If

        If SettingsDateinameExport.Default.DatumAngebotsabgabe = True Then
            ' The offer date is taken as text from the settings, exactly as stored. The module's
            ' Date field of the same name plays no part here.
            Angebotsabgabe = My.Settings.Angebotsabgabe & "_"
        Else
            Angebotsabgabe = Nothing
        End If

        If SettingsDateinameExport.Default.NameBauvorhaben = True Then
            ' Only the project name is trimmed before its underscore is added. The offer date and
            ' the free text keep any spaces they contain, and inner spaces survive the outer Trim
            ' below.
            Projektname = Trim(My.Settings.Projektname) & "_"
        Else
            Projektname = Nothing
        End If

        If SettingsDateinameExport.Default.Freitext = True Then
            ' The free text is joined as entered, without trimming, so spaces inside it reach the
            ' proposed file name.
            Dateiname = SettingsDateinameExport.Default.StrFreitext & "_"
        Else
            Dateiname = Nothing
        End If

        ' Trim removes spaces only at both ends of the joined text, so the trailing underscore of
        ' the last enabled part stays. The result goes through Dateinamen_prüfen before it is
        ' offered as the file name.
        SPName = Dateinamen_prüfen(Trim(Variante & Angebotsabgabe & Projektname & Dateiname))
        With Form1.SaveFileDialog1
            ' With AddExtension on, the dialog appends DefaultExt when the typed name has no
            ' extension. For example, if the proposed name reaches the dialog as V1_Bau_ and the
            ' user keeps it, the default setting saves it as V1_Bau_.onlv.
            .AddExtension = True
            .Title = " V-Dat A2063 Ing. Tallezo Solmelix Variante Speichern"
            ' The dialog opens in the folder stored in the StartordnerExportB2063 setting. The
            ' folder the user finally picks is not written back to that setting in this method.
            .InitialDirectory = My.Settings.StartordnerExportB2063
            .DefaultExt = EndungExport
            ' The part before the bar is the description the dialog shows. The configured
            ' extension therefore appears there, while the file list is filtered by the pattern
            ' after the bar.
            .Filter = "Export ÖN A2063 *." & EndungExport & "|*.onlv"
            ' SPName is trimmed once more and shown as the initial name; the user may still change
            ' it before confirming.
            .FileName = Trim(SPName)
        End With
        ' On cancel, the progress bar is hidden and nothing is read or written.
        If Form1.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The path is kept in the module field so that Lesen, called at the end of this
            ' method, can save to it.
            FileNameExport = Form1.SaveFileDialog1.FileName
        Else
            Form1.ToolStripProgressBar1.Visible = False
            Exit Sub
        End If

        ' Only bHG and bOG are set by the scan below. The L case is the fallback when neither list
        ' element appears anywhere in the file.
        Dim bHG, bOG, bLG As Boolean
        bHG = False
        bOG = False
        bLG = False
        ' Gliederung der Datei ermitteln
        Dim reader As Xml.XmlReader = Xml.XmlReader.Create(FileName_Temp)
        ' Parse the file 
        While (reader.Read())
            ' XmlReader.Name is the qualified name, so only unprefixed hg-liste and og-liste
            ' elements set the flags. End tags match too, which only sets the same flag again. The
            ' scan always reads to the end of the file, even after both flags are set.
            If (reader.Name = "hg-liste") Then bHG = True
            If (reader.Name = "og-liste") Then bOG = True

        End While
        ' The reader is closed before Lesen opens the same file again with XDocument.Load.
        reader.Close()

        ' Main groups take precedence over top groups. For example, a file with og-liste but no
        ' hg-liste is handled as O. A file with neither is handled as L, even if it contains no
        ' lg-liste.
        If bHG = True Then
            Lesen(FileName_Temp, "H")
        ElseIf bHG = False And bOG = True Then
            Lesen(FileName_Temp, "O")
        Else
            ' In the L case the walk starts at lg-liste. A file without any lg-liste then prices
            ' nothing, but Lesen still saves the cleaned document and shows a net total of zero.
            Lesen(FileName_Temp, "L")
        End If
    End Sub
    ''' <summary>
    ''' Prices the grid column that holds the current cell into the temp tender file and saves the
    ''' result to FileNameExport. The temp file is only read, never written. The row cursor zeile
    ''' assumes the grid rows follow the XML position order.
    ''' </summary>
    Sub Lesen(ByVal FileName_Temp As String, ByVal G As String)
        ' EndsummeNetto is a Double, but each addend is converted with CSng first. The Single
        ' rounding therefore happens per position, before the sum.
        Dim EndsummeNetto As Double = 0
        ' zeile is the grid row holding the current position's first value. For example, if
        ' positions A and C are priced and B lacks a unit, A reads rows 0 to 3, B moves nothing,
        ' and C reads rows 6 to 9.
        Dim zeile As Integer = 0
        ' Lesen looks up the current column itself instead of taking it from its caller. It prices
        ' whichever column holds the current cell when it runs.
        Dim Spalte As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim nameSpalte As String = Form1.DataGridView1.Columns(Spalte).Name

        ' The empty document created here is replaced by the result of XDocument.Load below.
        Dim xdoc As New XDocument()
        Dim Laufindex As Integer = 0
        ' The whole temp file is loaded into memory, and every change below is applied to this
        ' copy only.
        xdoc = XDocument.Load(FileName_Temp)
        Dim positionen As XElement
        'Variantennamen und Variantenpreise löschen
        For Each positionen In xdoc.Elements
            ' Variant names and variant prices are removed from the whole document before any
            ' value is written, so no data from other price columns reaches the exported offer.
            positionen.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
            ' Remove on a query result detaches every matching element at once. One call per name
            ' therefore clears all VANamen and VAPreise elements, however deep they sit.
            positionen.Descendants(XName.Get("VAPreise", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
        Next
        'Hier AUSSCHREIBUNGS-LV nach vorne schieben
        If xdoc.Descendants(XName.Get("ausschreibungs-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements().Count <> 0 Then
            Dim AlterKnoten As XElement
            Dim NewElement As XElement
            Dim NewNodes As XElement

            ' The guard above counts child elements across every ausschreibungs-lv, so a tender
            ' section with no children skips the move entirely. The index picks the first
            ' ausschreibungs-lv in document order.
            AlterKnoten = xdoc.Descendants(XName.Get("ausschreibungs-lv", "http://www.oenorm.at/schema/A2063/2015-07-15"))(0)

            ' The namespace comes from the XName, not from the xmlns attribute. Removing that
            ' attribute later leaves the element in the A2063 namespace.
            NewElement = New XElement(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15"), "")
            ' The xmlns attribute only repeats the namespace the XName already gives. It is
            ' stripped again from every angebots-lv once the section is in place.
            NewElement.Add(New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15"))
            ' NewNodes and NewElement are two names for the same element; no copy is made here.
            NewNodes = NewElement
            ' Add copies elements that still have a parent. This copy must happen before
            ' AlterKnoten.Remove(), because once the tender section is removed the query finds
            ' nothing to move.
            NewNodes.Add(xdoc.Descendants(XName.Get("ausschreibungs-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements())
            ' Removing the old section detaches it together with its original children. The copies
            ' made above stay under NewNodes, which is attached to the root next.
            AlterKnoten.Remove()

            ' The new section is appended as the last child of the onlv root. First throws if the
            ' root is not an onlv element in the A2063 2015 namespace.
            xdoc.Elements(XName.Get("onlv", "http://www.oenorm.at/schema/A2063/2015-07-15")).First.Add(NewNodes)

            ' This strips every attribute from every angebots-lv in the document, including any
            ' section that existed before the move.
            xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Attributes.Remove()
        End If
        'Änderungen durchführen
        xdoc.Descendants(XName.Get("dateiname", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "Angebot.onlv"
        ' When the file has no such element, the Visual Basic Value setter on an empty query
        ' changes nothing. These header values are therefore only replaced, never added. The same
        ' holds for every Value assignment on a query in this method.
        xdoc.Descendants(XName.Get("programmsystem", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "Kalkulation"
        xdoc.Descendants(XName.Get("programmversion", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "ÖN A2063"
        ' These blank the bill-of-quantities totals in both summe and summe-inkl-na. Each path
        ' sets only its first match.
        xdoc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe-inkl-na", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe-inkl-na", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("lv-summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe-inkl-na", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        ' The offer totals and the VAT amount are set to 0.00 here and are not recalculated later
        ' in this method. The net total is only reported in the message box.
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe-des-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summe-nachlaesse", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamtpreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("angebotspreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
        ' ustbetrag sits under ust, one level below the other totals, so its path needs the extra
        ' step. Without an ust element, the assignment changes nothing.
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("summenormalausfuehrung", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("ust", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("ustbetrag", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"

        ' Setting Value on a query result writes only the first matching element. This loop
        ' therefore visits every descendant below angebots-lv, and each preis or group total gets
        ' its own first price child zeroed. Together that reaches every occurrence; the
        ' angebots-lv element itself is not visited.
        For Each gruppenelement As XElement In xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements().Descendants()

            ' For a preis element, this finds its own preisanteil1. For an enclosing group, it
            ' finds the first one in its subtree, which an earlier iteration may already have
            ' zeroed. Either way the value written is the same, so repeated hits only repeat one
            ' write.
            gruppenelement.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
            gruppenelement.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
            gruppenelement.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"
            ' Appended pospreis elements sit beside preis under a position, so they are reached
            ' from the position element or an enclosing group. Positions that the quantity and
            ' unit check later passes over keep these 0.00 prices in the saved file.
            gruppenelement.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "0.00"

        Next
        'Bieterlücke einfügen
        Dim Bieterlücke As String = SettingsDateinameExport.Default.Bieterlücke
        ' Nodes() yields nothing for an empty al element, so only gaps that already have content
        ' receive the configured gap text. An empty gap stays empty.
        For Each elem As XNode In xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Descendants(XName.Get("al", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes()
            ' Setting Value on the parent replaces all its child nodes, including any inline
            ' markup, with the configured plain text.
            elem.Parent.Value = Bieterlücke
        Next
        ' The same rule applies to bl: only elements with existing content are overwritten.
        For Each elem As XNode In xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Descendants(XName.Get("bl", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes()
            ' Only bl elements below angebots-lv are reached; gaps elsewhere in the document keep
            ' their content.
            elem.Parent.Value = Bieterlücke
        Next

        ' Bidder details are replaced by fixed placeholders, and the country is always AUT. Only
        ' the first firma under the bidder in the kenndaten of an angebots-lv is changed.
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("name", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "_Bieter"
        ' The address parts are reached through kommunikation and adresse below the same firma.
        ' Each write again hits only the first match, and a missing part is not created.
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("strasse", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "_Strasse"
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("ort", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "_Ort"
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("plz", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "_PLZ"
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("adresse", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("land", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "AUT"
        ' email sits directly under kommunikation, not under adresse, so its path is one step
        ' shorter than the address lines above.
        xdoc.Descendants(XName.Get("angebots-lv", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("bieter_auftragnehmer", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("kommunikation", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("email", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = "_email"

        'Projektname und Auftraggeber übernehmen
        Projektname = xdoc.Descendants(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("vorhaben", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
        ' Descendants searches the whole document, so the first auftraggeber anywhere supplies the
        ' name. With none, Value yields Nothing. The bidder placeholders written above sit under
        ' bieter_auftragnehmer and do not affect these reads.
        Auftraggeber = xdoc.Descendants(XName.Get("auftraggeber", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("name", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
        ' The client and the original project name are saved to the user settings before any grid
        ' value is read. They therefore persist even when a failing CSng later ends the export
        ' without a file.
        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.ProjektnameOriginalname = Projektname
        My.Settings.Save()

        ' G is chosen by the topmost grouping level found in the temp file: H for main groups, O
        ' for top groups, L otherwise. Each case walks only its own nesting, so positions outside
        ' it move no grid rows.
        Select Case G

            ' Select Case compares G exactly. Export_A2063_2015 passes only H, O or L; any other
            ' value would skip all pricing and still save the cleaned document.
            Case "H"
                ' The positions are reached only through the chain hg-liste, og-liste, lg-liste,
                ' ulg-liste, positionen. A position in any other nesting is not priced.
                For Each HG_Knoten As XElement In xdoc.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                    For Each OG_Knoten As XElement In HG_Knoten.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                        For Each LG_Knoten As XElement In OG_Knoten.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                            For Each ULG_Knoten As XElement In LG_Knoten.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                For Each Positionen_Knoten As XElement In ULG_Knoten.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                    ' Each child of a folgeposition element is handled as one
                                    ' position. Its ftnr comes from the enclosing folgeposition
                                    ' element, while undivided positions further down read ftnr
                                    ' from themselves.
                                    For Each Folgeposition_Knoten As XElement In Positionen_Knoten.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                        'LV
                                        FolgeposNR = Folgeposition_Knoten.Parent.@ftnr

                                        ' The three keyword variants are concatenated, so
                                        ' whichever of them exist make up the short text.
                                        Kurztext = Trim(Folgeposition_Knoten.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     Folgeposition_Knoten.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     Folgeposition_Knoten.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)

                                        ' The lvmenge text passes through FN_Komma before the
                                        ' emptiness test. With no lvmenge element below the
                                        ' position, the query's Value is Nothing.
                                        Menge = Module_Export_A2063_2009.FN_Komma(Folgeposition_Knoten.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                        ' einheit is read as is, without formatting. The first
                                        ' einheit anywhere below the position is used.
                                        EH = Folgeposition_Knoten.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                                        ' Only positions with both a quantity and a unit move the
                                        ' row cursor. This XML walk must visit positions in the
                                        ' same order the grid rows were built, or every later
                                        ' position gets its neighbour's prices. In Visual Basic,
                                        ' an empty string compares equal to Nothing, so an empty
                                        ' lvmenge or einheit also skips the position and leaves it
                                        ' unpriced.
                                        If Menge <> Nothing Then
                                            If Menge <> Nothing Then
                                                If Menge <> Nothing Then
                                                    If EH <> Nothing Then
                                                        If EH <> Nothing Then
                                                            If EH <> Nothing Then
                                                                ' The count is the number of child nodes across all
                                                                ' preis elements under this node. Exactly three
                                                                ' means an existing preis with its three parts, and
                                                                ' those values are overwritten in the Else branch.
                                                                ' Any other count appends a new preis and pospreis
                                                                ' after the existing children.
                                                                If Folgeposition_Knoten.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes().Count <> 3 Then

                                                                    ' Rows throws when an index reaches past the grid,
                                                                    ' which ends the export before the save. For
                                                                    ' example, a fourth priced position starts at zeile
                                                                    ' 18 and reads up to row 21, so the grid needs at
                                                                    ' least 22 rows.
                                                                    PRA1 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                    PRA2 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                    EP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                    ' PP comes from offset 3, the same row the net total
                                                                    ' adds below, so the written pospreis and the summed
                                                                    ' value stem from one cell.
                                                                    PP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)

                                                                    Dim NeuerKnoten As XElement
                                                                    ' The new preis is built in the A2063 2015 namespace
                                                                    ' with its parts in the order preisanteil1,
                                                                    ' preisanteil2, gesamt.
                                                                    NeuerKnoten = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                    NeuerKnoten.Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA1))
                                                                    NeuerKnoten.Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA2))
                                                                    ' gesamt inside preis holds the unit price from
                                                                    ' offset 2. The position price from offset 3 goes
                                                                    ' into the separate pospreis.
                                                                    NeuerKnoten.Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15"), EP))
                                                                    ' The xmlns attribute is added and then removed on
                                                                    ' the next lines. The element keeps its namespace
                                                                    ' through its XName, so the saved preis element
                                                                    ' carries no attribute of its own.
                                                                    NeuerKnoten.Add(New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                    Dim NeuesElement As XElement
                                                                    NeuesElement = NeuerKnoten
                                                                    NeuesElement.Attribute("xmlns").Remove()
                                                                    ' Add appends after the existing children, so the
                                                                    ' new preis follows everything the position already
                                                                    ' holds. That includes any earlier preis whose node
                                                                    ' count was not three.
                                                                    Folgeposition_Knoten.Add(NeuesElement)

                                                                    ' The pospreis is created with the same xmlns
                                                                    ' attribute pattern as preis; the step after it
                                                                    ' strips that attribute again.
                                                                    Folgeposition_Knoten.Add(New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15"), PP, New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15")))
                                                                    ' This removes all attributes from every pospreis
                                                                    ' below this node, including a pospreis that was
                                                                    ' already there.
                                                                    Folgeposition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Attributes.Remove()

                                                                    ' Once a price has been written, the "not offered"
                                                                    ' marker is removed, so the position counts as
                                                                    ' offered.
                                                                    Folgeposition_Knoten.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
                                                                    ' The net total adds the raw cell value, not the
                                                                    ' formatted string written to the file. A cell
                                                                    ' holding text that is not a number makes CSng
                                                                    ' throw, which ends the export before the save and
                                                                    ' writes no file. Single keeps about seven
                                                                    ' significant digits: above 1,048,576 the step
                                                                    ' between values is 0.125, so cents are not kept
                                                                    ' exactly.
                                                                    EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                Else
                                                                    ' Each of these lines writes only the first matching
                                                                    ' descendant, so a second preis under the same node
                                                                    ' keeps its old values.
                                                                    Folgeposition_Knoten.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                    Folgeposition_Knoten.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                    Folgeposition_Knoten.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                    Folgeposition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                    ' The overwrite branch adds to the net total exactly
                                                                    ' as the append branch does. Each priced position
                                                                    ' therefore counts once, whichever branch wrote it.
                                                                    EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)

                                                                End If
                                                                ' Each priced position owns a block of six grid rows
                                                                ' in the selected column: offset 0 is preisanteil1,
                                                                ' 1 is preisanteil2, 2 is the unit price, 3 is the
                                                                ' position price, and offsets 4 and 5 are skipped.
                                                                ' The third priced position therefore reads rows 12
                                                                ' to 15. Any change to the grid layout must change
                                                                ' this step and all four offsets together.
                                                                zeile = zeile + 6
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next

                                    ' Undivided positions are walked after all follow-up positions
                                    ' of the same positionen child. The grid is read in that
                                    ' order, so both loops share the row cursor and must stay in
                                    ' this order.
                                    For Each UngeteiltePosition_Knoten As XElement In Positionen_Knoten.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                        'LV
                                        FolgeposNR = UngeteiltePosition_Knoten.@ftnr

                                        ' The short text is built the same way as for follow-up
                                        ' positions. Like FolgeposNR, it is only kept in a module
                                        ' field.
                                        Kurztext = Trim(UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)

                                        Menge = Module_Export_A2063_2009.FN_Komma(UngeteiltePosition_Knoten.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                        EH = UngeteiltePosition_Knoten.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                                        ' Undivided positions pass the same quantity and unit
                                        ' check as follow-up positions. Both kinds therefore
                                        ' consume grid rows in one shared sequence.
                                        If Menge <> Nothing Then
                                            If Menge <> Nothing Then
                                                If Menge <> Nothing Then
                                                    If EH <> Nothing Then
                                                        If EH <> Nothing Then
                                                            If EH <> Nothing Then
                                                                ' Nodes counts every child node under each preis,
                                                                ' comments included, and sums them over all preis
                                                                ' elements below this position. For example, two
                                                                ' preis elements with three parts each give 6. A
                                                                ' third preis is then appended rather than the first
                                                                ' one overwritten.
                                                                If UngeteiltePosition_Knoten.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes().Count <> 3 Then

                                                                    PRA1 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                    PRA2 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                    EP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                    PP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                    Dim NeuerKnoten As XElement
                                                                    NeuerKnoten = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                    NeuerKnoten.Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA1))
                                                                    NeuerKnoten.Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA2))
                                                                    NeuerKnoten.Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15"), EP))
                                                                    NeuerKnoten.Add(New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                    Dim NeuesElement As XElement
                                                                    NeuesElement = NeuerKnoten
                                                                    NeuesElement.Attribute("xmlns").Remove()
                                                                    ' As with follow-up positions, the new preis and
                                                                    ' pospreis are appended after the existing children
                                                                    ' of the undivided position.
                                                                    UngeteiltePosition_Knoten.Add(NeuesElement)
                                                                    UngeteiltePosition_Knoten.Add(New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15"), PP, New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15")))

                                                                    UngeteiltePosition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Attributes.Remove()
                                                                    ' Elements, not Descendants, is used here, so only a
                                                                    ' nichtangeboten that is a direct child of the
                                                                    ' position is removed.
                                                                    UngeteiltePosition_Knoten.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
                                                                    EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                Else
                                                                    ' Each line writes the first matching part below the
                                                                    ' position. With a nested structure, the first
                                                                    ' preisanteil1 in document order receives the value
                                                                    ' from offset 0.
                                                                    UngeteiltePosition_Knoten.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                    UngeteiltePosition_Knoten.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                    UngeteiltePosition_Knoten.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                    UngeteiltePosition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                    EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)

                                                                End If
                                                                ' The step of six matches the follow-up loop above,
                                                                ' so row blocks continue without a gap when the walk
                                                                ' moves from follow-up to undivided positions.
                                                                zeile = zeile + 6
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next

                ' This second pass reads group totals and headings into module fields only;
                ' nothing is written back to the document here. A total is divided by 100, so a
                ' gesamt of 12345 becomes 123.45 before it is converted to a string.
                For Each HG_Knoten As XElement In xdoc.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                    ' Only groups with at least one attribute are read, because FirstAttribute
                    ' below would otherwise be Nothing.
                    If HG_Knoten.HasAttributes = True Then
                        ' The gesamt read here has already passed through the zeroing loop near
                        ' the top of Lesen. The value reflects the document after that step, not
                        ' the source file.
                        SummeHG = CDbl(HG_Knoten.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value) / 100
                        ' FirstAttribute is the first attribute in document order, whatever its
                        ' name.
                        HG = HG_Knoten.FirstAttribute.Value
                        ÜHG = HG_Knoten.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                    End If
                    ' Each og-liste below the main group is read, and its total overwrites SummeOG
                    ' from any earlier group.
                    For Each OG_Knoten As XElement In HG_Knoten.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                        If OG_Knoten.HasAttributes = True Then
                            SummeOG = CDbl(OG_Knoten.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value) / 100
                            OG = OG_Knoten.FirstAttribute.Value
                            ÜOG = OG_Knoten.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                        End If
                        For Each LG_Knoten As XElement In OG_Knoten.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                            If LG_Knoten.HasAttributes = True Then
                                SummeLG = CDbl(LG_Knoten.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value) / 100
                                ' Once the loops end, LG keeps the first attribute of the last
                                ' service group that has attributes.
                                LG = LG_Knoten.FirstAttribute.Value
                                ÜLG = LG_Knoten.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                            End If
                        Next
                    Next
                Next

            ' Top-group files start one level lower. The row cursor and pricing rules are the same
            ' as in the H case.
            Case "O"
                ' This case is reached only when the scan found no hg-liste, so every og-liste in
                ' the file is a starting point for the walk.
                For Each OG_Knoten As XElement In xdoc.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                    For Each LG_Knoten As XElement In OG_Knoten.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                        For Each ULG_Knoten As XElement In LG_Knoten.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                            For Each Positionen_Knoten As XElement In ULG_Knoten.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                ' Children of each folgeposition element are handled as individual
                                ' positions, exactly as in the H case, with ftnr read from the
                                ' enclosing folgeposition.
                                For Each Folgeposition_Knoten As XElement In Positionen_Knoten.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                    'LV

                                    FolgeposNR = Folgeposition_Knoten.Parent.@ftnr

                                    Kurztext = Trim(Folgeposition_Knoten.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     Folgeposition_Knoten.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     Folgeposition_Knoten.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                    ' The emptiness test below uses the FN_Komma result, not the
                                    ' raw lvmenge text.
                                    Menge = Module_Export_A2063_2009.FN_Komma(Folgeposition_Knoten.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                    EH = Folgeposition_Knoten.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                                    If Menge <> Nothing Then
                                        If Menge <> Nothing Then
                                            If Menge <> Nothing Then
                                                If EH <> Nothing Then
                                                    If EH <> Nothing Then
                                                        If EH <> Nothing Then
                                                            ' The same three-node rule applies: exactly three
                                                            ' child nodes under preis overwrites, any other
                                                            ' count appends a new preis and pospreis.
                                                            If Folgeposition_Knoten.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes().Count <> 3 Then
                                                                ' The four values come from rows zeile to zeile plus
                                                                ' 3 of the current column. For example, the second
                                                                ' priced position reads rows 6, 7, 8 and 9.
                                                                PRA1 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                PRA2 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                EP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                PP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                Dim NeuerKnoten As XElement
                                                                NeuerKnoten = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                NeuerKnoten.Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA1))
                                                                NeuerKnoten.Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA2))
                                                                NeuerKnoten.Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15"), EP))
                                                                NeuerKnoten.Add(New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                Dim NeuesElement As XElement
                                                                NeuesElement = NeuerKnoten
                                                                NeuesElement.Attribute("xmlns").Remove()
                                                                ' The new preis goes after the existing children of
                                                                ' the position, as in the H case.
                                                                Folgeposition_Knoten.Add(NeuesElement)
                                                                Folgeposition_Knoten.Add(New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15"), PP, New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15")))

                                                                Folgeposition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Attributes.Remove()
                                                                ' Only a nichtangeboten that is a direct child of
                                                                ' the position is removed; one deeper in the subtree
                                                                ' stays.
                                                                Folgeposition_Knoten.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
                                                                ' The raw cell value at offset 3 is converted with
                                                                ' CSng for the net total, independently of the
                                                                ' FN_Komma text written to the file.
                                                                EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                            Else
                                                                Folgeposition_Knoten.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                Folgeposition_Knoten.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                Folgeposition_Knoten.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                Folgeposition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                            End If
                                                            ' Six grid rows per priced position, the same as in
                                                            ' the other cases.
                                                            zeile = zeile + 6
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next

                                ' Undivided positions follow the follow-up positions of the same
                                ' positionen child and continue on the same row cursor.
                                For Each UngeteiltePosition_Knoten As XElement In Positionen_Knoten.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                    'LV
                                    FolgeposNR = UngeteiltePosition_Knoten.@ftnr

                                    Kurztext = Trim(UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                    Menge = Module_Export_A2063_2009.FN_Komma(UngeteiltePosition_Knoten.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                    EH = UngeteiltePosition_Knoten.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                                    If Menge <> Nothing Then
                                        If Menge <> Nothing Then
                                            If Menge <> Nothing Then
                                                If EH <> Nothing Then
                                                    If EH <> Nothing Then
                                                        If EH <> Nothing Then
                                                            ' Counting runs over all preis elements below the
                                                            ' undivided position, the same rule as for follow-up
                                                            ' positions.
                                                            If UngeteiltePosition_Knoten.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes().Count <> 3 Then
                                                                PRA1 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                PRA2 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                EP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                PP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                Dim NeuerKnoten As XElement
                                                                NeuerKnoten = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                NeuerKnoten.Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA1))
                                                                NeuerKnoten.Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA2))
                                                                NeuerKnoten.Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15"), EP))
                                                                NeuerKnoten.Add(New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                                Dim NeuesElement As XElement
                                                                NeuesElement = NeuerKnoten
                                                                NeuesElement.Attribute("xmlns").Remove()
                                                                UngeteiltePosition_Knoten.Add(NeuesElement)
                                                                UngeteiltePosition_Knoten.Add(New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15"), PP, New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15")))

                                                                UngeteiltePosition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Attributes.Remove()
                                                                UngeteiltePosition_Knoten.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
                                                                EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                            Else
                                                                UngeteiltePosition_Knoten.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                                UngeteiltePosition_Knoten.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                                UngeteiltePosition_Knoten.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                                UngeteiltePosition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                                EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                            End If
                                                            ' The cursor advances only for positions that passed
                                                            ' the quantity and unit checks.
                                                            zeile = zeile + 6
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        Next
                    Next
                Next

                ' Same read-only pass over top groups and service groups as in the H case; the
                ' values only land in module fields.
                For Each OG_Knoten As XElement In xdoc.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                    If OG_Knoten.HasAttributes = True Then
                        ' SummeOG holds the last total read, divided by 100, as text in the
                        ' current culture.
                        SummeOG = CDbl(OG_Knoten.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value) / 100
                        OG = OG_Knoten.FirstAttribute.Value
                        ÜOG = OG_Knoten.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                    End If
                    For Each LG_Knoten As XElement In OG_Knoten.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                        If LG_Knoten.HasAttributes = True Then
                            SummeLG = CDbl(LG_Knoten.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value) / 100
                            ' LG and ÜLG are overwritten by every service group with attributes,
                            ' so only the last one remains after the loop.
                            LG = LG_Knoten.FirstAttribute.Value
                            ÜLG = LG_Knoten.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                        End If
                    Next
                Next

            ' Service-group files start at lg-liste. The row cursor again advances by six per
            ' priced position.
            Case "L"
                ' With neither hg-liste nor og-liste in the file, every lg-liste is a starting
                ' point.
                For Each LG_Knoten As XElement In xdoc.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                    For Each ULG_Knoten As XElement In LG_Knoten.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                        For Each Positionen_Knoten As XElement In ULG_Knoten.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                            If Positionen_Knoten.HasAttributes = True Then

                            End If
                            ' Follow-up positions of each positionen child are handled before its
                            ' undivided positions, as in the other cases.
                            For Each Folgeposition_Knoten As XElement In Positionen_Knoten.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                'LV

                                FolgeposNR = Folgeposition_Knoten.Parent.@ftnr

                                Kurztext = Trim(Folgeposition_Knoten.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     Folgeposition_Knoten.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     Folgeposition_Knoten.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)

                                ' A position whose lvmenge gives an empty result after FN_Komma is
                                ' passed over without consuming grid rows.
                                Menge = Module_Export_A2063_2009.FN_Komma(Folgeposition_Knoten.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)

                                EH = Folgeposition_Knoten.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                                If Menge <> Nothing Then
                                    If Menge <> Nothing Then
                                        If Menge <> Nothing Then
                                            If EH <> Nothing Then
                                                If EH <> Nothing Then
                                                    If EH <> Nothing Then
                                                        ' The same three-node rule decides between appending
                                                        ' a new preis and overwriting the existing one.
                                                        If Folgeposition_Knoten.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes().Count <> 3 Then
                                                            'Positionspreis der Zeile zuweisen
                                                            PRA1 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                            PRA2 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                            EP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                            PP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)

                                                            Dim NeuerKnoten As XElement
                                                            NeuerKnoten = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                            NeuerKnoten.Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA1))
                                                            NeuerKnoten.Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA2))
                                                            NeuerKnoten.Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15"), EP))
                                                            NeuerKnoten.Add(New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                            Dim NeuesElement As XElement
                                                            NeuesElement = NeuerKnoten
                                                            NeuesElement.Attribute("xmlns").Remove()
                                                            ' The new preis is appended after the existing
                                                            ' children of the position, as in the other cases.
                                                            Folgeposition_Knoten.Add(NeuesElement)

                                                            Folgeposition_Knoten.Add(New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15"), PP, New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15")))

                                                            Folgeposition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Attributes.Remove()

                                                            Folgeposition_Knoten.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
                                                            EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                        Else
                                                            ' The existing three-part preis keeps its place;
                                                            ' only the texts of its first matching parts change.
                                                            Folgeposition_Knoten.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                            Folgeposition_Knoten.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                            Folgeposition_Knoten.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                            Folgeposition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                            EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                        End If
                                                        ' Six grid rows per priced position, the same as in
                                                        ' the other cases.
                                                        zeile = zeile + 6
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            ' Undivided positions continue on the shared row cursor after the
                            ' follow-up positions.
                            For Each UngeteiltePosition_Knoten As XElement In Positionen_Knoten.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                                'LV
                                FolgeposNR = UngeteiltePosition_Knoten.@ftnr

                                Kurztext = Trim(UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value &
                                                     UngeteiltePosition_Knoten.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                Menge = Module_Export_A2063_2009.FN_Komma(UngeteiltePosition_Knoten.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value)
                                EH = UngeteiltePosition_Knoten.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                                If Menge <> Nothing Then
                                    If Menge <> Nothing Then
                                        If Menge <> Nothing Then
                                            If EH <> Nothing Then
                                                If EH <> Nothing Then
                                                    If EH <> Nothing Then
                                                        ' The same three-node rule applies to undivided
                                                        ' positions in service-group files.
                                                        If UngeteiltePosition_Knoten.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Nodes().Count <> 3 Then
                                                            PRA1 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                            PRA2 = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                            EP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                            PP = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                            Dim NeuerKnoten As XElement
                                                            NeuerKnoten = New XElement(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                            NeuerKnoten.Add(New XElement(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA1))
                                                            NeuerKnoten.Add(New XElement(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15"), PRA2))
                                                            NeuerKnoten.Add(New XElement(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15"), EP))
                                                            NeuerKnoten.Add(New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15"))
                                                            Dim NeuesElement As XElement
                                                            NeuesElement = NeuerKnoten
                                                            NeuesElement.Attribute("xmlns").Remove()
                                                            UngeteiltePosition_Knoten.Add(NeuesElement)
                                                            UngeteiltePosition_Knoten.Add(New XElement(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15"), PP, New XAttribute(XName.Get("xmlns", ""), "http://www.oenorm.at/schema/A2063/2015-07-15")))

                                                            UngeteiltePosition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Attributes.Remove()
                                                            UngeteiltePosition_Knoten.Elements(XName.Get("nichtangeboten", "http://www.oenorm.at/schema/A2063/2015-07-15")).Remove()
                                                            EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                        Else
                                                            UngeteiltePosition_Knoten.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile).Cells(Spalte).Value)
                                                            UngeteiltePosition_Knoten.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 1).Cells(Spalte).Value)
                                                            UngeteiltePosition_Knoten.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 2).Cells(Spalte).Value)
                                                            UngeteiltePosition_Knoten.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value = Module_Export_A2063_2009.FN_Komma(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                            EndsummeNetto = EndsummeNetto + CSng(Form1.DataGridView1.Rows(zeile + 3).Cells(Spalte).Value)
                                                        End If
                                                        ' The cursor advances only for positions that passed
                                                        ' the quantity and unit checks.
                                                        zeile = zeile + 6
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        Next
                    Next
                Next

                ' Same read-only pass over service groups; the values only land in module fields.
                For Each LG_Knoten As XElement In xdoc.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements()
                    ' Service groups without attributes are skipped, so LG and ÜLG keep the values
                    ' from the last group that has attributes.
                    If LG_Knoten.HasAttributes = True Then
                        SummeLG = CDbl(LG_Knoten.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2015-07-15")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value) / 100
                        LG = LG_Knoten.FirstAttribute.Value
                        ÜLG = LG_Knoten.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2015-07-15")).Value
                    End If
                Next
        End Select

        ' The file is written only after all positions are priced. An existing file at the chosen
        ' path is overwritten.
        xdoc.Save(FileNameExport)
        ' FormatNumber is called with digit grouping on and the number of decimals taken from the
        ' regional settings.
        MsgBox("Ausgabesumme von Spalte < " & nameSpalte & " > auf Datenträger netto: € " & FormatNumber(EndsummeNetto, , , TriState.True).ToString, , nameSpalte & " > Ausgabe auf Datenträger ÖN A2063 / 2009")
        ' EndsummeNetto is local to Lesen, so its value never reaches a later export.
        EndsummeNetto = 0
    End Sub
End Module
