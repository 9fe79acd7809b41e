Option Strict Off
Option Explicit On

Imports Kalk001.Module_Calc
Imports Kalk001.Module_Import_Basis_A2063_2009

Partial Module Module_Projekt_öffnen_A2063_2009

    ''' <summary>
    ''' Module-wide count for the progress bar. ProjektA2063_2009 passes this field ByRef to
    ''' Projekt_vorbereiten, which fills it, and Lesen then reads the same field when it sizes the
    ''' bar. Lesen never resets it, so a call of Lesen without Projekt_vorbereiten before it uses
    ''' the count of the file prepared last.
    ''' </summary>
    Dim ZeilenXML As Integer = 0
    ''' <summary>
    ''' Group numbers, headings and sums shared by all three cases and both passes of Lesen. As
    ''' module fields they keep their values from one row, loop and call of Lesen to the next.
    ''' ProjektA2063_2009 clears only HG and OG, so LG, ULG, GRundtextNR and FolgeposNR start from
    ''' whatever the previous file left until the new file sets them.
    ''' </summary>
    Dim Projektname, Auftraggeber, HG, OG, LG, ULG, ÜHG, ÜOG, ÜLG, ÜULG, SummeHG, SummeOG, SummeLG, GRundtextNR, FolgeposNR As String
    ''' <summary>
    ''' Values of the row being built. Kurztext, Menge and EH are set for every child visited, and
    ''' the others only for children that pass the Menge and EH gate. W and Z are assigned inside
    ''' that gate for every row, so they never carry over from the previous row.
    ''' </summary>
    Dim Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP As String
    ''' <summary>
    ''' preisanteil1 of variants VA01 to VA12 for the current row, after FN_Punkt. They go to
    ''' RowsDataGridView1_Pro as one block of twelve, right after the four base values.
    ''' </summary>
    Dim PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12 As String
    ''' <summary>
    ''' preisanteil2 of VA01 to VA12, passed as the second block of twelve, directly after PRA1VA12.
    ''' </summary>
    Dim PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12 As String
    ''' <summary>
    ''' gesamt of each VAnnPreis block after FN_Punkt, assigned again for every row that passes the
    ''' gate.
    ''' </summary>
    Dim EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12 As String
    ''' <summary>
    ''' positionspreis of each VAnnPreis block after FN_Punkt. The base position price is read from
    ''' a differently named element, pospreis.
    ''' </summary>
    Dim PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12 As String

    ''' <summary>
    ''' Opens a project as ProjektB2063 does: the path (a double-clicked one first) becomes the
    ''' save path, the file becomes the working copy Kalk_Temp.onlv that saving, export and the
    ''' long text read, and Lesen fills the grids from the file's top group level.
    ''' </summary>
    Public Sub ProjektA2063_2009(ByVal DateiProjektDClick As String, Optional ByVal FileNameProjekt As String = "")
        ' Clearing HG and OG lets the 'O' and 'L' cases, which never read these levels, start from
        ' Nothing and give every row the two-space placeholder. Without it, the HG of the project
        ' opened before (and in the 'L' case its OG too) would be written into the new rows and
        ' sums.
        HG = Nothing : OG = Nothing
        ' A non-empty double-click path replaces the optional argument, so a file handed over by
        ' double-click wins even when a path was passed as well.
        If DateiProjektDClick <> "" Then FileNameProjekt = DateiProjektDClick
        ' Projekt_vorbereiten runs while the arguments of Lesen are evaluated. The save path, the
        ' working copy, ZeilenXML and the group level are therefore all in place before Lesen
        ' starts. Example: a file whose gliederung-hg has text gives 'H', and Lesen starts at
        ' hg-liste.
        Lesen(FileNameProjekt, Projekt_vorbereiten(FileNameProjekt, "http://www.oenorm.at/schema/A2063/2009-06-01", ZeilenXML))
        ' The bar is hidden only after Lesen returns normally, both after a filled grid and after
        ' the empty-file message. If Lesen throws after showing the bar, it stays shown.
        Form1.ToolStripProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Shared by the three A2063 project openers: makes the file the save path and the working
    ''' copy, sets ZeilenXML (start and end tags are counted, as FileA2063_LV counts them; Lesen
    ''' halves the number) and gives the file's top group level for Lesen: "H", "O" or "L".
    ''' </summary>
    Friend Function Projekt_vorbereiten(ByVal FileNameProjekt As String, ByVal ns As XNamespace, ByRef ZeilenXML As Integer) As String
        ' SpeicherPfad and EndungExport are stored and saved before the file is copied or parsed,
        ' so if either of those steps throws, the settings already name the new file.
        My.Settings.SpeicherPfad = FileNameProjekt
        My.Settings.EndungExport = "onlv"
        My.Settings.Save()
        ' Overwrite is True, so the working copy of the project opened before is replaced. The
        ' copy holds the file as it stands on disk before Lesen reads anything.
        My.Computer.FileSystem.CopyFile(FileNameProjekt, My.Computer.FileSystem.SpecialDirectories.Temp & "\Kalk_Temp.onlv", True)
        ' The file is parsed here only to count positions and find the top level. Lesen loads the
        ' same file again into its own document.
        Dim xml1 As XDocument = XDocument.Load(FileNameProjekt)
        ' This counts the folgeposition and ungeteilteposition elements themselves, while Lesen
        ' makes a row for each of their children that passes its gate, so the bar maximum and the
        ' number of rows can differ. Example: 40 folgeposition and 5 ungeteilteposition give 2 ×
        ' 45 = 90, and Lesen sets a maximum of CInt(90 / 2) = 45.
        ZeilenXML = 2 * (xml1.Descendants(ns + "folgeposition").Count + xml1.Descendants(ns + "ungeteilteposition").Count)
        ' The Value of the element sequence is the text of the first gliederung-hg, or Nothing
        ' when there is none. An element without text also compares equal to Nothing, so only a
        ' gliederung-hg that holds text selects 'H'.
        If xml1.Descendants(ns + "gliederung-hg").Value <> Nothing Then Return "H"
        If xml1.Descendants(ns + "gliederung-og").Value <> Nothing Then Return "O"
        ' 'L' is the fallback, also for a file without any gliederung element or with none in the
        ' given namespace, so such a file is read from its lg-liste elements.
        Return "L"
    End Function


    ''' <summary>
    ''' Loads one A2063 project file and fills the three grids from it. Gruppe names the top level
    ''' of the file's group tree: "H" starts at hg-liste, "O" at og-liste, "L" at lg-liste. Grid 1
    ''' gets the positions, grid 2 the group sums; afterwards everything is formatted and
    ''' recalculated.
    ''' </summary>
    Public Sub Lesen(ByVal FileNameProjekt As String, ByVal Gruppe As String)
        ' Row counter for this call of Lesen only. Each row that passes the gate raises it just
        ' before the row is handed over, so the numbers run 1, 2, 3 across the folgeposition and
        ' ungeteilteposition loops of the chosen case without restarting.
        Dim Anzahl_LV_Positionen As Integer = 0
        Dim ggf_Firma As Xml.Linq.XDocument = New Xml.Linq.XDocument
        ' The file is loaded before anything else, so a missing file or malformed XML throws here
        ' while settings, column names and grids are still untouched.
        ggf_Firma = Xml.Linq.XDocument.Load(FileNameProjekt)

        Dim Projekt_Namen As Integer = 0

        ' Value here gives the text of the first matching element, or Nothing when the file has
        ' none, so a file without vorhaben leaves Projektname as Nothing.
        Projektname = ggf_Firma.Descendants(XName.Get("kenndaten", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
         .Elements(XName.Get("vorhaben", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value


        ' Same first-match rule: the name of the first firma below the first auftraggeber that has
        ' one.
        Auftraggeber = ggf_Firma.Descendants(XName.Get("auftraggeber", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
         .Elements(XName.Get("firma", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
         .Elements(XName.Get("name", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
         .Value
        ' The settings are saved at once, so they already name the new project even if reading the
        ' positions throws later.
        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.Projektname = Projektname
        ' This copy feeds the window title at the end of the method.
        My.Settings.ProjektnameOriginalname = Projektname
        My.Settings.Save()

        Dim NameVA01 As String
        ' Value gives the text of the first VA01 under any VANamen, or Nothing when the file has
        ' none. Trim turns Nothing into "", so a missing name leaves the column with an empty
        ' Name.
        NameVA01 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
         .Elements(XName.Get("VA01", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        ' VAn goes to column 11 + n in all three grids, e.g. VA05 to column 16, VA12 to column 23.
        ' Each grid needs at least 24 columns or the index throws. Only Name changes, which is the
        ' key for looking a column up by name.
        Form1.DataGridView1.Columns(12).Name = NameVA01
        ' All three grids carry the same Name for a variant, as Dialog_SpaltenNamen also keeps
        ' them: saves and exports read grid 1's names, and prints read grid 3's. Like that dialog,
        ' this code trims the name, but here an empty name is accepted too.
        Form1.DataGridView2.Columns(12).Name = NameVA01
        Form1.DataGridView3.Columns(12).Name = NameVA01

        ' Each VAnn lookup stands on its own. A file naming VA01 and VA03 but not VA02 therefore
        ' names columns 12 and 14 and leaves column 13 with an empty Name.
        Dim NameVA02 As String
        NameVA02 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA02", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(13).Name = NameVA02
        Form1.DataGridView2.Columns(13).Name = NameVA02
        Form1.DataGridView3.Columns(13).Name = NameVA02

        ' When the file holds more than one VANamen element, the lookup runs over the VA03
        ' children of all of them, taking the VANamen elements in document order. The first VA03
        ' found wins, even if the first VANamen has none.
        Dim NameVA03 As String
        NameVA03 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA03", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(14).Name = NameVA03
        Form1.DataGridView2.Columns(14).Name = NameVA03
        Form1.DataGridView3.Columns(14).Name = NameVA03

        ' Each name is looked up from the document root again, so the twelve names take twelve
        ' scans of the whole file, one per variant.
        Dim NameVA04 As String
        NameVA04 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA04", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(15).Name = NameVA04
        Form1.DataGridView2.Columns(15).Name = NameVA04
        Form1.DataGridView3.Columns(15).Name = NameVA04

        ' Nothing here keeps the twelve names apart: two VA elements with the same text give two
        ' columns with the same Name.
        Dim NameVA05 As String
        NameVA05 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA05", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(16).Name = NameVA05
        Form1.DataGridView2.Columns(16).Name = NameVA05
        Form1.DataGridView3.Columns(16).Name = NameVA05

        ' The names are set before any position is read, so they stay set even when grid 1 ends up
        ' empty and the method takes the Lösche_Alles branch. This method does not set them back
        ' on that branch.
        Dim NameVA06 As String
        NameVA06 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA06", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(17).Name = NameVA06
        Form1.DataGridView2.Columns(17).Name = NameVA06
        Form1.DataGridView3.Columns(17).Name = NameVA06

        ' XName matching is exact and case-sensitive, so the element has to be named VA07 in the
        ' 2009 namespace. Any other spelling leaves the column with an empty Name.
        Dim NameVA07 As String
        NameVA07 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA07", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(18).Name = NameVA07
        Form1.DataGridView2.Columns(18).Name = NameVA07
        Form1.DataGridView3.Columns(18).Name = NameVA07

        ' The text is taken as it is, apart from Trim. A VA08 that holds child elements gives the
        ' joined text of all of them as the name.
        Dim NameVA08 As String
        NameVA08 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA08", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(19).Name = NameVA08
        Form1.DataGridView2.Columns(19).Name = NameVA08
        Form1.DataGridView3.Columns(19).Name = NameVA08

        ' Column 20 has to exist in each of the three grids. The first grid without it throws
        ' here, after the earlier columns have already been renamed.
        Dim NameVA09 As String
        NameVA09 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA09", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(20).Name = NameVA09
        Form1.DataGridView2.Columns(20).Name = NameVA09
        Form1.DataGridView3.Columns(20).Name = NameVA09

        ' The column 11 + n rule holds for the two-digit numbers as well, so VA10, VA11 and VA12
        ' fill columns 21, 22 and 23.
        Dim NameVA10 As String
        NameVA10 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA10", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(21).Name = NameVA10
        Form1.DataGridView2.Columns(21).Name = NameVA10
        Form1.DataGridView3.Columns(21).Name = NameVA10

        ' If renaming column 22 throws, the settings saved above already name the new project,
        ' columns 12 to 21 carry new names and columns 22 and 23 keep their old ones.
        Dim NameVA11 As String
        NameVA11 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA11", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(22).Name = NameVA11
        Form1.DataGridView2.Columns(22).Name = NameVA11
        Form1.DataGridView3.Columns(22).Name = NameVA11

        ' VA12 is the last name looked for. Any column from 24 on keeps whatever Name it had.
        Dim NameVA12 As String
        NameVA12 = Trim((ggf_Firma.Descendants(XName.Get("VANamen", "http://www.oenorm.at/schema/A2063/2009-06-01")) _
             .Elements(XName.Get("VA12", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value))

        Form1.DataGridView1.Columns(23).Name = NameVA12
        Form1.DataGridView2.Columns(23).Name = NameVA12
        ' Every load overwrites columns 12 to 23 in all three grids, so names from the project
        ' opened before never survive, even for a variant the new file leaves out.
        Form1.DataGridView3.Columns(23).Name = NameVA12

        ' The bar is sized from ZeilenXML halved. The division is floating point and CInt rounds
        ' half to even, so 9 gives a maximum of 4 and 11 gives 6.
        Form1.ToolStripProgressBar1.Maximum = CInt(ZeilenXML / 2)
        ' Value is reset after Maximum is set, so it lies inside the new range even when Maximum
        ' becomes 0. This method itself never moves it further.
        Form1.ToolStripProgressBar1.Value = 0
        ' The bar is reset and shown before any position is read.
        Form1.ToolStripProgressBar1.Visible = True

        'Preisbasis abfragen
        Dim preisbasis As String
        ' The first preisbasis anywhere in the document is taken, whatever element it sits in. Its
        ' full text is used, including the text of any child elements.
        preisbasis = (ggf_Firma.Descendants(XName.Get("preisbasis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

        ' A missing preisbasis element and an empty one both go to the Else branch, because the
        ' lookup returns Nothing and Nothing equals "" in this string comparison.
        If preisbasis <> "" Then
            ' The text is stored as written in the file; it is not parsed or reformatted as a
            ' date.
            My.Settings.Angebotsabgabe = preisbasis
            ' The assignment above goes to the Date setting that Dialog_Ausgabedatenvorgabe reads
            ' with ToShortDateString and sets with CDate. Under Option Strict Off the text is
            ' converted like CDate in the current culture, so a preisbasis that is no date throws
            ' there, after the names and settings above have already changed.
            My.Settings.Save()
            ' Both branches set the same label colour and save the settings; only the stored value
            ' and the label text differ.
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            ' The label shows the preisbasis text as written in the file, not the converted date.
            ' It can therefore differ in format from the date Dialog_Ausgabedatenvorgabe shows for
            ' the same setting.
            Form1.Label3.Text = "Preisbasis: " & preisbasis
        Else
            ' With no price basis in the file, today's date is stored instead, in the current
            ' culture's short date pattern, and the label asks the user to check it.
            My.Settings.Angebotsabgabe = Date.Today.ToShortDateString
            ' The short date text is converted back into the Date setting in the same culture, so
            ' the stored value is today at midnight.
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            Form1.Label3.Text = "Bitte Datum Preisbasis prüfen: " & Date.Today.ToShortDateString
            My.Settings.Save()
        End If


        ' Only "H", "O" and "L" read anything; any other value skips straight to the empty check
        ' below. In each case the positions are read in a first pass and the group sums in a
        ' second, so grid 2 is filled only after grid 1 holds all positions.
        Select Case Gruppe
            ' The three cases repeat the same position code at different depths of the tree. A
            ' change to how a row is read belongs in all six position loops, and a change to the
            ' sums in all three second passes.
            Case "H"
                ' Children of hg-liste without attributes set nothing, so HG, SummeHG and ÜHG of
                ' the previous child stay and are used for everything found below such a child.
                For Each summeHauptgrupp In ggf_Firma.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements() 'Hauptgruppen
                    ' Children of hg-liste count as main groups by HasAttributes alone, whatever
                    ' their element name. Positions are reached only through og-liste elements
                    ' below this child, so a position under an HG without any og-liste gives no
                    ' row.
                    If summeHauptgrupp.HasAttributes Then
                        ' Descendants looks through the whole subtree, so this is the first
                        ' summe/gesamt and the first ueberschrift in document order below this HG.
                        ' The sum stays raw text in this pass; the second pass reads it again
                        ' through FN_Punkt for grid 2.
                        SummeHG = summeHauptgrupp.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        ' The number is taken from the first attribute in document order, whatever
                        ' its name; moving another attribute in front of it in the file changes
                        ' HG.
                        HG = summeHauptgrupp.FirstAttribute.Value
                        ÜHG = summeHauptgrupp.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                    End If

                    ' Searches every og-liste at any depth below this HG and walks their children;
                    ' each child with attributes sets OG, SummeOG and ÜOG for what follows.
                    For Each OGliste In summeHauptgrupp.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                        ' og-liste children are also judged by HasAttributes only. lg-liste
                        ' elements are searched only inside them, so an HG whose lg-liste sits
                        ' outside any og-liste contributes no rows.
                        If OGliste.HasAttributes Then
                            SummeOG = OGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                            ' OG is not reset when a new HG starts. An og-liste child without
                            ' attributes under a new HG therefore keeps the OG number of the
                            ' previous HG.
                            OG = OGliste.FirstAttribute.Value
                            ÜOG = OGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        End If

                        ' Same pattern one level down; LG stays set from the last lg-liste child
                        ' that had attributes.
                        For Each LGliste In OGliste.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                            ' LG numbers come only from lg-liste children with attributes. Such a
                            ' child's heading and sum are read even if it holds no positions.
                            If LGliste.HasAttributes Then
                                SummeLG = LGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                                ' LG is set before the ulg-liste children of this lg child are
                                ' walked, so every position below it carries this number.
                                LG = LGliste.FirstAttribute.Value
                                ÜLG = LGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                            End If

                            ' ulg-liste children get no sum and no grid-2 row; their number only
                            ' starts the position key.
                            For Each ulgliste In LGliste.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                                ' Positions are reached only through ulg-liste children, so
                                ' positionen placed directly in an lg-liste child, outside any
                                ' ulg-liste, are not read.
                                If ulgliste.HasAttributes Then
                                    ' ULG is not reset at a new LG. A ulg-liste child without
                                    ' attributes under a new LG therefore builds its keys with the
                                    ' ULG number of the previous LG.
                                    ULG = ulgliste.FirstAttribute.Value
                                    ÜULG = ulgliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                                End If

                                ' Each child of positionen is visited and its first attribute
                                ' becomes GRundtextNR. A child without attributes keeps the number
                                ' of the one before.
                                For Each positionenliste In ulgliste.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                                    ' A positionen child with attributes always replaces
                                    ' GRundtextNR, even if its first attribute is empty text. In
                                    ' that case the key gets no middle part, e.g. ULG '01' and
                                    ' ftnr 'A' give '01A'.
                                    If positionenliste.HasAttributes Then GRundtextNR = positionenliste.FirstAttribute.Value


                                    ' Walks the child elements of each folgeposition, not the
                                    ' folgeposition elements themselves. The number therefore
                                    ' comes from the parent's ftnr, and a child yields a row only
                                    ' when its own subtree holds both lvmenge and einheit, as
                                    ' tested below.
                                    For Each folgeposliste In positionenliste.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                                        ' @ftnr reads the attribute in no namespace and gives
                                        ' Nothing when it is absent. Concatenated into Pos below,
                                        ' Nothing adds nothing, so the key is then just ULG and
                                        ' GRundtextNR.
                                        FolgeposNR = folgeposliste.Parent.@ftnr
                                        ' stichwort and stichwort-kurz are joined without a gap,
                                        ' stichwort-luecke follows after one space, and Trim drops
                                        ' that space when it is empty, e.g. stichwort "Schalung"
                                        ' alone gives "Schalung".
                                        Kurztext = Trim(folgeposliste.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & folgeposliste.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & " " & folgeposliste.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' Menge is what FN_Punkt returns for the first lvmenge
                                        ' text below this child, or for Nothing when there is
                                        ' none. The gate below tests this result, so what FN_Punkt
                                        ' gives for Nothing decides whether a child without
                                        ' lvmenge is skipped.
                                        Menge = FN_Punkt(folgeposliste.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' EH is taken untrimmed and unconverted. A unit made only
                                        ' of spaces passes the gate below, since only Nothing and
                                        ' the empty string count as empty there.
                                        EH = folgeposliste.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value


                                        ' Rows are produced only when both Menge and EH are set.
                                        ' EH is empty or missing fails here because Nothing and ""
                                        ' compare equal for strings. Such a child is neither
                                        ' counted nor passed on, so row numbers stay without gaps.
                                        If Menge <> Nothing AndAlso EH <> Nothing Then
                                            ' The Value of an element joins the text of all its
                                            ' descendants, so preis counts as present as soon as
                                            ' any child carries text. With no preis, or one
                                            ' without any text, the four base values become the
                                            ' string "0.00", not a number.
                                            If folgeposliste.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value = Nothing Then
                                                ' The defaults are literal strings and bypass
                                                ' FN_Punkt, unlike the four values read in the Else
                                                ' branch.
                                                BasisPRA1 = "0.00"
                                                BasisPRA2 = "0.00"
                                                BasisEP = "0.00"
                                                BasisPP = "0.00"
                                            Else
                                                ' Descendants returns the first match in document
                                                ' order anywhere below this child, not just inside
                                                ' preis. The base values come from here only while
                                                ' the base preisanteil1, preisanteil2 and gesamt
                                                ' elements come before any VAnnPreis block, whose
                                                ' children carry the same names.
                                                BasisPRA1 = FN_Punkt(folgeposliste.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                                ' Each base value has its own lookup. A preis that
                                                ' holds preisanteil1 but no preisanteil2 therefore
                                                ' hands FN_Punkt Nothing for this value, while the
                                                ' other three keep what they read.
                                                BasisPRA2 = FN_Punkt(folgeposliste.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                                ' The base total comes from gesamt and the base
                                                ' position price from pospreis; the VAnnPreis blocks
                                                ' below use positionspreis for their position price.
                                                BasisEP = FN_Punkt(folgeposliste.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                                BasisPP = FN_Punkt(folgeposliste.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            End If
                                            ' Z is set to "" when herkunftskennzeichen is missing
                                            ' or empty, so it never keeps the text of the previous
                                            ' position.
                                            If folgeposliste.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> "" Then Z = folgeposliste.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value Else Z = ""

                                            ' Every descendant of the pzzv children is checked,
                                            ' and the last of the three names found in document
                                            ' order sets W: "" for normalposition, "W" for
                                            ' wahlposition, "E" for eventualposition.
                                            W = ""
                                            ' Elements takes only pzzv elements that are direct
                                            ' children of this child, so a pzzv nested deeper is
                                            ' not looked at. A child without pzzv keeps W as the
                                            ' empty string set above.
                                            For Each normalwahlvariante In folgeposliste.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2009-06-01")).Descendants

                                                ' Only LocalName is compared, so these three names
                                                ' match in any namespace. Every XName.Get lookup in
                                                ' this method, by contrast, needs the 2009
                                                ' namespace.
                                                If normalwahlvariante.Name.LocalName = "normalposition" Then W = ""
                                                If normalwahlvariante.Name.LocalName = "wahlposition" Then W = "W"
                                                If normalwahlvariante.Name.LocalName = "eventualposition" Then W = "E"
                                            Next
                                            ' The position key is plain concatenation, e.g. ULG
                                            ' "01", GRundtextNR "02" and FolgeposNR "A" give
                                            ' "0102A". Each part comes from the latest element
                                            ' that had attributes, so a node without them inherits
                                            ' the number before it.
                                            Pos = ULG & GRundtextNR & FolgeposNR
                                            ' Two spaces are the same placeholder the grid-2 rows
                                            ' use for an unused level, so positions without HG or
                                            ' OG line up with those rows. The test is also true
                                            ' for an empty string.
                                            If HG = Nothing Then HG = "  "
                                            ' The placeholder is written into the module fields
                                            ' themselves, so later rows and the second pass also
                                            ' see two spaces until a group with attributes sets a
                                            ' real number. In this case HG and OG are usually read
                                            ' before the first row; the tests matter only for
                                            ' positions met before the first hg or og child with
                                            ' attributes.
                                            If OG = Nothing Then OG = "  "

                                            ' FolgePreise ElementVariante
                                            Anzahl_LV_Positionen = Anzahl_LV_Positionen + 1
                                            ' The counter was raised just before, so the first row
                                            ' passed on is numbered 1. Each price is looked up
                                            ' under its own VAnnPreis element; when a VA is
                                            ' missing from the file the lookup yields Nothing, and
                                            ' that is what FN_Punkt receives.
                                            PRA1VA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            ' Elements finds only direct children of VA01Preis,
                                            ' unlike the base lookups, which use Descendants. A
                                            ' preisanteil2 nested deeper inside VA01Preis is not
                                            ' found, and FN_Punkt receives Nothing.
                                            PRA2VA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            ' If two VA01Preis elements lie below this child,
                                            ' Elements runs over the children of both in document
                                            ' order, and Value takes the first gesamt among them.
                                            EPVA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            ' A VA01Preis without positionspreis gives Nothing for
                                            ' this value only; the other three VA01 values are
                                            ' read on their own.
                                            PPVA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' VA02 to VA12 repeat these four lookups with the next
                                            ' element name. Each lookup walks this child's subtree
                                            ' again, so one row costs 48 subtree walks for the
                                            ' variant prices alone.
                                            PRA1VA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' The variant prices are read whether or not the preis
                                            ' test above found base prices. A child whose base
                                            ' values became '0.00' can therefore still bring
                                            ' prices for VA03 and the other variants.
                                            PRA1VA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' The twelve variants are fixed by these blocks, by
                                            ' the twelve name columns 12 to 23 and by the argument
                                            ' list below. Nothing reads a variant count from the
                                            ' file.
                                            PRA1VA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' Only this child's subtree is searched. A VA05Preis
                                            ' sitting in a sibling child of the same folgeposition
                                            ' belongs to that sibling's row, not to this one.
                                            PRA1VA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' The VAnnPreis block itself is found at any depth
                                            ' below the child, for example inside preis; only its
                                            ' price elements must be its direct children.
                                            PRA1VA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' Every variant value is assigned on every row, so no
                                            ' price carries over from the previous row, even when
                                            ' this child has no VA07Preis.
                                            PRA1VA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' Example: a VA08Preis holding preisanteil1 '12.50'
                                            ' and preisanteil2 '3.10' but no gesamt gives PRA1VA08
                                            ' and PRA2VA08 the FN_Punkt results of those texts,
                                            ' and EPVA08 the FN_Punkt result of Nothing.
                                            PRA1VA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' The namespace is spelled out as a literal in every
                                            ' XName.Get rather than taken from a variable. A file
                                            ' whose elements use another namespace URI therefore
                                            ' yields none of these values.
                                            PRA1VA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' XName matching is case-sensitive, so only an element
                                            ' named exactly VA10Preis, with two digits, is found.
                                            PRA1VA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' All 48 lookups are evaluated before the call below.
                                            ' An exception in any FN_Punkt call therefore stops
                                            ' this row before any of it reaches grid 1.
                                            PRA1VA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' VA12 closes each block of twelve: in the call,
                                            ' PRA1VA12 is followed directly by PRA2VA01.
                                            PRA1VA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            ' The price arguments go grouped by preisanteil, not
                                            ' by VA: first PRA1 for VA01 to VA12, then PRA2 for
                                            ' VA01 to VA12. The order has to match the parameter
                                            ' list of RowsDataGridView1_Pro exactly, since every
                                            ' argument is positional.
                                            Form1.RowsDataGridView1_Pro(Anzahl_LV_Positionen, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                            Projekt_Namen = Projekt_Namen + 6
                                        End If

                                    Next folgeposliste


                                    ' Ungeteiltepositionen
                                    For Each ungetpos In positionenliste.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                                        ' Same handling as the folgeposition loop, for the
                                        ' children of each ungeteilteposition. Without an ftnr on
                                        ' it the key has two parts only, e.g. "0102".
                                        FolgeposNR = ungetpos.Parent.@ftnr
                                        ' This loop runs after the folgeposition loop of the same
                                        ' positionen child. In grid 1 its rows therefore follow
                                        ' all folgeposition rows of that child, whatever their
                                        ' order in the file.
                                        Kurztext = Trim(ungetpos.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & ungetpos.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & " " & ungetpos.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' Menge again comes through FN_Punkt while EH stays raw
                                        ' text, and the gate below tests exactly these two
                                        ' results.
                                        Menge = FN_Punkt(ungetpos.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' The first einheit below the child is used at any depth,
                                        ' so an einheit inside a nested element counts as well.
                                        EH = ungetpos.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value

                                        ' Same gate as for folgeposition children: no Menge or no
                                        ' EH means no row and no count.
                                        If Menge <> Nothing AndAlso EH <> Nothing Then
                                            ' preis missing or without text sets all four base
                                            ' values to the string "0.00".
                                            If ungetpos.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value = Nothing Then
                                                ' These are the same literal defaults as for
                                                ' folgeposition children, stored in the same String
                                                ' variables that otherwise hold the FN_Punkt
                                                ' results.
                                                BasisPRA1 = "0.00"
                                                BasisPRA2 = "0.00"
                                                BasisEP = "0.00"
                                                BasisPP = "0.00"
                                            Else
                                                ' First matches in document order below this child,
                                                ' so the base preis elements must come before any
                                                ' VAnnPreis block here as well.
                                                BasisPRA1 = FN_Punkt(ungetpos.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                                ' The preis test and these lookups both use
                                                ' Descendants from the child, so preis only decides
                                                ' which branch runs. The values themselves may come
                                                ' from preisanteil1 elements outside preis.
                                                BasisPRA2 = FN_Punkt(ungetpos.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                                BasisEP = FN_Punkt(ungetpos.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                                BasisPP = FN_Punkt(ungetpos.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            End If

                                            ' Z is reset to "" when herkunftskennzeichen is
                                            ' absent.
                                            If ungetpos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> "" Then Z = ungetpos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value Else Z = ""

                                            ' The last of the three pzzv names in document order
                                            ' decides W.
                                            W = ""
                                            ' Example: a pzzv holding wahlposition gives W = 'W'.
                                            ' One holding normalposition followed by
                                            ' eventualposition gives 'E'.
                                            For Each normalwahlvariante In ungetpos.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2009-06-01")).Descendants

                                                If normalwahlvariante.Name.LocalName = "normalposition" Then W = ""
                                                If normalwahlvariante.Name.LocalName = "wahlposition" Then W = "W"
                                                If normalwahlvariante.Name.LocalName = "eventualposition" Then W = "E"
                                            Next


                                            ' Same key pattern as above; with FolgeposNR Nothing
                                            ' only ULG and GRundtextNR remain.
                                            Pos = ULG & GRundtextNR & FolgeposNR
                                            ' Same two-space placeholder as in grid 2.
                                            If HG = Nothing Then HG = "  "
                                            ' For an ungeteilteposition, as for a folgeposition,
                                            ' the test replaces only a Nothing or empty value; an
                                            ' HG or OG number read from the file is kept.
                                            If OG = Nothing Then OG = "  "
                                            ' FolgePreise ElementVariante

                                            Anzahl_LV_Positionen = Anzahl_LV_Positionen + 1
                                            ' Counter already raised; the VAnnPreis lookups follow
                                            ' the same rules as in the folgeposition loop.
                                            PRA1VA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            ' A child with no VAnnPreis block at all still gets a
                                            ' row; all 48 lookups then hand FN_Punkt Nothing.
                                            PRA2VA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            ' For VA02, an empty gesamt inside VA02Preis gives
                                            ' FN_Punkt the empty string, while a missing one gives
                                            ' it Nothing.
                                            PRA1VA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                            PRA1VA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PRA2VA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            EPVA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            PPVA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            ' Same argument order: PRA1 for all twelve VA, then
                                            ' PRA2 for all twelve.
                                            Form1.RowsDataGridView1_Pro(Anzahl_LV_Positionen, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                            Projekt_Namen = Projekt_Namen + 6
                                        End If

                                    Next


                                Next positionenliste 'n Positionen

                            Next ulgliste


                        Next LGliste
                    Next OGliste
                Next summeHauptgrupp

                ' Second pass over the same tree, run after every position is in grid 1. It writes
                ' one grid-2 row for each HG, OG and LG child that has attributes.
                For Each summeHauptgrupp In ggf_Firma.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements() 'Hauptgruppensummen
                    ' HasAttributes picks the same hg-liste children as in the first pass. Grid 2
                    ' therefore gets one HG row for each main group that numbered positions, and
                    ' also for one that has no positions.
                    If summeHauptgrupp.HasAttributes Then
                        ' FN_Punkt is applied here, unlike in the first pass; this is the value
                        ' grid 2 receives.
                        SummeHG = FN_Punkt(summeHauptgrupp.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                        ' HG is set from the file again here, replacing any two-space placeholder
                        ' the first pass left behind, so HG rows always carry the file's number.
                        HG = summeHauptgrupp.FirstAttribute.Value
                        ÜHG = summeHauptgrupp.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        ' RowsDataGridView2 takes three numbers, three headings and three sums. An
                        ' HG row fills only the first of each triple and passes two spaces for the
                        ' OG and LG numbers.
                        Form1.RowsDataGridView2(HG, "  ", "  ", ÜHG, "", "", SummeHG, "", "")
                    End If


                    ' OG rows below carry the HG of the enclosing loop.
                    For Each OGliste In summeHauptgrupp.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                        ' Worked order: HG 01 with OG 01 holding LG 01 and LG 02 gives the HG row
                        ' 01, then the OG row 01 01, then the LG rows 01 01 01 and 01 01 02. Each
                        ' group row is followed by its subgroups in document order.
                        If OGliste.HasAttributes Then
                            SummeOG = FN_Punkt(OGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                            OG = OGliste.FirstAttribute.Value
                            ÜOG = OGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                            ' OG row: HG and OG filled, LG as two spaces, heading and sum in the
                            ' middle slot of each triple.
                            Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                        End If
                        ' LG rows take HG and OG from the enclosing loops; below an og-liste child
                        ' without attributes they inherit the previous OG.
                        For Each LGliste In OGliste.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                            ' An lg-liste child without attributes writes no LG row, but the
                            ' positions below it were still read in the first pass, under the
                            ' previous LG number.
                            If LGliste.HasAttributes Then

                                ' Only the sum goes through FN_Punkt; the heading is passed as raw
                                ' text.
                                SummeLG = FN_Punkt(LGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                LG = LGliste.FirstAttribute.Value
                                ÜLG = LGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                                ' LG row: all three numbers filled, heading and sum in the last
                                ' slot of each triple.
                                Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                            End If
                        Next
                    Next
                Next

            ' For files whose tree starts at og-liste. HG is never read in this case; it keeps its
            ' module-level value, which the position code replaces with two spaces when it is
            ' Nothing.
            Case "O"
                ' Every og-liste in the document is searched, at any depth.
                For Each OGliste In ggf_Firma.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                    ' The hg level is not looked at in this case: og-liste elements are taken from
                    ' the whole document. Even if an hg-liste exists while gliederung-hg has no
                    ' text, its og groups are read, and their rows get no HG number from the file.
                    If OGliste.HasAttributes Then
                        SummeOG = OGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        ' OG is the only level above LG that this case takes from the file. It is
                        ' set before the lg-liste children are walked, so their positions carry
                        ' it.
                        OG = OGliste.FirstAttribute.Value
                        ÜOG = OGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                    End If

                    ' Positions below an og-liste child are reached only through lg-liste elements
                    ' inside it. A ulg-liste sitting directly in the og child, outside any
                    ' lg-liste, is not read.
                    For Each LGliste In OGliste.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                        If LGliste.HasAttributes Then
                            SummeLG = LGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                            ' LG keeps its last value across OG boundaries, just as OG does across
                            ' HG boundaries in the 'H' case.
                            LG = LGliste.FirstAttribute.Value
                            ÜLG = LGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        End If

                        ' As in the "H" case, ulg-liste children only add their number to the key.
                        For Each ulgliste In LGliste.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                            ' Only ulg-liste children with attributes change ULG and ÜULG.
                            If ulgliste.HasAttributes Then
                                ULG = ulgliste.FirstAttribute.Value
                                ÜULG = ulgliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                            End If

                            ' Each child of positionen sets GRundtextNR from its first attribute
                            ' when it has one.
                            For Each positionenliste In ulgliste.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                                ' GRundtextNR holds the middle part of the key for every
                                ' folgeposition and ungeteilteposition below this positionen
                                ' child.
                                If positionenliste.HasAttributes Then GRundtextNR = positionenliste.FirstAttribute.Value


                                ' Children of each folgeposition, numbered by that folgeposition's
                                ' ftnr.
                                For Each folgeposliste In positionenliste.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                                    ' This is the ftnr of the enclosing folgeposition. All
                                    ' children of one folgeposition share it, so two of its
                                    ' children passing the gate get the same key.
                                    FolgeposNR = folgeposliste.Parent.@ftnr
                                    Kurztext = Trim(folgeposliste.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & folgeposliste.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & " " & folgeposliste.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    ' Menge comes from the first lvmenge at any depth below the
                                    ' child; a second lvmenge further down is ignored.
                                    Menge = FN_Punkt(folgeposliste.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EH = folgeposliste.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value

                                    ' Both Menge and EH must be set, or the child yields no row
                                    ' and no count.
                                    If Menge <> Nothing AndAlso EH <> Nothing Then
                                        ' preis missing or without text gives "0.00" for all four
                                        ' base values.
                                        If folgeposliste.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value = Nothing Then
                                            ' All four base values become '0.00' together; this
                                            ' branch never mixes defaults with read values.
                                            BasisPRA1 = "0.00"
                                            BasisPRA2 = "0.00"
                                            BasisEP = "0.00"
                                            BasisPP = "0.00"
                                        Else

                                            ' First match in document order below the child; base
                                            ' elements must precede the VAnnPreis blocks.
                                            BasisPRA1 = FN_Punkt(folgeposliste.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            ' With a preis present, each missing value hands
                                            ' FN_Punkt Nothing instead of taking the '0.00'
                                            ' default of the other branch.
                                            BasisPRA2 = FN_Punkt(folgeposliste.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            BasisEP = FN_Punkt(folgeposliste.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            BasisPP = FN_Punkt(folgeposliste.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        End If


                                        ' Z becomes "" when herkunftskennzeichen is missing.
                                        If folgeposliste.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> "" Then Z = folgeposliste.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value Else Z = ""

                                        ' The last matching pzzv name sets W.
                                        W = ""
                                        ' Only direct pzzv children are looked at. A child with
                                        ' several pzzv elements is scanned across all of them, and
                                        ' the last matching name over all of them decides.
                                        For Each normalwahlvariante In folgeposliste.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2009-06-01")).Descendants

                                            If normalwahlvariante.Name.LocalName = "normalposition" Then W = ""
                                            If normalwahlvariante.Name.LocalName = "wahlposition" Then W = "W"
                                            If normalwahlvariante.Name.LocalName = "eventualposition" Then W = "E"
                                        Next
                                        ' Key built as ULG, GRundtextNR and FolgeposNR joined,
                                        ' e.g. "0102A".
                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        ' This case never reads HG from the file, so with HG
                                        ' Nothing every row gets the two-space placeholder.
                                        If HG = Nothing Then HG = "  "
                                        ' In this case OG is normally set by the og-liste loop
                                        ' before the first row. The test matters only for
                                        ' positions met before the first og child with attributes.
                                        If OG = Nothing Then OG = "  "


                                        ' FolgePreise ElementVariante
                                        Anzahl_LV_Positionen = Anzahl_LV_Positionen + 1
                                        ' Counter already raised, so this row's number is the new
                                        ' count.
                                        PRA1VA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' These are the same four lookups per variant as in the
                                        ' 'H' case. The row's base values do not feed into them,
                                        ' and they do not feed into the base values.
                                        PRA2VA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        ' The element names are the same in all three cases; only
                                        ' the way the groups above are found differs.
                                        PRA1VA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        ' A variant block placed before the base preisanteil1 in
                                        ' the file would take over BasisPRA1 above, since that
                                        ' lookup stops at the first match. These VA lookups are
                                        ' not affected by that order.
                                        PRA1VA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        ' Example of a key in this case: ULG '02', GRundtextNR
                                        ' '15' and ftnr 'B' give '0215B', while the HG column
                                        ' holds two spaces.
                                        PRA1VA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' PRA1 block for VA01 to VA12, then PRA2 block, matching
                                        ' the parameter list.
                                        Form1.RowsDataGridView1_Pro(Anzahl_LV_Positionen, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                        Projekt_Namen = Projekt_Namen + 6
                                    End If
                                Next folgeposliste

                                ' Ungeteiltepositionen
                                For Each ungetpos In positionenliste.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                                    ' ungeteilteposition children; without an ftnr the key has two
                                    ' parts.
                                    FolgeposNR = ungetpos.Parent.@ftnr
                                    ' Kurztext is built for every child, including those the gate
                                    ' then skips; only children that pass the gate use it.
                                    Kurztext = Trim(ungetpos.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & ungetpos.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & " " & ungetpos.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    Menge = FN_Punkt(ungetpos.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EH = ungetpos.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value

                                    ' Same Menge and EH gate.
                                    If Menge <> Nothing AndAlso EH <> Nothing Then
                                        ' "0.00" for all base values when preis is missing or
                                        ' textless.
                                        If ungetpos.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value = Nothing Then
                                            BasisPRA1 = "0.00"
                                            BasisPRA2 = "0.00"
                                            BasisEP = "0.00"
                                            BasisPP = "0.00"
                                        Else

                                            BasisPRA1 = FN_Punkt(ungetpos.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            BasisPRA2 = FN_Punkt(ungetpos.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            BasisEP = FN_Punkt(ungetpos.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                            BasisPP = FN_Punkt(ungetpos.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        End If


                                        ' Z is "" when herkunftskennzeichen is missing.
                                        If ungetpos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> "" Then Z = ungetpos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value Else Z = ""

                                        ' W is assigned here for each row of this loop as well,
                                        ' since the same module field still holds the value of the
                                        ' last folgeposition row.
                                        W = ""
                                        For Each normalwahlvariante In ungetpos.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2009-06-01")).Descendants

                                            If normalwahlvariante.Name.LocalName = "normalposition" Then W = ""
                                            If normalwahlvariante.Name.LocalName = "wahlposition" Then W = "W"
                                            If normalwahlvariante.Name.LocalName = "eventualposition" Then W = "E"
                                        Next


                                        ' Key from ULG, GRundtextNR and FolgeposNR.
                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        ' Because HG is a module field, the first row of this case
                                        ' writes the placeholder into it, and every later row and
                                        ' the second pass reuse that value.
                                        If HG = Nothing Then HG = "  "
                                        If OG = Nothing Then OG = "  "

                                        ' FolgePreise ElementVariante
                                        Anzahl_LV_Positionen = Anzahl_LV_Positionen + 1
                                        ' Counter already raised for this row.
                                        PRA1VA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' PRA2VA01 comes from the same VA01Preis block as
                                        ' PRA1VA01. A preisanteil2 placed outside that block, even
                                        ' directly next to it, is not read for VA01.
                                        PRA2VA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                        PRA1VA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PRA2VA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        EPVA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        PPVA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        ' PRA1 for all VA, then PRA2.
                                        Form1.RowsDataGridView1_Pro(Anzahl_LV_Positionen, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                        Projekt_Namen = Projekt_Namen + 6
                                    End If
                                Next
                            Next positionenliste 'n Positionen
                        Next ulgliste
                    Next LGliste
                Next OGliste

                ' Second pass for the sums of this case, after all positions are in grid 1.
                For Each OGliste In ggf_Firma.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                    ' The second pass of this case writes only OG and LG rows; no HG row is
                    ' written, since this case reads no main groups.
                    If OGliste.HasAttributes Then
                        ' Converted through FN_Punkt for grid 2.
                        SummeOG = FN_Punkt(OGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                        ' OG is set from the file again, replacing any placeholder from the
                        ' position pass, so OG rows carry the file's number.
                        OG = OGliste.FirstAttribute.Value
                        ÜOG = OGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value

                        ' HG goes in as it stands after the position pass: two spaces if it was
                        ' Nothing and at least one row was produced, otherwise whatever it held
                        ' before.
                        Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                    End If


                    ' LG rows under the current og-liste child.
                    For Each LGliste In OGliste.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                        ' Example: OG 03 holding LG 01 and LG 04 gives the OG row 03, followed by
                        ' the LG rows 03 01 and 03 04, each with the HG value the position pass
                        ' left.
                        If LGliste.HasAttributes Then
                            SummeLG = FN_Punkt(LGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                            ' LG rows take LG from this child and OG from the enclosing og-liste
                            ' loop.
                            LG = LGliste.FirstAttribute.Value
                            ÜLG = LGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                            ' LG row with HG and OG as left by the loops above.
                            Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                        End If
                    Next
                Next

            ' For files whose tree starts at lg-liste. Neither HG nor OG is read here; both keep
            ' their module-level values, which the first position row replaces with two spaces
            ' when they are Nothing.
            Case "L"


                ' Every lg-liste in the document, at any depth.
                For Each LGliste In ggf_Firma.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                    ' lg-liste elements are taken from the whole document. An hg or og level in
                    ' the file, present while neither gliederung element holds text, adds no
                    ' numbers; only LG, ULG and the position numbers are read.
                    If LGliste.HasAttributes Then
                        SummeLG = LGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        ' LG is set before the ulg-liste children are walked, so all positions
                        ' below this lg child carry its number.
                        LG = LGliste.FirstAttribute.Value
                        ÜLG = LGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                    End If

                    ' ulg-liste children only feed the position key.
                    For Each ulgliste In LGliste.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                        ' ULG is set only by ulg-liste children with attributes. The first such
                        ' child in the file overwrites whatever ULG the previous project left.
                        If ulgliste.HasAttributes Then
                            ULG = ulgliste.FirstAttribute.Value
                            ÜULG = ulgliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        End If

                        ' Each child of any positionen element below the ulg-liste child is one
                        ' basic position, and its first attribute gives the middle part of the
                        ' key.
                        For Each positionenliste In ulgliste.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                            If positionenliste.HasAttributes Then GRundtextNR = positionenliste.FirstAttribute.Value


                            ' Children of each folgeposition, numbered by its ftnr.
                            For Each folgeposliste In positionenliste.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                                ' ftnr is read without a namespace, unlike the elements. In XML an
                                ' attribute without a prefix belongs to no namespace, even when
                                ' its element does.
                                FolgeposNR = folgeposliste.Parent.@ftnr
                                Kurztext = Trim(folgeposliste.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & folgeposliste.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & " " & folgeposliste.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                ' The quantity is converted before the gate. If FN_Punkt returns
                                ' an empty result for it, the row is skipped just as for a missing
                                ' unit.
                                Menge = FN_Punkt(folgeposliste.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                EH = folgeposliste.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value

                                ' Menge and EH must both be set for a row.
                                If Menge <> Nothing AndAlso EH <> Nothing Then
                                    ' "0.00" base values when preis is missing or has no text.
                                    If folgeposliste.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value = Nothing Then
                                        BasisPRA1 = "0.00"
                                        BasisPRA2 = "0.00"
                                        BasisEP = "0.00"
                                        BasisPP = "0.00"
                                    Else
                                        ' First matches in document order; base elements must
                                        ' precede the VAnnPreis blocks.
                                        BasisPRA1 = FN_Punkt(folgeposliste.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        BasisPRA2 = FN_Punkt(folgeposliste.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        BasisEP = FN_Punkt(folgeposliste.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        BasisPP = FN_Punkt(folgeposliste.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    End If


                                    ' Z is "" when herkunftskennzeichen is missing.
                                    If folgeposliste.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> "" Then Z = folgeposliste.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value Else Z = ""

                                    W = ""
                                    For Each normalwahlvariante In folgeposliste.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2009-06-01")).Descendants

                                        If normalwahlvariante.Name.LocalName = "normalposition" Then W = ""
                                        If normalwahlvariante.Name.LocalName = "wahlposition" Then W = "W"
                                        If normalwahlvariante.Name.LocalName = "eventualposition" Then W = "E"
                                    Next

                                    ' Key built from ULG, GRundtextNR and FolgeposNR.
                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    ' Placeholder for the levels this case never reads.
                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    ' FolgePreise ElementVariante

                                    Anzahl_LV_Positionen = Anzahl_LV_Positionen + 1
                                    ' Counter already raised for this row.
                                    PRA1VA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    ' Example: a file with VA01Preis for only some positions gives
                                    ' those rows VA01 values and hands FN_Punkt Nothing for the
                                    ' others; nothing is copied from neighbouring rows.
                                    PRA2VA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA01 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA02 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA03 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA04 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA05 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA06 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA07 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA08 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA09 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA10 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA11 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA12 = FN_Punkt(folgeposliste.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    ' Same positional order: PRA1 block, then PRA2 block.
                                    Form1.RowsDataGridView1_Pro(Anzahl_LV_Positionen, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                    Projekt_Namen = Projekt_Namen + 6
                                End If
                            Next folgeposliste


                            ' Ungeteiltepositionen
                            For Each ungetpos In positionenliste.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()

                                ' ungeteilteposition children; key has two parts without an ftnr.
                                FolgeposNR = ungetpos.Parent.@ftnr
                                ' Same Kurztext rule as above: stichwort and stichwort-kurz are
                                ' each the first match at any depth, so a child holding two
                                ' stichwort elements uses only the first.
                                Kurztext = Trim(ungetpos.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & ungetpos.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value & " " & ungetpos.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                Menge = FN_Punkt(ungetpos.Descendants(XName.Get("lvmenge", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                ' EH is tested only for emptiness, so any non-empty unit text lets
                                ' the row through.
                                EH = ungetpos.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value

                                ' Same Menge and EH gate.
                                If Menge <> Nothing AndAlso EH <> Nothing Then
                                    If ungetpos.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value = Nothing Then
                                        BasisPRA1 = "0.00"
                                        BasisPRA2 = "0.00"
                                        BasisEP = "0.00"
                                        BasisPP = "0.00"
                                    Else
                                        BasisPRA1 = FN_Punkt(ungetpos.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        BasisPRA2 = FN_Punkt(ungetpos.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        BasisEP = FN_Punkt(ungetpos.Descendants(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                        BasisPP = FN_Punkt(ungetpos.Descendants(XName.Get("pospreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    End If


                                    ' herkunftskennzeichen is looked up twice, once for the test
                                    ' and once for the value, and both lookups return the same
                                    ' first match.
                                    If ungetpos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value <> "" Then Z = ungetpos.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value Else Z = ""

                                    W = ""
                                    For Each normalwahlvariante In ungetpos.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2009-06-01")).Descendants

                                        If normalwahlvariante.Name.LocalName = "normalposition" Then W = ""
                                        If normalwahlvariante.Name.LocalName = "wahlposition" Then W = "W"
                                        If normalwahlvariante.Name.LocalName = "eventualposition" Then W = "E"
                                    Next

                                    ' Same key pattern.
                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    If HG = Nothing Then HG = "  "
                                    If OG = Nothing Then OG = "  "

                                    ' FolgePreise ElementVariante
                                    Anzahl_LV_Positionen = Anzahl_LV_Positionen + 1
                                    ' The counter was raised just before, so this row's number
                                    ' equals the count of rows handed over so far in this call.
                                    ' For example, the first ungeteilteposition row after ten rows
                                    ' already handed over is number 11.
                                    PRA1VA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA01 = FN_Punkt(ungetpos.Descendants(XName.Get("VA01Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA02 = FN_Punkt(ungetpos.Descendants(XName.Get("VA02Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA03 = FN_Punkt(ungetpos.Descendants(XName.Get("VA03Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA04 = FN_Punkt(ungetpos.Descendants(XName.Get("VA04Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA05 = FN_Punkt(ungetpos.Descendants(XName.Get("VA05Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA06 = FN_Punkt(ungetpos.Descendants(XName.Get("VA06Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA07 = FN_Punkt(ungetpos.Descendants(XName.Get("VA07Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA08 = FN_Punkt(ungetpos.Descendants(XName.Get("VA08Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA09 = FN_Punkt(ungetpos.Descendants(XName.Get("VA09Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA10 = FN_Punkt(ungetpos.Descendants(XName.Get("VA10Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA11 = FN_Punkt(ungetpos.Descendants(XName.Get("VA11Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)

                                    PRA1VA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PRA2VA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    EPVA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    PPVA12 = FN_Punkt(ungetpos.Descendants(XName.Get("VA12Preis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("positionspreis", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                                    ' Same argument order as the other calls.
                                    Form1.RowsDataGridView1_Pro(Anzahl_LV_Positionen, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                    Projekt_Namen = Projekt_Namen + 6
                                End If

                            Next


                        Next positionenliste 'n Positionen

                    Next ulgliste


                Next LGliste
                ' Second pass for the sums, after grid 1 holds every position.
                For Each LGliste In ggf_Firma.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements()
                    ' The second pass of this case writes only LG rows, one for each lg-liste
                    ' child with attributes, in document order.
                    If LGliste.HasAttributes Then
                        ' Converted through FN_Punkt for grid 2.
                        SummeLG = FN_Punkt(LGliste.Descendants(XName.Get("summe", "http://www.oenorm.at/schema/A2063/2009-06-01")).Elements(XName.Get("gesamt", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value)
                        LG = LGliste.FirstAttribute.Value
                        ÜLG = LGliste.Descendants(XName.Get("ueberschrift", "http://www.oenorm.at/schema/A2063/2009-06-01")).Value
                        ' HG and OG go in as left by the position pass, two spaces when they were
                        ' Nothing there.
                        Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                    End If
                Next


        End Select

        ' The check counts the rows actually in grid 1, not the local counter. An unknown Gruppe
        ' value reads nothing at all and ends here when the grid is empty.
        If Form1.DataGridView1.Rows.Count = 0 Then
            ' vbInformation shows the message with the information icon. The settings, column
            ' names and label changed above are not reset by this method on this path.
            MsgBox("Keine LV Positionen vorhanden!", vbInformation, "Keine LV Positionen vorhanden!")
            ' Formatting, grid 3, recalculation and the new window title are all skipped on this
            ' path.
            Lösche_Alles()
        Else

            ' Runs only when grid 1 holds rows. Grid 3 is filled after grid 1 is formatted, and
            ' the grid-2 sums and formatting follow once all group rows exist.
            Form1.RowFormatGrid1()
            Form1.RowsDataGridView3()
            ' The status bar shows grid-1 rows divided by six as the position count, e.g. 60 rows
            ' show "10". The division is floating point and CStr formats with the current culture,
            ' so a row count that isn't a multiple of six shows a fraction.
            Form1.ToolStripStatusLabel3.Text = CStr((Form1.DataGridView1.Rows.Count / 6))
            ' This text is set on every successful load, whatever the label showed for the project
            ' before.
            Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"
            ' Row 0 exists here because an empty grid 1 was handled in the If branch; on an empty
            ' grid this index would throw.
            Form1.DataGridView1.Rows(0).Cells(11).Selected = True 'ScrollBar
            Form1.RowsDataGridView2Summe()
            Form1.RowFormatGrid3()
            Form1.RowFormatGrid2()

            ' Recalculation runs last, over grids that are complete and formatted.
            Alles_Durchrechnen()
            ' Timer1 is stopped only on this branch; the empty-file branch above leaves it as it
            ' was.
            Form1.Timer1.Stop()


            ' The title uses the saved original project name and the Auftraggeber read at the
            ' start; Trim turns a Nothing into "".
            Form1.Text = " V-Dat ÖNORM A2063 / 2009  Projektdatei:  " & FileNameProjekt & _
               "    Bauvorhaben: " & Trim(My.Settings.ProjektnameOriginalname) & _
               "   Auftraggeber:  " & Trim(Auftraggeber)
        End If
    End Sub
End Module
