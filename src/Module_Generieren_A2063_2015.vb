' Imports prices from an ÖNORM A2063 XML file into the price columns of Form1.DataGridView1.
' Import_Objekt_A2063_2015 lets the user pick the file and loads it once to see which grouping
' levels exist. It then passes the path and a grouping letter to Lesen, which loads the file again
' and walks the hierarchy down to each position. For each position, Lesen fills the module-level
' fields and passes them to the comparison routines whose radio buttons on Dialog_Main are
' checked. The grid is read as blocks of six rows per position: the first row holds short text,
' LG, Pos and unit, the first two rows receive the two price shares, and the third and fifth rows
' are checked before writing. The module-level i is shared: Lesen uses it as the block cursor for
' Vergleich_LV, and Vergleich_Pos_A, B and C reuse it as their scan index.
Imports System.Math

Module Module_Generieren_A2063_2015

    ''' <summary>
    ''' Path chosen in the file dialog; kept at module level and passed on to Lesen.
    ''' </summary>
    Dim FileNameImport As String
    ''' <summary>
    ''' Values of the position currently being read, written by Lesen and handed on to the
    ''' comparison routines. LG, ULG and GRundtextNR are set at outer loop levels and keep their
    ''' last value when an element has no attributes, so a position can inherit them from an earlier
    ''' list element.
    ''' </summary>
    Dim LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, Line, Satzzeichenn, ULG, GRundtextNR, FolgeposNR As String

    ''' <summary>
    ''' i is the grid row index shared across the module: Lesen moves it in steps of six for the LV
    ''' branch, and Vergleich_Pos_A, B and C reset it and leave it past the last row. The CellColInd
    ''' parameters of the methods shadow the field of the same name.
    ''' </summary>
    Dim CellColInd, CellRowInd, i As Integer

    ''' <summary>
    ''' Entry point: choose a file, check that it is XML, detect the grouping depth and start Lesen
    ''' with "H", "O" or "L". Cancelling the dialog or loading malformed XML clears Label159 and
    ''' returns before anything in the grid changes.
    ''' </summary>
    Public Sub Import_Objekt_A2063_2015(ByVal CellColInd)     'Import whole Basisdatei A2063_2015

        Dim Gruppe_H, Gruppe_O As Boolean
        Dim xdoc_Gliederung_A2063_2015 = New XDocument

        '*********** Test auf Gliederung ************************************************
        Form1.OpenFileDialog1.Title = "Bitte Datei im Format ÖNORM A2063 / 2015 auswählen:"
        ' The "*.*" pattern lets any file through.
        Form1.OpenFileDialog1.Filter = "ÖNORM A2063 *.onlv, *.* |*.onlv; *.VD; *.*"
        ' The result of the dialog decides whether any import happens at all.
        If Form1.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FileNameImport = Form1.OpenFileDialog1.FileName
        Else
            ' A cancelled dialog clears the status text and leaves the grid untouched.
            Dialog_Main.Label159.Text = ""
            Exit Sub
        End If

        ' Update forces the label to repaint now, because the import that follows runs on the UI
        ' thread and would otherwise delay the repaint until it finishes.
        Dialog_Main.Label159.Text = "Bitte warten..."
        Dialog_Main.Update()

        ' Both flags start false, so a file with neither grouping element falls through to the "L"
        ' case.
        Gruppe_H = False : Gruppe_O = False
        ' A file that is not well-formed XML clears the status label and imports nothing.
        Try
            ' This load is only used for detecting the grouping; Lesen loads the same path again
            ' itself.
            xdoc_Gliederung_A2063_2015 = XDocument.Load(FileNameImport)
        Catch ex As System.Xml.XmlException
            Dialog_Main.Label159.Text = ""
            Exit Sub
        End Try

        ' Value on the Descendants sequence gives the text of the first matching element, or
        ' Nothing when there is none. VB treats Nothing and "" as equal in a string comparison, so
        ' an element with empty text also leaves the flag false.
        If xdoc_Gliederung_A2063_2015.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}gliederung-hg").Value <> Nothing Then
            Gruppe_H = True
        End If

        If xdoc_Gliederung_A2063_2015.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}gliederung-og").Value <> Nothing Then
            Gruppe_O = True
        End If

        ' The H level takes priority: if both flags are true, "H" is used, and "O" only applies
        ' when H is absent.
        If Gruppe_H = True Then
            Lesen(FileNameImport, "H", CellColInd)
        Else
            If Gruppe_H = False And Gruppe_O = True Then
                Lesen(FileNameImport, "O", CellColInd)
            Else
                Lesen(FileNameImport, "L", CellColInd)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Walks the XML hierarchy and reads each position. It fills LG, Pos, Kurztext, EH, PRA1, PRA2,
    ''' Z and W, then calls the selected comparison routines once per item. The three cases differ
    ''' only in how many outer grouping levels they step through before reaching lg-liste. The
    ''' per-position body is the same in every case.
    ''' </summary>
    Public Sub Lesen(ByVal FileNameBasis As String, ByVal Gruppe As String, ByVal CellColInd As Integer)      'Reader Vergleich

        Dim xdoc_Basis_A2063_2015 = New XDocument
        ' A load failure is not caught here; the caller has already loaded this path once.
        xdoc_Basis_A2063_2015 = XDocument.Load(FileNameBasis)

        ' ii counts the items processed across all loops.
        Dim ii As Integer = 0

        ' Resets the shared cursor so that Vergleich_LV starts at the first six-row block of the
        ' grid.
        i = 0
        Select Case Gruppe

            ' Full grouping: hg-liste, then og-liste, lg-liste, ulg-liste, positionen, down to the
            ' individual positions.
            Case "H" 'Leichte Gruppierung

                '-----------------------------------------H--------------------------
                For Each xtElementsH In xdoc_Basis_A2063_2015.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}hg-liste").Elements
                    ' Descendants is used at each level, so a list is found even when other
                    ' elements sit between it and its parent.
                    For Each xtElementsOG In xtElementsH.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}og-liste").Elements
                        For Each xtElementsLG In xtElementsOG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}lg-liste").Elements
                            If xtElementsLG.HasAttributes = True Then
                                ' LG takes the value of the first attribute, whatever that
                                ' attribute is named, so the order of attributes in the file
                                ' matters.
                                LG = xtElementsLG.FirstAttribute.Value
                            End If

                            For Each xtElementsULG In xtElementsLG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}ulg-liste").Elements
                                If xtElementsULG.HasAttributes = True Then
                                    ' ULG becomes the first part of Pos, for example ULG "01",
                                    ' GRundtextNR "02" and FolgeposNR "A" give Pos "0102A".
                                    ULG = xtElementsULG.FirstAttribute.Value
                                End If
                                For Each xtElementsPos In xtElementsULG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}positionen").Elements

                                    If xtElementsPos.HasAttributes = True Then
                                        ' GRundtextNR comes from the first attribute of each child
                                        ' of positionen and is the middle part of Pos.
                                        GRundtextNR = xtElementsPos.FirstAttribute.Value
                                    End If

                                    ' The loop runs over the child elements of each folgeposition,
                                    ' not over the folgeposition elements themselves, so each
                                    ' field below is read from the descendants of one such child.
                                    For Each xtElementsFP In xtElementsPos.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}folgeposition").Elements 'Nur FP
                                        ' The parent of the child is the folgeposition, so its
                                        ' ftnr attribute supplies the last part of Pos; a missing
                                        ' attribute gives Nothing, which adds nothing to the
                                        ' concatenation.
                                        FolgeposNR = xtElementsFP.Parent.@ftnr
                                        ' Stichwort and stichwort-kurz are joined directly, and a
                                        ' space goes before stichwort-luecke. Trim removes that
                                        ' space when the gap text is empty: "Beton" & "" & " " &
                                        ' "" becomes "Beton".
                                        Kurztext = Trim(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort").Value & _
                                                         xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-kurz").Value & " " & _
                                                         xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-luecke").Value)

                                        ' EH is the text of the first einheit element, or empty;
                                        ' an empty unit also keeps the position out of the LV
                                        ' branch below.
                                        EH = xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}einheit").Value

                                        ' A missing or empty preis element makes both price shares
                                        ' zero without reading preisanteil1 or preisanteil2.
                                        If xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preis").Value = Nothing Then
                                            PRA1 = "0,00"
                                            PRA2 = "0,00"
                                        Else
                                            ' FormatNumber rounds to two decimals with digit
                                            ' grouping turned on and uses the current culture, so
                                            ' the text placed in the grid follows the system's
                                            ' number format.
                                            PRA1 = FormatNumber(FN_Punkt(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil1").Value), 2, , , True).ToString
                                            PRA2 = FormatNumber(FN_Punkt(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil2").Value), 2, , , True).ToString
                                        End If

                                        ' Z holds the text of the first herkunftskennzeichen, or
                                        ' an empty string when there is none.
                                        If xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value <> "" Then
                                            Z = xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If

                                        '********************************pzzv**************************
                                        W = ""
                                        ' Elements takes only pzzv elements that are direct
                                        ' children of the current item; Descendants then visits
                                        ' every element below them.
                                        For Each xtElementsW In xtElementsFP.Elements("{http://www.oenorm.at/schema/A2063/2015-07-15}pzzv").Descendants 'Xelement Reader
                                            ' The last of these markers found below pzzv decides.
                                            ' Without a pzzv element, W stays empty.
                                            If xtElementsW.Name.LocalName = "normalposition" Then W = ""
                                            If xtElementsW.Name.LocalName = "wahlposition" Then W = "W"
                                            If xtElementsW.Name.LocalName = "eventualposition" Then W = "E"
                                        Next
                                        '*************************in Kalkulation_CW_ Suchen und überschreiben.*************************************************************

                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        ii = ii + 1

                                        ' The radio buttons are checked separately, so each one
                                        ' that is checked starts its own full scan of the grid for
                                        ' this position.
                                        If Dialog_Main.RadioButton48.Checked = True Then                'Vergleich A5
                                            ' Match on short text, LG, Pos and unit.
                                            Call Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        End If

                                        If Dialog_Main.RadioButton47.Checked = True Then           'Vergleich A4s
                                            ' Match without LG, on short text, Pos and unit.
                                            Call Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        End If

                                        If Dialog_Main.RadioButton46.Checked = True Then           'Vergleich A5 1.2.
                                            ' Match on short text and unit alone.
                                            Call Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        End If
                                        '********************************LV***************************************************
                                        If Dialog_Main.RadioButton50.Checked = True Then   'In die Zeile einsetzen

                                            ' Only positions with a unit move the LV cursor, so in
                                            ' this mode the grid's six-row blocks must appear in
                                            ' the same order as the positions with units in the
                                            ' file.
                                            If EH <> Nothing Then
                                                Call Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                                ' Advances to the next six-row block; Vergleich_LV
                                                ' receives i by value and does not move it itself.
                                                i = i + 6
                                            End If

                                        End If
                                        '*******************************************************************************************
                                        PRA1 = "0,00" : PRA2 = "0,00"
                                    Next xtElementsFP

                                    ' Positions that are not subdivided are handled like the
                                    ' folgeposition children above, with ftnr read from the
                                    ' ungeteilteposition element.
                                    For Each xtElementsUP In xtElementsPos.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}ungeteilteposition").Elements
                                        ' The parent here is the ungeteilteposition, whose ftnr
                                        ' attribute ends Pos.
                                        FolgeposNR = xtElementsUP.Parent.@ftnr
                                        Kurztext = Trim(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort").Value & _
                                                         xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-kurz").Value & " " & _
                                                         xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-luecke").Value)

                                        EH = xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}einheit").Value

                                        ' As for folgeposition: without a preis text, both shares
                                        ' are zero.
                                        If xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preis").Value = Nothing Then
                                            PRA1 = "0,00"
                                            PRA2 = "0,00"
                                        Else
                                            PRA1 = FormatNumber(FN_Punkt(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil1").Value), 2, , , True).ToString
                                            PRA2 = FormatNumber(FN_Punkt(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil2").Value), 2, , , True).ToString
                                        End If

                                        If xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value <> "" Then
                                            Z = xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value
                                        Else
                                            Z = ""
                                        End If
                                        '************************************pzzv**********************************
                                        W = ""
                                        ' Same pzzv handling as above; without a pzzv child, W
                                        ' stays empty.
                                        For Each xtElementsW In xtElementsUP.Elements("{http://www.oenorm.at/schema/A2063/2015-07-15}pzzv").Descendants 'Xelement Reader
                                            If xtElementsW.Name.LocalName = "normalposition" Then W = ""
                                            If xtElementsW.Name.LocalName = "wahlposition" Then W = "W"
                                            If xtElementsW.Name.LocalName = "eventualposition" Then W = "E"
                                        Next
                                        '*************************in Kalkulation_CW_ Suchen und überschreiben.****************************

                                        Pos = ULG & GRundtextNR & FolgeposNR
                                        ii = ii + 1

                                        ' The same dispatch as in the folgeposition loop, with the
                                        ' same fields.
                                        If Dialog_Main.RadioButton48.Checked = True Then                'Vergleich A5
                                            Call Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        End If

                                        If Dialog_Main.RadioButton47.Checked = True Then           'Vergleich A4s
                                            Call Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        End If

                                        If Dialog_Main.RadioButton46.Checked = True Then           'Vergleich A5 1.2.
                                            Call Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                        End If
                                        '********************************LV***************************************************
                                        If Dialog_Main.RadioButton50.Checked = True Then   'In die Zeile einsetzen

                                            ' Same unit condition as above; the cursor advances
                                            ' only for positions with a unit.
                                            If EH <> Nothing Then
                                                Call Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                                i = i + 6
                                            End If

                                        End If
                                        '*******************************************************************************************

                                        PRA1 = "0,00" : PRA2 = "0,00"
                                    Next xtElementsUP

                                Next xtElementsPos


                            Next xtElementsULG
                        Next xtElementsLG
                    Next xtElementsOG
                Next xtElementsH


            ' Medium grouping: starts at og-liste with no hg level; the body below matches the H
            ' case.
            Case "O" 'Mittel Gruppe
                '-----------------------------------------O--mittel Gruppierung--------------------------
                For Each xtElementsOG In xdoc_Basis_A2063_2015.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}og-liste").Elements
                    ' LG again comes from the first attribute of each lg-liste child.
                    For Each xtElementsLG In xtElementsOG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}lg-liste").Elements

                        If xtElementsLG.HasAttributes = True Then
                            LG = xtElementsLG.FirstAttribute.Value
                        End If

                        For Each xtElementsULG In xtElementsLG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}ulg-liste").Elements

                            If xtElementsULG.HasAttributes = True Then
                                ULG = xtElementsULG.FirstAttribute.Value
                            End If

                            For Each xtElementsPos In xtElementsULG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}positionen").Elements

                                If xtElementsPos.HasAttributes = True Then
                                    GRundtextNR = xtElementsPos.FirstAttribute.Value
                                End If

                                ' Children of each folgeposition, read as in the H case.
                                For Each xtElementsFP In xtElementsPos.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}folgeposition").Elements 'Nur FP
                                    FolgeposNR = xtElementsFP.Parent.@ftnr
                                    Kurztext = Trim(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort").Value & _
                                                     xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-kurz").Value & " " & _
                                                     xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-luecke").Value)

                                    EH = xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}einheit").Value

                                    ' A missing price gives both shares "0,00".
                                    If xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preis").Value = Nothing Then
                                        PRA1 = "0,00"
                                        PRA2 = "0,00"
                                    Else
                                        PRA1 = FormatNumber(FN_Punkt(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil1").Value), 2, , , True).ToString
                                        PRA2 = FormatNumber(FN_Punkt(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil2").Value), 2, , , True).ToString
                                    End If

                                    If xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value <> "" Then
                                        Z = xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value
                                    Else
                                        Z = ""
                                    End If
                                    '********************************pzzv**************************
                                    W = ""
                                    For Each xtElementsW In xtElementsFP.Elements("{http://www.oenorm.at/schema/A2063/2015-07-15}pzzv").Descendants 'Xelement Reader
                                        If xtElementsW.Name.LocalName = "normalposition" Then W = ""
                                        If xtElementsW.Name.LocalName = "wahlposition" Then W = "W"
                                        If xtElementsW.Name.LocalName = "eventualposition" Then W = "E"
                                    Next
                                    '*************************in Kalkulation_CW_ Suchen und überschreiben.*************************************************************

                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    ii = ii + 1

                                    ' The checked comparison routines run here, as in the H case.
                                    If Dialog_Main.RadioButton48.Checked = True Then                'Vergleich A5
                                        Call Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    End If

                                    If Dialog_Main.RadioButton47.Checked = True Then           'Vergleich A4s
                                        Call Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    End If

                                    If Dialog_Main.RadioButton46.Checked = True Then           'Vergleich A5 1.2.
                                        Call Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    End If
                                    '********************************LV***************************************************
                                    If Dialog_Main.RadioButton50.Checked = True Then   'In die Zeile einsetzen

                                        ' LV mode only for positions with a unit; i moves six rows
                                        ' per such position.
                                        If EH <> Nothing Then
                                            Call Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                            i = i + 6
                                        End If

                                    End If
                                    '*******************************************************************************************
                                    PRA1 = "0,00" : PRA2 = "0,00"
                                Next xtElementsFP

                                ' Positions that are not subdivided in the O case.
                                For Each xtElementsUP In xtElementsPos.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}ungeteilteposition").Elements
                                    FolgeposNR = xtElementsUP.Parent.@ftnr
                                    Kurztext = Trim(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort").Value & _
                                                     xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-kurz").Value & " " & _
                                                     xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-luecke").Value)

                                    EH = xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}einheit").Value

                                    ' A missing price gives zero shares.
                                    If xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preis").Value = Nothing Then
                                        PRA1 = "0,00"
                                        PRA2 = "0,00"
                                    Else
                                        PRA1 = FormatNumber(FN_Punkt(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil1").Value), 2, , , True).ToString
                                        PRA2 = FormatNumber(FN_Punkt(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil2").Value), 2, , , True).ToString
                                    End If

                                    If xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value <> "" Then
                                        Z = xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value
                                    Else
                                        Z = ""
                                    End If
                                    '************************************pzzv**********************************
                                    W = ""
                                    For Each xtElementsW In xtElementsUP.Elements("{http://www.oenorm.at/schema/A2063/2015-07-15}pzzv").Descendants 'Xelement Reader
                                        If xtElementsW.Name.LocalName = "normalposition" Then W = ""
                                        If xtElementsW.Name.LocalName = "wahlposition" Then W = "W"
                                        If xtElementsW.Name.LocalName = "eventualposition" Then W = "E"
                                    Next
                                    '*************************in Kalkulation_CW_ Suchen und überschreiben.*************************************************************

                                    Pos = ULG & GRundtextNR & FolgeposNR
                                    ii = ii + 1

                                    ' Same comparison dispatch as for folgeposition.
                                    If Dialog_Main.RadioButton48.Checked = True Then                'Vergleich A5
                                        Call Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    End If

                                    If Dialog_Main.RadioButton47.Checked = True Then           'Vergleich A4s
                                        Call Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    End If

                                    If Dialog_Main.RadioButton46.Checked = True Then           'Vergleich A5 1.2.
                                        Call Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                    End If
                                    '********************************LV***************************************************
                                    If Dialog_Main.RadioButton50.Checked = True Then   'In die Zeile einsetzen

                                        ' Same cursor rule for positions with a unit.
                                        If EH <> Nothing Then
                                            Call Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                            i = i + 6
                                        End If

                                    End If
                                    '*******************************************************************************************
                                    PRA1 = "0,00" : PRA2 = "0,00"
                                Next xtElementsUP

                            Next xtElementsPos


                        Next xtElementsULG
                    Next xtElementsLG
                Next xtElementsOG


            ' No grouping: lg-liste is taken straight from the document.
            Case "L" 'keine Gruppe
                '-----------------------------------------L--keine Gruppierung----------------------------
                For Each xtElementsLG In xdoc_Basis_A2063_2015.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}lg-liste").Elements
                    If xtElementsLG.HasAttributes = True Then
                        ' LG from the first attribute, kept from the previous element when none
                        ' exists.
                        LG = xtElementsLG.FirstAttribute.Value
                    End If

                    For Each xtElementsULG In xtElementsLG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}ulg-liste").Elements

                        If xtElementsULG.HasAttributes = True Then
                            ULG = xtElementsULG.FirstAttribute.Value
                        End If

                        For Each xtElementsPos In xtElementsULG.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}positionen").Elements

                            If xtElementsPos.HasAttributes = True Then
                                GRundtextNR = xtElementsPos.FirstAttribute.Value
                            End If

                            ' Children of each folgeposition, handled as in the other cases.
                            For Each xtElementsFP In xtElementsPos.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}folgeposition").Elements 'Nur FP
                                FolgeposNR = xtElementsFP.Parent.@ftnr
                                Kurztext = Trim(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort").Value & _
                                                 xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-kurz").Value & " " & _
                                                 xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-luecke").Value)

                                EH = xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}einheit").Value

                                ' A missing preis element gives zero shares.
                                If xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preis").Value = Nothing Then
                                    PRA1 = "0,00"
                                    PRA2 = "0,00"
                                Else
                                    PRA1 = FormatNumber(FN_Punkt(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil1").Value), 2, , , True).ToString
                                    PRA2 = FormatNumber(FN_Punkt(xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil2").Value), 2, , , True).ToString
                                End If

                                If xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value <> "" Then
                                    Z = xtElementsFP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value
                                Else
                                    Z = ""
                                End If
                                '********************************pzzv**************************
                                W = ""
                                For Each xtElementsW In xtElementsFP.Elements("{http://www.oenorm.at/schema/A2063/2015-07-15}pzzv").Descendants 'Xelement Reader
                                    If xtElementsW.Name.LocalName = "normalposition" Then W = ""
                                    If xtElementsW.Name.LocalName = "wahlposition" Then W = "W"
                                    If xtElementsW.Name.LocalName = "eventualposition" Then W = "E"
                                Next
                                '*************************in Kalkulation_CW_ Suchen und überschreiben.*************************************************************

                                Pos = ULG & GRundtextNR & FolgeposNR
                                ii = ii + 1

                                ' Dispatch to the selected comparison routines.
                                If Dialog_Main.RadioButton48.Checked = True Then                'Vergleich A5
                                    Call Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                End If

                                If Dialog_Main.RadioButton47.Checked = True Then           'Vergleich A4s
                                    Call Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                End If

                                If Dialog_Main.RadioButton46.Checked = True Then           'Vergleich A5 1.2.
                                    Call Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                End If
                                '********************************LV***************************************************
                                If Dialog_Main.RadioButton50.Checked = True Then   'In die Zeile einsetzen

                                    ' Only positions with a unit reach Vergleich_LV and move the
                                    ' cursor.
                                    If EH <> Nothing Then
                                        Call Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                        i = i + 6
                                    End If

                                End If
                                '*******************************************************************************************
                                PRA1 = "0,00" : PRA2 = "0,00"
                            Next xtElementsFP

                            ' Positions that are not subdivided in the L case.
                            For Each xtElementsUP In xtElementsPos.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}ungeteilteposition").Elements
                                FolgeposNR = xtElementsUP.Parent.@ftnr
                                Kurztext = Trim(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort").Value & _
                                                 xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-kurz").Value & " " & _
                                                 xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}stichwort-luecke").Value)

                                EH = xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}einheit").Value

                                ' A missing price gives zero shares.
                                If xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preis").Value = Nothing Then
                                    PRA1 = "0,00"
                                    PRA2 = "0,00"
                                Else
                                    PRA1 = FormatNumber(FN_Punkt(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil1").Value), 2, , , True).ToString
                                    PRA2 = FormatNumber(FN_Punkt(xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}preisanteil2").Value), 2, , , True).ToString
                                End If

                                If xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value <> "" Then
                                    Z = xtElementsUP.Descendants("{http://www.oenorm.at/schema/A2063/2015-07-15}herkunftskennzeichen").Value
                                Else
                                    Z = ""
                                End If
                                '************************************pzzv**********************************
                                W = ""
                                For Each xtElementsW In xtElementsUP.Elements("{http://www.oenorm.at/schema/A2063/2015-07-15}pzzv").Descendants 'Xelement Reader
                                    If xtElementsW.Name.LocalName = "normalposition" Then W = ""
                                    If xtElementsW.Name.LocalName = "wahlposition" Then W = "W"
                                    If xtElementsW.Name.LocalName = "eventualposition" Then W = "E"
                                Next
                                '*************************in Kalkulation_CW_ Suchen und überschreiben.*************************************************************

                                Pos = ULG & GRundtextNR & FolgeposNR
                                ii = ii + 1

                                ' Same comparison dispatch.
                                If Dialog_Main.RadioButton48.Checked = True Then                'Vergleich A5
                                    Call Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                End If

                                If Dialog_Main.RadioButton47.Checked = True Then           'Vergleich A4s
                                    Call Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                End If

                                If Dialog_Main.RadioButton46.Checked = True Then           'Vergleich A5 1.2.
                                    Call Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)
                                End If
                                '********************************LV***************************************************
                                If Dialog_Main.RadioButton50.Checked = True Then   'In die Zeile einsetzen

                                    ' Same LV cursor rule as above.
                                    If EH <> Nothing Then
                                        Call Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)
                                        i = i + 6
                                    End If

                                End If
                                '*******************************************************************************************
                                PRA1 = "0,00" : PRA2 = "0,00"
                            Next xtElementsUP

                        Next xtElementsPos

                    Next xtElementsULG
                Next xtElementsLG

        End Select

    End Sub

    ''' <summary>
    ''' Scans every six-row block of the grid and writes PRA1 and PRA2 into column CellcolInd of
    ''' each block whose short text, LG, Pos and unit match. Z and W are accepted but not read. Each
    ''' matching block is written, so duplicates in the grid all receive the price.
    ''' </summary>
    Public Sub Vergleich_Pos_A(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd)

        ' Resets the module-level i, which Lesen also uses as the LV cursor; after the loop i
        ' holds the first multiple of six past the last row.
        i = 0
        ' Visits rows 0, 6, 12 and so on, reading rows up to i+4, so the grid is expected to
        ' consist of whole six-row blocks.
        Do Until i > Form1.DataGridView1.Rows.Count - 1
            ' The four cell values are joined before comparing, so only the combined text has to
            ' match the combined key; an empty cell adds nothing to the string.
            If (Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value) = Kurztext & LG & Pos & EH Then   '> $$$ Import $$$
                ' When CheckBox9 is unchecked, both conditions must hold: the fifth row of the
                ' block has no unit text, and the third row in the target column is 0.
                If Dialog_Main.CheckBox9.Checked = False Then         'fehlende Positionen überspringen
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        ' A target cell with no value also compares equal to 0, so empty blocks
                        ' get filled.
                        If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then   'neu---tausch in anderes Datagrid Spalte A.4s 0 Kontrolle!
                            Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                            Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                        End If
                    End If
                End If

                ' When CheckBox9 is checked, the zero test is skipped, so existing values in the
                ' block's first two rows are overwritten as long as the fifth row's unit cell is
                ' empty.
                If Dialog_Main.CheckBox9.Checked = True Then 'nur fehlende Positionen
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                    End If
                End If

            End If
            ' Steps to the next block whether or not this one matched.
            i = i + 6
        Loop

    End Sub

    ''' <summary>
    ''' Same as Vergleich_Pos_A, except that LG is left out of the match, so a Pos that repeats
    ''' under different LG values matches each of those blocks.
    ''' </summary>
    Public Sub Vergleich_Pos_B(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd)

        i = 0
        Do Until i > Form1.DataGridView1.Rows.Count - 1
            ' Key is short text, Pos and unit, joined before the comparison.
            If (Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value) = Kurztext & Pos & EH Then   '> $$$ Import $$$
                If Dialog_Main.CheckBox9.Checked = False Then         'fehlende Positionen überspringen
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        ' Writes only into blocks whose third row in the target column is still 0
                        ' or empty.
                        If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then   'neu---tausch in anderes Datagrid Spalte A.4s 0 Kontrolle!
                            Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                            Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                        End If
                    End If
                End If

                ' Overwrites regardless of the current value, as long as the fifth row's unit is
                ' empty.
                If Dialog_Main.CheckBox9.Checked = True Then  'nur Fehlende Positionen
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                    End If
                End If

            End If
            i = i + 6
        Loop

    End Sub

    ''' <summary>
    ''' Same write rules as Vergleich_Pos_A, but the match uses only short text and unit. Every
    ''' block whose text and unit equal this position's receives its prices, and a later position
    ''' with the same text and unit writes over them.
    ''' </summary>
    Public Sub Vergleich_Pos_C(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd)

        i = 0
        Do Until i > Form1.DataGridView1.Rows.Count - 1
            ' Short text and unit joined, for example "Beton" & "m3" against "Betonm3".
            If (Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(9).Value) = Kurztext & EH Then   '> $$$ Import $$$
                If Dialog_Main.CheckBox9.Checked = False Then         'fehlende Positionen überspringen
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        ' Zero or empty target required when CheckBox9 is unchecked.
                        If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then   'neu---tausch in anderes Datagrid Spalte A.4s 0 Kontrolle!
                            Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                            Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                        End If
                    End If
                End If

                ' Fifth row's unit must be empty; the current value is not checked.
                If Dialog_Main.CheckBox9.Checked = True Then
                    If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                    End If
                End If

            End If
            ' Every block is tested, so all matches are written.
            i = i + 6
        Loop

    End Sub

    ''' <summary>
    ''' Checks the single block starting at row i instead of scanning. It writes only if that block
    ''' matches on short text, LG, Pos and unit, using the same CheckBox9 rules as the scanning
    ''' routines. The parameter i shadows the module-level cursor, which Lesen advances.
    ''' </summary>
    Public Sub Vergleich_LV(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd, ByVal i)
        '-----------------------ab hier keine Kontrolle mehr nur einschreiben ins nächste Datagrid 
        If i >= Form1.DataGridView1.Rows.Count - 1 Then    'Wichtig!
            ' Stops once the cursor reaches the last row index; with Rows.Count = 13, i = 12
            ' returns here, and i = 6 goes on.
            Exit Sub
        End If
        ' A block that does not match is skipped, but Lesen still moves the cursor on, so the next
        ' position is compared with the next block.
        If (Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value) = Kurztext & LG & Pos & EH Then   '> $$$ Import $$$

            ' CheckBox9 unchecked: the unit cell in the fifth row must be empty and the third
            ' row's target cell must be 0.
            If Dialog_Main.CheckBox9.Checked = False Then
                If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then 'wenn 0 dann einschreiben.
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                    End If
                End If
            End If

            ' CheckBox9 checked: only the empty unit cell in the fifth row is required, and
            ' existing prices are replaced.
            If Dialog_Main.CheckBox9.Checked = True Then
                If Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing Then
                    Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1
                    Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2
                End If
            End If

        End If

    End Sub

End Module
