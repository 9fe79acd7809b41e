''' <summary>
''' Looks up the long text for one row of the main grid in the offer file saved in the temp folder
''' and shows it in a modal dialog. LangtextStartA2063 reads the row's group and position cells into
''' module fields, clears the dialog, finds the outermost outline level the file contains and hands
''' over to Lesen. Lesen walks the file's lists level by level. It builds a key from the number
''' attributes it meets and compares it with the key built from the grid row. On a match it fills
''' the dialog from the stored grid values and the assembled base text. Both procedures load the XML
''' through OhneNamensraum, so unqualified element names match.
''' </summary>
Module Module_Langtext_A2063
    ''' <summary>
    ''' Values read from the grid row by LangtextStartA2063; Lesen copies these into the dialog, so
    ''' the dialog shows the grid's values, not the ones read from the file.
    ''' </summary>
    Dim HG, OG, LG, Pos, Z, W, Kurztext As String
    ''' <summary>
    ''' Numbers taken from the XML while Lesen walks it; they persist between elements, so an
    ''' element without attributes keeps the number of the element met before it.
    ''' </summary>
    Dim HG_, OG_, LG_, Pos_, Z_, W_, Kurztext_, ULG_, GRundtextNR_, FolgeposNR_ As String
    Dim ULG, GRundtextNR, FolgeposNR As String
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    ''' <summary>
    ''' Both procedures read this fixed path; Lesen receives it as a parameter of the same name,
    ''' which hides this field inside Lesen.
    ''' </summary>
    Dim FileName_Temp As String = Temp_Ordner & ("\Kalk_Temp.onlv")


    ''' <summary>
    ''' CellRowInd is the grid row index; cells 1 to 7 of that row must all hold a value, because
    ''' ToString is called on each before trimming.
    ''' </summary>
    Sub LangtextStartA2063(CellRowInd)

        HG = Trim(Form1.DataGridView1.Rows(CellRowInd).Cells(1).Value.ToString)
        OG = Trim(Form1.DataGridView1.Rows(CellRowInd).Cells(2).Value.ToString)
        LG = Trim(Form1.DataGridView1.Rows(CellRowInd).Cells(3).Value.ToString)
        Pos = Trim(Form1.DataGridView1.Rows(CellRowInd).Cells(4).Value.ToString)
        Z = Trim(Form1.DataGridView1.Rows(CellRowInd).Cells(5).Value.ToString)
        W = Trim(Form1.DataGridView1.Rows(CellRowInd).Cells(6).Value.ToString)
        Kurztext = Trim(Form1.DataGridView1.Rows(CellRowInd).Cells(7).Value.ToString)

        ' Parts are joined without separators, so only the combined string is compared; for
        ' example HG "01", OG "02", LG "03" and Pos "0401A" give "0102030401A".
        Dim KritLangtextGrid1 As String = HG & (OG) & (LG) & (Pos)

        ' The dialog is cleared first so text from an earlier lookup does not stay in it.
        Form4.RichTextBox1.Clear()
        Form4.TextBox1.Clear()
        Form4.TextBox2.Clear()
        Form4.TextBox3.Clear()
        Form4.TextBox4.Clear()
        Form4.TextBox5.Clear()
        Form4.TextBox6.Clear()
        Form4.TextBox7.Clear()

        Dim gliederung_HG_vorhanden = False
        Dim gliederung_OG_vorhanden = False
        Dim xDoc As New XDocument
        ' The same temp file is loaded again in Lesen; here it is only checked for which outline
        ' levels exist.
        xDoc = OhneNamensraum(FileName_Temp)

        ' Value gives the first matching descendant's text, or Nothing when there is none; VB
        ' compares Nothing as equal to an empty string, so an empty element also counts as absent.
        If xDoc...<gliederung-hg>.Value <> Nothing Then gliederung_HG_vorhanden = True
        If xDoc...<gliederung-og>.Value <> Nothing Then gliederung_OG_vorhanden = True

        ' The outermost level present picks where Lesen starts: "H" when <gliederung-hg> has text,
        ' else "O" when <gliederung-og> has text, otherwise "L", starting at <lg-liste>.
        If gliederung_HG_vorhanden Then
            Lesen(FileName_Temp, "H", KritLangtextGrid1)
        ElseIf Not gliederung_HG_vorhanden And gliederung_OG_vorhanden Then
            Lesen(FileName_Temp, "O", KritLangtextGrid1)
        Else
            Lesen(FileName_Temp, "L", KritLangtextGrid1)
        End If

    End Sub

    ''' <summary>
    ''' Gruppe selects the list the walk starts at; the three branches share the inner steps and
    ''' differ only in how many outer levels feed the key.
    ''' </summary>
    Sub Lesen(ByVal FileName_Temp As String, ByVal Gruppe As String, ByVal KritLangtextGrid1 As String)
        Dim Zaehler As Integer = 0

        Dim xDoc2 As New XDocument
        xDoc2 = OhneNamensraum(FileName_Temp)
        Select Case Gruppe
            Case "H"

                ' Each child of every <hg-liste> element is one main group; its first attribute,
                ' whatever its name, is taken as the group number.
                For Each ebene In xDoc2...<hg-liste>.Elements

                    If ebene.HasAttributes Then
                        HG_ = ebene.FirstAttribute.Value
                    End If

                    For Each ebene2 In ebene...<og-liste>.Elements
                        If ebene2.HasAttributes Then
                            OG_ = ebene2.FirstAttribute.Value
                        End If

                        For Each ebene3 In ebene2...<lg-liste>.Elements
                            If ebene3.HasAttributes Then
                                LG_ = ebene3.FirstAttribute.Value
                            End If

                            For Each ebene4 In ebene3...<ulg-liste>.Elements

                                If ebene4.HasAttributes Then
                                    ULG_ = ebene4.FirstAttribute.Value
                                End If

                                ' Each child of <positionen> is a base position, and its first
                                ' attribute gives the base text number used in the key.
                                For Each ebene5 In ebene4...<positionen>.Elements
                                    If ebene5.HasAttributes Then
                                        GRundtextNR_ = ebene5.FirstAttribute.Value
                                    End If

                                    ' Starts as Nothing and gains a carriage return plus the first
                                    ' <p> value of each child of the direct <grundtext> child; two
                                    ' children holding "A" and "B" give CR A CR B, so the text
                                    ' begins with a line break.
                                    Dim Text_komplett As String = Nothing

                                    For Each gtext In ebene5.<grundtext>.Elements
                                        Text_komplett = Text_komplett & Chr(13) & gtext.<p>.Value
                                    Next


                                    ' Loops over the children of each <folgeposition> below the
                                    ' base position; Parent is that <folgeposition>, and a missing
                                    ' ftnr attribute yields Nothing, which adds nothing to the
                                    ' key.
                                    For Each ebene6 In ebene5...<folgeposition>.Elements
                                        FolgeposNR_ = ebene6.Parent.@ftnr
                                        ' The grid's position cell is expected to hold ULG, base
                                        ' text number and ftnr run together, e.g. "04", "01" and
                                        ' "A" give "0401A".
                                        Pos_ = ULG_ & GRundtextNR_ & FolgeposNR_

                                        ' The file key has the same layout as KritLangtextGrid1,
                                        ' so a row matches only when both joined strings are
                                        ' identical.
                                        If KritLangtextGrid1 = HG_ & OG_ & LG_ & Pos_ Then
                                            Form4.TextBox1.Text = HG
                                            Form4.TextBox2.Text = OG
                                            Form4.TextBox3.Text = LG
                                            Form4.TextBox4.Text = W
                                            Form4.TextBox5.Text = Z
                                            Form4.TextBox6.Text = Kurztext
                                            Form4.TextBox7.Text = Pos

                                            Form4.RichTextBox1.Text = Text_komplett

                                            ' ShowDialog blocks until the dialog closes; Exit For
                                            ' leaves only this innermost loop, so the walk then
                                            ' resumes with the remaining lists and a further match
                                            ' would open the dialog again.
                                            Form4.ShowDialog()
                                            Exit For
                                        End If
                                    Next

                                    ' Same match for positions without sub-positions; the key uses
                                    ' the ftnr attribute of the <ungeteilteposition> element.
                                    For Each ebene6 In ebene5...<ungeteilteposition>.Elements
                                        FolgeposNR_ = ebene6.Parent.@ftnr
                                        Pos_ = ULG_ & GRundtextNR_ & FolgeposNR_

                                        If KritLangtextGrid1 = HG_ & OG_ & LG_ & Pos_ Then
                                            Form4.TextBox1.Text = HG
                                            Form4.TextBox2.Text = OG
                                            Form4.TextBox3.Text = LG
                                            Form4.TextBox4.Text = W
                                            Form4.TextBox5.Text = Z
                                            Form4.TextBox6.Text = Kurztext
                                            Form4.TextBox7.Text = Pos

                                            Form4.RichTextBox1.Text = Text_komplett

                                            Form4.ShowDialog()
                                            Exit For
                                        End If
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next


            Case "O"

                ' This file has no main-group level, so HG_ is cleared; the key then matches only
                ' grid rows whose HG cell is empty.
                HG_ = Nothing
                ' Upper groups are read from every <og-liste> in the file, wherever it sits.
                For Each ebene2 In xDoc2...<og-liste>.Elements
                    If ebene2.HasAttributes Then
                        OG_ = ebene2.FirstAttribute.Value
                    End If

                    For Each ebene3 In ebene2...<lg-liste>.Elements
                        If ebene3.HasAttributes Then
                            LG_ = ebene3.FirstAttribute.Value
                        End If

                        For Each ebene4 In ebene3...<ulg-liste>.Elements

                            If ebene4.HasAttributes Then
                                ULG_ = ebene4.FirstAttribute.Value
                            End If

                            For Each ebene5 In ebene4...<positionen>.Elements
                                If ebene5.HasAttributes Then
                                    GRundtextNR_ = ebene5.FirstAttribute.Value
                                End If

                                Dim Text_komplett As String = Nothing

                                For Each gtext In ebene5.<grundtext>.Elements
                                    Text_komplett = Text_komplett & Chr(13) & gtext.<p>.Value
                                Next


                                For Each ebene6 In ebene5...<folgeposition>.Elements
                                    FolgeposNR_ = ebene6.Parent.@ftnr
                                    Pos_ = ULG_ & GRundtextNR_ & FolgeposNR_

                                    If KritLangtextGrid1 = HG_ & OG_ & LG_ & Pos_ Then
                                        Form4.TextBox1.Text = HG
                                        Form4.TextBox2.Text = OG
                                        Form4.TextBox3.Text = LG
                                        Form4.TextBox4.Text = W
                                        Form4.TextBox5.Text = Z
                                        Form4.TextBox6.Text = Kurztext
                                        Form4.TextBox7.Text = Pos

                                        Form4.RichTextBox1.Text = Text_komplett

                                        Form4.ShowDialog()
                                        Exit For
                                    End If
                                Next

                                For Each ebene6 In ebene5...<ungeteilteposition>.Elements
                                    FolgeposNR_ = ebene6.Parent.@ftnr
                                    Pos_ = ULG_ & GRundtextNR_ & FolgeposNR_

                                    If KritLangtextGrid1 = HG_ & OG_ & LG_ & Pos_ Then
                                        Form4.TextBox1.Text = HG
                                        Form4.TextBox2.Text = OG
                                        Form4.TextBox3.Text = LG
                                        Form4.TextBox4.Text = W
                                        Form4.TextBox5.Text = Z
                                        Form4.TextBox6.Text = Kurztext
                                        Form4.TextBox7.Text = Pos

                                        Form4.RichTextBox1.Text = Text_komplett

                                        Form4.ShowDialog()
                                        Exit For
                                    End If
                                Next
                            Next
                        Next
                    Next
                Next



            Case "L"
                ' Both outer levels are cleared, so a match needs empty HG and OG cells in the
                ' grid row.
                HG_ = Nothing
                OG_ = Nothing
                For Each ebene3 In xDoc2...<lg-liste>.Elements
                    If ebene3.HasAttributes Then
                        LG_ = ebene3.FirstAttribute.Value
                    End If

                    For Each ebene4 In ebene3...<ulg-liste>.Elements

                        If ebene4.HasAttributes Then
                            ULG_ = ebene4.FirstAttribute.Value
                        End If

                        For Each ebene5 In ebene4...<positionen>.Elements
                            If ebene5.HasAttributes Then
                                GRundtextNR_ = ebene5.FirstAttribute.Value
                            End If

                            Dim Text_komplett As String = Nothing

                            For Each gtext In ebene5.<grundtext>.Elements
                                Text_komplett = Text_komplett & Chr(13) & gtext.<p>.Value
                            Next


                            For Each ebene6 In ebene5...<folgeposition>.Elements
                                FolgeposNR_ = ebene6.Parent.@ftnr
                                Pos_ = ULG_ & GRundtextNR_ & FolgeposNR_

                                If KritLangtextGrid1 = HG_ & OG_ & LG_ & Pos_ Then
                                    Form4.TextBox1.Text = HG
                                    Form4.TextBox2.Text = OG
                                    Form4.TextBox3.Text = LG
                                    Form4.TextBox4.Text = W
                                    Form4.TextBox5.Text = Z
                                    Form4.TextBox6.Text = Kurztext
                                    Form4.TextBox7.Text = Pos

                                    Form4.RichTextBox1.Text = Text_komplett

                                    Form4.ShowDialog()
                                    Exit For
                                End If
                            Next

                            For Each ebene6 In ebene5...<ungeteilteposition>.Elements
                                FolgeposNR_ = ebene6.Parent.@ftnr
                                Pos_ = ULG_ & GRundtextNR_ & FolgeposNR_

                                If KritLangtextGrid1 = HG_ & OG_ & LG_ & Pos_ Then
                                    Form4.TextBox1.Text = HG
                                    Form4.TextBox2.Text = OG
                                    Form4.TextBox3.Text = LG
                                    Form4.TextBox4.Text = W
                                    Form4.TextBox5.Text = Z
                                    Form4.TextBox6.Text = Kurztext
                                    Form4.TextBox7.Text = Pos

                                    Form4.RichTextBox1.Text = Text_komplett

                                    Form4.ShowDialog()
                                    Exit For
                                End If
                            Next
                        Next
                    Next
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Loads the offer with every element name taken out of its namespace, so that the names in
    ''' this module find the elements of all three A2063 versions (2009, 2015, 2021).
    ''' </summary>
    Private Function OhneNamensraum(ByVal Datei As String) As XDocument
        ' XDocument.Load throws when the file is missing or is not well-formed XML.
        Dim xDoc As XDocument = XDocument.Load(Datei)
        For Each Element As XElement In xDoc.Descendants
            ' Assigning the local name as a string gives an XName with no namespace; attributes
            ' are left as they are, so @ftnr still finds unprefixed attributes.
            Element.Name = Element.Name.LocalName
        Next
        Return xDoc
    End Function

End Module
