' Imports a project file of fixed-width 376-character lines, read as code page 850, into the three
' grids of Form1 and into My.Settings. ProjektB2063 drives the import: it stores the path, copies
' the file to the temp folder, checks the first nine lines for the record length, then hands every
' line in file order to PRO_StrgLesen. PRO_StrgLesen dispatches on the record-type character in
' column 13 and keeps parsed values in module-level fields, so a title or position header must
' come before the record that uses it. D, E and F titles feed the later V, U and T totals, and
' each N header feeds the following S price record. After parsing, ProjektB2063 formats the grids
' and recalculates, and PRO_Angleichen_Pos marks repeated positions, each of which occupies six
' grid rows.
Imports System.IO
Imports System.Reflection
Imports System.IO.Compression
Imports System.Text
Module Module_Projekt_öffnen_B2063
    ''' <summary>
    ''' Running count of S records; ProjektB2063 resets it to zero so each import numbers its
    ''' positions from 1.
    ''' </summary>
    Dim LfdPosNr As Integer = 0
    ''' <summary>
    ''' Name of the temporary copy in the temp folder; an older copy is deleted before each import.
    ''' </summary>
    Const TempFileName As String = "Kalk_Temp.DTN"
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim FileNameBasis As String = Nothing
    ''' <summary>
    ''' These fields are written by PRO_StrgLesen and read again on later calls, so they carry
    ''' values from one record to the next.
    ''' </summary>
    Dim Ausschreiber, Auftraggeber, Preisbasis, LVVersion As String
    Dim Nr0, Planer, Nr1, Bieter, BieterNR As String 'Projekt
    Dim Projektname, Bauvorhaben As String 'Projekt
    Dim ÜErgänzungsLV, ÜLB, StVBLB, NrC, ÜHG, ÜOG, ÜLG, StVBLG, NrG, StVBULG1, ULG, ÜULG, NrO As String 'Projekt
    Dim Angebotsabgabe As Date 'Projekt
    Dim Grundtext As String
    Dim GRundtextNR As String
    Dim NrL As String 'Basis
    Dim FolgeposNR As String 'Basis
    ''' <summary>
    ''' HG through EH come from an N record and stay set until the next N record, so each S record
    ''' is paired with the most recent N record before it.
    ''' </summary>
    Dim HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, Langtext, BasisPRA1, BasisPRA2, BasisEP, BasisPP As String 'Basis
    ''' <summary>
    ''' Group totals from T1, U1 and V1 records, kept as text because they are passed straight on to
    ''' RowsDataGridView2.
    ''' </summary>
    Dim SummeHGPRA1, SummeHGPRA2, SummeHG As String
    Dim SummeOGPRA1, SummeOGPRA2, SummeOG As String
    Dim SummeLGPRA1, SummeLGPRA2, SummeLG As String
    Dim SummeLVPRA1, SummeLVPRA2, SummeLV As String
    Dim PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12 As String
    Dim PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12 As String
    Dim EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12 As String
    Dim PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09, PPVA10, PPVA11, PPVA12 As String
    ''' <summary>
    ''' Satzzeichen holds the record-type character of the line being parsed; this module-level Line
    ''' is hidden by the local in ProjektB2063 and by the parameter of PRO_StrgLesen.
    ''' </summary>
    Dim Line, Satzzeichen As String
    ''' <summary>
    ''' A non-empty DateiProjektDClick takes priority over FileNameProjekt; either way the chosen
    ''' path is saved as SpeicherPfad with export extension DTA before any reading, so the settings
    ''' change even if the file is later rejected.
    ''' </summary>
    Public Sub ProjektB2063(DateiProjektDClick As String, Optional FileNameProjekt As String = "")

        If DateiProjektDClick <> "" Then
            FileNameProjekt = DateiProjektDClick
            My.Settings.SpeicherPfad = FileNameProjekt
            My.Settings.EndungExport = "DTA"
            My.Settings.Save()
        Else
            My.Settings.SpeicherPfad = FileNameProjekt
            My.Settings.EndungExport = "DTA"
            My.Settings.Save()
        End If
        Form1.ToolStripProgressBar1.ForeColor = Color.Green
        ' intcount counts every ReadLine of the first pass including the final one that returns
        ' Nothing, so it ends at the number of lines plus one.
        Dim intcount As Integer = 0
        Dim strTempPath = My.Computer.FileSystem.SpecialDirectories.Temp
        LfdPosNr = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True
        ' Both readers decode the file as code page 850; another encoding would garble characters
        ' outside ASCII such as umlauts in the text fields.
        Dim enc As Encoding = System.Text.Encoding.GetEncoding(850)
        Form1.ToolStripStatusLabel12.Text = "Projekt-Datei wird gelesen, bitte warten.."
        Form1.Visible = True
        Form1.Refresh()
        ' The file is copied to Kalk_Temp.DTN in the temp folder, replacing an earlier copy, while
        ' the parsing below still reads from the original path.
        If My.Computer.FileSystem.FileExists(strTempPath & "\" & TempFileName) Then
            My.Computer.FileSystem.DeleteFile(strTempPath & "\" & TempFileName)
        End If
        My.Computer.FileSystem.CopyFile(FileNameProjekt, strTempPath & "\" & TempFileName, True)
        Dim Line As String
        Dim objReader = New System.IO.StreamReader(FileNameProjekt, enc)
        ' First pass: counts lines for the progress bar and requires each of the first nine lines
        ' to be exactly 376 characters; later lines are not checked, and a file shorter than nine
        ' lines passes if its lines fit.
        Do
            Line = objReader.ReadLine()
            intcount += 1
            If Line Is Nothing Then Exit Do
            ' intcount is incremented before this test, so the values 1 to 9 cover the first nine
            ' lines.
            If intcount < 10 Then
                If Len(Line) <> 376 Then
                    ' On rejection this reader is closed and everything is cleared via
                    ' Lösche_Alles before leaving; objReader1 has not been opened yet.
                    objReader.Close()
                    MsgBox("Die Datei ist keine Projektdatei *.VP!", MsgBoxStyle.Information, "Fehler beim Einlesen!")
                    Module_Calc.Lösche_Alles()
                    Exit Sub
                End If
            End If
        Loop

        ' Example: a file of 100 lines leaves intcount at 101, so Maximum becomes 102; the second
        ' pass adds one per ReadLine, 101 in all, which stays within the maximum.
        Form1.ToolStripProgressBar1.Maximum = intcount + 1
        Dim objReader1 = New System.IO.StreamReader(FileNameProjekt, enc)
        Try
        ' Second pass: every line goes to PRO_StrgLesen in file order; the Finally closes both
        ' readers even if parsing throws, and the exception still reaches the caller.
        Do
            Line = objReader1.ReadLine()
            Form1.ToolStripProgressBar1.Value = Form1.ToolStripProgressBar1.Value + 1
            ' Wenn alle Einträge durchgelsen, mit Exit Do Schleife verlassen
            If Line Is Nothing Then Exit Do
            PRO_StrgLesen(Line)
        Loop
        Finally
        objReader1.Close()
        ' Datei schließen
        objReader.Close()
        End Try
        ' Rows of DataGridView1 come from RowsDataGridView1_Pro, called once per S record; an
        ' import that produced none stops here and the form is cleared.
        If Form1.DataGridView1.Rows.Count = 0 Then
            MsgBox("Keine LV Positionen vorhanden!", MsgBoxStyle.Information, "Keine LV Positionen vorhanden!")
            Module_Calc.Lösche_Alles()
            Exit Sub
        End If

        ' The title uses the project name stored from the type 3 record and the trimmed
        ' Ausschreiber from the type 0 record.
        Form1.Text = " V-Dat ÖNORM B2063 / 1996  Projektdatei:  " & FileNameProjekt & "    Bauvorhaben: " & Trim(My.Settings.Projektname) & "   Ausschreiber:  " & Trim(Ausschreiber)
        Form1.RowFormatGrid1()
        Form1.RowsDataGridView3()

        ' Each position takes six rows in DataGridView1, so 60 rows show as 10 positions.
        Form1.ToolStripStatusLabel3.Text = Form1.DataGridView1.Rows.Count / 6
        Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen AUS"
        ' Selecting row 0 relies on the empty-grid check above.
        Form1.DataGridView1.Rows(0).Cells(11).Selected = True
        Form1.RowsDataGridView2Summe()
        Form1.RowFormatGrid3()
        Form1.RowFormatGrid2()

        Form1.ToolStripProgressBar1.Visible = False
        Form1.ToolStripStatusLabel12.Text = "Tabellen werden eingerichtet, bitte warten.."
        Form1.Update()
        ' Totals are recalculated only after all grids are filled and formatted; repeated
        ' positions are then aligned by Angleichen_Pos of Module_Import_Basis_B2063.
        Module_Calc.Alles_Durchrechnen()
        Module_Import_Basis_B2063.Angleichen_Pos()
        Form1.ToolStripStatusLabel12.Text = ""
        Exit Sub

    End Sub
    ''' <summary>
    ''' Parses one fixed-width record. Mid is 1-based, so Mid(Line, 13, 1) is the thirteenth
    ''' character; types with an empty branch or no branch are ignored. Results go into module
    ''' fields for later records, into My.Settings, or straight into the Form1 grids.
    ''' </summary>
    Public Sub PRO_StrgLesen(Line)

        Satzzeichen = Mid(Line, 13, 1)

        Select Case Satzzeichen
            Case "0"
                Dim DatumAK, MonatAK, JahrAK, DatumAK1 As String
                ' The date sits in columns 63 to 70 as year, month and day digits (YYYYMMDD) and
                ' is rearranged to YYYY/MM/DD before TryParse checks it.
                DatumAK = Mid(Line, 69, 2)
                MonatAK = Mid(Line, 67, 2)
                JahrAK = Mid(Line, 63, 4)
                DatumAK1 = JahrAK & "/" & MonatAK & "/" & DatumAK
                Dim resultAK As Boolean = DateTime.TryParse(DatumAK1, Angebotsabgabe) 'Datum prüfen auf Gültigkeit
                If resultAK = True Then
                    My.Settings.Angebotsabgabe = Angebotsabgabe
                    My.Settings.Save()
                    Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
                    Form1.Label3.Text = "Angebotsabgabe: " & Angebotsabgabe
                Else
                    My.Settings.Angebotsabgabe = Date.Today.ToShortDateString
                    Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
                    Form1.Label3.Text = "Bitte Datum Angebotsabgabe prüfen: " & Date.Today.ToShortDateString
                    My.Settings.Save()
                End If
                ' Columns 20 to 61 hold the name untrimmed; the same text is stored both as the
                ' working value and as the original name.
                Ausschreiber = Mid(Line, 20, 42)
                My.Settings.Ausschreiber = Ausschreiber
                My.Settings.AusschreiberOriginalname = Ausschreiber
                My.Settings.Save()
            Case "1"

            Case "2"
                Dim capt As String

                ' Twelve 24-character captions start at column 89 and step by 24 (89, 113, … 353),
                ' naming grid columns 12 to 23 in all three grids; the last one ends at column
                ' 376, the required record length.
                capt = Trim(Mid(Line, 89, 24))
                Form1.DataGridView1.Columns(12).Name = capt
                Form1.DataGridView2.Columns(12).Name = capt
                Form1.DataGridView3.Columns(12).Name = capt
                capt = Trim(Mid(Line, 113, 24))
                Form1.DataGridView1.Columns(13).Name = capt
                Form1.DataGridView2.Columns(13).Name = capt
                Form1.DataGridView3.Columns(13).Name = capt
                capt = Trim(Mid(Line, 137, 24))
                Form1.DataGridView1.Columns(14).Name = capt
                Form1.DataGridView2.Columns(14).Name = capt
                Form1.DataGridView3.Columns(14).Name = capt
                capt = Trim(Mid(Line, 161, 24))
                Form1.DataGridView1.Columns(15).Name = capt
                Form1.DataGridView2.Columns(15).Name = capt
                Form1.DataGridView3.Columns(15).Name = capt
                capt = Trim(Mid(Line, 185, 24))
                Form1.DataGridView1.Columns(16).Name = capt
                Form1.DataGridView2.Columns(16).Name = capt
                Form1.DataGridView3.Columns(16).Name = capt
                capt = Trim(Mid(Line, 209, 24))
                Form1.DataGridView1.Columns(17).Name = capt
                Form1.DataGridView2.Columns(17).Name = capt
                Form1.DataGridView3.Columns(17).Name = capt
                capt = Trim(Mid(Line, 233, 24))
                Form1.DataGridView1.Columns(18).Name = capt
                Form1.DataGridView2.Columns(18).Name = capt
                Form1.DataGridView3.Columns(18).Name = capt
                capt = Trim(Mid(Line, 257, 24))
                Form1.DataGridView1.Columns(19).Name = capt
                Form1.DataGridView2.Columns(19).Name = capt
                Form1.DataGridView3.Columns(19).Name = capt
                capt = Trim(Mid(Line, 281, 24))
                Form1.DataGridView1.Columns(20).Name = capt
                Form1.DataGridView2.Columns(20).Name = capt
                Form1.DataGridView3.Columns(20).Name = capt
                capt = Trim(Mid(Line, 305, 24))
                Form1.DataGridView1.Columns(21).Name = capt
                Form1.DataGridView2.Columns(21).Name = capt
                Form1.DataGridView3.Columns(21).Name = capt
                capt = Trim(Mid(Line, 329, 24))
                Form1.DataGridView1.Columns(22).Name = capt
                Form1.DataGridView2.Columns(22).Name = capt
                Form1.DataGridView3.Columns(22).Name = capt
                capt = Trim(Mid(Line, 353, 24))
                Form1.DataGridView1.Columns(23).Name = capt
                Form1.DataGridView2.Columns(23).Name = capt
                Form1.DataGridView3.Columns(23).Name = capt


            Case "3"
                ' The project name from columns 20 to 61 is passed through Dateinamen_prüfen
                ' before it is stored.
                Bauvorhaben = Module_Import_Basis_B2063.Dateinamen_prüfen(Mid(Line, 20, 42))
                My.Settings.Projektname = Bauvorhaben
                My.Settings.ProjektnameOriginalname = Bauvorhaben
                My.Settings.Save()
            Case "A"

            Case "B"

            Case "C"

            ' D, E and F store the 42-character titles that the later V, U and T total records put
            ' into DataGridView2.
            Case "D"
                ÜHG = Mid(Line, 20, 42)

            Case "E"
                ÜOG = Mid(Line, 20, 42)

            Case "F"
                ÜLG = Mid(Line, 20, 42)

            Case "G"

            Case "H"

            Case "I"

            Case "J"

            Case "K"

            Case "L"

            Case "M"

            Case "N"
                ' The group numbers take two characters each in columns 1 to 6 and Pos takes
                ' columns 7 to 12; W comes from column 14, next to the type character, and Z from
                ' column 19.
                HG = Mid(Line, 1, 2)
                OG = Mid(Line, 3, 2)
                LG = Mid(Line, 5, 2)
                Pos = Mid(Line, 7, 6)
                Z = Trim(Mid(Line, 19, 1))
                W = Trim(Mid(Line, 14, 1))
                Kurztext = Trim(Mid(Line, 20, 42))

                ' The quantity in columns 63 to 73 is an integer in hundredths: 12345 becomes
                ' 123.45 with two decimals and a leading zero below one; a blank field gives
                ' "0,00", and non-numeric text makes CDbl throw.
                If Trim(Mid(Line, 63, 11)) = "" Then
                    Menge = "0,00"
                Else
                    Menge = FormatNumber(CDbl(Trim(Mid(Line, 63, 11))) / 100, 2, , , TriState.True)
                End If

                ' EH comes from columns 74 and 75, trimmed.
                EH = Trim(Mid(Line, 74, 2))


            Case "O"

            Case "P"

            Case "Q"

            Case "R"

            Case "S"

                ' S records carry the prices for the position described by the latest N record,
                ' and each one adds that position to DataGridView1.
                LfdPosNr = LfdPosNr + 1 'Lfd.Pos.Nr wird für Sortierjung im Grid3 benötigt
                ' All 28 amount fields are 12 characters of hundredths, converted like the
                ' quantity: blank gives "0,00", digits are divided by 100 and shown with two
                ' decimals. Base PRA1 and PRA2 start at 20 and 32, EP and PP at 56 and 68; from
                ' column 89 the twelve PRA1/PRA2 pairs follow every 24 columns, PRA1VA01 at 89 and
                ' PRA2VA01 at 101, up to PRA2VA12 at 365 to 376.
                If Trim(Mid(Line, 20, 12)) <> "" Then
                    BasisPRA1 = FormatNumber(CDbl(Trim(Mid(Line, 20, 12))) / 100, 2, , , TriState.True)
                Else
                    BasisPRA1 = "0,00"
                End If
                If Trim(Mid(Line, 32, 12)) <> "" Then
                    BasisPRA2 = FormatNumber(CDbl(Trim(Mid(Line, 32, 12))) / 100, 2, , , TriState.True)
                Else
                    BasisPRA2 = "0,00"
                End If
                If Trim(Mid(Line, 56, 12)) <> "" Then
                    BasisEP = FormatNumber(CDbl(Trim(Mid(Line, 56, 12))) / 100, 2, , , TriState.True)
                Else
                    BasisEP = "0,00"
                End If
                If Trim(Mid(Line, 68, 12)) <> "" Then
                    BasisPP = FormatNumber(CDbl(Trim(Mid(Line, 68, 12))) / 100, 2, , , TriState.True)
                Else
                    BasisPP = "0,00"
                End If
                If Trim(Mid(Line, 89, 12)) <> "" Then
                    PRA1VA01 = FormatNumber(CDbl(Trim(Mid(Line, 89, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA01 = "0,00"
                End If
                If Trim(Mid(Line, 101, 12)) <> "" Then
                    PRA2VA01 = FormatNumber(CDbl(Trim(Mid(Line, 101, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA01 = "0,00"
                End If
                If Trim(Mid(Line, 113, 12)) <> "" Then
                    PRA1VA02 = FormatNumber(CDbl(Trim(Mid(Line, 113, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA02 = "0,00"
                End If
                If Trim(Mid(Line, 125, 12)) <> "" Then
                    PRA2VA02 = FormatNumber(CDbl(Trim(Mid(Line, 125, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA02 = "0,00"
                End If
                If Trim(Mid(Line, 137, 12)) <> "" Then
                    PRA1VA03 = FormatNumber(CDbl(Trim(Mid(Line, 137, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA03 = "0,00"
                End If
                If Trim(Mid(Line, 149, 12)) <> "" Then
                    PRA2VA03 = FormatNumber(CDbl(Trim(Mid(Line, 149, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA03 = "0,00"
                End If
                If Trim(Mid(Line, 161, 12)) <> "" Then
                    PRA1VA04 = FormatNumber(CDbl(Trim(Mid(Line, 161, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA04 = "0,00"
                End If
                If Trim(Mid(Line, 173, 12)) <> "" Then
                    PRA2VA04 = FormatNumber(CDbl(Trim(Mid(Line, 173, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA04 = "0,00"
                End If
                If Trim(Mid(Line, 185, 12)) <> "" Then
                    PRA1VA05 = FormatNumber(CDbl(Trim(Mid(Line, 185, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA05 = "0,00"
                End If
                If Trim(Mid(Line, 197, 12)) <> "" Then
                    PRA2VA05 = FormatNumber(CDbl(Trim(Mid(Line, 197, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA05 = "0,00"
                End If
                If Trim(Mid(Line, 209, 12)) <> "" Then
                    PRA1VA06 = FormatNumber(CDbl(Trim(Mid(Line, 209, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA06 = "0,00"
                End If
                If Trim(Mid(Line, 221, 12)) <> "" Then
                    PRA2VA06 = FormatNumber(CDbl(Trim(Mid(Line, 221, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA06 = "0,00"
                End If
                If Trim(Mid(Line, 233, 12)) <> "" Then
                    PRA1VA07 = FormatNumber(CDbl(Trim(Mid(Line, 233, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA07 = "0,00"
                End If
                If Trim(Mid(Line, 245, 12)) <> "" Then
                    PRA2VA07 = FormatNumber(CDbl(Trim(Mid(Line, 245, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA07 = "0,00"
                End If
                If Trim(Mid(Line, 257, 12)) <> "" Then
                    PRA1VA08 = FormatNumber(CDbl(Trim(Mid(Line, 257, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA08 = "0,00"
                End If
                If Trim(Mid(Line, 269, 12)) <> "" Then
                    PRA2VA08 = FormatNumber(CDbl(Trim(Mid(Line, 269, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA08 = "0,00"
                End If
                If Trim(Mid(Line, 281, 12)) <> "" Then
                    PRA1VA09 = FormatNumber(CDbl(Trim(Mid(Line, 281, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA09 = "0,00"
                End If
                If Trim(Mid(Line, 293, 12)) <> "" Then
                    PRA2VA09 = FormatNumber(CDbl(Trim(Mid(Line, 293, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA09 = "0,00"
                End If
                If Trim(Mid(Line, 305, 12)) <> "" Then
                    PRA1VA10 = FormatNumber(CDbl(Trim(Mid(Line, 305, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA10 = "0,00"
                End If
                If Trim(Mid(Line, 317, 12)) <> "" Then
                    PRA2VA10 = FormatNumber(CDbl(Trim(Mid(Line, 317, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA10 = "0,00"
                End If
                If Trim(Mid(Line, 329, 12)) <> "" Then
                    PRA1VA11 = FormatNumber(CDbl(Trim(Mid(Line, 329, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA11 = "0,00"
                End If
                If Trim(Mid(Line, 341, 12)) <> "" Then
                    PRA2VA11 = FormatNumber(CDbl(Trim(Mid(Line, 341, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA11 = "0,00"
                End If
                If Trim(Mid(Line, 353, 12)) <> "" Then
                    PRA1VA12 = FormatNumber(CDbl(Trim(Mid(Line, 353, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA1VA12 = "0,00"
                End If
                If Trim(Mid(Line, 365, 12)) <> "" Then
                    PRA2VA12 = FormatNumber(CDbl(Trim(Mid(Line, 365, 12))) / 100, 2, , , TriState.True)
                Else
                    PRA2VA12 = "0,00"
                End If
                ' The arguments are the N-record fields followed by the S-record amounts; the EPVA
                ' and PPVA fields are not passed.
                Form1.RowsDataGridView1_Pro(LfdPosNr, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12,
                                         PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12)
            Case "T"
                ' T, U and V records carry the group numbers at the start of the line and a
                ' two-character subtype in columns 13 and 14; only T1, U1 and V1 write a total
                ' row.
                HG = Mid(Line, 1, 2)
                OG = Mid(Line, 3, 2)
                LG = Mid(Line, 5, 2)
                'schreibe Satz in Tabelle
                If Mid(Line, 13, 2) = "T1" Then 'SummeLG eintragen
                    ' The total in columns 68 to 79 is divided by 100 but converted with ToString
                    ' rather than FormatNumber, so 1234500 becomes "12345" without fixed decimals,
                    ' while a non-numeric field gives "0,00".
                    If IsNumeric(Mid(Line, 68, 12)) Then
                        SummeLG = (CDbl(Trim(Mid(Line, 68, 12))) / 100).ToString
                    Else
                        SummeLG = "0,00"
                    End If
                    ' Argument slots shift per level: an LG total passes ÜLG in the sixth and the
                    ' sum in the ninth position, U1 uses the fifth and eighth, and V1 the fourth
                    ' and seventh.
                    Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                End If

            Case "T2"

            Case "U"
                HG = Mid(Line, 1, 2)
                OG = Mid(Line, 3, 2)
                If Mid(Line, 13, 2) = "U1" Then 'SummeOG eintragen
                    If IsNumeric(Mid(Line, 68, 12)) Then
                        SummeOG = (CDbl(Trim(Mid(Line, 68, 12))) / 100).ToString
                    Else
                        SummeOG = "0,00"
                    End If
                    ' For an OG total the LG number is passed as two spaces.
                    Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                End If
            Case "U2"


            Case "V"
                HG = Mid(Line, 1, 2)
                If Mid(Line, 13, 2) = "V1" Then
                    'schreibe Satz in Tabelle

                    If IsNumeric(Mid(Line, 68, 12)) Then
                        SummeHG = CStr(CDbl(Trim(Mid(Line, 68, 12))) / 100)
                    Else
                        SummeHG = "0,00"
                    End If

                    ' For an HG total both OG and LG are passed as two spaces, and the title is
                    ' ÜHG from the latest D record.
                    Form1.RowsDataGridView2(HG, "  ", "  ", ÜHG, "", "", SummeHG, "", "")
                End If

            Case "V2"

            Case "W"

            Case "W2"

            Case "X"

            Case "Z"

        End Select

    End Sub
    ''' <summary>
    ''' Marks repeated positions in DataGridView1, where each position occupies six rows. A block
    ''' counts as the same position as an earlier one when Pos, Z, Kurztext and EH joined together
    ''' are equal; both blocks then get "Mehrfachposition Basis Nummer = n" in column 7 of their
    ''' second row, where n is the column 0 number of the earlier block.
    ''' </summary>
    Public Sub PRO_Angleichen_Pos()
        Dim N_KurztextdouplizierenV1 As String = ""
        Dim M_KurztextdouplizierenV1 As String = ""
        Dim HG_KurztextdouplizierenV1 As String = ""
        Dim OG_KurztextdouplizierenV1 As String = ""
        Dim LG_KurztextdouplizierenV1 As String = ""
        Dim Pos_V2 As String = ""
        Dim Z_V2 As String = ""
        Dim Kurztext_Kurztextdouplizieren As String = ""
        Dim EH_V2 As String = ""
        Dim Nr_KurztextdouplizierenV1 As Integer = 0
        Dim VergleichBasis As String = ""
        Dim VergleichV2 As String = ""
        Dim SpalteJu As Integer = Form1.DataGridView1.CurrentCellAddress.X
        Dim ZeileNr As String = Form1.DataGridView1.CurrentCellAddress.Y
        Form1.DataGridView1.Rows(0).Cells(7).Selected = True

        Dim zählerBasis As Integer = 0
        Dim zählerV2 As Integer = 0

        ' The outer loop visits the first row of each block: with 18 rows it starts at 0, 6 and
        ' 12, and Rows.Count - 6 is the start of the last full block.
        For zählerBasis = 0 To (Form1.DataGridView1.Rows.Count - 6) Step 6
            ' Only blocks whose second-row marker is still empty act as a base, so a block already
            ' marked as a copy is not used as a base again.
            If Form1.DataGridView1.Rows(zählerBasis + 1).Cells(7).Value = "" Then
                Nr_KurztextdouplizierenV1 = Form1.DataGridView1.Rows(zählerBasis).Cells(0).Value
                Pos = Form1.DataGridView1.Rows(zählerBasis).Cells(4).Value
                Z = Form1.DataGridView1.Rows(zählerBasis).Cells(5).Value
                Kurztext = Form1.DataGridView1.Rows(zählerBasis).Cells(7).Value
                EH = Form1.DataGridView1.Rows(zählerBasis).Cells(9).Value
                VergleichBasis = Pos & Z & Kurztext & EH
                ' Only later blocks are compared, so each pair is checked once, from its earliest
                ' member.
                For zählerV2 = zählerBasis + 6 To (Form1.DataGridView1.Rows.Count - 6) Step 6

                    Pos_V2 = Form1.DataGridView1.Rows(zählerV2).Cells(4).Value
                    Z_V2 = Form1.DataGridView1.Rows(zählerV2).Cells(5).Value
                    Kurztext_Kurztextdouplizieren = Form1.DataGridView1.Rows(zählerV2).Cells(7).Value
                    EH_V2 = Form1.DataGridView1.Rows(zählerV2).Cells(9).Value
                    VergleichV2 = Pos_V2 & Z_V2 & Kurztext_Kurztextdouplizieren & EH_V2
                    If VergleichBasis = VergleichV2 Then
                        ' The base block is marked only when at least one match exists, and every
                        ' copy of a position carries the number of its first occurrence.
                        Form1.DataGridView1.Rows(zählerV2 + 1).Cells(7).Value = "Mehrfachposition Basis Nummer = " & Nr_KurztextdouplizierenV1
                        Form1.DataGridView1.Rows(zählerBasis + 1).Cells(7).Value = "Mehrfachposition Basis Nummer = " & Nr_KurztextdouplizierenV1
                    End If
                Next
            End If
        Next

        ' The selection ends on row 0, column 12; both indices need at least two rows in the grid.
        Form1.DataGridView1.Rows(1).Cells(12).Selected = True
        Form1.DataGridView1.Rows(0).Cells(12).Selected = True
    End Sub


End Module
