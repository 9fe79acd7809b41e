''' <summary>
''' Reads an XML bill of quantities in the A2063 2021 namespace and copies the two price parts of
''' each position into a chosen column of Form1.DataGridView1. Import_Objekt_A2063_2021 obtains and
''' parses the file, finds the highest grouping level that has text and calls Lesen. Lesen walks the
''' tree down to single positions and gathers each position's numbers, short text, unit and prices
''' in module fields. For every position, Lesen calls the Vergleich method of each checked radio
''' button on Dialog_Main; these match the position against six-row blocks of the grid and write the
''' prices into rows i and i+1. The module field i is the block pointer Lesen passes to
''' Vergleich_LV, and the For loops of Vergleich_Pos_A, B and C count with that same field.
''' </summary>
Module Module_Generieren_A2063_2021
    Dim FileNameImport As String
    ''' <summary>
    ''' State of the position being read: Lesen overwrites these for each element and passes them to
    ''' the Vergleich methods. LG, ULG and GRundtextNR are only set when their element has
    ''' attributes. Otherwise they keep the number of the previous element, even one from an earlier
    ''' import.
    ''' </summary>
    Dim LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, Line, Satzzeichenn, ULG As String
    Dim GRundtextNR, FolgeposNR As String
    Dim CellColInd As Integer
    Dim CellRowInd As Integer
    ''' <summary>
    ''' Start row of the grid block that Vergleich_LV checks next. Lesen sets it to 0 at the start
    ''' and adds 6 for each position with a unit.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Entry point for one import into column CellColInd, which is only passed through to Lesen. A
    ''' cancelled dialog or a file that is not well-formed XML ends the call with Label159 cleared
    ''' and the grid unchanged.
    ''' </summary>
    Public Sub Import_Objekt_A2063_2021(CellColInd)
        With Form1.OpenFileDialog1
            .Title = "Bitte Datei im Format ÖNORM A2063 / 2021 auswählen:"
            ' A single filter entry whose patterns include *.*, so any file can be chosen.
            .Filter = "ÖNORM A2063 *.onlv, *.* |*.onlv; *.VD; *.*"
        End With
        ' Only a confirmed dialog stores the path; on cancel the status label is reset before
        ' leaving.
        If Form1.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FileNameImport = Form1.OpenFileDialog1.FileName
        Else
            Dialog_Main.Label159.Text = ""
            Exit Sub
        End If
        Dialog_Main.Label159.Text = "Bitte warten..."
        ' Update repaints the label at once, because the reading below runs synchronously on the
        ' calling thread and the form cannot redraw until it ends.
        Dialog_Main.Update()
        ' b and c record whether the hg and og grouping elements carry text.
        Dim b As Boolean = False, c As Boolean = False
        Dim xDocument As New XDocument
        ' Only XmlException is caught here; other load failures, such as a file that cannot be
        ' opened, propagate to the caller.
        Try
            xDocument = XDocument.Load(FileNameImport)
        Catch ex As System.Xml.XmlException
            Dialog_Main.Label159.Text = ""
            Exit Sub
        End Try
        ' Value on the descendant sequence reads the first matching element, or Nothing when there
        ' is none. In VB an empty string equals Nothing, so b is set only for a gliederung-hg
        ' element that has text.
        If Not XDocument.Descendants(XName.Get("gliederung-hg", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
            b = True
        End If
        If Not XDocument.Descendants(XName.Get("gliederung-og", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
            c = True
        End If
        ' Example: a file with both gliederung-hg and gliederung-og is read from hg down ("H"),
        ' one with only gliederung-og from og down ("O"), and one with neither from the lg lists
        ' ("L").
        If b = True Then
            Lesen(FileNameImport, "H", CellColInd) 'HG
        ElseIf b = False And c = True Then
            Lesen(FileNameImport, "O", CellColInd) 'OG
        Else
            Lesen(FileNameImport, "L", CellColInd) 'LG
        End If
    End Sub
    ''' <summary>
    ''' Loads the file again and walks it from the level named by Gruppe; a value other than "H",
    ''' "O" or "L" matches no Case and reads nothing. Each record found is handed to the Vergleich
    ''' methods right away, so the grid changes while the walk proceeds.
    ''' </summary>
    Public Sub Lesen(FileNameBasis As String, Gruppe As String, CellColInd As Integer)
        'Import Daten einlesen
        Dim xDocument As New XDocument()
        xDocument = XDocument.Load(FileNameBasis)
        Dim Pos_Anz As Integer = 0
        ' Restarting at 0 pairs the n-th position with a unit with the block starting at row
        ' 6·(n−1). The third such position, for example, is compared with the block starting at
        ' row 12.
        i = 0

        Select Case Gruppe

            Case "H"
                'Daten auflesen und schreiben
                For Each hg In xDocument.Descendants(XName.Get("hg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    For Each og In hg.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        For Each lgElement In og.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                            ' Only the first attribute is read, whatever its name.
                            If lgElement.HasAttributes Then
                                LG = lgElement.FirstAttribute.Value
                            End If
                            For Each ulgElement In lgElement.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                If ulgElement.HasAttributes Then
                                    ULG = ulgElement.FirstAttribute.Value
                                End If
                                For Each posElement In ulgElement.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                    ' GRundtextNR comes from the positionen child itself, so all
                                    ' records below it share the same value.
                                    If posElement.HasAttributes Then
                                        GRundtextNR = posElement.FirstAttribute.Value
                                    End If
                                    ' Every child element of a folgeposition element becomes one
                                    ' record, and the ftnr attribute of that folgeposition
                                    ' supplies FolgeposNR. A child that lacks stichwort, einheit
                                    ' or preis descendants yields empty values for them.
                                    For Each folgeElement In posElement.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                        FolgeposNR = folgeElement.Parent.@ftnr
                                        ' Descendants of stichwort matches only that exact name,
                                        ' not stichwort-kurz. The only space goes before
                                        ' stichwort-luecke: "Wand", "" and "innen" give "Wand
                                        ' innen", while "Wand", "X" and "innen" give "WandX
                                        ' innen". Trim drops the trailing space when the last part
                                        ' is empty.
                                        Kurztext = Trim(folgeElement.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & folgeElement.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & " " & folgeElement.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        ' EH stays Nothing when the record has no einheit element.
                                        ' Such a record still runs the A, B and C comparisons but
                                        ' is skipped for Vergleich_LV.
                                        EH = folgeElement.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        ' The preis element only decides whether prices are read;
                                        ' the values come from preisanteil1 and preisanteil2. A
                                        ' missing or empty preis leaves both parts at "0,00".
                                        If folgeElement.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                            PRA1 = "0,00"
                                            PRA2 = "0,00"
                                        Else
                                            ' FN_Punkt's result is formatted with two decimals and
                                            ' digit grouping in the current culture. Under a
                                            ' culture with comma decimals and dot grouping, 1234.5
                                            ' becomes "1.234,50".
                                            PRA1 = FormatNumber(FN_Punkt(folgeElement.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                            PRA2 = FormatNumber(FN_Punkt(folgeElement.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                        End If
                                        ' Z is never left Nothing: a missing or empty
                                        ' herkunftskennzeichen gives the empty string.
                                        If Not folgeElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "" Then
                                            Z = folgeElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        Else
                                            Z = ""
                                        End If
                                        ' When several marker elements occur, the last one wins.
                                        ' Without a pzzv element, W stays empty.
                                        W = ""
                                        ' Only pzzv elements that are direct children of the
                                        ' record are searched, but every marker at any depth below
                                        ' them is seen.
                                        For Each pzzvElement In folgeElement.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                            If pzzvElement.Name.LocalName = "normalposition" Then W = ""
                                            If pzzvElement.Name.LocalName = "wahlposition" Then W = "W"
                                            If pzzvElement.Name.LocalName = "eventualposition" Then W = "E"
                                        Next
                                        ' Pos joins the three numbers without separators. For
                                        ' example, ULG "0201", GRundtextNR "05" and FolgeposNR "A"
                                        ' give "020105A", the value that Vergleich_Pos_A,
                                        ' Vergleich_Pos_B and Vergleich_LV compare with cell 4 of
                                        ' a block's head row.
                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        Pos_Anz = Pos_Anz + 1
                                        ' Each option is tested on its own, so every checked radio
                                        ' button runs its comparison for the same record, in the
                                        ' order A, B, C, LV.
                                        If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton50.Checked = True Then
                                            ' Records without a unit neither reach Vergleich_LV
                                            ' nor advance i, so they take no grid block.
                                            If Not EH = Nothing Then
                                                Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                                ' One position occupies six grid rows.
                                                i = i + 6
                                            End If
                                        End If
                                        PRA1 = "0,00" : PRA2 = "0,00"
                                    Next

                                    ' Positions not split into sub-positions are read the same
                                    ' way. Under one positionen child they are handled after all
                                    ' of its folgeposition records, whatever their order in the
                                    ' file.
                                    For Each ungetElement In posElement.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                        ' Here the parent is the ungeteilteposition element, so
                                        ' its own ftnr attribute becomes FolgeposNR.
                                        FolgeposNR = ungetElement.Parent.@ftnr
                                        Kurztext = Trim(ungetElement.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & ungetElement.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & " " & ungetElement.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                        EH = ungetElement.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        If ungetElement.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                            PRA1 = "0,00"
                                            PRA2 = "0,00"
                                        Else
                                            PRA1 = FormatNumber(FN_Punkt(ungetElement.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                            PRA2 = FormatNumber(FN_Punkt(ungetElement.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                        End If
                                        If Not ungetElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "" Then
                                            Z = ungetElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                        Else
                                            Z = ""
                                        End If
                                        W = ""
                                        ' The pzzv element must sit directly under this child of
                                        ' ungeteilteposition to set W.
                                        For Each pzzvElement In ungetElement.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                            If pzzvElement.Name.LocalName = "normalposition" Then W = ""
                                            If pzzvElement.Name.LocalName = "wahlposition" Then W = "W"
                                            If pzzvElement.Name.LocalName = "eventualposition" Then W = "E"
                                        Next
                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        Pos_Anz = Pos_Anz + 1
                                        If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        If Dialog_Main.RadioButton50.Checked = True Then
                                            If Not EH = Nothing Then
                                                Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                                i = i + 6
                                            End If
                                        End If
                                        PRA1 = "0,00" : PRA2 = "0,00"
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next

            ' Same per-record handling as case "H", starting at og-liste elements anywhere in the
            ' document; no hg list is visited.
            Case "O"
                'Daten auflesen und schreiben
                For Each og In xDocument.Descendants(XName.Get("og-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    For Each lgElement In og.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        If lgElement.HasAttributes Then
                            LG = lgElement.FirstAttribute.Value
                        End If
                        For Each ulgElement In lgElement.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                            If ulgElement.HasAttributes Then
                                ULG = ulgElement.FirstAttribute.Value
                            End If
                            For Each posElement In ulgElement.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                If posElement.HasAttributes Then
                                    GRundtextNR = posElement.FirstAttribute.Value
                                End If
                                For Each folgeElement In posElement.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                    FolgeposNR = folgeElement.Parent.@ftnr
                                    Kurztext = Trim(folgeElement.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & folgeElement.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & " " & folgeElement.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    EH = folgeElement.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    If folgeElement.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                        PRA1 = "0,00"
                                        PRA2 = "0,00"
                                    Else
                                        PRA1 = FormatNumber(FN_Punkt(folgeElement.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                        PRA2 = FormatNumber(FN_Punkt(folgeElement.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                    End If
                                    If Not folgeElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "" Then
                                        Z = folgeElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    Else
                                        Z = ""
                                    End If
                                    W = ""
                                    For Each pzzvElement In folgeElement.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                        If pzzvElement.Name.LocalName = "normalposition" Then W = ""
                                        If pzzvElement.Name.LocalName = "wahlposition" Then W = "W"
                                        If pzzvElement.Name.LocalName = "eventualposition" Then W = "E"
                                    Next
                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    Pos_Anz = Pos_Anz + 1
                                    If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    ' Vergleich_LV only compares the block at i, so this mode
                                    ' relies on the file listing positions with units in the same
                                    ' order as the grid's blocks. A mismatch leaves that block
                                    ' unchanged, and i still moves on.
                                    If Dialog_Main.RadioButton50.Checked = True Then
                                        If Not EH = Nothing Then
                                            Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                            i = i + 6
                                        End If
                                    End If
                                    PRA1 = "0,00" : PRA2 = "0,00"
                                Next
                                For Each ungetElement In posElement.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                    FolgeposNR = ungetElement.Parent.@ftnr
                                    Kurztext = Trim(ungetElement.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & ungetElement.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & " " & ungetElement.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                    EH = ungetElement.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    If ungetElement.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                        PRA1 = "0,00"
                                        PRA2 = "0,00"
                                    Else
                                        PRA1 = FormatNumber(FN_Punkt(ungetElement.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                        PRA2 = FormatNumber(FN_Punkt(ungetElement.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                    End If
                                    If Not ungetElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "" Then
                                        Z = ungetElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                    Else
                                        Z = ""
                                    End If
                                    W = ""
                                    For Each pzzvElement In ungetElement.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                        If pzzvElement.Name.LocalName = "normalposition" Then W = ""
                                        If pzzvElement.Name.LocalName = "wahlposition" Then W = "W"
                                        If pzzvElement.Name.LocalName = "eventualposition" Then W = "E"
                                    Next
                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    Pos_Anz = Pos_Anz + 1
                                    If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    If Dialog_Main.RadioButton50.Checked = True Then
                                        If Not EH = Nothing Then
                                            Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                            i = i + 6
                                        End If
                                    End If
                                    PRA1 = "0,00" : PRA2 = "0,00"
                                Next
                            Next
                        Next
                    Next
                Next

            ' Used when no gliederung element has text. lg-liste elements are searched at any
            ' depth, so every lg list in the file is read here, including any nested below og or
            ' hg lists.
            Case "L"
                'Daten auflesen und schreiben
                For Each lgElement In xDocument.Descendants(XName.Get("lg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                    If lgElement.HasAttributes Then
                        LG = lgElement.FirstAttribute.Value
                    End If
                    For Each ulgElement In lgElement.Descendants(XName.Get("ulg-liste", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                        If ulgElement.HasAttributes Then
                            ULG = ulgElement.FirstAttribute.Value
                        End If
                        For Each posElement In ulgElement.Descendants(XName.Get("positionen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                            If posElement.HasAttributes Then
                                GRundtextNR = posElement.FirstAttribute.Value
                            End If
                            For Each folgeElement In posElement.Descendants(XName.Get("folgeposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                FolgeposNR = folgeElement.Parent.@ftnr
                                Kurztext = Trim(folgeElement.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & folgeElement.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & " " & folgeElement.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                EH = folgeElement.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                If folgeElement.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                    PRA1 = "0,00"
                                    PRA2 = "0,00"
                                Else
                                    PRA1 = FormatNumber(FN_Punkt(folgeElement.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                    PRA2 = FormatNumber(FN_Punkt(folgeElement.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                End If
                                If Not folgeElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "" Then
                                    Z = folgeElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                Else
                                    Z = ""
                                End If
                                W = ""
                                For Each pzzvElement In folgeElement.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                    If pzzvElement.Name.LocalName = "normalposition" Then W = ""
                                    If pzzvElement.Name.LocalName = "wahlposition" Then W = "W"
                                    If pzzvElement.Name.LocalName = "eventualposition" Then W = "E"
                                Next
                                Pos = ULG & GRundtextNR & FolgeposNR
                                Pos_Anz = Pos_Anz + 1
                                If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                ' Once i reaches the grid's last row, Vergleich_LV returns at
                                ' once. Positions beyond the grid's blocks are then read but not
                                ' written.
                                If Dialog_Main.RadioButton50.Checked = True Then
                                    If Not EH = Nothing Then
                                        Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                        i = i + 6
                                    End If
                                End If
                                PRA1 = "0,00" : PRA2 = "0,00"
                            Next

                            For Each ungetElement In posElement.Descendants(XName.Get("ungeteilteposition", "http://www.oenorm.at/schema/A2063/2021-03-01")).Elements()
                                FolgeposNR = ungetElement.Parent.@ftnr
                                Kurztext = Trim(ungetElement.Descendants(XName.Get("stichwort", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & ungetElement.Descendants(XName.Get("stichwort-kurz", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value _
                                                        & " " & ungetElement.Descendants(XName.Get("stichwort-luecke", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value)
                                EH = ungetElement.Descendants(XName.Get("einheit", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                If ungetElement.Descendants(XName.Get("preis", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = Nothing Then
                                    PRA1 = "0,00"
                                    PRA2 = "0,00"
                                Else
                                    PRA1 = FormatNumber(FN_Punkt(ungetElement.Descendants(XName.Get("preisanteil1", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                    PRA2 = FormatNumber(FN_Punkt(ungetElement.Descendants(XName.Get("preisanteil2", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value), 2, , , True).ToString
                                End If
                                If Not ungetElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value = "" Then
                                    Z = ungetElement.Descendants(XName.Get("herkunftskennzeichen", "http://www.oenorm.at/schema/A2063/2021-03-01")).Value
                                Else
                                    Z = ""
                                End If
                                W = ""
                                For Each pzzvElement In ungetElement.Elements(XName.Get("pzzv", "http://www.oenorm.at/schema/A2063/2021-03-01")).Descendants
                                    If pzzvElement.Name.LocalName = "normalposition" Then W = ""
                                    If pzzvElement.Name.LocalName = "wahlposition" Then W = "W"
                                    If pzzvElement.Name.LocalName = "eventualposition" Then W = "E"
                                Next
                                Pos = ULG & GRundtextNR & FolgeposNR
                                Pos_Anz = Pos_Anz + 1
                                If Dialog_Main.RadioButton48.Checked = True Then Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton47.Checked = True Then Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton46.Checked = True Then Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                If Dialog_Main.RadioButton50.Checked = True Then
                                    If Not EH = Nothing Then
                                        Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                        i = i + 6
                                    End If
                                End If
                                PRA1 = "0,00" : PRA2 = "0,00"
                            Next
                        Next
                    Next
                Next

        End Select

    End Sub
    ''' <summary>
    ''' Writes the prices into every six-row block whose head row matches text, LG, position and
    ''' unit; the search does not stop at the first match. The parameters are untyped, so the
    ''' comparisons are late-bound.
    ''' </summary>
    Public Sub Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellcolInd)
        ' Blocks start at rows 0, 6, 12 and so on, and each start needs rows i+1, i+2 and i+4 to
        ' exist. The counter is the module field i, not a local, so for a 12-row grid the call
        ' leaves i at 12.
        For i = 0 To Form1.DataGridView1.Rows.Count - 1 Step 6
            ' The cells and the record values are each joined before the test, and an empty cell
            ' adds nothing. Example: cells 7, 3, 4 and 9 holding "Wand", "02", "020105A" and "m2"
            ' match Kurztext "Wand", LG "02", Pos "020105A" and EH "m2".
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & LG & Pos & EH Then
                ' Without CheckBox9, a block is filled only while its row i+2 cell in the target
                ' column equals 0. A late-bound comparison of an empty cell with 0 is also true.
                If Dialog_Main.CheckBox9.Checked = False Then
                    ' A value in column 9 of row i+4 prevents the write in both modes.
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                            Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                        End If
                    End If
                End If
                ' With CheckBox9 checked, row i+2 is not consulted, so prices already in rows i
                ' and i+1 are overwritten.
                If Dialog_Main.CheckBox9.Checked = True Then
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                    End If
                End If
            End If
        Next


    End Sub
    ''' <summary>
    ''' Same matching and writing as Vergleich_Pos_A, but LG is not part of the key. Text, position
    ''' and unit in cells 7, 4 and 9 must match, so blocks with any value in cell 3 can be filled.
    ''' </summary>
    Public Sub Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellcolInd)
        ' This loop also counts with the module field i.
        For i = 0 To Form1.DataGridView1.Rows.Count - 1 Step 6
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & Pos & EH Then
                If Dialog_Main.CheckBox9.Checked = False Then
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                            Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                        End If
                    End If
                End If
                If Dialog_Main.CheckBox9.Checked = True Then
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Matches on text and unit alone. Every block whose cells 7 and 9 read, say, "Wand" and "m2"
    ''' gets the same prices, whatever its group and position numbers.
    ''' </summary>
    Public Sub Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellcolInd)
        For i = 0 To Form1.DataGridView1.Rows.Count - 1 Step 6

            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & EH Then
                If Dialog_Main.CheckBox9.Checked = False Then
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                            Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                        End If
                    End If
                End If
                If Dialog_Main.CheckBox9.Checked = True Then
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Compares only the block starting at row i, the one Lesen pairs with the current record,
    ''' using the same four-part key as Vergleich_Pos_A. The parameter i shadows the module field,
    ''' so this method reads the counter but never changes it.
    ''' </summary>
    Public Sub Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellcolInd, i)
        ' Stops before any row access once i reaches the last row index. With 12 rows, i = 6 is
        ' checked, while i = 11 or 12 returns.
        If i >= Form1.DataGridView1.Rows.Count - 1 Then Exit Sub
        ' A mismatch leaves the block as it is; Lesen advances i regardless.
        If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & LG & Pos & EH Then
            If Dialog_Main.CheckBox9.Checked = False Then
                If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    ' The row i+2 cell in the target column must equal 0 here, unless CheckBox9 is
                    ' checked.
                    If Form1.DataGridView1.Rows(i + 2).Cells(CellcolInd).Value = 0 Then
                        Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                    End If
                End If
            End If
            If Dialog_Main.CheckBox9.Checked = True Then
                If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    Form1.DataGridView1.Rows(i).Cells(CellcolInd).Value = PRA1 : Form1.DataGridView1.Rows(i + 1).Cells(CellcolInd).Value = PRA2
                End If
            End If
        End If
    End Sub
End Module
