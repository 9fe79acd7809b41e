' Writes the lines of the temp file Kalk_Temp.DTN to a fixed-width export file of the user's
' choosing, copying most lines unchanged and patching amount fields on selected record types with
' values from the grid column the user has selected on Form1. Export_B2063 reads the temp file
' line by line and branches on the character at position 13. It calls Daten for "S" lines and
' DatenGruppensummen for "T", "U" and "V" lines. Both helpers find their grid row by comparing
' against the key that Export_B2063 has just stored in the module field VerglTempDatei, so that
' field must be set for the current line before each call. Every written line is cut to 88
' characters.
Imports System.IO
Imports System.Text

Module Module_Export_B2063
    ''' <summary>
    ''' Both grid row counts are read again at the start of each export, so a list loaded later in
    ''' the session goes out in full. Daten and DatenGruppensummen loop against these values.
    ''' </summary>
    Dim ZeilenGRID1 As Integer = Form1.DataGridView1.Rows.Count - 1
    Dim ZeilenGRID2 As Integer = Form1.DataGridView2.Rows.Count - 3
    ''' <summary>
    ''' Module-level working fields shared by all three methods. VerglTempDatei carries the current
    ''' line's key from Export_B2063 into Daten and DatenGruppensummen, which have no key parameter.
    ''' </summary>
    Dim HG, OG, LG, Pos, PRA1, PRA2, EP, PP As String
    Dim ZeileTempDatei, Code13, VerglTempDatei, VerglProjekt As String
    Dim GruSum As String = ""
    ''' <summary>
    ''' Holds the last amount written into a "W" line and feeds the closing message. As a module
    ''' field it keeps its value from one export to the next.
    ''' </summary>
    Dim SuVa As String = ""
    Dim iGrid1 As Integer = 0
    Dim iGrid2 As Integer = 0
    ''' <summary>
    ''' The temp file in the user's temp folder is the only source of lines. It must exist before an
    ''' export starts, because it is opened before the save dialog is shown.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim FileName_Temp As String = Temp_Ordner & "\Kalk_Temp.DTN"
    Dim FileName As String, Datenzeile As String
    Dim DateiendungExport As String = "DTA"
    ''' <summary>
    ''' Code page 850 is used both to read the temp file and to write the export, so characters
    ''' outside ASCII pass through with the same encoding.
    ''' </summary>
    Dim enc As Encoding = Encoding.GetEncoding(850)

    Sub Export_B2063()
        ZeilenGRID1 = Form1.DataGridView1.Rows.Count - 1
        ZeilenGRID2 = Form1.DataGridView2.Rows.Count - 3

        ' The column of the current cell decides everything column-specific. Its name goes into
        ' the file name and the message, and its index is passed as Var to select cells 11 to 23
        ' in the grids. The same index is also read from row 0 of DataGridView3.
        Dim Spalte As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim SpaltenName As String = Form1.DataGridView1.Columns(Spalte).Name

        ' The status label holds "000" when no project is loaded. Nothing is opened before this
        ' check returns.
        If Form1.ToolStripStatusLabel1.Text = "000" Then
            MsgBox("Kein Projekt geladen!")
            Exit Sub
        End If
        Dim Zeilen As Integer = Form1.DataGridView1.Rows.Count - 1
        Dim SR1 As StreamReader = New StreamReader(FileName_Temp, enc)

        ' For a String setting, comparing with Nothing is also true for an empty string, so a
        ' blank setting falls back to "DTA".
        If My.Settings.EndungExport = Nothing Then
            DateiendungExport = "DTA"
        Else
            DateiendungExport = My.Settings.EndungExport
        End If

        Dim Filename_ab1 As String = Nothing
        Dim Filename_ab2 As String = Nothing
        Dim Filename_ab3 As String = Nothing
        Dim Filename_ab4 As String = Nothing
        Dim Filename_ges As String = Nothing

        ' Each enabled setting adds one segment ending in "_", in a fixed order: column name, bid
        ' date, project name, free text. With only the first and third enabled, the result is, for
        ' example, "Col_Name_" before it passes through Dateinamen_prüfen.
        If SettingsDateinameExport.Default.VARName = True Then
            Filename_ab1 = SpaltenName & "_"
        Else
            Filename_ab1 = Nothing
        End If

        If SettingsDateinameExport.Default.DatumAngebotsabgabe = True Then
            Filename_ab2 = My.Settings.Angebotsabgabe & "_"
        Else
            Filename_ab2 = Nothing
        End If

        If SettingsDateinameExport.Default.NameBauvorhaben = True Then
            Filename_ab3 = Trim(My.Settings.Projektname) & "_"
        Else
            Filename_ab3 = Nothing
        End If

        If SettingsDateinameExport.Default.Freitext = True Then
            Filename_ab4 = SettingsDateinameExport.Default.StrFreitext & "_"
        Else
            Filename_ab4 = Nothing
        End If

        Filename_ges = Dateinamen_prüfen(Trim(Filename_ab1 & Filename_ab2 & Filename_ab3 & Filename_ab4))

        With Form1.SaveFileDialog1
            .AddExtension = True
            .Title = " V-Dat B2063 Ing. Hans Muster Variante Speichern"
            .InitialDirectory = My.Settings.StartordnerExportB2063
            .DefaultExt = DateiendungExport
            .Filter = "Export ÖN B2063 *." & DateiendungExport & "|"
            .FileName = Trim(Filename_ges)
        End With

        ' When the dialog is cancelled, the already opened reader is closed before leaving, so the
        ' temp file is not left open.
        If Form1.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FileName = Form1.SaveFileDialog1.FileName
        Else
            SR1.Close()
            Form1.ToolStripProgressBar1.Visible = False
            Exit Sub
        End If

        ' Passing False overwrites an existing file of the same name instead of appending to it.
        Dim sw As New StreamWriter(FileName, False, enc)

        Do
            ZeileTempDatei = SR1.ReadLine()

            ' ReadLine returns Nothing at end of file, and in VB Nothing = "" is true, so the loop
            ' ends there. It also ends at the first empty line, so lines after a blank line are
            ' not exported.
            If ZeileTempDatei = "" Then Exit Do
            ' Position 13 holds the record type. The first 12 characters form the position key
            ' that Daten compares with the four key cells of DataGridView1.
            Code13 = Mid(ZeileTempDatei, 13, 1)
            VerglTempDatei = Mid(ZeileTempDatei, 1, 12)

            Select Case Code13

                Case "S"
                    Datenzeile = Daten(ZeileTempDatei, Spalte)
                    sw.WriteLine(Mid(Datenzeile, 1, 88))

                Case "T"
                    ' Position 14 gives the subtype. Subtype "1" receives the group sum at
                    ' position 68. Subtype "2" keeps only the first 15 characters and appends a
                    ' fixed filler, so the sum that DatenGruppensummen inserted at position 68
                    ' does not reach the output. A subtype other than "1" or "2" writes nothing
                    ' for this line.
                    If Mid(ZeileTempDatei, 14, 1) = "1" Then
                        ' Group lines are keyed on their first 6 characters, matching the three
                        ' key cells HG, OG and LG of DataGridView2.
                        VerglTempDatei = Mid(ZeileTempDatei, 1, 6)
                        Datenzeile = DatenGruppensummen(ZeileTempDatei, Spalte)
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If
                    If Mid(ZeileTempDatei, 14, 1) = "2" Then
                        VerglTempDatei = Mid(ZeileTempDatei, 1, 6)
                        Datenzeile = DatenGruppensummen(ZeileTempDatei, Spalte)
                        Datenzeile = Mid(Datenzeile, 1, 15) & "             000         000       00000                     000         "
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If

                Case "U"
                    If Mid(ZeileTempDatei, 14, 1) = "1" Then
                        VerglTempDatei = Mid(ZeileTempDatei, 1, 6)
                        Datenzeile = DatenGruppensummen(ZeileTempDatei, Spalte)
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If
                    If Mid(ZeileTempDatei, 14, 1) = "2" Then
                        VerglTempDatei = Mid(ZeileTempDatei, 1, 6)
                        Datenzeile = DatenGruppensummen(ZeileTempDatei, Spalte)
                        Datenzeile = Mid(Datenzeile, 1, 15) & "             000         000       00000                     000         "
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If

                Case "V"
                    If Mid(ZeileTempDatei, 14, 1) = "1" Then
                        VerglTempDatei = Mid(ZeileTempDatei, 1, 6)
                        Datenzeile = DatenGruppensummen(ZeileTempDatei, Spalte)
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If
                    If Mid(ZeileTempDatei, 14, 1) = "2" Then
                        VerglTempDatei = Mid(ZeileTempDatei, 1, 6)
                        Datenzeile = DatenGruppensummen(ZeileTempDatei, Spalte)
                        Datenzeile = Mid(Datenzeile, 1, 15) & "             000         000       00000                     000         "
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If

                Case "W"
                    If Mid(ZeileTempDatei, 14, 1) = "1" Then
                        ' The grand total comes from row 0 of DataGridView3 in the selected
                        ' column. It is multiplied by 100 and right-aligned in 12 characters, then
                        ' the Mid statement overwrites characters 68 to 79 of the line in place.
                        SuVa = RSet(Form1.DataGridView3.Rows(0).Cells(Spalte).Value * 100, 12)
                        Mid(ZeileTempDatei, 68, 12) = SuVa
                        Datenzeile = ZeileTempDatei
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If

                    If Mid(ZeileTempDatei, 14, 1) = "2" Then
                        SuVa = RSet(Form1.DataGridView3.Rows(0).Cells(Spalte).Value * 100, 12)
                        Mid(ZeileTempDatei, 68, 12) = SuVa
                        Datenzeile = ZeileTempDatei
                        Datenzeile = Mid(Datenzeile, 1, 15) & "             000         000       00000                     000         "
                        sw.WriteLine(Mid(Datenzeile, 1, 88))
                    End If

                Case Else
                    ' Record types without special handling are copied unchanged apart from the
                    ' 88-character cut.
                    sw.WriteLine(Mid(ZeileTempDatei, 1, 88))
            End Select
        Loop

        SR1.Close()
        sw.Close()

        ' SuVa holds the total in hundredths as right-aligned text, so dividing by 100 converts it
        ' back to currency units for display. The value shown is the one from the last "W" line,
        ' or whatever SuVa held before if this export wrote none.
        MsgBox("Ausgabesumme von Spalte" & " < " & SpaltenName & " > auf Datenträger netto: € " & FormatNumber(SuVa / 100, , , TriState.True).ToString, , SpaltenName & " > Ausgabe auf Datenträger ÖN B2063 / 96")

    End Sub

    ''' <summary>
    ''' Returns the "S" line with four 12-character fields replaced: characters 20–31, 32–43, 56–67
    ''' and 68–79. The values come from four consecutive rows of DataGridView1 in column Var. For a
    ''' Var outside 11 to 23, no case matches and the fields receive whatever PRA1, PRA2, EP and PP
    ''' currently hold.
    ''' </summary>
    Public Function Daten(Daten2063_, Var)
        Dim nFahrer As Integer = ZeilenGRID1
        iGrid1 = 0
        ' Walks DataGridView1 in blocks of six rows, reading the key from the first row of each
        ' block. With 13 rows, the bound is 12 and the rows checked are 0, 6 and 12.
        Do While iGrid1 <= nFahrer
            HG = Form1.DataGridView1.Rows(iGrid1).Cells(1).Value
            OG = Form1.DataGridView1.Rows(iGrid1).Cells(2).Value
            LG = Form1.DataGridView1.Rows(iGrid1).Cells(3).Value
            Pos = Form1.DataGridView1.Rows(iGrid1).Cells(4).Value
            ' The four key cells are joined without separators, so they must already carry the
            ' padding that makes them equal the first 12 characters of the temp line.
            VerglProjekt = HG & OG & LG & Pos

            ' The loop does not stop at a match. If a key occurs in several blocks, the last
            ' block's values are the ones written.
            If VerglProjekt = VerglTempDatei Then
                Select Case Var
                    Case 11
                        ' The block's first row feeds PRA1 and rows +1 to +3 feed PRA2, EP and PP,
                        ' so a matched block needs at least four rows. For example, a Double of
                        ' 12.5 becomes 1250, and RSet pads it with eight leading spaces to 12
                        ' characters. Longer results are cut to 12.
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(11).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(11).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(11).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(11).Value * 100, 12)
                    Case 12
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(12).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(12).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(12).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(12).Value * 100, 12)
                    Case 13
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(13).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(13).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(13).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(13).Value * 100, 12)
                    Case 14
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(14).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(14).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(14).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(14).Value * 100, 12)
                    Case 15
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(15).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(15).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(15).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(15).Value * 100, 12)
                    Case 16
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(16).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(16).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(16).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(16).Value * 100, 12)
                    Case 17
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(17).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(17).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(17).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(17).Value * 100, 12)
                    Case 18
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(18).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(18).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(18).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(18).Value * 100, 12)
                    Case 19
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(19).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(19).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(19).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(19).Value * 100, 12)
                    Case 20
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(20).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(20).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(20).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(20).Value * 100, 12)
                    Case 21
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(21).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(21).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(21).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(21).Value * 100, 12)
                    Case 22
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(22).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(22).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(22).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(22).Value * 100, 12)
                    Case 23
                        PRA1 = RSet(Form1.DataGridView1.Rows(iGrid1).Cells(23).Value * 100, 12)
                        PRA2 = RSet(Form1.DataGridView1.Rows(iGrid1 + 1).Cells(23).Value * 100, 12)
                        EP = RSet(Form1.DataGridView1.Rows(iGrid1 + 2).Cells(23).Value * 100, 12)
                        PP = RSet(Form1.DataGridView1.Rows(iGrid1 + 3).Cells(23).Value * 100, 12)
                End Select
                Mid(Daten2063_, 20, 12) = PRA1
                Mid(Daten2063_, 32, 12) = PRA2
                Mid(Daten2063_, 56, 12) = EP
                Mid(Daten2063_, 68, 12) = PP
            End If
            iGrid1 = iGrid1 + 6
        Loop
        Daten = Daten2063_

        ' Clears the shared price fields after each call so that values from one position do not
        ' carry into a later call in which no case matches.
        PRA1 = 0
        PRA2 = 0
        EP = 0
        PP = 0
    End Function

    ''' <summary>
    ''' Returns the group line with characters 68 to 79 replaced by the group sum from DataGridView2
    ''' in column Var. The row is found by matching HG, OG and LG against the 6-character key stored
    ''' in VerglTempDatei.
    ''' </summary>
    Public Function DatenGruppensummen(Daten2063_, Var)
        Dim nFahrer As Integer = ZeilenGRID2
        iGrid2 = 0
        ' Walks DataGridView2 in steps of three rows up to Rows.Count - 3. With 9 rows, rows 0, 3
        ' and 6 are checked. As in Daten, a later matching row overwrites an earlier one.
        Do While iGrid2 <= nFahrer
            HG = Form1.DataGridView2.Rows(iGrid2).Cells(1).Value
            OG = Form1.DataGridView2.Rows(iGrid2).Cells(2).Value
            LG = Form1.DataGridView2.Rows(iGrid2).Cells(3).Value
            VerglProjekt = HG & OG & LG

            If VerglProjekt = VerglTempDatei Then
                Select Case Var
                    Case 11
                        ' The sum is scaled to hundredths and right-aligned in 12 characters. For
                        ' example, 250 becomes 25000 with seven leading spaces.
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(11).Value * 100, 12)
                    Case 12
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(12).Value * 100, 12)
                    Case 13
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(13).Value * 100, 12)
                    Case 14
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(14).Value * 100, 12)
                    Case 15
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(15).Value * 100, 12)
                    Case 16
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(16).Value * 100, 12)
                    Case 17
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(17).Value * 100, 12)
                    Case 18
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(18).Value * 100, 12)
                    Case 19
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(19).Value * 100, 12)
                    Case 20
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(20).Value * 100, 12)
                    Case 21
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(21).Value * 100, 12)
                    Case 22
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(22).Value * 100, 12)
                    Case 23
                        GruSum = RSet(Form1.DataGridView2.Rows(iGrid2).Cells(23).Value * 100, 12)
                End Select
                Mid(Daten2063_, 68, 12) = GruSum
            End If
            iGrid2 = iGrid2 + 3
        Loop
        DatenGruppensummen = Daten2063_

        ' Reset so that a call whose Var matches no case cannot reuse the previous group's sum.
        GruSum = 0
    End Function

End Module
