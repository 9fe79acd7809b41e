' Writes the prices of one grid column into a copy of an ÖNORM A2063 (2009) tender file and saves
' the result as an offer file. Export_A2063_2009 first checks that a project is loaded. It then
' builds a suggested file name from optional parts, asks for a target path and stores it in
' FileNameExport. Finally it scans the temp-folder working file for its outermost grouping level.
' Lesen loads that file, turns a tender list into an offer list, resets totals and bidder data,
' and walks the positions in document order, taking four values per item from six-row blocks of
' the grid, then saves. Lesen learns the target path only through FileNameExport, so it relies on
' Export_A2063_2009 having set that field first.
Imports System.IO.Compression
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Linq
Imports System.Data.OleDb
Imports Kalk001.Module_Import_Basis_B2063
Imports <xmlns="http://www.oenorm.at/schema/A2063/2009-06-01">
Module Module_Export_A2063_2009
    Dim LfdPosNr As Integer = 0
    ''' <summary>
    ''' The system temp folder; Export_A2063_2009 expects the working file Kalk_Temp.onlv here, and
    ''' XmlReader.Create throws if it is not there.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim FileNameBasis As String = Nothing
    ''' <summary>
    ''' Path picked in the save dialog and used by Lesen for saving; a cancelled dialog leaves the
    ''' previous value in place, because the field lives as long as the module.
    ''' </summary>
    Dim FileNameExport As String
    Dim iGrid1 As Integer = 0
    Dim iGrid2 As Integer = 0
    ''' <summary>
    ''' These three initializers run once, when the module is first used, and read Form1's grids at
    ''' that moment; later changes to the row counts or to the selected cell are not reflected in
    ''' them.
    ''' </summary>
    Dim ZeilenGRID1 As Integer = Form1.DataGridView1.Rows.Count - 1
    Dim ZeilenGRID2 As Integer = Form1.DataGridView2.Rows.Count - 3
    Dim CellColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X
    ''' <summary>
    ''' The string fields from here down are module-wide scratch values; Lesen overwrites the ones
    ''' it uses for each item or group, and they keep their last values between exports.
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
    ''' <summary>
    ''' Hold the texts for preisanteil1, preisanteil2, gesamt and pospreis taken from the first four
    ''' rows of the current grid block, used when a new preis and pospreis must be built.
    ''' </summary>
    Dim PRA1 As String
    Dim PRA2 As String
    Dim EP As String
    Dim PP As String
    Public Sub Export_A2063_2009()
        ' The input is always this fixed working copy in the temp folder, never the file chosen in
        ' the dialog; the chosen path only receives the result.
        Dim FileName_Temp As String = Temp_Ordner & "\Kalk_Temp.onlv"
        Dim Endung As String
        ' The column of the grid's current cell decides what is exported: its name can go into the
        ' file name, and Lesen reads every price from the same column, so the cursor must stand in
        ' the wanted column when the export starts.
        Dim C As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim Column_Name As String = Form1.DataGridView1.Columns(C).Name
        Dim X As Integer


        ' A status label showing "000" is the no-project state, and nothing is exported then.
        If Form1.ToolStripStatusLabel1.Text = "000" Then
            MsgBox("Kein Projekt geladen!")
        Else
            X = Form1.DataGridView1.Rows.Count() - 1
            ' A String compared with = Nothing is also True for an empty string, so an unset or
            ' blank setting falls back to onlv.
            If My.Settings.EndungExport = Nothing Then
                Endung = "onlv"
            Else
                Endung = My.Settings.EndungExport
            End If
            Dim Varname As String = Nothing
            Dim DTAbg As String = Nothing
            Dim Baubez As String = Nothing
            Dim Freitext As String = Nothing
            Dim Dateiname3 As String = Nothing

            ' Each enabled part ends in an underscore, and each disabled part is Nothing, which
            ' concatenates as empty. With only the column VAR1 and the project Schule enabled, the
            ' raw name is VAR1_Schule_ before Dateinamen_prüfen handles it.
            If SettingsDateinameExport.Default.VARName Then
                Varname = Column_Name & "_"
            Else
                Varname = Nothing
            End If
            If SettingsDateinameExport.Default.DatumAngebotsabgabe Then
                DTAbg = CType(My.Settings.Angebotsabgabe, String) & "_"
            Else
                DTAbg = Nothing
            End If
            If SettingsDateinameExport.Default.NameBauvorhaben Then
                Baubez = Trim(My.Settings.Projektname) & "_"
            Else
                Baubez = Nothing
            End If
            If SettingsDateinameExport.Default.Freitext Then
                Freitext = SettingsDateinameExport.Default.StrFreitext & "_"
            Else
                Freitext = Nothing
            End If

            Dateiname3 = Dateinamen_prüfen(Trim(Varname & DTAbg & Baubez & Freitext))

            ' AddExtension together with DefaultExt makes the dialog append Endung when the typed
            ' name has no extension.
            With Form1.SaveFileDialog1
                .AddExtension = True
                .Title = " V-Dat A2063 Ing. Max Mustermann Variante Speichern"
                .InitialDirectory = My.Settings.StartordnerExportB2063
                .DefaultExt = Endung
                .Filter = "Export ÖN A2063 *." & Endung & "|*.onlv"
                .FileName = Trim(Dateiname3)
            End With
            ' Cancelling hides the progress bar and returns before the working file is opened, so
            ' no file is read or written.
            If Form1.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                FileNameExport = Form1.SaveFileDialog1.FileName
            Else
                Form1.ToolStripProgressBar1.Visible = False
                Exit Sub
            End If
            ' One forward pass over the working file looks for any hg-liste or og-liste node. The
            ' outermost grouping found decides which layout Lesen walks: H when hg-liste occurs, O
            ' when only og-liste occurs, otherwise L, which starts at lg-liste.
            Dim bHG As Boolean = False
            Dim bOG As Boolean = False
            Dim xr As Xml.XmlReader = Xml.XmlReader.Create(FileName_Temp)
            ' xr.Name is checked on every node, including end tags, and the flags can only turn
            ' on, so a single occurrence anywhere is enough.
            While xr.Read
                If (xr.Name = "hg-liste") Then
                    bHG = True
                End If
                If (xr.Name = "og-liste") Then
                    bOG = True
                End If
            End While
            xr.Close()
            If bHG Then
                Lesen(FileName_Temp, "H")
            ElseIf Not bHG And bOG Then
                Lesen(FileName_Temp, "O")
            Else
                Lesen(FileName_Temp, "L")
            End If
        End If
    End Sub
    ''' <summary>
    ''' G selects the nesting layout (H, O or L); any other value skips pricing but still saves the
    ''' header and reset changes. CellZeile is the grid row where the next price block starts and
    ''' grows by six per priced item. The grid blocks must therefore follow the document order of
    ''' the priced items exactly, or prices land on the wrong positions.
    ''' </summary>
    Public Sub Lesen(ByVal FileName_Temp As String, ByVal G As String)
        ' Running total of the position prices written; it is shown in the closing message.
        Dim SummeVA As Double = 0
        Dim CellZeile As Integer = 0
        Dim C As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim Column_Name As String = Form1.DataGridView1.Columns(C).Name
        Dim xDoc As New XDocument
        Dim iEP As Integer = 0
        ' The whole file is read into memory and changed there; the working file on disk keeps its
        ' content, and only the copy saved at the end carries the changes.
        xDoc = XDocument.Load(FileName_Temp)

        ' Only the root is visited, but Descendants covers the whole tree, so every VANamen and
        ' VAPreise element anywhere is removed. Their names are built with the A2063 namespace
        ' given explicitly.
        For Each xel As XElement In xDoc.Elements()
            xel.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Remove()
            xel.Descendants(XName.Get("VAPreise", "http://www.oenorm.at/schema/A2063/2009-06-01")).Remove()
        Next
        ' Nothing for an Integer is zero, so this block runs only when an ausschreibungs-lv with
        ' at least one child element exists; files that already hold an angebots-lv skip it.
        If Not xDoc...<ausschreibungs-lv>.Elements.Count = Nothing Then
            Dim xAusschreib As XElement = xDoc...<ausschreibungs-lv>(0)
            Dim xAngebot As XElement = <angebots-lv></angebots-lv>
            Dim bRootChildren As IEnumerable(Of XElement) = xDoc...<ausschreibungs-lv>.Elements
            ' Adding elements that still have a parent clones them, and Add enumerates the lazy
            ' query at once. It must come before the removal, because afterwards the query would
            ' find nothing to copy.
            xAngebot.Add(bRootChildren)
            xAusschreib.Remove()
            ' First throws when the document root is not onlv.
            xDoc.<onlv>.First.Add(xAngebot)
            ' The literal element carries an xmlns declaration taken from the imported default
            ' namespace. Removing its attributes keeps the element in that namespace without
            ' repeating the declaration.
            xDoc...<angebots-lv>.Attributes.Remove()
        End If
        ' On a sequence, the Value property writes only the first matching element and does
        ' nothing when none match, so each of these lines changes at most one element. The name
        ' stored inside the document is Angebot.onlv whatever path the dialog returned.
        xDoc...<dateiname>.Value = "Angebot.onlv"
        xDoc...<programmsystem>.Value = "Kalkulation"
        xDoc...<programmversion>.Value = "ÖN A2063"
        ' The overall list totals start at 0.00 here; the loop below does not recompute them.
        xDoc...<lv-summe>.<summe>.<preisanteil1>.Value = "0.00"
        xDoc...<lv-summe>.<summe>.<preisanteil2>.Value = "0.00"
        xDoc...<lv-summe>.<summe>.<gesamt>.Value = "0.00"
        xDoc...<lv-summe>.<summe-inkl-na>.<preisanteil1>.Value = "0.00"
        xDoc...<lv-summe>.<summe-inkl-na>.<preisanteil2>.Value = "0.00"
        xDoc...<lv-summe>.<summe-inkl-na>.<gesamt>.Value = "0.00"
        ' The angebots-lv paths here, in the loop below and in the bidder block also reach a tender
        ' file, which has received that element in the step above.
        xDoc...<angebots-lv>.<summenormalausfuehrung>.<summe-des-lv>.Value = "0.00"
        xDoc...<angebots-lv>.<summenormalausfuehrung>.<summe-nachlaesse>.Value = "0.00"
        xDoc...<angebots-lv>.<summenormalausfuehrung>.<gesamtpreis>.Value = "0.00"
        xDoc...<angebots-lv>.<summenormalausfuehrung>.<angebotspreis>.Value = "0.00"
        xDoc...<angebots-lv>.<summenormalausfuehrung>.<ust>.<ustbetrag>.Value = "0.00"

        ' Because a Value write reaches only the first match, the loop visits every nested element
        ' and resets its first preisanteil1, preisanteil2, gesamt and pospreis descendant. Every
        ' such element at least three levels below angebots-lv has its parent among the visited
        ' ones, so it ends up at 0.00.
        For Each xel As XElement In xDoc...<angebots-lv>.Elements.Descendants
            xel...<preisanteil1>.Value = "0.00"
            xel...<preisanteil2>.Value = "0.00"
            xel...<gesamt>.Value = "0.00"
            xel...<pospreis>.Value = "0.00"
        Next

        Dim Trennstring As String = SettingsDateinameExport.Default.Bieterlücke
        ' Each al or bl element with any child node gets its whole content replaced by the
        ' separator text from the settings. Empty ones yield no nodes, so the loop never touches
        ' them.
        For Each x As XNode In xDoc...<angebots-lv>...<al>.Nodes
            x.Parent.Value = Trennstring
        Next

        For Each x As XNode In xDoc...<angebots-lv>...<bl>.Nodes
            x.Parent.Value = Trennstring
        Next

        ' When no kenndaten holds a bieter_auftragnehmer with child elements, a placeholder with
        ' only a firma name is added to the first kenndaten. Its attributes are removed so that
        ' the namespace declaration from the literal is dropped.
        If xDoc...<kenndaten>.<bieter_auftragnehmer>.Elements.Count = 0 Then
            Dim xKD As XElement = xDoc...<kenndaten>(0)

            xKD.Add(<bieter_auftragnehmer><firma><name>_Bieter</name></firma></bieter_auftragnehmer>)
            xDoc...<bieter_auftragnehmer>.Attributes.Remove()
        End If
        ' The placeholder texts overwrite the bidder data under angebots-lv. The address and email
        ' lines only take effect where those elements already exist, because the added placeholder
        ' has no kommunikation part and a Value write on an empty match does nothing.
        xDoc...<angebots-lv>.<kenndaten>.<bieter_auftragnehmer>.<firma>.<name>.Value = "_Bieter"
        xDoc...<angebots-lv>.<kenndaten>.<bieter_auftragnehmer>.<firma>.<kommunikation>.<adresse>.<strasse>.Value = "_Strasse"
        xDoc...<angebots-lv>.<kenndaten>.<bieter_auftragnehmer>.<firma>.<kommunikation>.<adresse>.<ort>.Value = "_Ort"
        xDoc...<angebots-lv>.<kenndaten>.<bieter_auftragnehmer>.<firma>.<kommunikation>.<adresse>.<plz>.Value = "_PLZ"
        xDoc...<angebots-lv>.<kenndaten>.<bieter_auftragnehmer>.<firma>.<kommunikation>.<adresse>.<land>.Value = "AUT"
        xDoc...<angebots-lv>.<kenndaten>.<bieter_auftragnehmer>.<firma>.<kommunikation>.<email>.Value = "_email"

        ' The first vorhaben and the first client name are taken (Nothing if absent) and written
        ' to the settings at once, before any pricing runs.
        Projektname = xDoc...<kenndaten>.<vorhaben>.Value
        Auftraggeber = xDoc...<auftraggeber>.<firma>.<name>.Value
        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.ProjektnameOriginalname = Projektname
        My.Settings.Save()

        Select Case G

            ' Five nested levels lead from each hg-liste down to positionen. Every child element
            ' of a folgeposition or of an ungeteilteposition below it is a candidate item, checked
            ' in document order.
            Case "H"
                For Each NodeHG As XElement In xDoc...<hg-liste>.Elements
                    For Each NodeOG As XElement In NodeHG...<og-liste>.Elements
                        For Each NodeLG As XElement In NodeOG...<lg-liste>.Elements
                            For Each NodeULG As XElement In NodeLG...<ulg-liste>.Elements
                                For Each NodePos As XElement In NodeULG...<positionen>.Elements
                                    For Each NodeFP As XElement In NodePos...<folgeposition>.Elements
                                        ' NodeFP is a child of a folgeposition, so the number is
                                        ' read from its parent's ftnr attribute.
                                        FolgeposNR = NodeFP.Parent.@ftnr
                                        Kurztext = Trim(NodeFP...<stichwort>.Value & NodeFP...<stichwort-kurz>.Value & NodeFP...<stichwort-luecke>.Value)
                                        Menge = FN_Komma(NodeFP...<lvmenge>.Value)
                                        EH = NodeFP...<einheit>.Value
                                        ' VB's = treats Nothing and "" alike. A child with no
                                        ' quantity or no unit in its subtree is skipped and does
                                        ' not use up a grid block; only items with both are
                                        ' priced.
                                        If Menge = Nothing Or EH = Nothing Then

                                        Else
                                            ' Nodes.Count counts the child nodes of every preis in
                                            ' the subtree. Exactly three is taken as a complete
                                            ' preis and overwritten in place; any other count,
                                            ' zero when there is no preis, appends a new preis and
                                            ' pospreis.
                                            If NodeFP...<preis>.Nodes.Count <> 3 Then
                                                ' The item's block starts at row CellZeile in column
                                                ' C: rows +0 to +3 hold preisanteil1, preisanteil2,
                                                ' gesamt and pospreis, and rows +4 and +5 are not
                                                ' read. For the third priced item CellZeile is 12,
                                                ' so rows 12 to 15 are read; a grid with fewer rows
                                                ' makes Rows throw.
                                                PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                                PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                                EP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                                PP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                                Dim xeLV1 As XElement = <preis>
                                                                            <preisanteil1><%= PRA1 %></preisanteil1>
                                                                            <preisanteil2><%= PRA2 %></preisanteil2>
                                                                            <gesamt><%= EP %></gesamt>
                                                                        </preis>
                                                ' ecleanxml refers to the same object as xeLV1.
                                                ' Removing its xmlns attribute drops the declaration
                                                ' the literal received from the imported namespace,
                                                ' and the call relies on that attribute being
                                                ' present.
                                                Dim ecleanxml As XElement = xeLV1
                                                ecleanxml = xeLV1
                                                ecleanxml.Attribute("xmlns").Remove()
                                                NodeFP.Add(ecleanxml)
                                                ' The new pospreis is appended after the new preis
                                                ' as the last child of the item.
                                                Dim xeLV2 As XElement = <pospreis><%= PP %></pospreis>
                                                NodeFP.Add(xeLV2)
                                                ' Strips the attributes of every pospreis in the
                                                ' item's subtree, which covers the literal's xmlns
                                                ' declaration as well as any attributes an existing
                                                ' pospreis had.
                                                NodeFP...<pospreis>.Attributes.Remove()
                                                ' Only a direct child nichtangeboten is removed,
                                                ' since the item now carries a price.
                                                NodeFP.<nichtangeboten>.Remove()
                                                ' The total adds the raw cell value converted by
                                                ' CType to Single, not the FN_Komma text written to
                                                ' the file, so the sum is accumulated at Single
                                                ' precision.
                                                SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                            Else
                                                ' This branch only replaces texts inside the
                                                ' existing elements and leaves any nichtangeboten
                                                ' child in place.
                                                NodeFP...<preisanteil1>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                                NodeFP...<preisanteil2>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                                NodeFP...<gesamt>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                                NodeFP...<pospreis>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                                SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                            End If
                                            ' Moves to the next six-row block; skipped items never
                                            ' reach this line.
                                            CellZeile = CellZeile + 6
                                        End If
                                    Next
                                    ' Same handling for the children of ungeteilteposition
                                    ' elements, except that the number is read from the child's
                                    ' own ftnr. The folgeposition items of a positionen element
                                    ' are handled before its ungeteilteposition items, and the
                                    ' grid blocks must follow that order.
                                    For Each NodeFP As XElement In NodePos...<ungeteilteposition>.Elements
                                        FolgeposNR = NodeFP.@ftnr
                                        Kurztext = Trim(NodeFP...<stichwort>.Value & NodeFP...<stichwort-kurz>.Value & NodeFP...<stichwort-luecke>.Value)
                                        Menge = FN_Komma(NodeFP...<lvmenge>.Value)
                                        EH = NodeFP...<einheit>.Value
                                        If Menge = Nothing Or EH = Nothing Then

                                        Else
                                            If NodeFP...<preis>.Nodes.Count <> 3 Then
                                                PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                                PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                                EP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                                PP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                                Dim xeLV1 As XElement = <preis>
                                                                            <preisanteil1><%= PRA1 %></preisanteil1>
                                                                            <preisanteil2><%= PRA2 %></preisanteil2>
                                                                            <gesamt><%= EP %></gesamt>
                                                                        </preis>
                                                Dim ecleanxml As XElement = xeLV1

                                                ecleanxml = xeLV1
                                                ecleanxml.Attribute("xmlns").Remove()
                                                NodeFP.Add(ecleanxml)
                                                Dim xeLV2 As XElement = <pospreis><%= PP %></pospreis>
                                                NodeFP.Add(xeLV2)
                                                NodeFP...<pospreis>.Attributes.Remove()
                                                NodeFP.<nichtangeboten>.Remove()
                                                SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                            Else
                                                NodeFP...<preisanteil1>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                                NodeFP...<preisanteil2>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                                NodeFP...<gesamt>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                                NodeFP...<pospreis>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                                SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                            End If

                                            CellZeile = CellZeile + 6
                                        End If
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next

                ' After pricing, the first attribute, heading and summe total divided by 100 of
                ' each hg-liste child are read into module fields, and likewise for its og-liste
                ' and lg-liste children. Each iteration overwrites them, so the last group read
                ' decides what they hold.
                For Each xNodeHG As XElement In xDoc...<hg-liste>.Elements
                    If xNodeHG.HasAttributes = True Then
                        SummeHG = CType(CDbl(xNodeHG...<summe>.<gesamt>.Value) / 100, String)
                        HG = xNodeHG.FirstAttribute.Value
                        ÜHG = xNodeHG...<ueberschrift>.Value
                    End If

                    For Each xNodeOG As XElement In xNodeHG...<og-liste>.Elements
                        If xNodeOG.HasAttributes = True Then
                            SummeOG = CType(CDbl(xNodeOG...<summe>.<gesamt>.Value) / 100, String)
                            OG = xNodeOG.FirstAttribute.Value
                            ÜOG = xNodeOG...<ueberschrift>.Value
                        End If

                        For Each xNodeLG As XElement In xNodeOG...<lg-liste>.Elements
                            If xNodeLG.HasAttributes = True Then
                                SummeLG = CType(CDbl(xNodeLG...<summe>.<gesamt>.Value) / 100, String)
                                LG = xNodeLG.FirstAttribute.Value
                                ÜLG = xNodeLG...<ueberschrift>.Value
                            End If
                        Next
                    Next
                Next

            ' Same walk, skip rule and six-row stepping as for H, starting at og-liste for files
            ' without that outer level.
            Case "O"
                For Each xNodeOG As XElement In xDoc...<og-liste>.Elements
                    For Each xNodeLG As XElement In xNodeOG...<lg-liste>.Elements
                        For Each xNodeULG As XElement In xNodeLG...<ulg-liste>.Elements
                            For Each xNodePos As XElement In xNodeULG...<positionen>.Elements
                                For Each xNodeFP As XElement In xNodePos...<folgeposition>.Elements
                                    FolgeposNR = xNodeFP.Parent.@ftnr
                                    Kurztext = Trim(xNodeFP...<stichwort>.Value & xNodeFP...<stichwort-kurz>.Value & xNodeFP...<stichwort-luecke>.Value)
                                    Menge = FN_Komma(xNodeFP...<lvmenge>.Value)
                                    EH = xNodeFP...<einheit>.Value
                                    If Menge = Nothing Or EH = Nothing Then

                                    Else
                                        If xNodeFP...<preis>.Nodes.Count <> 3 Then
                                            PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                            PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                            EP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                            PP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                            Dim xeLV1 As XElement = <preis>
                                                                        <preisanteil1><%= PRA1 %></preisanteil1>
                                                                        <preisanteil2><%= PRA2 %></preisanteil2>
                                                                        <gesamt><%= EP %></gesamt>
                                                                    </preis>

                                            Dim ecleanxml As XElement = xeLV1
                                            ecleanxml = xeLV1
                                            ecleanxml.Attribute("xmlns").Remove()
                                            xNodeFP.Add(ecleanxml)
                                            Dim xeLV2 As XElement = <pospreis><%= PP %></pospreis>
                                            xNodeFP.Add(xeLV2)
                                            xNodeFP...<pospreis>.Attributes.Remove()
                                            xNodeFP.<nichtangeboten>.Remove()
                                            SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                        Else
                                            xNodeFP...<preisanteil1>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                            xNodeFP...<preisanteil2>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                            xNodeFP...<gesamt>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                            xNodeFP...<pospreis>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                            SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                        End If
                                        CellZeile = CellZeile + 6
                                    End If
                                Next
                                For Each xNodeFP As XElement In xNodePos...<ungeteilteposition>.Elements
                                    FolgeposNR = xNodeFP.@ftnr
                                    Kurztext = Trim(xNodeFP...<stichwort>.Value & xNodeFP...<stichwort-kurz>.Value & xNodeFP...<stichwort-luecke>.Value)
                                    Menge = FN_Komma(xNodeFP...<lvmenge>.Value)
                                    EH = xNodeFP...<einheit>.Value
                                    If Menge = Nothing Or EH = Nothing Then

                                    Else
                                        If xNodeFP...<preis>.Nodes.Count <> 3 Then
                                            PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                            PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                            EP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                            PP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                            Dim xeLV1 As XElement = <preis>
                                                                        <preisanteil1><%= PRA1 %></preisanteil1>
                                                                        <preisanteil2><%= PRA2 %></preisanteil2>
                                                                        <gesamt><%= EP %></gesamt>
                                                                    </preis>

                                            Dim ecleanxml As XElement = xeLV1
                                            ecleanxml = xeLV1
                                            ecleanxml.Attribute("xmlns").Remove()
                                            xNodeFP.Add(ecleanxml)
                                            Dim xeLV2 As XElement = <pospreis><%= PP %></pospreis>
                                            xNodeFP.Add(xeLV2)
                                            xNodeFP...<pospreis>.Attributes.Remove()
                                            xNodeFP.<nichtangeboten>.Remove()
                                            SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                        Else
                                            xNodeFP...<preisanteil1>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                            xNodeFP...<preisanteil2>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                            xNodeFP...<gesamt>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                            xNodeFP...<pospreis>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                            SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                        End If

                                        CellZeile = CellZeile + 6
                                    End If
                                Next
                            Next
                        Next
                    Next
                Next

                ' Same group reading as for H, from og-liste downwards.
                For Each xNodeOG As XElement In xDoc...<og-liste>.Elements
                    If xNodeOG.HasAttributes = True Then
                        SummeOG = CType(CDbl(xNodeOG...<summe>.<gesamt>.Value) / 100, String)
                        OG = xNodeOG.FirstAttribute.Value
                        ÜOG = xNodeOG...<ueberschrift>.Value
                    End If

                    For Each xNodeLG As XElement In xNodeOG...<lg-liste>.Elements
                        If xNodeLG.HasAttributes = True Then
                            SummeLG = CType(CDbl(xNodeLG...<summe>.<gesamt>.Value) / 100, String)
                            LG = xNodeLG.FirstAttribute.Value
                            ÜLG = xNodeLG...<ueberschrift>.Value
                        End If
                    Next
                Next

            ' Same walk as the other layouts, starting directly at lg-liste.
            Case "L"
                For Each xNodeLG As XElement In xDoc...<lg-liste>.Elements
                    For Each xNodeULG As XElement In xNodeLG...<ulg-liste>.Elements
                        For Each xNodePos As XElement In xNodeULG...<positionen>.Elements
                            If xNodePos.HasAttributes = True Then

                            End If
                            For Each xNodeFP As XElement In xNodePos...<folgeposition>.Elements
                                FolgeposNR = xNodeFP.Parent.@ftnr
                                Kurztext = Trim(xNodeFP...<stichwort>.Value & xNodeFP...<stichwort-kurz>.Value & xNodeFP...<stichwort-luecke>.Value)
                                Menge = FN_Komma(xNodeFP...<lvmenge>.Value)
                                EH = xNodeFP...<einheit>.Value
                                If Menge = Nothing Or EH = Nothing Then

                                Else
                                    If xNodeFP...<preis>.Nodes.Count <> 3 Then
                                        PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                        PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                        EP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                        PP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                        Dim xeLV1 As XElement = <preis>
                                                                    <preisanteil1><%= PRA1 %></preisanteil1>
                                                                    <preisanteil2><%= PRA2 %></preisanteil2>
                                                                    <gesamt><%= EP %></gesamt>
                                                                </preis>

                                        Dim ecleanxml As XElement = xeLV1
                                        ecleanxml = xeLV1
                                        ecleanxml.Attribute("xmlns").Remove()
                                        xNodeFP.Add(ecleanxml)
                                        Dim xeLV2 As XElement = <pospreis><%= PP %></pospreis>
                                        xNodeFP.Add(xeLV2)
                                        xNodeFP...<pospreis>.Attributes.Remove()
                                        xNodeFP.<nichtangeboten>.Remove()
                                        SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                    Else
                                        xNodeFP...<preisanteil1>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                        xNodeFP...<preisanteil2>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                        xNodeFP...<gesamt>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                        xNodeFP...<pospreis>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                        SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                    End If
                                    CellZeile = CellZeile + 6
                                End If
                            Next
                            For Each xNodeFP As XElement In xNodePos...<ungeteilteposition>.Elements
                                FolgeposNR = xNodeFP.@ftnr
                                Kurztext = Trim(xNodeFP...<stichwort>.Value & xNodeFP...<stichwort-kurz>.Value & xNodeFP...<stichwort-luecke>.Value)
                                Menge = FN_Komma(xNodeFP...<lvmenge>.Value)
                                EH = xNodeFP...<einheit>.Value
                                If Menge = Nothing Or EH = Nothing Then

                                Else
                                    If xNodeFP...<preis>.Nodes.Count <> 3 Then
                                        PRA1 = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                        PRA2 = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                        EP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                        PP = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                        Dim xeLV1 As XElement = <preis>
                                                                    <preisanteil1><%= PRA1 %></preisanteil1>
                                                                    <preisanteil2><%= PRA2 %></preisanteil2>
                                                                    <gesamt><%= EP %></gesamt>
                                                                </preis>

                                        Dim ecleanxml As XElement = xeLV1
                                        ecleanxml = xeLV1
                                        ecleanxml.Attribute("xmlns").Remove()
                                        xNodeFP.Add(ecleanxml)
                                        Dim xeLV2 As XElement = <pospreis><%= PP %></pospreis>
                                        xNodeFP.Add(xeLV2)
                                        xNodeFP...<pospreis>.Attributes.Remove()
                                        xNodeFP.<nichtangeboten>.Remove()
                                        SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                    Else
                                        xNodeFP...<preisanteil1>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile).Cells(C).Value)
                                        xNodeFP...<preisanteil2>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 1).Cells(C).Value)
                                        xNodeFP...<gesamt>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 2).Cells(C).Value)
                                        xNodeFP...<pospreis>.Value = FN_Komma(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value)
                                        SummeVA = SummeVA + CType(Form1.DataGridView1.Rows(CellZeile + 3).Cells(C).Value, Single)
                                    End If

                                    CellZeile = CellZeile + 6
                                End If
                            Next
                        Next
                    Next
                Next
                ' Same group reading, limited to lg-liste.
                For Each xNodeLG As XElement In xDoc...<lg-liste>.Elements
                    If xNodeLG.HasAttributes = True Then
                        SummeLG = CType(CDbl(xNodeLG...<summe>.<gesamt>.Value) / 100, String)
                        LG = xNodeLG.FirstAttribute.Value
                        ÜLG = xNodeLG...<ueberschrift>.Value
                    End If
                Next
        End Select

        ' Writes the modified document to the chosen path, replacing a file that already exists
        ' there.
        xDoc.Save(FileNameExport)
        ' FormatNumber's fourth argument is UseParensForNegativeNumbers, so a negative total is
        ' shown in parentheses, while decimals and grouping follow the regional settings.
        MsgBox("Ausgabesumme von Spalte < " & Column_Name & "> auf Datenträger netto: " & "€ " & FormatNumber(SummeVA, , , TriState.True).ToString, MsgBoxStyle.OkOnly, Column_Name & " > Ausgabe auf Datenträger ÖN A2063 / 2009")
        SummeVA = 0

    End Sub
    ''' <summary>
    ''' Turns comma-decimal text into dot-decimal text by deleting every dot and then swapping
    ''' commas for dots, so "1.234,56" becomes "1234.56". Values must therefore come in
    ''' comma-decimal form. The parameter is untyped, so a numeric cell value is first converted to
    ''' String using the current culture; under a German culture 1234.5 becomes "1234,5" and then
    ''' "1234.5".
    ''' </summary>
    Public Function FN_Komma(ByVal sString) As Object

        sString = Replace(sString, ".", "")
        sString = Replace(sString, ",", ".")

        Return sString
    End Function
End Module
