' Loads a project XML file in the A2063 2015 namespace into Form1's three grids and into
' My.Settings. ProjektA2063_2015 chooses the path and lets Projekt_vorbereiten return a group
' letter. It then hands both to Lesen, which reads header data, names the twelve VA columns and
' sets the price basis date. Lesen walks the group tree twice: first it adds a DataGridView1 entry
' for each position with a quantity and unit, then it adds group total rows to DataGridView2. The
' module fields carry group numbers, headings and prices from one XML element to the next, so the
' order of the walk decides what each row receives. Afterwards the grids are formatted and
' recalculated.
Imports System.Management
Imports System.Xml
Imports System.IO.Compression

Partial Module Module_Projekt_öffnen_A2063_2015

    ''' <summary>
    ''' Handed to Projekt_vorbereiten along with the path, and halved by Lesen to set the progress
    ''' bar maximum. As a module field it keeps its value from one opening to the next.
    ''' </summary>
    Dim ZeilenXML As Integer = 0
    ''' <summary>
    ''' Walk state shared by every loop in Lesen. HG, OG, LG and ULG hold the first attribute of the
    ''' group element most recently entered, the Ü fields hold its ueberschrift text and the Summe
    ''' fields hold its total. They are overwritten only when a group element has attributes, so a
    ''' position inherits whatever the walk last set. For LG, ULG and GRundtextNR that can include
    ''' values left by an earlier call.
    ''' </summary>
    Dim Projektname, Auftraggeber, HG, OG, LG, ULG, ÜHG, ÜOG, ÜLG, ÜULG, SummeHG, SummeOG, SummeLG, GRundtextNR, FolgeposNR As String
    ''' <summary>
    ''' Values rebuilt for each written row. Pos joins ULG, GRundtextNR and FolgeposNR; Z is the
    ''' herkunftskennzeichen text and W the marker letter. The four Basis fields are the base
    ''' prices, each set to "0.00" when the position has no preis text.
    ''' </summary>
    Dim Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP As String
    ''' <summary>
    ''' PRA1VA01 to PRA1VA12 hold preisanteil1 of the matching VAnnPreis element of the current
    ''' position. They reach RowsDataGridView1_Pro directly after the four base prices, in VA01 to
    ''' VA12 order.
    ''' </summary>
    Dim PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12 As String
    ''' <summary>
    ''' PRA2VA01 to PRA2VA12 hold preisanteil2 of the matching VAnnPreis element. They follow the
    ''' twelve PRA1 values, so they form the last twelve arguments of the row call.
    ''' </summary>
    Dim PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12 As String
    ''' <summary>
    ''' Each EPVAnn is the gesamt child of VAnnPreis, run through FN_Punkt like the other prices.
    ''' </summary>
    Dim EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12 As String
    ''' <summary>
    ''' Each PPVAnn is the positionspreis child of VAnnPreis. The base price reads an element named
    ''' pospreis instead, so the two element names differ and must not be swapped when editing.
    ''' </summary>
    Dim PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12 As String

    ''' <summary>
    ''' Opens a project as ProjektB2063 does: the path (a double-clicked one first) becomes the
    ''' save path, the file becomes the working copy Kalk_Temp.onlv that saving, export and the
    ''' long text read, and Lesen fills the grids from the file's top group level.
    ''' </summary>
    Public Sub ProjektA2063_2015(ByVal DateiProjektDClick As String, Optional ByVal FileNameProjekt As String = "")
        ' Only HG and OG are cleared. Case O never assigns HG, and case L assigns neither, so
        ' clearing them gives those rows the two-space default rather than a group number left by
        ' a previously opened project. LG, ULG and GRundtextNR are not cleared here and keep
        ' earlier values until the new file overwrites them.
        HG = Nothing : OG = Nothing
        ' A non-empty double-click path wins over the optional argument. When both are empty, an
        ' empty path is passed on to Projekt_vorbereiten and Lesen.
        If DateiProjektDClick <> "" Then FileNameProjekt = DateiProjektDClick
        ' Projekt_vorbereiten must run before Lesen because its return value becomes Gruppe, the
        ' letter Lesen switches on. It receives the path, the namespace and ZeilenXML. If the
        ' returned string is none of "H", "O" or "L", no branch of the Select runs and Lesen adds
        ' no rows.
        Lesen(FileNameProjekt, Projekt_vorbereiten(FileNameProjekt, "http://www.oenorm.at/schema/A2063/2015-07-15", ZeilenXML))
        ' Runs after Lesen returns by either path, including its early exit when no positions were
        ' found, so the bar shown during loading is hidden again unless Lesen threw.
        Form1.ToolStripProgressBar1.Visible = False
    End Sub


    ''' <summary>
    ''' Loads an A2063 project file into the three grids. Gruppe chooses the outermost level to
    ''' walk: "H", "O" or "L". Order of work: header data is read and saved, the variant columns are
    ''' renamed, the price basis date is set, then position rows and group total rows are written,
    ''' and the grids are formatted and recalculated. HG, OG, LG, ULG, GRundtextNR and the price
    ''' values are not declared here and carry over from one element to the next.
    ''' </summary>
    Public Sub Lesen(FileNameProjekt As String, Gruppe As String)


        ' Grows by 6 for each written position. That is the same factor by which the end of Lesen
        ' divides the DataGridView1 row count to show the number of positions.
        Dim i As Integer
        Dim rowcounter As Integer

        i = 0

        Dim aufkalkKanten As String = ""

        Dim XMLDATEnt As New Xml.Linq.XDocument

        ' Running number passed to RowsDataGridView1_Pro. It starts at 0 and is raised just before
        ' each row is written, so the first position gets 1. The numbers follow the order in which
        ' rows are written, across the folgeposition and ungeteilteposition loops alike.
        Dim spalteID As Integer
        spalteID = 0

        ' Parses the whole file into memory. A missing file or malformed XML throws here, and
        ' since nothing in Lesen catches it, the exception reaches the caller before any setting
        ' or grid column is changed.
        XMLDATEnt = Xml.Linq.XDocument.Load(FileNameProjekt)


        rowcounter = 0

        ' Value on a sequence of elements is the VB XML extension that returns the text of the
        ' first element, or Nothing when the sequence is empty. Every lookup in Lesen relies on
        ' this, so an absent element yields Nothing rather than an exception.
        Projektname = XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "kenndaten").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "vorhaben").Value
        ' Follows auftraggeber, then firma, then name. With several auftraggeber or firma
        ' elements, only the first name found in document order is used.
        Auftraggeber = XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "auftraggeber").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "firma").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "name").Value

        ' Stored and saved before any position is read, so these header values persist even when
        ' loading later stops because no positions were found.
        My.Settings.Auftraggeber = Auftraggeber
        My.Settings.Projektname = Projektname
        ' ProjektnameOriginalname is the value the window title shows once Lesen has finished.
        My.Settings.ProjektnameOriginalname = Projektname
        My.Settings.Save()

        Dim DateiVA01 As String
        ' VA01 to VA12 map to columns 12 to 23, so the column index is 11 plus the two-digit
        ' number; VA05, for example, lands in column 16. Trim of a missing element (Nothing)
        ' returns an empty string, so the column name becomes empty.
        DateiVA01 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01").Value)
        ' All three grids get the same name for the same column, so code that finds a column
        ' through Columns(name) reaches the same data in each grid. Each grid needs at least 24
        ' columns, or these indexes throw.
        Form1.DataGridView1.Columns(12).Name = DateiVA01
        Form1.DataGridView2.Columns(12).Name = DateiVA01
        Form1.DataGridView3.Columns(12).Name = DateiVA01
        Dim DateiVA02 As String
        ' VA02 becomes the name of column 13 in all three grids, following the same rule as VA01.
        DateiVA02 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02").Value)
        Form1.DataGridView1.Columns(13).Name = DateiVA02
        Form1.DataGridView2.Columns(13).Name = DateiVA02
        Form1.DataGridView3.Columns(13).Name = DateiVA02
        Dim DateiVA03 As String
        ' VA03 goes to column 14; only the direct VA03 child of the first VANamen element is read.
        DateiVA03 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03").Value)
        Form1.DataGridView1.Columns(14).Name = DateiVA03
        Form1.DataGridView2.Columns(14).Name = DateiVA03
        Form1.DataGridView3.Columns(14).Name = DateiVA03
        Dim DateiVA04 As String
        ' VA04 goes to column 15. Trim removes spaces the file places around the name, so " Var A
        ' " and "Var A" give the same column name.
        DateiVA04 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04").Value)
        Form1.DataGridView1.Columns(15).Name = DateiVA04
        Form1.DataGridView2.Columns(15).Name = DateiVA04
        Form1.DataGridView3.Columns(15).Name = DateiVA04
        Dim DateiVA05 As String
        ' VA05 goes to column 16.
        DateiVA05 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05").Value)
        Form1.DataGridView1.Columns(16).Name = DateiVA05
        Form1.DataGridView2.Columns(16).Name = DateiVA05
        Form1.DataGridView3.Columns(16).Name = DateiVA05
        Dim DateiVA06 As String
        ' VA06 goes to column 17; an absent VA06 leaves that column with an empty name in every
        ' grid.
        DateiVA06 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06").Value)
        Form1.DataGridView1.Columns(17).Name = DateiVA06
        Form1.DataGridView2.Columns(17).Name = DateiVA06
        Form1.DataGridView3.Columns(17).Name = DateiVA06
        Dim DateiVA07 As String
        ' VA07 goes to column 18.
        DateiVA07 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07").Value)
        Form1.DataGridView1.Columns(18).Name = DateiVA07
        Form1.DataGridView2.Columns(18).Name = DateiVA07
        Form1.DataGridView3.Columns(18).Name = DateiVA07
        Dim DateiVA08 As String
        ' VA08 goes to column 19.
        DateiVA08 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08").Value)
        Form1.DataGridView1.Columns(19).Name = DateiVA08
        Form1.DataGridView2.Columns(19).Name = DateiVA08
        Form1.DataGridView3.Columns(19).Name = DateiVA08
        Dim DateiVA09 As String
        ' VA09 goes to column 20.
        DateiVA09 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09").Value)
        Form1.DataGridView1.Columns(20).Name = DateiVA09
        Form1.DataGridView2.Columns(20).Name = DateiVA09
        Form1.DataGridView3.Columns(20).Name = DateiVA09
        Dim DateiVA10 As String
        ' VA10 goes to column 21.
        DateiVA10 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10").Value)
        Form1.DataGridView1.Columns(21).Name = DateiVA10
        Form1.DataGridView2.Columns(21).Name = DateiVA10
        Form1.DataGridView3.Columns(21).Name = DateiVA10
        Dim DateiVA11 As String
        ' VA11 goes to column 22.
        DateiVA11 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11").Value)
        Form1.DataGridView1.Columns(22).Name = DateiVA11
        Form1.DataGridView2.Columns(22).Name = DateiVA11
        Form1.DataGridView3.Columns(22).Name = DateiVA11
        Dim DateiVA12 As String
        ' VA12 goes to column 23, the last of the twelve; all twelve names are set before any row
        ' is added.
        DateiVA12 = Trim(XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VANamen").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12").Value)
        Form1.DataGridView1.Columns(23).Name = DateiVA12
        Form1.DataGridView2.Columns(23).Name = DateiVA12
        ' The column names are now final for this load, and the position and total rows below are
        ' written into grids with these names.
        Form1.DataGridView3.Columns(23).Name = DateiVA12

        ' ZeilenXML / 2 is a floating-point division. Its result is converted to Integer with
        ' round-half-to-even, so 7 gives 3.5 and then 4, while 5 gives 2.5 and then 2. A negative
        ' result would make this assignment throw, since Maximum cannot be below zero.
        Form1.ToolStripProgressBar1.Maximum = ZeilenXML / 2
        ' Reset before the bar is shown, so a bar left from an earlier load starts from zero. A
        ' value of 0 stays within range even when Maximum is 0.
        Form1.ToolStripProgressBar1.Value = 0
        ' The bar becomes visible here and is hidden again by ProjektA2063_2015 once Lesen
        ' returns.
        Form1.ToolStripProgressBar1.Visible = True

        Dim datumPreisbasisString As String
        ' Value of preisbasis is its full text. An absent element gives Nothing, which VB's = and
        ' <> treat as equal to "", so both an absent and an empty element fall through to the Else
        ' branch.
        datumPreisbasisString = XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisbasis").Value
        If datumPreisbasisString <> "" Then
            ' CDate parses with the current culture. A string it cannot read as a date throws
            ' InvalidCastException here, after the header settings have already been saved.
            My.Settings.Angebotsabgabe = CDate(datumPreisbasisString)
            My.Settings.Save()
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            ' The label shows the text exactly as found in the file, not the parsed date.
            Form1.Label3.Text = "Preisbasis: " + CStr(datumPreisbasisString)
        Else
            ' Today's date is round-tripped through its short string form, which yields today at
            ' midnight.
            My.Settings.Angebotsabgabe = CDate(Date.Today.ToShortDateString)
            Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
            ' The label shows today's date with a request to check it, so the user can see that
            ' the file carried no price basis.
            Form1.Label3.Text = "Bitte Datum Preisbasis prüfen: " + Date.Today.ToShortDateString
            My.Settings.Save()
        End If


        ' Gruppe names the outermost group element the walk starts from. "H" walks from hg-liste
        ' down to the positions, "O" starts at og-liste and "L" starts at lg-liste. Each case
        ' makes two passes over the same tree: the first writes positions into DataGridView1, the
        ' second writes group total rows into DataGridView2. Any other value matches no case.
        Select Case Gruppe

            ' The full four-level walk: hg-liste, og-liste, lg-liste and ulg-liste, then
            ' positionen, and below that folgeposition and ungeteilteposition.
            Case "H"
                ' Descendants finds every hg-liste at any depth, and Elements yields each child of
                ' it. Each child therefore walks its own subtree, whether or not it has
                ' attributes; only a child with attributes updates HG, its heading and its sum.
                For Each XeHG In XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "hg-liste").Elements()

                    ' wenn Hauptgruppe XeHG = erste Ebene dann
                    If XeHG.HasAttributes Then
                        ' Anfang Hauptgruppe XeHG = "Hauptgruppenkopf"

                        ' Summe Hauptgruppe XeHG = "Hauptgruppensumme"
                        SummeHG = XeHG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value
                        ' B eginn Hauptgruppe 
                        HG = XeHG.FirstAttribute.Value
                        ÜHG = XeHG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value
                    End If

                    ' Überschrift Hauptgruppe

                    For Each XeOG In XeHG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "og-liste").Elements()
                        ' wenn Obergruppe XeOG = zweite Ebene dann
                        If XeOG.HasAttributes Then
                            ' Anfang Obergruppe XeOG = "Obergruppenkopf"

                            ' Summe Obergruppe XeOG = "Obergruppensumme"
                            SummeOG = XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value
                            ' B eginn Obergruppe 
                            OG = XeOG.FirstAttribute.Value
                            ÜOG = XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value
                        End If
                        ' Überschrift Obergruppe

                        For Each XeLG In XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lg-liste").Elements()
                            ' wenn Leistungsgruppe = dritte Ebene dann
                            If XeLG.HasAttributes Then
                                ' Anfang Leistungsgruppe = "Leistungsgruppenkopf"

                                ' Summe Leistungsgruppe = "Leistungsgruppensumme"
                                SummeLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value
                                ' B eginn Leistungsgruppe 
                                LG = XeLG.FirstAttribute.Value
                                ÜLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value
                            End If
                            ' Überschrift Leistungsgruppe

                            For Each XeULG In XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ulg-liste").Elements()

                                ' wenn Unterleistungsgruppe = vierte Ebene dann 
                                If XeULG.HasAttributes Then
                                    ' Anfang Unterleistungsgruppe = "Unterleistungsgruppenkopf"

                                    ' keine Summe bei Unterleistungsgruppe

                                    ' B eginn Unterleistungsgruppe 
                                    ULG = XeULG.FirstAttribute.Value
                                    ÜULG = XeULG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                                End If
                                ' Überschrift Unterleistungsgruppe

                                For Each XeGRP In XeULG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionen").Elements() ' Erzeugt Grundtext(position Nr ) und Kurztext

                                    ' A positionen child without attributes keeps the GRundtextNR
                                    ' of the previous one, which may belong to another group.
                                    ' FirstAttribute is whichever attribute is written first on
                                    ' the element, whatever its name.
                                    If XeGRP.HasAttributes Then
                                        ' Anfang Grundtext = Grundtextposition NR:
                                        GRundtextNR = XeGRP.FirstAttribute.Value

                                    End If
                                    ' keine Überschrift Grundtext 

                                    For Each XeFPOS In XeGRP.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "folgeposition").Elements()

                                        ' XeFPOS is a child of a folgeposition, not the
                                        ' folgeposition itself. Parent leads back to it to read
                                        ' its ftnr attribute, and an absent ftnr gives Nothing.
                                        ' Kurztext below joins stichwort, stichwort-kurz, a space
                                        ' and stichwort-luecke, then trims the ends: "Beton" + ""
                                        ' + " " + "" becomes "Beton". Each name matches exactly,
                                        ' so stichwort does not also match stichwort-kurz.
                                        FolgeposNR = XeFPOS.Parent.@ftnr
                                        'Anfang Folgeposition = Einzelpositionen
                                        Kurztext = Trim(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort").Value +
                                            XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-kurz").Value + " " +
                                            XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-luecke").Value)


                                        ' Descendants lets lvmenge count at any depth below the
                                        ' child. The FN_Punkt result is what the skip test below
                                        ' checks.
                                        Menge = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lvmenge").Value)
                                        ' The unit is taken as the text of the first einheit below
                                        ' the child, unconverted.
                                        EH = XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "einheit").Value

                                        ' The Then branch is empty, so a child whose quantity
                                        ' after FN_Punkt, or whose unit, is Nothing or "" writes
                                        ' no row and advances neither spalteID nor i. Every child
                                        ' of a folgeposition is tried, but only those with both
                                        ' values become positions.
                                        If Menge = Nothing Or EH = Nothing Then
                                        Else

                                            ' Basispreise auf 0.00
                                            If XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preis").Value = Nothing Then
                                                ' Reached when no preis element lies below the
                                                ' candidate or its text is empty. Value joins the
                                                ' text of all descendants, so a preis holding priced
                                                ' children is not empty and takes the Else branch.
                                                BasisPRA1 = "0.00"
                                                BasisPRA2 = "0.00"
                                                BasisEP = "0.00"
                                                BasisPP = "0.00"
                                            Else
                                                ' Descendants searches the whole subtree, so when
                                                ' preisanteil1 occurs more than once, for example
                                                ' also inside a VAnnPreis, the first one in document
                                                ' order supplies the base value.
                                                BasisPRA1 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                                ' preisanteil2 follows the same
                                                ' first-in-document-order rule as preisanteil1.
                                                BasisPRA2 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                                ' gesamt is also the name of the variant totals, so
                                                ' whichever gesamt comes first below the candidate
                                                ' in document order becomes BasisEP.
                                                BasisEP = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                                ' pospreis is read here, while the variants read
                                                ' positionspreis.
                                                BasisPP = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pospreis").Value)
                                            End If
                                            ' Kalkulationsgrundlage Entnommen 
                                            If XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value <> "" Then

                                                ' Z is read a second time after the test, by the
                                                ' same first-match rule. It is the text of the first
                                                ' herkunftskennzeichen below the candidate.
                                                Z = XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value

                                            Else
                                                ' Z is a module field, so this explicit reset keeps
                                                ' a position without herkunftskennzeichen from
                                                ' inheriting the previous row's Z.
                                                Z = ""
                                            End If
                                            ' Kalkulationsgrundlage keine Eintragung 

                                            W = ""
                                            For Each pzzvElement In XeFPOS.Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pzzv").Descendants()
                                                'WENN Teilleistung Typ : normalposition
                                                If pzzvElement.Name.LocalName = "normalposition" Then
                                                    ' Only direct pzzv children of this element are
                                                    ' searched, then everything below them. Names are
                                                    ' matched by local name alone, so the namespace
                                                    ' plays no part here. When several markers appear,
                                                    ' the last one in document order wins. W is
                                                    ' cleared before the loop, so a position with no
                                                    ' pzzv, or with none of the three markers, has an
                                                    ' empty W.
                                                    W = ""
                                                End If
                                                ' Position gleichwertig 
                                                'WENN Teilleistung Typ : wahlposition
                                                If pzzvElement.Name.LocalName = "wahlposition" Then
                                                    ' "W" reaches the grid as the W argument of the row
                                                    ' call.
                                                    W = "W"
                                                End If
                                                'WENN Teilleistung Typ : eventualposition
                                                If pzzvElement.Name.LocalName = "eventualposition" Then
                                                    ' For example, a pzzv holding wahlposition followed
                                                    ' by eventualposition ends with W = "E", while the
                                                    ' reverse order ends with "W".
                                                    W = "E"
                                                End If
                                            Next pzzvElement
                                            ' Position eventual 

                                            Pos = ULG + GRundtextNR + FolgeposNR

                                            ' = Nothing is also true for an empty string, so an
                                            ' empty group number is replaced as well. In case H,
                                            ' HG stays two spaces only until an hg-liste child
                                            ' with attributes has been entered.
                                            If HG = Nothing Then
                                                HG = "  "
                                            End If
                                            ' OG is given the same two-space default as HG. LG
                                            ' gets no default and is passed as it stands.
                                            If OG = Nothing Then
                                                OG = "  "
                                            End If

                                            ' Raised only after the quantity and unit test has
                                            ' passed, so skipped candidates leave no gaps in the
                                            ' numbering.
                                            spalteID = spalteID + 1
                                            ' Aufsetzen der Eingabetabelle mit Leistungstext und Mengen

                                            PRA1VA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            ' Each VAnn lookup takes direct children (Elements) of
                                            ' every VAnnPreis found below the candidate, and Value
                                            ' keeps the first match. A missing VAnnPreis or child
                                            ' gives Nothing to FN_Punkt.
                                            PRA2VA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            ' Unlike the base price, gesamt here is only a direct
                                            ' child of VA01Preis, so the gesamt of the base price
                                            ' or of another variant is never picked up.
                                            EPVA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            ' positionspreis is the variant element name; the base
                                            ' price uses pospreis.
                                            PPVA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA02 repeats the VA01 pattern with VA02Preis. The
                                            ' four reads do not depend on one another, so their
                                            ' order carries no meaning.
                                            PRA1VA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA03 reads from VA03Preis by the same direct-child
                                            ' rule.
                                            PRA1VA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA04 reads from VA04Preis.
                                            PRA1VA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA05 reads from VA05Preis.
                                            PRA1VA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA06 reads from VA06Preis.
                                            PRA1VA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA07 reads from VA07Preis.
                                            PRA1VA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA08 reads from VA08Preis.
                                            PRA1VA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA09 reads from VA09Preis.
                                            PRA1VA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA10 reads from VA10Preis.
                                            PRA1VA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA11 reads from VA11Preis.
                                            PRA1VA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA12 reads from VA12Preis, the last variant set.
                                            PRA1VA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            ' Every price field for this row is now set, so the
                                            ' row call below sees values from this candidate only
                                            ' and none from the previous row.
                                            PPVA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' 38 arguments in a fixed order: spalteID, then HG,
                                            ' OG, LG, Pos, Z, W, Kurztext, Menge and EH, then
                                            ' BasisPRA1, BasisPRA2, BasisEP and BasisPP, then
                                            ' PRA1VA01 to PRA1VA12 and PRA2VA01 to PRA2VA12. ULG
                                            ' reaches the row only inside Pos. Adding or moving a
                                            ' value means changing the same position in all six
                                            ' calls of this kind.
                                            Form1.RowsDataGridView1_Pro(spalteID, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                            ' Kept in step with the six-rows-per-position count
                                            ' used at the end of Lesen.
                                            i = i + 6
                                        End If
                                    Next 'Ende XeFPOS das sind Einzelpositionen

                                    ' Runs after all folgeposition children of this positionen
                                    ' element. Within one positionen element, rows are therefore
                                    ' written with all folgepositions first and then all
                                    ' ungeteilte positions, whatever their order in the file.
                                    For Each xeTEIL In XeGRP.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ungeteilteposition").Elements()

                                        ' Here Parent is the ungeteilteposition element, and its
                                        ' ftnr becomes FolgeposNR; the processing below repeats
                                        ' the folgeposition steps exactly.
                                        FolgeposNR = xeTEIL.Parent.@ftnr

                                        'Anfang Folgeposition = Einzelpositionen
                                        Kurztext = Trim(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort").Value +
                                            xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-kurz").Value + " " +
                                            xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-luecke").Value)


                                        ' As in the folgeposition loop, the first lvmenge below
                                        ' the child is converted through FN_Punkt.
                                        Menge = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lvmenge").Value)
                                        ' The first einheit below the child becomes the unit.
                                        EH = xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "einheit").Value


                                        ' A missing quantity or unit skips the child without a
                                        ' row.
                                        If Menge = Nothing Or EH = Nothing Then

                                        Else

                                            ' Basispreise übertragen

                                            If xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preis").Value = Nothing Then
                                                ' Without preis text all four base prices become
                                                ' "0.00".
                                                BasisPRA1 = "0.00"
                                                BasisPRA2 = "0.00"
                                                BasisEP = "0.00"
                                                BasisPP = "0.00"

                                            Else
                                                ' The first preisanteil1 in document order below the
                                                ' child is used, even one nested in a VAnnPreis.
                                                BasisPRA1 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                                BasisPRA2 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                                ' The first gesamt below the child becomes BasisEP,
                                                ' by the same document-order rule.
                                                BasisEP = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                                ' pospreis, not positionspreis, feeds the base
                                                ' position price.
                                                BasisPP = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pospreis").Value)
                                            End If

                                            ' Kalkulationsgrundlage Entnommen 

                                            If xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value <> "" Then

                                                ' Z takes the first herkunftskennzeichen text.
                                                Z = xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value

                                            Else
                                                ' This reset stops Z from carrying over from the
                                                ' previous row.
                                                Z = ""
                                            End If

                                            ' Kalkulationsgrundlage keine Eintragung 

                                            W = ""
                                            For Each pzzvElement In xeTEIL.Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pzzv").Descendants()
                                                'WENN Teilleistung Typ : normalposition
                                                If pzzvElement.Name.LocalName = "normalposition" Then
                                                    ' W is cleared first, so an ungeteilteposition
                                                    ' without a marker has an empty W.
                                                    W = ""
                                                End If
                                                ' Position gleichwertig 
                                                'WENN Teilleistung Typ : wahlposition
                                                If pzzvElement.Name.LocalName = "wahlposition" Then
                                                    W = "W"
                                                End If
                                                'WENN Teilleistung Typ : eventualposition
                                                If pzzvElement.Name.LocalName = "eventualposition" Then
                                                    ' As with folgepositions, when both wahlposition and
                                                    ' eventualposition are present the later one in
                                                    ' document order decides W.
                                                    W = "E"
                                                End If
                                            Next pzzvElement
                                            ' Position eventual 


                                            Pos = ULG + GRundtextNR + FolgeposNR


                                            ' Two spaces replace an HG that is Nothing or empty.
                                            If HG = Nothing Then
                                                HG = "  "
                                            End If
                                            ' Two spaces replace an OG that is Nothing or empty.
                                            If OG = Nothing Then
                                                OG = "  "
                                            End If

                                            ' The folgeposition and ungeteilteposition loops share
                                            ' one counter, so the numbering continues from the
                                            ' last folgeposition row.
                                            spalteID = spalteID + 1
                                            ' Aufsetzen der Eingabetabelle mit Leistungstext und Mengen

                                            PRA1VA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            ' The variant reads take direct children of VAnnPreis
                                            ' below this ungeteilteposition child.
                                            PRA2VA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            ' gesamt is read only as a direct child of VA01Preis.
                                            EPVA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            ' positionspreis of VA01Preis.
                                            PPVA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' VA03 to VA12 below repeat the VA01 pattern with
                                            ' their own VAnnPreis names.
                                            PRA1VA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            PPVA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            PRA1VA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            PRA2VA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            EPVA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            ' The last variant read for this child.
                                            PPVA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                            ' The argument order is identical to the folgeposition
                                            ' call.
                                            Form1.RowsDataGridView1_Pro(spalteID, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                            ' i advances by 6 per written ungeteilte position as
                                            ' well.
                                            i = i + 6
                                        End If
                                    Next 'Ende xeTEIL das sind Einzelpositionen
                                Next 'Ende XeGRP das sind Grundtexte
                            Next 'Ende XeULG das sind Unterleistungsgruppen
                        Next ' Ende XeLG das sind Leistungsgruppen
                    Next ' Ende XeOG das sind Obergruppen
                Next ' Ende XeHG das sind Hauptgruppen

                ' A second walk over the same hg-liste children, this time only to add total rows
                ' to DataGridView2. It begins after every position has been written, so total rows
                ' and position rows are never interleaved. HG, OG and LG are set again from the
                ' file and end with the values of the last group entered.
                For Each XeHG In XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "hg-liste").Elements()

                    ' wenn Hauptgruppe XeHG = erste Ebene dann
                    If XeHG.HasAttributes Then
                        ' Anfang Hauptgruppe XeHG = "Hauptgruppenkopf"

                        ' Summe Hauptgruppe XeHG = "Hauptgruppensumme"
                        SummeHG = FN_Punkt(XeHG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                        ' B eginn Hauptgruppe 
                        HG = XeHG.FirstAttribute.Value
                        ÜHG = XeHG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value


                        ' RowsDataGridView2 takes three number slots, three heading slots and
                        ' three sum slots, in HG, OG, LG order. A main group row fills only the
                        ' first of each, with two spaces for the OG and LG numbers and empty
                        ' strings elsewhere. Unlike the first pass, the sum here goes through
                        ' FN_Punkt.
                        Form1.RowsDataGridView2(HG, "  ", "  ", ÜHG, "", "", SummeHG, "", "") ' Summe Hauptgruppen im Modul DataGrid schreiben
                    End If

                    ' Überschrift Hauptgruppe

                    For Each XeOG In XeHG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "og-liste").Elements()
                        ' wenn Obergruppe XeOG = zweite Ebene dann
                        If XeOG.HasAttributes Then
                            ' Anfang Obergruppe XeOG = "Obergruppenkopf"

                            ' Summe Obergruppe XeOG = "Obergruppensumme"
                            SummeOG = FN_Punkt(XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                            ' B eginn Obergruppe 
                            OG = XeOG.FirstAttribute.Value
                            ÜOG = XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                            ' An OG row fills the HG and OG numbers, the second heading slot and
                            ' the second sum slot. Written directly after its HG row, and in
                            ' document order before that OG's LG rows.
                            Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")

                        End If
                        ' Überschrift Obergruppe

                        For Each XeLG In XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lg-liste").Elements()
                            ' wenn Leistungsgruppe = dritte Ebene dann
                            If XeLG.HasAttributes Then
                                ' Anfang Leistungsgruppe = "Leistungsgruppenkopf"

                                ' Summe Leistungsgruppe = "Leistungsgruppensumme"
                                SummeLG = FN_Punkt(XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                ' B eginn Leistungsgruppe 
                                LG = XeLG.FirstAttribute.Value
                                ÜLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                                ' An LG row fills all three numbers, the third heading slot and
                                ' the third sum slot. DataGridView2 thus ends up as HG, its OGs,
                                ' and each OG followed by its LGs.
                                Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                            End If
                            ' Überschrift Leistungsgruppe

                        Next ' Ende XeLG das sind Leistungsgruppen
                    Next ' Ende XeOG das sind Obergruppen
                Next ' Ende XeHG das sind Hauptgruppen


            ' Case O: the walk starts at og-liste and goes down to the positions, with no main
            ' group level.
            Case "O"


                ' Every og-liste anywhere in the file is walked, and HG is never assigned during
                ' this case. After the reset in ProjektA2063_2015, HG reaches each row as two
                ' spaces through the default below.
                For Each XeOG In XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "og-liste").Elements()
                    ' wenn Obergruppe XeOG = zweite Ebene dann
                    If XeOG.HasAttributes Then
                        ' Anfang Obergruppe XeOG = "Obergruppenkopf"

                        ' Summe Obergruppe XeOG = "Obergruppensumme"
                        SummeOG = XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value
                        ' B eginn Obergruppe 
                        OG = XeOG.FirstAttribute.Value
                        ÜOG = XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                    End If
                    ' Überschrift Obergruppe

                    For Each XeLG In XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lg-liste").Elements()
                        ' wenn Leistungsgruppe = dritte Ebene dann
                        If XeLG.HasAttributes Then
                            ' Anfang Leistungsgruppe = "Leistungsgruppenkopf"

                            ' Summe Leistungsgruppe = "Leistungsgruppensumme"
                            SummeLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value
                            ' B eginn Leistungsgruppe 
                            LG = XeLG.FirstAttribute.Value
                            ÜLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value
                        End If
                        ' Überschrift Leistungsgruppe

                        For Each XeULG In XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ulg-liste").Elements()

                            ' wenn Unterleistungsgruppe = vierte Ebene dann 
                            If XeULG.HasAttributes Then
                                ' Anfang Unterleistungsgruppe = "Unterleistungsgruppenkopf"

                                ' keine Summe bei Unterleistungsgruppe

                                ' B eginn Unterleistungsgruppe 
                                ULG = XeULG.FirstAttribute.Value
                                ÜULG = XeULG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                            End If
                            ' Überschrift Unterleistungsgruppe

                            For Each XeGRP In XeULG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionen").Elements() ' Erzeugt Grundtext(position Nr ) und Kurztext

                                ' A positionen child without attributes reuses the previous
                                ' GRundtextNR.
                                If XeGRP.HasAttributes Then
                                    ' Anfang Grundtext = Grundtextposition NR:
                                    GRundtextNR = XeGRP.FirstAttribute.Value

                                End If
                                ' keine Überschrift Grundtext 

                                For Each XeFPOS In XeGRP.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "folgeposition").Elements()

                                    ' The ftnr of the enclosing folgeposition becomes FolgeposNR.
                                    ' The Kurztext built below follows the same joining and
                                    ' trimming as in case H.
                                    FolgeposNR = XeFPOS.Parent.@ftnr
                                    'Anfang Folgeposition = Einzelpositionen
                                    Kurztext = Trim(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort").Value +
                                            XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-kurz").Value + " " +
                                            XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-luecke").Value)


                                    ' The first lvmenge below the child, converted through
                                    ' FN_Punkt.
                                    Menge = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lvmenge").Value)
                                    ' The first einheit below the child.
                                    EH = XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "einheit").Value

                                    ' A child missing either the quantity or the unit produces no
                                    ' row and no spalteID step.
                                    If Menge = Nothing Or EH = Nothing Then

                                    Else
                                        ' Basispreise auf 0.00
                                        If XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preis").Value = Nothing Then
                                            ' Used when preis is absent or has no text.
                                            BasisPRA1 = "0.00"
                                            BasisPRA2 = "0.00"
                                            BasisEP = "0.00"
                                            BasisPP = "0.00"
                                        Else

                                            ' The first preisanteil1 in document order below the
                                            ' child.
                                            BasisPRA1 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            ' The first preisanteil2 in document order below the
                                            ' child.
                                            BasisPRA2 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            ' The first gesamt below the child, whichever element
                                            ' contains it.
                                            BasisEP = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            ' The pospreis element feeds the base position price.
                                            BasisPP = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pospreis").Value)
                                        End If

                                        ' Kalkulationsgrundlage Entnommen 
                                        If XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value <> "" Then

                                            ' Text of the first herkunftskennzeichen below the
                                            ' child.
                                            Z = XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value

                                        Else
                                            ' Cleared so that the previous row's Z does not carry
                                            ' over.
                                            Z = ""
                                        End If
                                        ' Kalkulationsgrundlage keine Eintragung 

                                        W = ""
                                        For Each pzzvElement In XeFPOS.Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pzzv").Descendants()
                                            'WENN Teilleistung Typ : normalposition
                                            If pzzvElement.Name.LocalName = "normalposition" Then
                                                ' Matched by local name; the last marker wins, and
                                                ' without one W stays empty.
                                                W = ""
                                            End If
                                            ' Position gleichwertig 
                                            'WENN Teilleistung Typ : wahlposition
                                            If pzzvElement.Name.LocalName = "wahlposition" Then
                                                W = "W"
                                            End If
                                            'WENN Teilleistung Typ : eventualposition
                                            If pzzvElement.Name.LocalName = "eventualposition" Then
                                                ' When several markers appear, the later one in
                                                ' document order decides W.
                                                W = "E"
                                            End If
                                        Next pzzvElement
                                        ' Position eventual 

                                        Pos = ULG + GRundtextNR + FolgeposNR

                                        ' In case O this default always applies to HG within this
                                        ' Lesen call, since HG is only Nothing or "  " here.
                                        If HG = Nothing Then
                                            HG = "  "
                                        End If
                                        ' OG is set from og-liste attributes in this case, so two
                                        ' spaces appear only while no og-liste child with
                                        ' attributes has been entered.
                                        If OG = Nothing Then
                                            OG = "  "
                                        End If

                                        ' The shared running number for rows in case O.
                                        spalteID = spalteID + 1
                                        ' Aufsetzen der Eingabetabelle mit Leistungstext und Mengen

                                        PRA1VA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        ' The variant reads follow the direct-child rule of case
                                        ' H.
                                        PRA2VA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        ' gesamt is read only as a direct child of VA01Preis.
                                        EPVA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        ' The same 38-argument order as in case H.
                                        Form1.RowsDataGridView1_Pro(spalteID, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                        ' Six per written position.
                                        i = i + 6
                                    End If
                                Next 'Ende XeFPOS das sind Einzelpositionen

                                ' Runs after the folgepositions of this positionen element, as in
                                ' case H.
                                For Each xeTEIL In XeGRP.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ungeteilteposition").Elements()

                                    ' ftnr of the ungeteilteposition becomes FolgeposNR.
                                    FolgeposNR = xeTEIL.Parent.@ftnr

                                    'Anfang Folgeposition = Einzelpositionen
                                    Kurztext = Trim(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort").Value +
                                            xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-kurz").Value + " " +
                                            xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-luecke").Value)


                                    ' Quantity through FN_Punkt, as in the folgeposition loop.
                                    Menge = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lvmenge").Value)
                                    EH = xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "einheit").Value

                                    ' A missing quantity or unit skips the row.
                                    If Menge = Nothing Or EH = Nothing Then

                                    Else
                                        ' Absent or empty preis gives "0.00" base prices.
                                        If xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preis").Value = Nothing Then
                                            BasisPRA1 = "0.00"
                                            BasisPRA2 = "0.00"
                                            BasisEP = "0.00"
                                            BasisPP = "0.00"

                                        Else
                                            ' The first preisanteil1 below the child.
                                            BasisPRA1 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                            BasisPRA2 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                            ' The first gesamt below the child becomes BasisEP.
                                            BasisEP = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                            BasisPP = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pospreis").Value)
                                        End If
                                        ' Kalkulationsgrundlage Entnommen 
                                        If xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value <> "" Then

                                            ' The first herkunftskennzeichen text.
                                            Z = xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value

                                        Else
                                            ' Reset so that Z does not carry over.
                                            Z = ""
                                        End If
                                        ' Kalkulationsgrundlage keine Eintragung 

                                        W = ""
                                        For Each pzzvElement In xeTEIL.Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pzzv").Descendants()
                                            'WENN Teilleistung Typ : normalposition
                                            If pzzvElement.Name.LocalName = "normalposition" Then
                                                ' W stays empty when no marker is found.
                                                W = ""
                                            End If
                                            ' Position gleichwertig 
                                            'WENN Teilleistung Typ : wahlposition
                                            If pzzvElement.Name.LocalName = "wahlposition" Then
                                                W = "W"
                                            End If
                                            'WENN Teilleistung Typ : eventualposition
                                            If pzzvElement.Name.LocalName = "eventualposition" Then
                                                W = "E"
                                            End If
                                        Next pzzvElement
                                        ' Position eventual 


                                        Pos = ULG + GRundtextNR + FolgeposNR


                                        ' HG becomes two spaces here as well.
                                        If HG = Nothing Then
                                            HG = "  "
                                        End If
                                        If OG = Nothing Then
                                            OG = "  "
                                        End If

                                        ' The counter continues across both loops.
                                        spalteID = spalteID + 1
                                        ' Aufsetzen der Eingabetabelle mit Leistungstext und Mengen

                                        PRA1VA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        PRA1VA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        PRA2VA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        EPVA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        PPVA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                        ' The same argument order as the other row calls.
                                        Form1.RowsDataGridView1_Pro(spalteID, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
                                        ' Six per written position.
                                        i = i + 6
                                    End If
                                Next 'Ende xeTEIL das sind Einzelpositionen
                            Next 'Ende XeGRP das sind Grundtexte
                        Next 'Ende XeULG das sind Unterleistungsgruppen
                    Next ' Ende XeLG das sind Leistungsgruppen
                Next ' Ende XeOG das sind Obergruppen


                ' Second pass of case O: OG and LG total rows only, with no HG total row.
                For Each XeOG In XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "og-liste").Elements()
                    ' wenn Obergruppe XeOG = zweite Ebene dann
                    If XeOG.HasAttributes Then
                        ' Anfang Obergruppe XeOG = "Obergruppenkopf"

                        ' Summe Obergruppe XeOG = "Obergruppensumme"
                        SummeOG = FN_Punkt(XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                        ' B eginn Obergruppe 
                        OG = XeOG.FirstAttribute.Value
                        ÜOG = XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value


                        ' HG here is whatever the position pass left: two spaces once any position
                        ' was written, otherwise Nothing when Lesen was reached through
                        ' ProjektA2063_2015.
                        Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")

                    End If
                    ' Überschrift Obergruppe

                    For Each XeLG In XeOG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lg-liste").Elements()
                        ' wenn Leistungsgruppe = dritte Ebene dann
                        If XeLG.HasAttributes Then
                            ' Anfang Leistungsgruppe = "Leistungsgruppenkopf"

                            ' Summe Leistungsgruppe = "Leistungsgruppensumme"
                            SummeLG = FN_Punkt(XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                            ' B eginn Leistungsgruppe 
                            LG = XeLG.FirstAttribute.Value
                            ÜLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                            ' An LG row carries the current OG number, so each LG total sits under
                            ' the last OG entered.
                            Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)

                        End If
                        ' Überschrift Leistungsgruppe

                    Next ' Ende XeLG das sind Leistungsgruppen
                Next ' Ende XeOG das sind Obergruppen


            ' Case L: the walk starts at lg-liste, so neither HG nor OG is read from the file.
            Case "L"


                ' Every lg-liste child anywhere in the file starts a walk; LG is updated only by
                ' children with attributes.
                For Each XeLG In XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lg-liste").Elements()
                    ' wenn Leistungsgruppe = dritte Ebene dann
                    If XeLG.HasAttributes Then
                        ' Anfang Leistungsgruppe = "Leistungsgruppenkopf"

                        ' Summe Leistungsgruppe = "Leistungsgruppensumme"
                        SummeLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value
                        ' B eginn Leistungsgruppe 
                        LG = XeLG.FirstAttribute.Value
                        ÜLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value
                    End If
                    ' Überschrift Leistungsgruppe

                    For Each XeULG In XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ulg-liste").Elements()

                        ' wenn Unterleistungsgruppe = vierte Ebene dann 
                        If XeULG.HasAttributes Then
                            ' Anfang Unterleistungsgruppe = "Unterleistungsgruppenkopf"

                            ' keine Summe bei Unterleistungsgruppe

                            ' B eginn Unterleistungsgruppe 
                            ULG = XeULG.FirstAttribute.Value
                            ÜULG = XeULG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                        End If
                        ' Überschrift Unterleistungsgruppe

                        For Each XeGRP In XeULG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionen").Elements() ' Erzeugt Grundtext(position Nr ) und Kurztext

                            ' A positionen child without attributes keeps the previous
                            ' GRundtextNR.
                            If XeGRP.HasAttributes Then
                                ' Anfang Grundtext = Grundtextposition NR:
                                GRundtextNR = XeGRP.FirstAttribute.Value

                            End If
                            ' keine Überschrift Grundtext 

                            For Each XeFPOS In XeGRP.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "folgeposition").Elements()

                                ' FolgeposNR comes from the ftnr of the enclosing folgeposition.
                                FolgeposNR = XeFPOS.Parent.@ftnr
                                'Anfang Folgeposition = Einzelpositionen
                                Kurztext = Trim(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort").Value +
                                        XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-kurz").Value + " " +
                                        XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-luecke").Value)

                                ' The first lvmenge below the child, through FN_Punkt.
                                Menge = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lvmenge").Value)
                                EH = XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "einheit").Value

                                ' A missing quantity or unit skips the child.
                                If Menge = Nothing Or EH = Nothing Then

                                Else

                                    ' With preis absent or empty, all four base prices become
                                    ' "0.00".
                                    If XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preis").Value = Nothing Then
                                        BasisPRA1 = "0.00"
                                        BasisPRA2 = "0.00"
                                        BasisEP = "0.00"
                                        BasisPP = "0.00"

                                    Else
                                        ' The first preisanteil1 in document order.
                                        BasisPRA1 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        BasisPRA2 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        ' The first gesamt below the child, by document order.
                                        BasisEP = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        BasisPP = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pospreis").Value)
                                    End If
                                    ' Kalkulationsgrundlage Entnommen 
                                    If XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value <> "" Then

                                        ' Text of the first herkunftskennzeichen.
                                        Z = XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value

                                    Else
                                        ' Z is reset so that it cannot carry over.
                                        Z = ""
                                    End If
                                    ' Kalkulationsgrundlage keine Eintragung 

                                    W = ""
                                    For Each pzzvElement In XeFPOS.Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pzzv").Descendants()
                                        'WENN Teilleistung Typ : normalposition
                                        If pzzvElement.Name.LocalName = "normalposition" Then
                                            ' The last marker wins; without one, W stays empty.
                                            W = ""
                                        End If
                                        ' Position gleichwertig 
                                        'WENN Teilleistung Typ : wahlposition
                                        If pzzvElement.Name.LocalName = "wahlposition" Then
                                            W = "W"
                                        End If
                                        'WENN Teilleistung Typ : eventualposition
                                        If pzzvElement.Name.LocalName = "eventualposition" Then
                                            W = "E"
                                        End If
                                    Next pzzvElement
                                    ' Position eventual 


                                    Pos = ULG + GRundtextNR + FolgeposNR


                                    ' In case L both HG and OG get this default, unless an earlier
                                    ' Lesen call not reached through ProjektA2063_2015 left a
                                    ' value.
                                    If HG = Nothing Then
                                        HG = "  "
                                    End If
                                    ' OG is never assigned in case L, so this default supplies it.
                                    If OG = Nothing Then
                                        OG = "  "
                                    End If

                                    ' The shared running number for case L.
                                    spalteID = spalteID + 1
                                    ' Aufsetzen der Eingabetabelle mit Leistungstext und Mengen

                                    PRA1VA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    ' The variant reads take direct children of VAnnPreis.
                                    PRA2VA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA01 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA02 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA03 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA04 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA05 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA06 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA07 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA08 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA09 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA10 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA11 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA12 = FN_Punkt(XeFPOS.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    ' The same 38-argument order.
                                    Form1.RowsDataGridView1_Pro(spalteID, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                    ' Six per written position.
                                    i = i + 6
                                End If
                            Next 'Ende XeFPOS das sind Einzelpositionen

                            ' Ungeteilte positions of this positionen element follow its
                            ' folgepositions.
                            For Each xeTEIL In XeGRP.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ungeteilteposition").Elements()

                                ' FolgeposNR is the ftnr of the ungeteilteposition.
                                FolgeposNR = xeTEIL.Parent.@ftnr
                                'Anfang Folgeposition = Einzelpositionen
                                Kurztext = Trim(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort").Value +
                                        xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-kurz").Value + " " +
                                        xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "stichwort-luecke").Value)

                                ' Quantity through FN_Punkt.
                                Menge = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lvmenge").Value)
                                EH = xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "einheit").Value

                                ' No row without a quantity and a unit.
                                If Menge = Nothing Or EH = Nothing Then

                                Else

                                    ' "0.00" base prices when preis is absent or empty.
                                    If xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preis").Value = Nothing Then
                                        BasisPRA1 = "0.00"
                                        BasisPRA2 = "0.00"
                                        BasisEP = "0.00"
                                        BasisPP = "0.00"

                                    Else
                                        BasisPRA1 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                        BasisPRA2 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                        ' The first gesamt below the child becomes BasisEP.
                                        BasisEP = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                        BasisPP = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pospreis").Value)
                                    End If

                                    ' Kalkulationsgrundlage Entnommen 
                                    If xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value <> "" Then

                                        ' The first herkunftskennzeichen text.
                                        Z = xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "herkunftskennzeichen").Value

                                    Else
                                        ' Reset so that Z does not carry over.
                                        Z = ""
                                    End If
                                    ' Kalkulationsgrundlage keine Eintragung 

                                    W = ""
                                    For Each pzzvElement In xeTEIL.Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "pzzv").Descendants()
                                        'WENN Teilleistung Typ : normalposition
                                        If pzzvElement.Name.LocalName = "normalposition" Then
                                            ' W stays empty when no marker is found.
                                            W = ""
                                        End If
                                        ' Position gleichwertig 
                                        'WENN Teilleistung Typ : wahlposition
                                        If pzzvElement.Name.LocalName = "wahlposition" Then
                                            W = "W"
                                        End If
                                        'WENN Teilleistung Typ : eventualposition
                                        If pzzvElement.Name.LocalName = "eventualposition" Then
                                            W = "E"
                                        End If
                                    Next pzzvElement
                                    ' Position eventual 

                                    Pos = ULG + GRundtextNR + FolgeposNR


                                    ' HG default of two spaces.
                                    If HG = Nothing Then
                                        HG = "  "
                                    End If
                                    ' OG default of two spaces.
                                    If OG = Nothing Then
                                        OG = "  "
                                    End If

                                    ' The counter continues across both loops.
                                    spalteID = spalteID + 1
                                    ' Aufsetzen der Eingabetabelle mit Leistungstext und Mengen

                                    PRA1VA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    ' preisanteil2 of VA01Preis, as a direct child.
                                    PRA2VA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA01 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA01Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA02 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA02Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA03 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA03Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA04 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA04Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA05 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA05Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA06 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA06Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA07 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA07Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA08 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA08Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA09 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA09Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA10 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA10Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA11 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA11Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    PRA1VA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil1").Value)
                                    PRA2VA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "preisanteil2").Value)
                                    EPVA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)
                                    PPVA12 = FN_Punkt(xeTEIL.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "VA12Preis").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "positionspreis").Value)

                                    ' The same argument order as every other row call.
                                    Form1.RowsDataGridView1_Pro(spalteID, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)

                                    ' Six per written position.
                                    i = i + 6
                                End If
                            Next 'Ende xeTEIL das sind Einzelpositionen
                        Next 'Ende XeGRP das sind Grundtexte
                    Next 'Ende XeULG das sind Unterleistungsgruppen
                Next ' Ende XeLG das sind Leistungsgruppen

                ' Second pass of case L: LG total rows only, in document order.
                For Each XeLG In XMLDATEnt.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "lg-liste").Elements()
                    ' wenn Leistungsgruppe = dritte Ebene dann
                    If XeLG.HasAttributes Then
                        ' Anfang Leistungsgruppe = "Leistungsgruppenkopf"

                        ' Summe Leistungsgruppe = "Leistungsgruppensumme"
                        SummeLG = FN_Punkt(XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "summe").Elements(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "gesamt").Value)

                        ' B eginn Leistungsgruppe 
                        LG = XeLG.FirstAttribute.Value
                        ÜLG = XeLG.Descendants(XNamespace.Get("http://www.oenorm.at/schema/A2063/2015-07-15") + "ueberschrift").Value

                        ' Only LG total rows are written in case L. The HG and OG slots carry what
                        ' the position pass left: two spaces once a position was written,
                        ' otherwise Nothing.
                        Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                    End If
                    ' Überschrift Leistungsgruppe
                Next ' Ende XeLG das sind Leistungsgruppen

        End Select

        ' Checked after both passes. An empty DataGridView1 means no candidate passed the quantity
        ' and unit test, or no case ran.
        If Form1.DataGridView1.Rows.Count = 0 Then
            ' Informs the user; the message text and caption are the same.
            MsgBox("Keine LV Positionen vorhanden!",
                   vbOKOnly + vbInformation,
                   "Keine LV Positionen vorhanden!")
            ' Called only on this path, before the formatting and recalculation below are skipped.
            Lösche_Alles()
            ' Leaves without formatting, totals or recalculation; the header settings and column
            ' names set earlier stay as they are.
            Exit Sub
        End If

        ' Grid 1 is formatted before RowsDataGridView3 runs, and this order is kept as written.
        Form1.RowFormatGrid1()
        ' Runs only once DataGridView1 holds rows, so it has data to work from.
        Form1.RowsDataGridView3()

        ' Row count divided by 6 is the number of positions: 42 rows show "7". The division is
        ' floating-point, so a count not divisible by 6 would show a fraction with the current
        ' culture's separator.
        Form1.ToolStripStatusLabel3.Text = CStr(Form1.DataGridView1.Rows.Count / 6) ' Anzahl LV Positionen 

        ' The status label is set to a fixed text on every load.
        Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"

        ' Row 0 exists because the empty case returned earlier. Cell 11 requires at least 12
        ' columns.
        Form1.DataGridView1.Rows(0).Cells(11).Selected = True

        ' Grid 2 totals are computed after grid 3 rows exist and before grids 3 and 2 are
        ' formatted.
        Form1.RowsDataGridView2Summe()
        ' Grid 3 is formatted before grid 2.
        Form1.RowFormatGrid3()
        Form1.RowFormatGrid2()

        ' Recalculation runs last, once all three grids are filled and formatted.
        Alles_Durchrechnen()

        ' The timer is stopped on the successful path only; the early exit above leaves it as it
        ' was.
        Form1.Timer1.Stop()

        ' The title combines the opened path with the trimmed saved project name and the
        ' Auftraggeber read from the file; Trim turns a Nothing Auftraggeber into an empty string.
        Form1.Text = " V-Dat ÖNORM A2063 / 2015  Projektdatei:  " + FileNameProjekt + "    Bauvorhaben: " + Trim(My.Settings.ProjektnameOriginalname) + "   Auftraggeber:  " + Trim(Auftraggeber)

        Exit Sub

    End Sub

End Module
