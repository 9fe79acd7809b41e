' Reads prices from an ÖNORM A2063 (2009) XML file and writes them into matching position blocks
' of Form1.DataGridView1. Import_Objekt_A2063_2009 asks for the file, checks which top outline
' level it uses, and hands the path and a mode letter to Lesen. Lesen walks from that level down
' to each position and fills the shared module fields (group, position key, short text, unit, two
' price shares). For each position it calls the comparison routine that Dialog_Main's radio
' buttons select. The grid keeps one position per block of six rows, and a match writes the two
' price shares into column CellColInd of the block's first two rows. CheckBox9 decides whether
' existing values are overwritten or only filled where the block's third row holds 0, while
' Vergleich_LV matches by order through the shared row cursor i.
Imports System
Imports System.Xml.XPath
Imports System.Xml.Serialization
Module Module_Generieren_A2063_2009

    '##########################################################################################################################################################################################################################################################################################################################

    Dim FileNameImport As String
    ''' <summary>
    ''' Group number: the first attribute of the current lg-liste child. Lesen assigns it only when
    ''' that child has attributes, so a child without attributes keeps the previous group's value.
    ''' </summary>
    Dim LG As String
    ''' <summary>
    ''' Position key that Lesen builds from ULG, GRundtextNR and FolgeposNR, joined without a
    ''' separator.
    ''' </summary>
    Dim Pos As String
    ''' <summary>
    ''' Holds the herkunftskennzeichen text of the current position, or "" when there is none. It is
    ''' never left as Nothing.
    ''' </summary>
    Dim Z As String
    ''' <summary>
    ''' Position kind taken from the pzzv subtree: "" for normal, "W" or "E".
    ''' </summary>
    Dim W As String
    ''' <summary>
    ''' Short text compared against grid column 7 of a block's first row.
    ''' </summary>
    Dim Kurztext As String
    ''' <summary>
    ''' Unit text compared against grid column 9. It is Nothing when the position has no einheit
    ''' element, and that also stops Vergleich_LV from being called.
    ''' </summary>
    Dim EH As String
    ''' <summary>
    ''' First price share as text with two decimals, or "0,00" when the position has no preis
    ''' element. It is written into the first row of a matched block.
    ''' </summary>
    Dim PRA1 As String
    ''' <summary>
    ''' Second price share, formed like PRA1 and written into the second row of a matched block.
    ''' </summary>
    Dim PRA2 As String
    Dim Line As String
    Dim Satzzeichenn As String

    ''' <summary>
    ''' Subgroup number: the first attribute of the current ulg-liste child, kept from the previous
    ''' one when absent.
    ''' </summary>
    Dim ULG As String
    ''' <summary>
    ''' Grundtext number: the first attribute of the current positionen child, kept from the
    ''' previous one when absent.
    ''' </summary>
    Dim GRundtextNR As String
    ''' <summary>
    ''' ftnr attribute of the element that holds the current position. It is the last part of Pos.
    ''' </summary>
    Dim FolgeposNR As String
    ''' <summary>
    ''' The procedures below take parameters of the same name, which shadow this field inside them.
    ''' </summary>
    Dim CellColInd As Integer
    Dim CellRowInd As Integer
    ''' <summary>
    ''' Row cursor for Vergleich_LV, advanced by 6 per position that has a unit. The For loops in
    ''' Vergleich_Pos_A, B and C also use this same field as their counter.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' CellColInd is the grid column that receives the prices. It is declared without a type, so it
    ''' arrives as Object and is handed unchanged to Lesen, which takes it as Integer.
    ''' </summary>
    Sub Import_Objekt_A2063_2009(CellColInd)

        With Form1.OpenFileDialog1
            .Title = "Bitte Datei im Format ÖNORM A2063 / 2009 auswählen:"
            ' A single filter entry whose pattern list also allows .VD and any file. Whether the
            ' import goes on depends on the XML load below, not on the extension.
            .Filter = "ÖNORM A2063 *.onlv, *.* |*.onlv; *.VD; *.*"
        End With


        ' Cancelling clears the status label and imports nothing.
        If Form1.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FileNameImport = Form1.OpenFileDialog1.FileName
        Else
            Dialog_Main.Label159.Text = ""
            Exit Sub
        End If
        ' The status text is set and the dialog repainted before the load and walk, which run on
        ' the UI thread and would keep the label from painting until they finish.
        Dialog_Main.Label159.Text = "Bitte warten..."
        Dialog_Main.Update()
        ' These flags record whether the file uses the main-group (hg) and/or the sub-group (og)
        ' outline level.
        Dim HIerarchieH As Boolean
        Dim HIerarchieO As Boolean
        HIerarchieH = False
        HIerarchieO = False
        ' The empty document created here is replaced by the result of Load.
        Dim DokumentVergleich As New XDocument

        ' A file that is not well-formed XML clears the status label and imports nothing.
        Try
            DokumentVergleich = XDocument.Load(FileNameImport)
        Catch ex As System.Xml.XmlException
            Dialog_Main.Label159.Text = ""
            Exit Sub
        End Try
        ' Value on a descendant sequence gives the first match's text, or Nothing when there is no
        ' match. VB compares Nothing equal to "", so an element that exists but is empty counts as
        ' absent.
        If DokumentVergleich.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gliederung-hg").Value <> Nothing Then
            HIerarchieH = True
        End If
        ' Same test for the og outline level.
        If DokumentVergleich.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}gliederung-og").Value <> Nothing Then
            HIerarchieO = True
        End If

        ' H wins whenever main groups exist, O applies only without H, and L covers every other
        ' file, including one with neither outline element. The letter only chooses the element
        ' from which Lesen starts walking.
        If HIerarchieH = True Then
            Lesen(FileNameImport, "H", CellColInd)
        ElseIf HIerarchieH = False And HIerarchieO = True Then

            Lesen(FileNameImport, "O", CellColInd)

        Else
            Lesen(FileNameImport, "L", CellColInd)
        End If

    End Sub

    ''' <summary>
    ''' Loads the document from FileNameBasis again and walks it according to Gruppe ("H", "O" or
    ''' "L"). Any other letter matches no Case, so nothing is compared.
    ''' </summary>
    Sub Lesen(ByVal FileNameBasis As String, Gruppe As String, ByVal CellColInd As Integer)

        Dim DokumentVergleich As New XDocument
        DokumentVergleich = XDocument.Load(FileNameBasis)


        ' Counts every position visited, across both position loops and every branch.
        Dim Anzahl As Integer = 0
        ' Resetting i makes Vergleich_LV start at grid row 0 on each import.
        i = 0

        Select Case Gruppe
            Case "H"
                ' H branch: the walk goes hg-liste → og-liste → lg-liste → ulg-liste → positionen.
                ' Descendants is used at each level, so lists nested at any depth below the
                ' current element are found. Attributes of hg and og children are never read, so
                ' only LG, ULG and GRundtextNR feed the key.
                For Each HG In DokumentVergleich.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}hg-liste").Elements
                    For Each OG In HG.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}og-liste").Elements
                        For Each LG_x In OG.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements
                            ' FirstAttribute is taken whatever its name, so the attribute order in
                            ' the file decides which value becomes LG.
                            If LG_x.HasAttributes = True Then LG = LG_x.FirstAttribute.Value
                            For Each ULG_x In LG_x.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ulg-liste").Elements
                                If ULG_x.HasAttributes = True Then ULG = ULG_x.FirstAttribute.Value
                                ' Each child of a positionen element is treated as one Grundtext,
                                ' and its first attribute is the Grundtext number.
                                For Each GRT In ULG_x.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}positionen").Elements
                                    If GRT.HasAttributes = True Then GRundtextNR = GRT.FirstAttribute.Value
                                    ' Every child element of a folgeposition element becomes one
                                    ' position. The loop variable is named ungeteilteposition in
                                    ' both position loops.
                                    For Each ungeteilteposition In GRT.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}folgeposition").Elements

                                        ' Parent here is the folgeposition element, so ftnr is
                                        ' read from it. A missing ftnr gives Nothing, which joins
                                        ' into Pos as empty text.
                                        FolgeposNR = ungeteilteposition.Parent.@ftnr
                                        ' Short text is stichwort, then stichwort-kurz, a space
                                        ' and stichwort-luecke, and Trim removes the space when
                                        ' the gap text is empty. Example: "Mauerwerk", "" and ""
                                        ' give "Mauerwerk"; "Mauerwerk", "" and "25 cm" give
                                        ' "Mauerwerk 25 cm".
                                        Kurztext = Trim(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value & " " & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)
                                        ' Only the first einheit inside the position is used.
                                        EH = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                        ' Only the presence of a non-empty preis element is
                                        ' tested; the prices come from preisanteil1 and
                                        ' preisanteil2.
                                        If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                            PRA1 = "0,00"
                                            PRA2 = "0,00"
                                        Else
                                            ' FN_Punkt's result is formatted by FormatNumber with
                                            ' two decimals and digit grouping (TriState.True is
                                            ' the GroupDigits argument). Separators follow the
                                            ' current culture, so 1234.5 becomes "1.234,50" under
                                            ' a German culture.
                                            PRA1 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value), 2, , , TriState.True).ToString
                                            PRA2 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value), 2, , , TriState.True).ToString
                                        End If

                                        ' An absent element yields Nothing, which equals "" in
                                        ' this comparison, so Z ends up as "" rather than Nothing.
                                        If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                            Z = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If

                                        ' Later matches override earlier ones. If none of the
                                        ' three names occurs, W stays empty.
                                        W = ""
                                        ' Elements takes only direct pzzv children, while
                                        ' Descendants then visits every element nested inside
                                        ' them.
                                        For Each pzzv In ungeteilteposition.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants
                                            If pzzv.Name.LocalName = "normalposition" Then W = ""
                                            If pzzv.Name.LocalName = "wahlposition" Then W = "W"
                                            If pzzv.Name.LocalName = "eventualposition" Then W = "E"
                                        Next

                                        ' Example: ULG "01", GRundtextNR "02" and FolgeposNR "0A"
                                        ' give Pos "01020A".
                                        Pos = ULG & GRundtextNR & FolgeposNR


                                        Anzahl = Anzahl + 1
                                        ' Each checked option runs its own comparison with the
                                        ' current field values, passed by value.
                                        If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        ' AndAlso skips the call when EH is Nothing or "", and the
                                        ' cursor then stays put. Order matching therefore assumes
                                        ' that positions without a unit have no block in the grid.
                                        If Dialog_Main.RadioButton50.Checked = True AndAlso EH <> Nothing Then
                                            Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                            ' Six grid rows per position block, so the cursor
                                            ' moves to the next block start.
                                            i = i + 6
                                        End If

                                        PRA1 = "0,00"
                                        PRA2 = "0,00"

                                    Next

                                    ' Children of ungeteilteposition elements are handled like the
                                    ' folgeposition ones. Within each Grundtext, all folgeposition
                                    ' entries come first, and that order is what Vergleich_LV
                                    ' relies on.
                                    For Each ungeteilteposition In GRT.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ungeteilteposition").Elements

                                        ' Here the parent is the ungeteilteposition element, so
                                        ' its ftnr is read.
                                        FolgeposNR = ungeteilteposition.Parent.@ftnr
                                        Kurztext = Trim(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value & " " & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)
                                        EH = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                        If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                            PRA1 = "0,00"
                                            PRA2 = "0,00"
                                        Else
                                            PRA1 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value), 2, , , TriState.True).ToString
                                            PRA2 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value), 2, , , TriState.True).ToString
                                        End If

                                        If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                            Z = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If

                                        W = ""
                                        For Each pzzv In ungeteilteposition.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants
                                            If pzzv.Name.LocalName = "normalposition" Then W = ""
                                            If pzzv.Name.LocalName = "wahlposition" Then W = "W"
                                            If pzzv.Name.LocalName = "eventualposition" Then W = "E"
                                        Next

                                        Pos = ULG & GRundtextNR & FolgeposNR


                                        ' The same position handling as above, for the
                                        ' ungeteilteposition branch.
                                        Anzahl = Anzahl + 1
                                        If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        ' Same cursor rule: only positions with a unit take up a
                                        ' six-row block.
                                        If Dialog_Main.RadioButton50.Checked = True AndAlso EH <> Nothing Then
                                            Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                            i = i + 6
                                        End If

                                        PRA1 = "0,00"
                                        PRA2 = "0,00"

                                    Next
                                Next
                            Next
                        Next

                    Next
                Next
            ' O branch: starts at og-liste and otherwise repeats the H branch without the hg
            ' level.
            Case "O"
                For Each OG In DokumentVergleich.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}og-liste").Elements
                    For Each LG_x In OG.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements
                        ' LG is set per lg-liste child, as in the H branch.
                        If LG_x.HasAttributes = True Then LG = LG_x.FirstAttribute.Value
                        For Each ULG_x In LG_x.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ulg-liste").Elements
                            If ULG_x.HasAttributes = True Then ULG = ULG_x.FirstAttribute.Value
                            For Each GRT In ULG_x.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}positionen").Elements
                                If GRT.HasAttributes = True Then GRundtextNR = GRT.FirstAttribute.Value
                                ' Children of folgeposition elements, handled as in the H branch.
                                For Each ungeteilteposition In GRT.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}folgeposition").Elements

                                    FolgeposNR = ungeteilteposition.Parent.@ftnr
                                    Kurztext = Trim(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value & " " & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)
                                    EH = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                    If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                        PRA1 = "0,00"
                                        PRA2 = "0,00"
                                    Else
                                        PRA1 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value), 2, , , TriState.True).ToString
                                        PRA2 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value), 2, , , TriState.True).ToString
                                    End If

                                    If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                        Z = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                    Else
                                        Z = ""
                                    End If

                                    W = ""
                                    For Each pzzv In ungeteilteposition.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants
                                        If pzzv.Name.LocalName = "normalposition" Then W = ""
                                        If pzzv.Name.LocalName = "wahlposition" Then W = "W"
                                        If pzzv.Name.LocalName = "eventualposition" Then W = "E"
                                    Next

                                    Pos = ULG & GRundtextNR & FolgeposNR


                                    Anzahl = Anzahl + 1
                                    If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    ' The cursor advances only when Vergleich_LV runs.
                                    If Dialog_Main.RadioButton50.Checked = True AndAlso EH <> Nothing Then
                                        Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                        i = i + 6
                                    End If

                                    PRA1 = "0,00"
                                    PRA2 = "0,00"

                                Next

                                ' Children of ungeteilteposition elements, after all folgeposition
                                ' entries of this Grundtext.
                                For Each ungeteilteposition In GRT.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ungeteilteposition").Elements

                                    FolgeposNR = ungeteilteposition.Parent.@ftnr
                                    Kurztext = Trim(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value & " " & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)
                                    EH = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                    If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                        PRA1 = "0,00"
                                        PRA2 = "0,00"
                                    Else
                                        PRA1 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value), 2, , , TriState.True).ToString
                                        PRA2 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value), 2, , , TriState.True).ToString
                                    End If

                                    If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                        Z = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                    Else
                                        Z = ""
                                    End If

                                    W = ""
                                    For Each pzzv In ungeteilteposition.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants
                                        If pzzv.Name.LocalName = "normalposition" Then W = ""
                                        If pzzv.Name.LocalName = "wahlposition" Then W = "W"
                                        If pzzv.Name.LocalName = "eventualposition" Then W = "E"
                                    Next

                                    Pos = ULG & GRundtextNR & FolgeposNR


                                    Anzahl = Anzahl + 1
                                    If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    ' Same cursor rule as in the other branches.
                                    If Dialog_Main.RadioButton50.Checked = True AndAlso EH <> Nothing Then
                                        Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                        i = i + 6
                                    End If

                                    PRA1 = "0,00"
                                    PRA2 = "0,00"

                                Next
                            Next
                        Next
                    Next
                Next

            ' L branch: starts at every lg-liste in the document. It is used for files with
            ' neither hg nor og outline.
            Case "L"
                For Each LG_x In DokumentVergleich.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}lg-liste").Elements
                    If LG_x.HasAttributes = True Then LG = LG_x.FirstAttribute.Value
                    For Each ULG_x In LG_x.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ulg-liste").Elements
                        If ULG_x.HasAttributes = True Then ULG = ULG_x.FirstAttribute.Value
                        For Each GRT In ULG_x.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}positionen").Elements
                            If GRT.HasAttributes = True Then GRundtextNR = GRT.FirstAttribute.Value
                            ' Children of folgeposition elements, handled as in the other
                            ' branches.
                            For Each ungeteilteposition In GRT.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}folgeposition").Elements

                                FolgeposNR = ungeteilteposition.Parent.@ftnr
                                Kurztext = Trim(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value & " " & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)
                                EH = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                    PRA1 = "0,00"
                                    PRA2 = "0,00"
                                Else
                                    PRA1 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value), 2, , , TriState.True).ToString
                                    PRA2 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value), 2, , , TriState.True).ToString
                                End If

                                If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                    Z = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                Else
                                    Z = ""
                                End If

                                W = ""
                                For Each pzzv In ungeteilteposition.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants
                                    If pzzv.Name.LocalName = "normalposition" Then W = ""
                                    If pzzv.Name.LocalName = "wahlposition" Then W = "W"
                                    If pzzv.Name.LocalName = "eventualposition" Then W = "E"
                                Next

                                Pos = ULG & GRundtextNR & FolgeposNR


                                Anzahl = Anzahl + 1
                                If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                ' Same cursor rule as in the other branches.
                                If Dialog_Main.RadioButton50.Checked = True AndAlso EH <> Nothing Then
                                    Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                    i = i + 6
                                End If

                                PRA1 = "0,00"
                                PRA2 = "0,00"

                            Next

                            ' Children of ungeteilteposition elements, processed after the
                            ' folgeposition ones.
                            For Each ungeteilteposition In GRT.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}ungeteilteposition").Elements

                                FolgeposNR = ungeteilteposition.Parent.@ftnr
                                Kurztext = Trim(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort").Value & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-kurz").Value & " " & ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}stichwort-luecke").Value)
                                EH = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}einheit").Value

                                If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preis").Value = Nothing Then
                                    PRA1 = "0,00"
                                    PRA2 = "0,00"
                                Else
                                    PRA1 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil1").Value), 2, , , TriState.True).ToString
                                    PRA2 = FormatNumber(FN_Punkt(ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}preisanteil2").Value), 2, , , TriState.True).ToString
                                End If

                                If ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value <> "" Then
                                    Z = ungeteilteposition.Descendants("{http://www.oenorm.at/schema/A2063/2009-06-01}herkunftskennzeichen").Value
                                Else
                                    Z = ""
                                End If

                                W = ""
                                For Each pzzv In ungeteilteposition.Elements("{http://www.oenorm.at/schema/A2063/2009-06-01}pzzv").Descendants
                                    If pzzv.Name.LocalName = "normalposition" Then W = ""
                                    If pzzv.Name.LocalName = "wahlposition" Then W = "W"
                                    If pzzv.Name.LocalName = "eventualposition" Then W = "E"
                                Next

                                Pos = ULG & GRundtextNR & FolgeposNR


                                Anzahl = Anzahl + 1
                                If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                ' Same cursor rule as in the other branches.
                                If Dialog_Main.RadioButton50.Checked = True AndAlso EH <> Nothing Then
                                    Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                    i = i + 6
                                End If

                                PRA1 = "0,00"
                                PRA2 = "0,00"

                            Next
                        Next
                    Next
                Next

        End Select


    End Sub


    ''' <summary>
    ''' Scans every block start (rows 0, 6, 12, …) and compares the joined text of cells 7, 3, 4 and
    ''' 9 with Kurztext &amp; LG &amp; Pos &amp; EH. Empty cells join as "", and every matching
    ''' block is updated, not only the first one. LG, Pos, Z and W arrive as untyped Object
    ''' parameters.
    ''' </summary>
    Sub Vergleich_Pos_A(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd)

        ' The counter is the module field i, so this scan leaves i beyond the last block start.
        ' Each block start needs rows i+1 through i+4 to exist.
        For i = 0 To Form1.DataGridView1.Rows.Count - 1 Step 6
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & LG & Pos & EH Then

                ' Without CheckBox9, prices are written only when the block's fifth row has an
                ' empty column 9 and its third row holds 0 in the target column. Example: if row
                ' i+2 holds 0 there, PRA1 goes to row i and PRA2 to row i+1.
                If Dialog_Main.CheckBox9.Checked = False AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                        Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                        Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                    End If
                End If

                ' With CheckBox9, existing prices are overwritten whatever row i+2 holds, but the
                ' fifth row's column 9 must still be empty.
                If Dialog_Main.CheckBox9.Checked = True AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                    Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                End If
            End If
        Next

    End Sub



    ''' <summary>
    ''' Same as Vergleich_Pos_A, but the key leaves out the group (column 3). A block from another
    ''' group with the same position key, short text and unit therefore also receives the prices.
    ''' </summary>
    Sub Vergleich_Pos_B(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd)

        For i = 0 To Form1.DataGridView1.Rows.Count - 1 Step 6
            ' Joined key: columns 7, 4 and 9 against Kurztext & Pos & EH.
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & Pos & EH Then

                ' Same write rules as in Vergleich_Pos_A.
                If Dialog_Main.CheckBox9.Checked = False AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                        Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                        Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                    End If
                End If

                If Dialog_Main.CheckBox9.Checked = True AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                    Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' The loosest match: only short text and unit are compared. Every block with the same text and
    ''' unit gets the prices, whatever its group or position number.
    ''' </summary>
    Sub Vergleich_Pos_C(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd)

        For i = 0 To Form1.DataGridView1.Rows.Count - 1 Step 6
            ' Joined key: columns 7 and 9 against Kurztext & EH.
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & EH Then

                ' Same write rules as in Vergleich_Pos_A.
                If Dialog_Main.CheckBox9.Checked = False AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                        Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                        Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                    End If
                End If

                ' CheckBox9 set: overwrite when row i+4 column 9 is empty.
                If Dialog_Main.CheckBox9.Checked = True AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                    Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                End If
            End If
        Next

    End Sub

    '##########################################################################################################################################################################################################################################################################################################################

    Sub Vergleich_LV(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd, ByVal i)

        ' Vergleich_LV compares only the block that starts at row i, the n-th position with a unit
        ' in file order. It uses the same full key as Vergleich_Pos_A, so it updates only when the
        ' grid lists positions in the same order as the file.
        Dim maxRowInd As Integer
        maxRowInd = Form1.DataGridView1.Rows.Count - 1

        ' Once the cursor reaches the last row index, this position and every later one are
        ' skipped.
        If i >= maxRowInd Then Exit Sub

        ' Joined key over columns 7, 3, 4 and 9; a block that does not match stays unchanged, and
        ' the cursor still moves on in Lesen.
        If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & LG & Pos & EH Then

            ' Without CheckBox9, prices are filled only when row i+2 holds 0 in the target column
            ' and row i+4 has an empty column 9.
            If Dialog_Main.CheckBox9.Checked = False AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                    Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                    Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                End If
            End If

            ' With CheckBox9, prices are overwritten whenever row i+4 has an empty column 9.
            If Dialog_Main.CheckBox9.Checked = True AndAlso Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1
                Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
            End If
        End If

    End Sub


    '##########################################################################################################################################################################################################################################################################################################################
End Module
