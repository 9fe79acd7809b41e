' Loads a project XML file into Form1's grids. ProjektA2063_2021 picks the path, lets
' Projekt_vorbereiten return a group code, and passes both to Lesen. Lesen stores vorhaben, client
' name and preisbasis in My.Settings and names twelve VA columns in each grid. It then walks the
' group lists from the level the code names (H, O or L) down to the positions, sending one
' DataGridView1 row per position that has lvmenge and einheit; a second walk sends one
' DataGridView2 row per group with its sum. Group numbers and price values live in module fields
' that all loops share, and the method ends by rejecting an empty grid or running formatting, sums
' and recalculation in a fixed order.
Partial Module Module_Projekt_öffnen_A2063_2021

    ''' <summary>
    ''' Line count that ProjektA2063_2021 passes to Projekt_vorbereiten. Lesen later halves it for
    ''' the progress bar maximum, so it has to hold the file's count by the time Lesen runs. Nothing
    ''' in this module resets it, so it keeps its last value from one project to the next.
    ''' </summary>
    Dim ZeilenXML As Integer = 0
    ''' <summary>
    ''' Group numbers HG, OG, LG and ULG, their headings and sums, and the Grundtext and
    ''' Folgeposition numbers of the position being read. As module fields they outlive each loop
    ''' pass: a list child without attributes keeps its previous sibling's values, and the summary
    ''' walks read whatever the position walk left. Only HG and OG are cleared, in
    ''' ProjektA2063_2021, before a file is read.
    ''' </summary>
    Dim Projektname, Auftraggeber, HG, OG, LG, ULG, ÜHG, ÜOG, ÜLG, ÜULG, SummeHG, SummeOG, SummeLG, GRundtextNR, FolgeposNR As String
    ''' <summary>
    ''' Values for one DataGridView1 row: Pos, Z (herkunftskennzeichen text), W ("", "W" or "E"),
    ''' Kurztext, Menge, EH and the four base price values. Inside the row branch each one is
    ''' assigned before the row call, so no value leaks from one position into the next.
    ''' </summary>
    Dim Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP As String
    ''' <summary>
    ''' Twelve preisanteil1 values, one for each VA01Preis to VA12Preis element of the current
    ''' position. The two-digit index matches the VANamen entry that names grid column 11 plus that
    ''' index; for example, index 05 goes with column 16.
    ''' </summary>
    Dim PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12 As String
    ''' <summary>
    ''' Twelve preisanteil2 values from the same VAnnPreis elements. In the row call they come after
    ''' all twelve PRA1 values and are not interleaved with them.
    ''' </summary>
    Dim PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12 As String
    ''' <summary>
    ''' Twelve gesamt values, each read as a direct child of its VAnnPreis element. The base gesamt
    ''' works differently: it is the first gesamt found anywhere below the position.
    ''' </summary>
    Dim EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12 As String
    ''' <summary>
    ''' Twelve positionspreis values from the VAnnPreis elements. The base value comes from an
    ''' element named pospreis, so the base and the VA blocks use different element names for this
    ''' field.
    ''' </summary>
    Dim PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12 As String

    ''' <summary>
    ''' Opens a project as ProjektB2063 does: the path (a double-clicked one first) becomes the
    ''' save path, the file becomes the working copy Kalk_Temp.onlv that saving, export and the
    ''' long text read, and Lesen fills the grids from the file's top group level.
    ''' </summary>
    Public Sub ProjektA2063_2021(ByVal DateiProjektDClick As String, Optional ByVal FileNameProjekt As String = "")
        ' Clears the two top group numbers so that Lesen's fallback writes two spaces when the
        ' file has no HG or OG level. LG, ULG and the other fields keep their earlier values until
        ' the walk overwrites them.
        HG = Nothing : OG = Nothing
        ' A double-clicked path takes precedence over the optional argument. VB treats Nothing and
        ' an empty string as equal here, so an empty or Nothing first argument leaves
        ' FileNameProjekt unchanged.
        If DateiProjektDClick <> "" Then FileNameProjekt = DateiProjektDClick
        ' Projekt_vorbereiten runs first because its result is an argument to Lesen. It receives
        ' the path, the schema namespace and ZeilenXML, and it returns the code that Lesen's
        ' Select Case branches on. Any code other than H, O or L adds no position rows.
        Lesen(FileNameProjekt, Projekt_vorbereiten(FileNameProjekt, "http://www.oenorm.at/schema/A2063/2021-03-01", ZeilenXML))
        ' Lesen makes the progress bar visible before the walk. The bar is hidden only here, after
        ' Lesen returns, and this includes the case where Lesen ended in the empty-project branch.
        ' If Lesen throws an exception, this line is skipped.
        Form1.ToolStripProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Gruppe sets where the walk starts: H at hg-liste, O at og-liste, L at lg-liste. Each branch
    ''' makes two passes over the parsed document. The first writes position rows to DataGridView1,
    ''' and the second writes group sum rows to DataGridView2. Because Lesen is Public it can run
    ''' without ProjektA2063_2021's reset of HG and OG, and in that case earlier values carry over.
    ''' </summary>
    Public Sub Lesen(FileNameProjekt As String, Gruppe As String)
        ' ZParagraph numbers the position rows. It is raised before each row call, so the first
        ' row gets 1 and the last row equals the number of positions written.
        Dim ZeilenGesamt As Integer = 0, ZParagraph As Integer = 0, ZTabelle As Integer = 0

        Dim xdoc As XDocument = New XDocument

        ' XDocument.Load parses the whole file into memory. A missing file or malformed XML
        ' throws, and since there is no handler here the exception reaches the caller before any
        ' setting or grid is changed.
        xdoc = XDocument.Load(FileNameProjekt)

        ' ZeileD goes up by six for each position row passed to the grid. This is the same factor
        ' the status label later divides the row count by.
        Dim ZeileD As Integer = 0

        ' The Value helper on a sequence returns the text of the first matching element, or
        ' Nothing if there is none. Names in "{namespace}local" form match only elements in
        ' exactly that namespace, so a file in another namespace yields Nothing throughout.
        Projektname = xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}kenndaten").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}vorhaben").Value

        ' The client name is the first auftraggeber/firma/name chain in document order. If no such
        ' chain exists, Auftraggeber is Nothing, and the title bar later shows an empty client.
        Auftraggeber = xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}auftraggeber").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}firma").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}name").Value

        My.Settings.Auftraggeber = Auftraggeber

        My.Settings.Projektname = Projektname
        ' Both the working name and ProjektnameOriginalname receive the file's vorhaben text. The
        ' title bar at the end of Lesen reads ProjektnameOriginalname back.
        My.Settings.ProjektnameOriginalname = Projektname

        ' Saving happens before any grid is filled, so the stored name and client stay changed
        ' even if the later walk fails.
        My.Settings.Save()

        ' Columns 12 to 23 of all three grids take the trimmed VANamen entries VA01 to VA12, so
        ' the column index is 11 plus the VA number; VA07, for example, names column 18. Trim of
        ' Nothing returns an empty string, so a missing entry gives an empty column name.
        Dim Str001UBZ As String = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01").Value)

        ' Each grid needs at least 24 columns before Lesen runs, because indexes up to 23 are
        ' addressed. The same name goes to the same index in all three grids.
        Form1.DataGridView1.Columns(12).Name = Str001UBZ
        Form1.DataGridView2.Columns(12).Name = Str001UBZ
        Form1.DataGridView3.Columns(12).Name = Str001UBZ

        ' Str001UBZ is reused for every VA entry. Each value is written to the three grids before
        ' the next read overwrites it.
        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02").Value)

        Form1.DataGridView1.Columns(13).Name = Str001UBZ
        Form1.DataGridView2.Columns(13).Name = Str001UBZ
        Form1.DataGridView3.Columns(13).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03").Value)

        Form1.DataGridView1.Columns(14).Name = Str001UBZ
        Form1.DataGridView2.Columns(14).Name = Str001UBZ
        Form1.DataGridView3.Columns(14).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04").Value)

        Form1.DataGridView1.Columns(15).Name = Str001UBZ
        Form1.DataGridView2.Columns(15).Name = Str001UBZ
        Form1.DataGridView3.Columns(15).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05").Value)

        Form1.DataGridView1.Columns(16).Name = Str001UBZ
        Form1.DataGridView2.Columns(16).Name = Str001UBZ
        Form1.DataGridView3.Columns(16).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06").Value)

        Form1.DataGridView1.Columns(17).Name = Str001UBZ
        Form1.DataGridView2.Columns(17).Name = Str001UBZ
        Form1.DataGridView3.Columns(17).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07").Value)

        Form1.DataGridView1.Columns(18).Name = Str001UBZ
        Form1.DataGridView2.Columns(18).Name = Str001UBZ
        Form1.DataGridView3.Columns(18).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08").Value)

        Form1.DataGridView1.Columns(19).Name = Str001UBZ
        Form1.DataGridView2.Columns(19).Name = Str001UBZ
        Form1.DataGridView3.Columns(19).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09").Value)

        Form1.DataGridView1.Columns(20).Name = Str001UBZ
        Form1.DataGridView2.Columns(20).Name = Str001UBZ
        Form1.DataGridView3.Columns(20).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10").Value)

        Form1.DataGridView1.Columns(21).Name = Str001UBZ
        Form1.DataGridView2.Columns(21).Name = Str001UBZ
        Form1.DataGridView3.Columns(21).Name = Str001UBZ

        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11").Value)

        Form1.DataGridView1.Columns(22).Name = Str001UBZ
        Form1.DataGridView2.Columns(22).Name = Str001UBZ
        Form1.DataGridView3.Columns(22).Name = Str001UBZ

        ' VA12 is the last entry read. Further VANamen children are ignored, and missing ones
        ' leave their columns with empty names.
        Str001UBZ = Trim(xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VANamen").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12").Value)

        Form1.DataGridView1.Columns(23).Name = Str001UBZ
        Form1.DataGridView2.Columns(23).Name = Str001UBZ
        Form1.DataGridView3.Columns(23).Name = Str001UBZ

        ' The / operator divides as floating point, and assigning the result to the Integer
        ' Maximum rounds half to even. For example, ZeilenXML 7 gives 3.5, which becomes 4, while
        ' 5 gives 2.5, which becomes 2. If ZeilenXML is still 0, the maximum is 0.
        Form1.ToolStripProgressBar1.Maximum = ZeilenXML / 2
        ' Value is reset before the bar is shown; any later progress step has to keep it between 0
        ' and Maximum.
        Form1.ToolStripProgressBar1.Value = 0
        ' The bar becomes visible only after the column names are set. ProjektA2063_2021 hides it
        ' again once Lesen returns.
        Form1.ToolStripProgressBar1.Visible = True

        ' This takes the full text of the first preisbasis element, including text inside any
        ' child elements.
        Dim datum As String = xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisbasis").Value
        ' A missing preisbasis gives Nothing, which VB compares equal to an empty string, so both
        ' a missing and an empty preisbasis take the Else branch.
        If datum <> "" Then
            ' The stored date is the raw file text. It is neither parsed nor reformatted, and
            ' Label3 shows it unchanged.
            My.Settings.Angebotsabgabe = datum
            My.Settings.Save()
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Preisbasis: " & datum
        Else
            ' The fallback uses today's date in the current culture's short format. Label3 asks
            ' the user to check it, and the setting is saved only after the label is set.
            My.Settings.Angebotsabgabe = Date.Today.ToShortDateString
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Bitte Datum Preisbasis prüfen: " & Date.Today.ToShortDateString
            My.Settings.Save()
        End If

        ' Gruppe names the highest group level in the file. H walks from hg to og to lg to ulg to
        ' positionen; O starts at og-liste and L at lg-liste. The position handling inside is
        ' identical in six loops (two per branch), and those copies have to stay in step so that
        ' files with different top levels give the same rows.
        Select Case Gruppe
            Case "H"
                'Hauptgruppen ohne Positionsliste

                For Each Item2 As XElement In xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}hg-liste").Elements

                    ' Only children with attributes are treated as HG headers. A child without
                    ' attributes still has its subtree walked, reusing HG from the previous
                    ' sibling, or Nothing if it comes first.
                    If Item2.HasAttributes = True Then

                        ' Of this block, only HG reaches the position rows. SummeHG and ÜHG are
                        ' read again, converted by FN_Punkt, in the summary walk that fills
                        ' DataGridView2.
                        SummeHG = Item2.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value
                        ' FirstAttribute takes whichever attribute comes first in the file,
                        ' whatever its name, so the HG number depends on the attribute order in
                        ' the XML.
                        HG = Item2.FirstAttribute.Value
                        ÜHG = Item2.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                    End If

                    ' Descendants searches the whole subtree of the HG child, so og-liste need not
                    ' be a direct child. Every child element of each og-liste found becomes an OG
                    ' candidate.
                    For Each Item3 As XElement In Item2.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}og-liste").Elements

                        ' The same attribute rule applies as for HG: an OG child without
                        ' attributes keeps the OG number of its previous sibling.
                        If Item3.HasAttributes = True Then

                            SummeOG = Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value
                            ' OG goes into every position row below this element until the next OG
                            ' child with attributes replaces it.
                            OG = Item3.FirstAttribute.Value
                            ÜOG = Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                        End If

                        ' lg-liste children form the third level. Like the levels above, they are
                        ' found at any depth below the current OG child.
                        For Each Item4 As XElement In Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lg-liste").Elements

                            If Item4.HasAttributes = True Then

                                ' SummeLG is raw text at this point; only the summary walk
                                ' converts it with FN_Punkt before it is shown.
                                SummeLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value
                                ' LG is the last group number passed to the row call. ULG is not
                                ' passed on its own but forms the front of Pos.
                                LG = Item4.FirstAttribute.Value
                                ÜLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                            End If

                            ' ulg-liste children supply ULG, which prefixes every Pos built below
                            ' them.
                            For Each Item5 As XElement In Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ulg-liste").Elements

                                If Item5.HasAttributes = True Then

                                    ' ULG is set only for children with attributes. A child
                                    ' without attributes builds Pos from the previous sibling's
                                    ' ULG.
                                    ULG = Item5.FirstAttribute.Value
                                    ÜULG = Item5.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                                End If

                                ' Each child of positionen is one Grundtext. Its Folgeposition
                                ' loop runs fully before its ungeteilteposition loop, so all
                                ' Folgeposition rows of a Grundtext come before its ungeteilte
                                ' rows, whatever their order in the file.
                                For Each Item6 As XElement In Item5.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}positionen").Elements

                                    If Item6.HasAttributes = True Then

                                        ' GRundtextNR is the middle part of Pos. Like the group
                                        ' numbers, it comes from the first attribute, whatever
                                        ' that attribute is named.
                                        GRundtextNR = Item6.FirstAttribute.Value

                                    End If

                                    ' Item7 is each child element of each folgeposition under this
                                    ' Grundtext, not the folgeposition itself. The lvmenge and
                                    ' einheit test below decides which children produce a row.
                                    For Each Item7 In Item6.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}folgeposition").Elements

                                        ' Because Item7 is a child, its parent is the
                                        ' folgeposition, whose ftnr attribute gives FolgeposNR.
                                        ' The attribute axis returns Nothing when ftnr is missing,
                                        ' and & then adds nothing to Pos.
                                        FolgeposNR = Item7.Parent.@ftnr

                                        ' Kurztext is stichwort directly followed by
                                        ' stichwort-kurz, then a space and stichwort-luecke,
                                        ' trimmed at both ends. For example, "Beton", "" and ""
                                        ' give "Beton " and trim to "Beton". Descendants matches
                                        ' exact names, so stichwort does not also pick up
                                        ' stichwort-kurz.
                                        Kurztext = Trim(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort").Value & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-kurz").Value & " " & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-luecke").Value)


                                        ' FN_Punkt converts the lvmenge text before the emptiness
                                        ' test, so the test sees FN_Punkt's result, not the raw
                                        ' text.
                                        Menge = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lvmenge").Value)
                                        ' EH is the raw einheit text, taken without any
                                        ' conversion.
                                        EH = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}einheit").Value


                                        ' A row is written only when Menge and EH are both
                                        ' non-empty, with Nothing and "" treated alike. A Menge of
                                        ' "0" is non-empty and still passes. Children that fail
                                        ' the test change neither ZParagraph nor ZeileD.
                                        If Menge <> Nothing AndAlso EH <> Nothing Then

                                            ' preis.Value joins all text below the preis element.
                                            ' Only a missing preis, or one with no text at all,
                                            ' selects the zero branch.
                                            If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preis").Value = Nothing Then
                                                ' The zero defaults are the text "0.00", so the grid
                                                ' receives a string for each base value in every
                                                ' case.
                                                BasisPRA1 = "0.00"
                                                BasisPRA2 = "0.00"
                                                BasisEP = "0.00"
                                                BasisPP = "0.00"
                                            Else
                                                ' Each base value is the first matching element
                                                ' anywhere below Item7 in document order, not only
                                                ' inside preis. If a VAnnPreis block comes before
                                                ' the base values in the file, its preisanteil1 is
                                                ' the one found.
                                                BasisPRA1 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                                BasisPRA2 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                                ' BasisEP reads the first gesamt descendant. The VA
                                                ' reads below take gesamt only as a direct child of
                                                ' their VAnnPreis.
                                                BasisEP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                                ' The base total is read from pospreis, while the VA
                                                ' totals use positionspreis.
                                                BasisPP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}pospreis").Value)
                                            End If


                                            ' Z is the first herkunftskennzeichen text. A missing
                                            ' or empty element gives "".
                                            If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value <> "" Then
                                                Z = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value
                                            Else
                                                Z = ""
                                            End If


                                            ' W is cleared before the scan, so a position without
                                            ' pzzv, or without any of the three markers, gets ""
                                            ' rather than the previous position's mark.
                                            W = ""
                                            ' Elements takes only direct pzzv children of Item7,
                                            ' and all their descendants are scanned. The last
                                            ' marker in document order wins: wahlposition followed
                                            ' by eventualposition gives "E". LocalName ignores the
                                            ' namespace.
                                            For Each xe In Item7.Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}pzzv").Descendants

                                                ' The three tests are separate Ifs, so a later
                                                ' normalposition resets an earlier "W" or "E" back
                                                ' to "".
                                                If xe.Name.LocalName = "normalposition" Then W = ""
                                                If xe.Name.LocalName = "wahlposition" Then W = "W"
                                                If xe.Name.LocalName = "eventualposition" Then W = "E"

                                            Next

                                            ' Pos joins the three numbers without separators. For
                                            ' example, ULG "01", Grundtext "02" and ftnr "A" give
                                            ' "0102A".
                                            Pos = ULG & GRundtextNR & FolgeposNR

                                            ' When no HG or OG child with attributes has been read
                                            ' since the reset, these are Nothing, and the grid
                                            ' receives two spaces instead. Once set, the two
                                            ' spaces remain for later rows and for the summary
                                            ' walk.
                                            If HG = Nothing Then HG = "  "
                                            If OG = Nothing Then OG = "  "

                                            ' The counter is raised before the row call, so the
                                            ' value passed is the row's own number.
                                            ZParagraph += 1

                                            ' Each VA read takes direct children of the first
                                            ' VAnnPreis element below Item7. A position without
                                            ' VA01Preis passes Nothing into FN_Punkt.
                                            PRA1VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            ' VA02 to VA12 repeat the VA01 pattern, with only the
                                            ' element name changed. A thirteenth VA would need new
                                            ' fields, a new column and new row-call arguments in
                                            ' all six loops.
                                            PRA1VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            ' The call takes 38 arguments in fixed order: row
                                            ' number, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH,
                                            ' the four base values, then the twelve PRA1 and
                                            ' twelve PRA2 values. This order must match the
                                            ' parameter list of RowsDataGridView1_Pro.
                                            Form1.RowsDataGridView1_Pro(ZParagraph, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                            ' ZeileD is local to Lesen and restarts at 0 on each
                                            ' call.
                                            ZeileD = ZeileD + 6

                                        End If

                                    Next Item7

                                    ' This loop handles children of ungeteilteposition the same
                                    ' way as the Folgeposition loop. FolgeposNR now comes from the
                                    ' ungeteilteposition's ftnr, and without one Pos is just ULG
                                    ' and GRundtextNR.
                                    For Each Item7 In Item6.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ungeteilteposition").Elements

                                        ' FolgeposNR is reassigned for every child, so a missing
                                        ' ftnr gives Nothing rather than the previous
                                        ' Folgeposition's number.
                                        FolgeposNR = Item7.Parent.@ftnr

                                        ' Kurztext is built exactly as for Folgepositionen, from
                                        ' this child's own stichwort elements.
                                        Kurztext = Trim(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort").Value & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-kurz").Value & " " & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-luecke").Value)

                                        ' Menge also goes through FN_Punkt here, so both loops
                                        ' give the grid Menge text in the same form.
                                        Menge = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lvmenge").Value)
                                        EH = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}einheit").Value


                                        ' The same non-empty test on Menge and EH decides whether
                                        ' this child becomes a row; other children are skipped.
                                        If Menge <> Nothing AndAlso EH <> Nothing Then

                                            ' Missing price text again yields four "0.00" base
                                            ' values.
                                            If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preis").Value = Nothing Then
                                                BasisPRA1 = "0.00"
                                                BasisPRA2 = "0.00"
                                                BasisEP = "0.00"
                                                BasisPP = "0.00"
                                            Else
                                                BasisPRA1 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                                BasisPRA2 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                                BasisEP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                                BasisPP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}pospreis").Value)
                                            End If


                                            ' Z and W are recomputed for this child and never
                                            ' taken from the Folgeposition loop that ran before
                                            ' it.
                                            If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value <> "" Then
                                                Z = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value
                                            Else
                                                Z = ""
                                            End If


                                            W = ""
                                            For Each xe In Item7.Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}pzzv").Descendants

                                                If xe.Name.LocalName = "normalposition" Then W = ""
                                                If xe.Name.LocalName = "wahlposition" Then W = "W"
                                                If xe.Name.LocalName = "eventualposition" Then W = "E"

                                            Next

                                            ' With ftnr taken from the ungeteilteposition, Pos has
                                            ' the same ULG, Grundtext and ftnr shape as for
                                            ' Folgepositionen.
                                            Pos = ULG & GRundtextNR & FolgeposNR

                                            ' In the HG branch these fallbacks apply only while no
                                            ' HG or OG child with attributes has been read.
                                            If HG = Nothing Then HG = "  "
                                            If OG = Nothing Then OG = "  "

                                            ' ZParagraph continues across both loops and all
                                            ' groups, so row numbers carry on from the
                                            ' Folgepositionen without restarting.
                                            ZParagraph += 1

                                            ' VA prices come from this child's own VAnnPreis
                                            ' elements, and a missing block passes Nothing into
                                            ' FN_Punkt, as in the Folgeposition loop.
                                            PRA1VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            PRA1VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            PRA2VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            EPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            PPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                            ' This is the same 38-argument call as for
                                            ' Folgepositionen. Both position kinds land in
                                            ' DataGridView1 in the order they are visited.
                                            Form1.RowsDataGridView1_Pro(ZParagraph, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                            ' Same step of six as in the Folgeposition loop.
                                            ZeileD = ZeileD + 6

                                        End If

                                    Next Item7

                                Next Item6

                            Next Item5

                        Next Item4

                    Next Item3

                Next Item2

                'Summen der HG´s einlesen - Schreiben der Summe der HG´s, OG´s und LG´s in DataGridView2 (2)

                For Each Item2 As XElement In xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}hg-liste").Elements

                    ' This second walk revisits the same HG, OG and LG children and writes one
                    ' DataGridView2 row per child with attributes. It does not enter ULG lists or
                    ' positions, and it starts only after DataGridView1 holds all position rows.
                    If Item2.HasAttributes = True Then

                        ' The sum is the first summe/gesamt anywhere below the HG child in
                        ' document order, converted by FN_Punkt before it is passed on.
                        SummeHG = FN_Punkt(Item2.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                        ' HG is overwritten again here, so after this walk it holds the number of
                        ' the last HG child with attributes.
                        HG = Item2.FirstAttribute.Value
                        ÜHG = Item2.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                        ' The HG row passes the number, two spaces for OG and LG, the heading as
                        ' the fourth argument and the sum as the seventh. OG and LG rows shift
                        ' heading and sum one place to the right per level.
                        Form1.RowsDataGridView2(HG, "  ", "  ", ÜHG, "", "", SummeHG, "", "")

                    End If

                    ' Descendants finds OG lists anywhere under this HG, as in the position walk,
                    ' so every OG seen there also gets a sum row.
                    For Each Item3 As XElement In Item2.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}og-liste").Elements

                        If Item3.HasAttributes = True Then

                            ' FN_Punkt converts the OG sum here; the first walk's SummeOG was raw
                            ' text.
                            SummeOG = FN_Punkt(Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                            OG = Item3.FirstAttribute.Value
                            ÜOG = Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                            ' The OG row carries the enclosing HG, two spaces for LG, the heading
                            ' as the fifth argument and the sum as the eighth.
                            Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")

                        End If

                        ' Only LG is read below OG in this walk.
                        For Each Item4 As XElement In Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lg-liste").Elements

                            If Item4.HasAttributes = True Then

                                ' The LG sum is likewise the first summe/gesamt below the LG
                                ' child, converted by FN_Punkt.
                                SummeLG = FN_Punkt(Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                LG = Item4.FirstAttribute.Value
                                ÜLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                                ' The LG row puts the heading in the sixth argument and the sum in
                                ' the ninth, so each level's heading and sum sit in their own
                                ' argument positions.
                                Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                            End If

                        Next Item4

                    Next Item3

                Next Item2


            ' Files whose top level is og-liste start here. HG is never read in this branch and
            ' comes only from the module field.
            Case "O"
                'Obergruppen ohne Positionsliste

                For Each Item3 As XElement In xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}og-liste").Elements

                    ' OG headers need attributes, as in the HG branch. An OG child without them
                    ' that comes first leaves OG at Nothing after the reset, and the position
                    ' fallback turns that into two spaces.
                    If Item3.HasAttributes = True Then

                        ' SummeOG is read raw here, and again, converted, in the OG summary walk
                        ' below.
                        SummeOG = Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value
                        ' As in the HG branch, the first attribute supplies the number, whatever
                        ' it is named.
                        OG = Item3.FirstAttribute.Value
                        ÜOG = Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                    End If

                    ' LG lists are found at any depth below each OG child.
                    For Each Item4 As XElement In Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lg-liste").Elements

                        If Item4.HasAttributes = True Then

                            SummeLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value
                            LG = Item4.FirstAttribute.Value
                            ÜLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                        End If

                        ' The ULG level works as in the HG branch and feeds only the front of Pos.
                        For Each Item5 As XElement In Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ulg-liste").Elements

                            If Item5.HasAttributes = True Then

                                ' A ULG child without attributes keeps the previous ULG value.
                                ULG = Item5.FirstAttribute.Value
                                ÜULG = Item5.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                            End If

                            ' positionen children are Grundtexte; Folgeposition rows for one
                            ' Grundtext are all written before its ungeteilte rows.
                            For Each Item6 As XElement In Item5.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}positionen").Elements

                                If Item6.HasAttributes = True Then

                                    ' GRundtextNR stays set for all positions of this Grundtext.
                                    GRundtextNR = Item6.FirstAttribute.Value

                                End If

                                ' Each child of each folgeposition is tested separately for
                                ' lvmenge and einheit.
                                For Each Item7 In Item6.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}folgeposition").Elements

                                    ' ftnr is read from the folgeposition that contains this
                                    ' child.
                                    FolgeposNR = Item7.Parent.@ftnr

                                    ' stichwort and stichwort-kurz are joined without a separator;
                                    ' a space goes only before stichwort-luecke.
                                    Kurztext = Trim(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort").Value & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-kurz").Value & " " & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-luecke").Value)

                                    ' Menge is FN_Punkt's result, and it is tested for emptiness
                                    ' before any price is read.
                                    Menge = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lvmenge").Value)
                                    EH = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}einheit").Value

                                    ' Rows need both Menge and EH; a zero Menge still counts as
                                    ' present.
                                    If Menge <> Nothing AndAlso EH <> Nothing Then

                                        ' No preis text at all means zero base values.
                                        If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preis").Value = Nothing Then
                                            BasisPRA1 = "0.00"
                                            BasisPRA2 = "0.00"
                                            BasisEP = "0.00"
                                            BasisPP = "0.00"
                                        Else
                                            ' Base values again come from the first preisanteil1,
                                            ' preisanteil2, gesamt and pospreis anywhere below the
                                            ' child.
                                            BasisPRA1 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            BasisPRA2 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            BasisEP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            BasisPP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}pospreis").Value)
                                        End If

                                        ' A missing herkunftskennzeichen yields "" for Z.
                                        If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value <> "" Then
                                            Z = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If


                                        ' W restarts at "" for each row, and the last marker in
                                        ' pzzv wins.
                                        W = ""
                                        For Each xe In Item7.Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}pzzv").Descendants

                                            If xe.Name.LocalName = "normalposition" Then W = ""
                                            If xe.Name.LocalName = "wahlposition" Then W = "W"
                                            If xe.Name.LocalName = "eventualposition" Then W = "E"

                                        Next

                                        ' Pos has the same three-part shape as in the HG branch.
                                        Pos = ULG & GRundtextNR & FolgeposNR

                                        ' HG has no source in the file in this branch. After the
                                        ' reset it is Nothing at the first row and two spaces from
                                        ' then on. OG is Nothing only when no OG child with
                                        ' attributes has been read.
                                        If HG = Nothing Then HG = "  "
                                        If OG = Nothing Then OG = "  "

                                        ' Row numbering continues across all OG children.
                                        ZParagraph += 1

                                        ' VA blocks are read as in the HG branch: first VAnnPreis
                                        ' below the child, direct child elements only.
                                        PRA1VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        ' Same 38-argument row call, with HG coming from the
                                        ' module field.
                                        Form1.RowsDataGridView1_Pro(ZParagraph, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                        ' ZeileD advances by six per row written.
                                        ZeileD = ZeileD + 6

                                    End If

                                Next Item7

                                ' The ungeteilteposition children of the same Grundtext follow the
                                ' Folgeposition rows.
                                For Each Item7 In Item6.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ungeteilteposition").Elements

                                    ' ftnr comes from the ungeteilteposition itself. Without it,
                                    ' Pos is ULG and GRundtextNR alone.
                                    FolgeposNR = Item7.Parent.@ftnr

                                    Kurztext = Trim(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort").Value & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-kurz").Value & " " & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-luecke").Value)

                                    ' Menge passes through FN_Punkt before the emptiness test, as
                                    ' in every other loop.
                                    Menge = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lvmenge").Value)
                                    EH = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}einheit").Value

                                    ' Children without lvmenge or einheit are skipped.
                                    If Menge <> Nothing AndAlso EH <> Nothing Then

                                        ' The test is on the joined text of preis, not on whether
                                        ' its price children exist.
                                        If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preis").Value = Nothing Then
                                            BasisPRA1 = "0.00"
                                            BasisPRA2 = "0.00"
                                            BasisEP = "0.00"
                                            BasisPP = "0.00"
                                        Else
                                            BasisPRA1 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                            BasisPRA2 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                            BasisEP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                            BasisPP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}pospreis").Value)
                                        End If

                                        ' Z is recomputed for every row.
                                        If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value <> "" Then
                                            Z = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If


                                        ' W is reset before scanning this child's pzzv
                                        ' descendants.
                                        W = ""
                                        For Each xe In Item7.Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}pzzv").Descendants

                                            If xe.Name.LocalName = "normalposition" Then W = ""
                                            If xe.Name.LocalName = "wahlposition" Then W = "W"
                                            If xe.Name.LocalName = "eventualposition" Then W = "E"

                                        Next

                                        ' The same Pos shape as for Folgepositionen.
                                        Pos = ULG & GRundtextNR & FolgeposNR

                                        ' This is the same HG and OG fallback. HG is already two
                                        ' spaces if any row has been written since the reset.
                                        If HG = Nothing Then HG = "  "
                                        If OG = Nothing Then OG = "  "

                                        ' ZParagraph continues from the Folgeposition rows.
                                        ZParagraph += 1

                                        ' VA values of the ungeteilteposition child, read the same
                                        ' way as elsewhere.
                                        PRA1VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        PRA1VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        PRA2VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        EPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        PPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                        ' Row call with the same argument order as the other five
                                        ' loops.
                                        Form1.RowsDataGridView1_Pro(ZParagraph, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                        ZeileD = ZeileD + 6

                                    End If

                                Next Item7

                            Next Item6

                        Next Item5

                    Next Item4

                Next Item3

                'Summen der OG´s einlesen - Schreiben der Summe der OG´s in DataGridView2 (2) - 061219

                For Each Item3 As XElement In xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}og-liste").Elements

                    ' The summary walk in this branch also starts at og-liste, so no HG rows are
                    ' written; OG rows follow the order of og-liste children in the file.
                    If Item3.HasAttributes = True Then

                        ' The OG sum is converted with FN_Punkt before it is passed on.
                        SummeOG = FN_Punkt(Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                        OG = Item3.FirstAttribute.Value
                        ÜOG = Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                        ' HG is whatever the module field holds: two spaces once any position row
                        ' has been written after the reset, otherwise Nothing.
                        Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")

                    End If

                    ' LG lists are searched within each OG child, as in the position walk.
                    For Each Item4 As XElement In Item3.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lg-liste").Elements

                        If Item4.HasAttributes = True Then

                            SummeLG = FN_Punkt(Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                            LG = Item4.FirstAttribute.Value
                            ÜLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                            ' LG rows carry this walk's OG and the same HG field value as the OG
                            ' rows.
                            Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                        End If

                    Next Item4
                Next Item3


            ' Files whose top level is lg-liste start here. HG and OG both come from the module
            ' fields, so after the reset both reach the grid as two spaces.
            Case "L"
                'Leistungsgruppen ohne Positionsliste

                For Each Item4 As XElement In xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lg-liste").Elements

                    ' LG headers need attributes; without them LG keeps the previous value, which
                    ' the reset does not clear.
                    If Item4.HasAttributes = True Then

                        ' Raw SummeLG; the summary walk below reads it again through FN_Punkt.
                        SummeLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value
                        LG = Item4.FirstAttribute.Value
                        ÜLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                    End If

                    ' ULG lists are found at any depth below each LG child.
                    For Each Item5 As XElement In Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ulg-liste").Elements

                        If Item5.HasAttributes = True Then

                            ULG = Item5.FirstAttribute.Value
                            ÜULG = Item5.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                        End If

                        ' One Grundtext per positionen child, with Folgeposition rows first.
                        For Each Item6 As XElement In Item5.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}positionen").Elements

                            If Item6.HasAttributes = True Then

                                GRundtextNR = Item6.FirstAttribute.Value

                            End If

                            ' Every child of every folgeposition is a row candidate.
                            For Each Item7 In Item6.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}folgeposition").Elements

                                ' FolgeposNR is taken from the containing folgeposition's ftnr.
                                FolgeposNR = Item7.Parent.@ftnr

                                ' Kurztext is built the same way as in the other branches, then
                                ' trimmed.
                                Kurztext = Trim(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort").Value & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-kurz").Value & " " & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-luecke").Value)

                                Menge = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lvmenge").Value)
                                EH = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}einheit").Value


                                ' Menge and EH must both be non-empty for a row.
                                If Menge <> Nothing AndAlso EH <> Nothing Then


                                    ' Base prices default to "0.00" when preis has no text.
                                    If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preis").Value = Nothing Then
                                        BasisPRA1 = "0.00"
                                        BasisPRA2 = "0.00"
                                        BasisEP = "0.00"
                                        BasisPP = "0.00"
                                    Else
                                        BasisPRA1 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        BasisPRA2 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        BasisEP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        BasisPP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}pospreis").Value)
                                    End If


                                    If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value <> "" Then
                                        Z = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value
                                    Else
                                        Z = ""
                                    End If


                                    ' W starts empty for each row; pzzv markers may set it to "W"
                                    ' or "E".
                                    W = ""
                                    For Each xe In Item7.Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}pzzv").Descendants

                                        If xe.Name.LocalName = "normalposition" Then W = ""
                                        If xe.Name.LocalName = "wahlposition" Then W = "W"
                                        If xe.Name.LocalName = "eventualposition" Then W = "E"

                                    Next

                                    ' Pos is built from the current ULG, Grundtext and ftnr.
                                    Pos = ULG & GRundtextNR & FolgeposNR

                                    ' With no HG or OG in this branch, both fields become two
                                    ' spaces at the first row after the reset.
                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    ' ZParagraph is raised before the row call.
                                    ZParagraph += 1

                                    ' VA01 to VA12 are read the same way as in the other loops.
                                    PRA1VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    ' The row call has the same 38 arguments and the same order.
                                    Form1.RowsDataGridView1_Pro(ZParagraph, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                    ZeileD = ZeileD + 6

                                End If

                            Next Item7

                            ' ungeteilteposition children are handled after the Folgepositionen of
                            ' the same Grundtext.
                            For Each Item7 In Item6.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ungeteilteposition").Elements

                                ' ftnr comes from the ungeteilteposition; without it Pos is ULG
                                ' and GRundtextNR.
                                FolgeposNR = Item7.Parent.@ftnr

                                Kurztext = Trim(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort").Value & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-kurz").Value & " " & Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}stichwort-luecke").Value)

                                Menge = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lvmenge").Value)
                                EH = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}einheit").Value


                                ' Children lacking lvmenge or einheit do not produce rows.
                                If Menge <> Nothing AndAlso EH <> Nothing Then

                                    If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preis").Value = Nothing Then
                                        BasisPRA1 = "0.00"
                                        BasisPRA2 = "0.00"
                                        BasisEP = "0.00"
                                        BasisPP = "0.00"
                                    Else
                                        BasisPRA1 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                        BasisPRA2 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                        BasisEP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                        BasisPP = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}pospreis").Value)
                                    End If


                                    ' Z is the herkunftskennzeichen text, or "" if absent.
                                    If Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value <> "" Then
                                        Z = Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}herkunftskennzeichen").Value
                                    Else
                                        Z = ""
                                    End If


                                    W = ""
                                    For Each xe In Item7.Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}pzzv").Descendants

                                        If xe.Name.LocalName = "normalposition" Then W = ""
                                        If xe.Name.LocalName = "wahlposition" Then W = "W"
                                        If xe.Name.LocalName = "eventualposition" Then W = "E"

                                    Next

                                    ' Same Pos shape as for Folgepositionen.
                                    Pos = ULG & GRundtextNR & FolgeposNR

                                    ' OG keeps two spaces once set, as HG does.
                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    ZParagraph += 1

                                    PRA1VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA01 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA01Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA02 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA02Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA03 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA03Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA04 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA04Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA05 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA05Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA06 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA06Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA07 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA07Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA08 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA08Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA09 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA09Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA10 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA10Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA11 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA11Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    PRA1VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil1").Value)
                                    PRA2VA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}preisanteil2").Value)
                                    EPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                                    PPVA12 = FN_Punkt(Item7.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}VA12Preis").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}positionspreis").Value)

                                    ' Both position kinds reach DataGridView1 through this single
                                    ' call form.
                                    Form1.RowsDataGridView1_Pro(ZParagraph, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                    ZeileD = ZeileD + 6

                                End If

                            Next Item7

                        Next Item6

                    Next Item5

                Next Item4

                'Summen der Lg´s einlesen - Schreiben der Summe der Lg´s in DataGridView2 (2) - 101219

                For Each Item4 As XElement In xdoc.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}lg-liste").Elements

                    ' Only LG sum rows are written in this branch, one per lg-liste child with
                    ' attributes.
                    If Item4.HasAttributes = True Then

                        ' The LG sum is the first summe/gesamt below the child, converted by
                        ' FN_Punkt.
                        SummeLG = FN_Punkt(Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}summe").Elements("{http://www.oenorm.at/schema/A2063/2021-03-01}gesamt").Value)
                        LG = Item4.FirstAttribute.Value
                        ÜLG = Item4.Descendants("{http://www.oenorm.at/schema/A2063/2021-03-01}ueberschrift").Value

                        ' HG and OG come from the fields as the position walk left them, which
                        ' after the reset is two spaces each once any row was written.
                        Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                    End If

                Next Item4

            ' Any other code adds no rows, so an empty DataGridView1 reaches the message branch
            ' below.
            Case Else
        End Select

        ' The row count of DataGridView1 after the walk decides between rejecting the file and
        ' finishing the load.
        If Form1.DataGridView1.Rows.Count = 0 Then

            ' MsgBox is modal, so Lösche_Alles runs only after the user closes the message.
            MsgBox("Keine LV Positionen vorhanden!", MsgBoxStyle.Information, "Keine LV Positionen vorhanden!")

            ' Lösche_Alles runs instead of the formatting and recalculation steps, so none of them
            ' runs on an empty grid.
            Lösche_Alles()

        Else

            ' DataGridView1 is formatted before DataGridView3 is filled.
            Form1.RowFormatGrid1()
            ' RowsDataGridView3 runs after all position rows exist in DataGridView1.
            Form1.RowsDataGridView3()

            ' Shows the row count divided by six; 42 rows show 7. The Double result is turned into
            ' text, so a count that is not a multiple of six shows a fraction.
            Form1.ToolStripStatusLabel3.Text = Form1.DataGridView1.Rows.Count / 6

            ' This fixed status text is set again on every successful load.
            Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"

            ' Row 0 is guaranteed to exist in this branch. Column 11 is the one just left of the
            ' first VA column, 12.
            Form1.DataGridView1.Rows(0).Cells(11).Selected = True

            ' RowsDataGridView2Summe runs after the summary walk has added all group rows to
            ' DataGridView2.
            Form1.RowsDataGridView2Summe()

            ' DataGridView3 is formatted after it has been filled above.
            Form1.RowFormatGrid3()
            ' DataGridView2 is formatted after its sum rows are complete.
            Form1.RowFormatGrid2()

            ' Alles_Durchrechnen runs only after every grid is filled and formatted.
            Alles_Durchrechnen()

            ' Timer1 is stopped after the recalculation.
            Form1.Timer1.Stop()

            ' The title uses ProjektnameOriginalname as written earlier in Lesen, plus the
            ' module's Auftraggeber; Trim of Nothing gives empty text.
            Form1.Text = " V-Dat ÖNORM A2063 / 2021  Projektdatei:  " & FileNameProjekt & "    Bauvorhaben: " & Trim(My.Settings.ProjektnameOriginalname) & "   Auftraggeber:  " & Trim(Auftraggeber)

        End If

    End Sub

End Module
