' Imports a fixed-width bill-of-quantities exchange file in the ÖNORM B 2063 format into Form1's
' grids, and afterwards lets the user mark repeated positions there. FileB2063_LV checks and
' counts the file, then passes every line to StrgLesen. StrgLesen picks the record type from
' column 13 and, depending on it, saves header values in My.Settings, keeps group headings and
' position data in module fields, or writes a grid row. Because those fields persist between
' calls, an N record must come before the S record that completes its position, and D, E and F
' headings before the T, U and V totals that show them. Angleichen_Pos and Angleichen_Pos_KTEH
' work on the finished grid, taking each block of six rows as one position.
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports System.IO
Module Module_Import_Basis_B2063

    ' *********************************************************************************
    '   Projekt Vdat 
    '   Datei: Modul_Import_Basis_B2063
    '   Letzte Änderung:	14.11.2020 / 09 
    '   Beschreibung: 	enthält alle Prozeduren und Funktion zum Ex- Import der Datei	
    '   Leistungsverzeichnis als B2063 Datenaustausch im Format gemäß den Ö-Normen 
    '   B 2063 ff
    ' **********************************************************************************
    Const TempFileName As String = "Kalk_Temp.DTN"
    ''' <summary>
    ''' Header values and group headings. StrgLesen sets Ausschreiber and Bauvorhaben from the 0 and
    ''' 3 records, and ÜHG, ÜOG and ÜLG from the D, E and F records; they keep their values until
    ''' the next record of the same kind.
    ''' </summary>
    Dim Ausschreiber, Auftraggeber, Preisbasis, LVVersion, Nr0, Planer, Nr1 _
    , Bieter, BieterNR, Projektname, Bauvorhaben, ÜErgänzungsLV, ÜLB, StVBLB, NrC _
    , ÜHG, ÜOG, ÜLG, StVBLG, NrG, StVBULG1, ULG, ÜULG, NrO As String
    Dim Angebotsabgabe As Date
    ''' <summary>
    ''' Fields of the current position, set by the latest N record and read again by every following
    ''' S record. The Angleichen routines overwrite Pos, Z, Kurztext and EH with grid values, so
    ''' after matching they no longer hold the last parsed record.
    ''' </summary>
    Dim Grundtext, GRundtextNR _
    , NrL, FolgeposNR, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, Langtext, BasisPRA1, BasisPRA2, BasisEP _
    , BasisPP, SummeHGPRA1, SummeHGPRA2, SummeHG, SummeOGPRA1, SummeOGPRA2, SummeOG _
    , SummeLGPRA1, SummeLGPRA2, SummeLG, SummeLVPRA1, SummeLVPRA2, SummeLV, PRA1VA01 _
    , PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09 _
    , PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05 _
    , PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12, EPVA01 _
    , EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11 _
    , EPVA12, PPVA01, PPVA02, PPVA03, PPVA04, PPVA05, PPVA06, PPVA07, PPVA08, PPVA09 _
    , PPVA10, PPVA11, PPVA12 As String
    Dim Line As String
    ''' <summary>
    ''' Record type of the line being parsed: the single character in column 13.
    ''' </summary>
    Dim Satzzeichen As String
    ''' <summary>
    ''' Running position number, reset by FileB2063_LV before reading and increased once per S
    ''' record; it becomes the first value passed to RowsDataGridView1.
    ''' </summary>
    Dim LfdPosNr As Integer = 0
    ''' <summary>
    ''' FileB2063_LV declares a local variable of the same name, which hides this field inside that
    ''' routine.
    ''' </summary>
    Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim FileNameBasis As String = Nothing
    ''' <summary>
    ''' Reads the file twice: first to check the layout and count the lines, then to parse each line
    ''' through StrgLesen. After that it finishes the grids and the status bar, and runs
    ''' Alles_Durchrechnen.
    ''' </summary>
    Public Sub FileB2063_LV(ByVal FileName As String)

        ' Routine beim einlesen einer Basis-Datei
        Dim Linecount As Integer = 0
        Form1.ToolStripProgressBar1.ForeColor = Color.Green
        ' Local copy that shadows the module field of the same name; both start from the user's
        ' temp folder.
        Dim Temp_Ordner As String = My.Computer.FileSystem.SpecialDirectories.Temp

        ' Zähler:
        LfdPosNr = 0

        ' ProgressBar zurücksetzen und anzeigen:
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True

        ' Datentyp für die Datei-Formatierung festlegen:
        Dim Encoding1 As Encoding = Encoding.GetEncoding(850)

        ' Textnachricht in Statusleiste übergeben:
        Form1.ToolStripStatusLabel12.Text = "Basis-Datei wird gelesen, bitte warten.."
        Form1.Update()

        ' Any earlier temp copy is removed first, and the copy then overwrites, so the temp folder
        ' holds at most one Kalk_Temp.DTN, always from the latest import.
        If My.Computer.FileSystem.FileExists(Temp_Ordner & "\" & TempFileName) Then
            My.Computer.FileSystem.DeleteFile(Temp_Ordner & "\" & TempFileName) 'Löschen ohne in den Papierkorb zu legen
        End If

        ' --- Kopie der Datei im Temp-Ordner ablegen: ---
        My.Computer.FileSystem.CopyFile(FileName, (Temp_Ordner & "\" & TempFileName), True)

        Dim Zeile As String

        ' VDat A/N-Datei öffnen
        Dim ReadLesen1 As New System.IO.StreamReader(FileName, Encoding1)

        ' wieviele Datensätze sind vorhanden:
        Do
            ' Linecount also counts the final read that returns Nothing, so a 100-line file ends
            ' this loop with Linecount = 101.
            Zeile = ReadLesen1.ReadLine()
            Linecount = Linecount + 1

            If Zeile Is Nothing Then
                Exit Do
            ElseIf Linecount < 10 Then
                If Len(Zeile) <> 88 Then
                    ReadLesen1.Close()
                    ' Format error on one of the first nine lines: the reader is closed before the
                    ' message, because the Finally block below has not been entered yet.
                    MsgBox("Die Datei liegt nicht im Format gemäß ÖNORM B 2063 / 96 vor!", MsgBoxStyle.Information, "Fehler beim Einlesen!")
                    Lösche_Alles()
                    Exit Sub
                End If
            End If
        Loop

        ' Prozentanzeige
        Form1.ToolStripProgressBar1.Maximum = Linecount + 1

        ' VDat A/N-Datei öffnen
        Dim ReadLesen As New System.IO.StreamReader(FileName, Encoding1)
        ' Finally closes the second reader and also the first one, which was read to its end but
        ' left open.
        Try

        ' Das Verzeichnis durchlaufen: Was soll "gemacht" werden.
        Do
            Zeile = ReadLesen.ReadLine()

            ' The bar rises once per read, including the read that returns Nothing. With 100 lines
            ' the maximum is 102 and the value ends at 101, so the maximum is never exceeded.
            Form1.ToolStripProgressBar1.Value = (Form1.ToolStripProgressBar1.Value + 1)

            If Zeile Is Nothing Then
                Exit Do
            Else
                ' The records fill module fields and grids as a side effect; the order of lines in
                ' the file decides which headings and position fields an S, T, U or V record sees.
                StrgLesen(Zeile)
            End If
        Loop

        Finally
            ReadLesen.Close()

            ReadLesen1.Close()
        End Try

        ' No S record produced a grid row, so the import is treated as failed and everything is
        ' cleared.
        If Form1.DataGridView1.Rows.Count = 0 Then
            MsgBox("Keine LV Positionen vorhanden!", MsgBoxStyle.Information, "Keine LV Positionen vorhanden!")
            Lösche_Alles()
            Exit Sub
        End If

        ' The project name is trimmed here because Dateinamen_prüfen keeps the full 42-character
        ' field, trailing spaces included.
        Form1.Text = " V-Dat ÖNORM B2063 / 1996  Basisdatei:  " & FileName.ToString & "    Bauvorhaben: " &
            Trim(My.Settings.Projektname) & "   Ausschreiber:  " & Trim(Ausschreiber)
        Form1.RowFormatGrid1()
        Form1.RowsDataGridView3()

        ' Six grid rows per position, so 60 rows show 10. The division gives a Double, which is
        ' then turned into the label text.
        Form1.ToolStripStatusLabel3.Text = Form1.DataGridView1.Rows.Count / 6

        ' Status Preise mehrfachpositionen 
        Form1.ToolStripStatusLabel13.Text = "Preise bei Mehrfachpositionen angleichen EIN"

        ' Anzeigen wo man sich befindet
        Form1.DataGridView1.Rows(0).Cells(11).Selected = True

        ' Zusammenfassung füllen (Summe):
        Form1.RowsDataGridView2Summe()

        Call Form1.RowFormatGrid3()
        ' Formatierungen der Grids, Spaltenbreiten anpassen
        Call Form1.RowFormatGrid2()
        ' Alles Durchrechnen 

        Call Alles_Durchrechnen()
        ' Timer anhalten : Ladezeit beendet
        Form1.Timer1.Stop()
        ' The next export will use the DTN extension, the same one given to the temp copy.
        My.Settings.EndungExport = "DTN"
        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Parses one fixed-width record. Mid positions are 1-based. Numeric fields carry two implied
    ''' decimals and are divided by 100.
    ''' </summary>
    Public Sub StrgLesen(ByVal Line As Object)

        ' Erst die Satzzbezeichnung ermitteln:
        Satzzeichen = Mid(Line, 13, 1)
        Select Case Satzzeichen

            '  Neue Datei
            Case "0"
                ' The date is stored as YYYYMMDD in columns 63 to 70, and is put back together
                ' here in year/month/day order.
                Dim ltag = Mid(Line, 69, 2)
                Dim lmonat = Mid(Line, 67, 2)
                Dim ljahr = Mid(Line, 63, 4)
                Dim result As Boolean = Date.TryParse("#" & ljahr & "/" & lmonat & "/" & ltag & "#", Angebotsabgabe)
                If result = True Then

                    My.Settings.Angebotsabgabe = Angebotsabgabe ' speichern
                    My.Settings.Save()

                    Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
                    Form1.Label3.Text = "Angebotsabgabe: " & Angebotsabgabe
                Else
                    ' Parse failed: today's date is stored instead, and the label asks the user to
                    ' check it.
                    My.Settings.Angebotsabgabe = Date.Today.ToShortDateString
                    Form1.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
                    Form1.Label3.Text = "Bitte Datum Angebotsabgabe prüfen: " & Date.Today.ToShortDateString
                    My.Settings.Save()
                End If
                ' Columns 20 to 61 hold the text of header and heading records. The value is saved
                ' twice, as current name and as original name.
                Ausschreiber = Trim(Mid(Line, 20, 42)) ' Ausschreiber
                My.Settings.Ausschreiber = Ausschreiber ' speichern
                My.Settings.AusschreiberOriginalname = Ausschreiber ' speichern
                My.Settings.Save()

            Case "1"
            Case "2"
            Case "3"
                ' The project name is cleaned by Dateinamen_prüfen, presumably so that it can be
                ' used in file or folder names; the 42-character length is kept.
                Bauvorhaben = Dateinamen_prüfen(Mid(Line, 20, 42)) ' Projektname
                My.Settings.Projektname = Bauvorhaben ' speichern
                My.Settings.ProjektnameOriginalname = Bauvorhaben ' speichern
                My.Settings.Save()

            Case "A" 'Formbesondereheiten

            Case "B"

            Case "C"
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
                '###################################################################################################################
                '   Menü Kopfdaten auslesen:
                '###################################################################################################################

                HG = Mid(Line, 1, 2) ' Hauptgruppe 
                ' Group numbers are kept untrimmed, two characters each; T, U and V records read
                ' them again the same way.
                OG = Mid(Line, 3, 2) ' Obergruppe
                LG = Mid(Line, 5, 2) ' Einzelgruppe
                Pos = Mid(Line, 7, 6) ' Positionsnummer je OG 6 Zeichen
                Z = Trim(Mid(Line, 19, 1)) ' Folgepositionsnummer
                W = Trim(Mid(Line, 14, 1)) ' Wahlposition
                ' The short text is trimmed but its case is kept, and the Angleichen routines
                ' compare it exactly.
                Kurztext = Trim(Mid(Line, 20, 42)) '  60 oder 42 Zeichen  Kurztext 
                If Trim(Mid(Line, 63, 11)) = "" Then
                    Menge = "0,00"
                Else
                    ' The quantity has two implied decimals, so "12550" becomes 125.5. The result
                    ' is stored as text in the current culture.
                    Menge = Trim(Mid(Line, 63, 11)) / 100 '  12 + 3 Dezimalen Menge
                End If
                EH = Trim(Mid(Line, 74, 2)) ' Einheit

                '-----------------------------------------------------------------------------------------------------------------------------
            Case "O"
            Case "P"
            Case "Q"
            Case "R"
            Case "S"
                '###################################################################################################################
                '   Preise lesen Eintragen:
                '###################################################################################################################

                LfdPosNr = LfdPosNr + 1

                If Trim(Mid(Line, 20, 12)) <> "" Then
                    ' FormatNumber keeps 2 decimals with digit grouping, so "123456" becomes
                    ' 1234.56, shown as "1.234,56" in a German culture. A blank field becomes
                    ' "0,00".
                    BasisPRA1 = FormatNumber((Trim(Mid(Line, 20, 12)) / 100), 2, , , True).ToString 'BasisPRA1
                Else
                    BasisPRA1 = "0,00"
                End If
                If Trim(Mid(Line, 32, 12)) <> "" Then
                    BasisPRA2 = FormatNumber((Trim(Mid(Line, 32, 12)) / 100), 2, , , True).ToString 'BasisPRA2
                Else
                    BasisPRA2 = "0,00"
                End If

                ' Columns 44 to 55 are not read; the unit price is taken from columns 56 to 67 and
                ' the position price from 68 to 79.
                If Trim(Mid(Line, 56, 12)) <> "" Then
                    BasisEP = FormatNumber((Trim(Mid(Line, 56, 12)) / 100), 2, , , True).ToString 'BasisEP
                Else
                    BasisEP = "0,00"
                End If

                If Trim(Mid(Line, 68, 12)) <> "" Then
                    BasisPP = FormatNumber((Trim(Mid(Line, 68, 12)) / 100), 2, , , True).ToString 'BasisPP
                Else
                    BasisPP = "0,00"
                End If


                ' Übergabe an Datagrid1
                Form1.RowsDataGridView1(LfdPosNr, HG, OG, LG, Pos, Z, W, Kurztext _
                                        , Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP)

            Case "T"
                HG = Mid(Line, 1, 2) ' Hauptgruppe 
                OG = Mid(Line, 3, 2) ' Obergruppe
                LG = Mid(Line, 5, 2) ' Einzelgruppe
                ' Satzzeichen holds only column 13, so the two-character code in columns 13 and 14
                ' is tested here; only T1 lines write a total.
                If Mid(Line, 13, 2) = "T1" Then
                    If IsNumeric(Mid(Line, 68, 12)) Then
                        ' The LG total from columns 68 to 79 goes out unformatted, e.g. "250000"
                        ' becomes 2500, unlike the formatted S prices.
                        SummeLG = ((Trim(Mid(Line, 68, 12)) / 100).ToString)
                    Else
                        SummeLG = "0,00"
                    End If
                    ' Summe Lg übertragen:
                    Form1.RowsDataGridView2(HG, OG, LG, "", "", ÜLG, "", "", SummeLG)
                End If

            Case "T2"
            Case "U"
                HG = Mid(Line, 1, 2) ' Hauptgruppe 
                OG = Mid(Line, 3, 2) ' Obergruppe
                If Mid(Line, 13, 2) = "U1" Then
                    If IsNumeric(Mid(Line, 68, 12)) Then
                        SummeOG = ((Trim(Mid(Line, 68, 12)) / 100).ToString)
                    Else
                        SummeOG = "0,00"
                    End If
                    ' Summe Og übertragen:
                    Form1.RowsDataGridView2(HG, OG, "  ", "", ÜOG, "", "", SummeOG, "")
                End If
            Case "U2"
            Case "V"
                HG = Mid(Line, 1, 2) ' Hauptgruppe 
                If Mid(Line, 13, 2) = "V1" Then
                    If IsNumeric(Mid(Line, 68, 12)) Then
                        SummeHG = ((Trim(Mid(Line, 68, 12)) / 100))
                    Else
                        SummeHG = "0,00"
                    End If
                    ' Summe Hg übertragen:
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
    ''' Marks blocks of six rows whose first rows agree in Pos, Z, Kurztext and EH. The row below
    ''' carries the anchor number and the row after that carries the comparison label, with x under
    ''' the compared columns. The text in row+1, column 7 marks a block as done.
    ''' </summary>
    Public Sub Angleichen_Pos()
        Dim Alleotext As String = ""
        Dim Alleh As String = ""
        Dim Zeilekontrolle As String = ""
        Dim KontrollText As String = ""
        Dim KOntrolleh As String = ""
        Dim KontrollPos As String = ""
        Dim KontrollZ As String = ""
        Dim KontrollZText As String = ""
        Dim KontrollZeh As String = ""
        Dim Ankerzeile As Integer = 0
        Dim Counterr As Integer = 0
        Dim Counterz As Integer = 0
        Dim VergleichZeile As String = ""
        Dim Zeilekontrollieren As String = ""

        ' Mehrfachpositionen überprüfen und ggf. angleichen

        For Counterr = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
            ' Blocks already marked as a later match are skipped, so each group stays anchored to
            ' its first block. Example: identical blocks at rows 0, 12 and 30 all get row 0's
            ' number, and block 12 is skipped when the outer loop reaches it.
            If Form1.DataGridView1.Rows(Counterr + 1).Cells(7).Value = "" Then

                Ankerzeile = Form1.DataGridView1.Rows(Counterr).Cells(0).Value
                Pos = Form1.DataGridView1.Rows(Counterr).Cells(4).Value
                Z = Form1.DataGridView1.Rows(Counterr).Cells(5).Value
                Kurztext = Form1.DataGridView1.Rows(Counterr).Cells(7).Value
                EH = Form1.DataGridView1.Rows(Counterr).Cells(9).Value
                ' The four values are joined without a separator and compared as one string; all
                ' four must be equal for a match.
                VergleichZeile = Pos & Z & Kurztext & EH

                ' Compares only with later blocks. The bound Rows.Count - 6 is the start of the
                ' last full block, e.g. 0, 6 and 12 for 18 rows.
                For Counterz = Counterr + 6 To Form1.DataGridView1.Rows.Count - 6 Step 6
                    KontrollPos = Form1.DataGridView1.Rows(Counterz).Cells(4).Value
                    KontrollZ = Form1.DataGridView1.Rows(Counterz).Cells(5).Value
                    KontrollZText = Form1.DataGridView1.Rows(Counterz).Cells(7).Value
                    KontrollZeh = Form1.DataGridView1.Rows(Counterz).Cells(9).Value
                    Zeilekontrollieren = KontrollPos & KontrollZ & KontrollZText & KontrollZeh

                    If VergleichZeile = Zeilekontrollieren Then
                        ' Übergabe:
                        Form1.DataGridView1.Rows(Counterz + 1).Cells(7).Value = "Mehrfachposition Basis Nummer = " & Ankerzeile
                        Form1.DataGridView1.Rows(Counterz + 2).Cells(7).Value = "Vergleich:  Pos Z Kurztext EH"
                        Form1.DataGridView1.Rows(Counterz + 2).Cells(4).Value = "x"
                        Form1.DataGridView1.Rows(Counterz + 2).Cells(5).Value = "x"
                        Form1.DataGridView1.Rows(Counterz + 2).Cells(9).Value = "x"

                        ' Basis:
                        Form1.DataGridView1.Rows(Counterr + 1).Cells(7).Value = "Mehrfachposition Basis Nummer = " & Ankerzeile
                        Form1.DataGridView1.Rows(Counterr + 2).Cells(7).Value = "Vergleich:  Pos Z Kurztext EH"
                        Form1.DataGridView1.Rows(Counterr + 2).Cells(4).Value = "x"
                        Form1.DataGridView1.Rows(Counterr + 2).Cells(5).Value = "x"
                        Form1.DataGridView1.Rows(Counterr + 2).Cells(9).Value = "x"
                    End If
                Next Counterz
            End If
        Next Counterr
    End Sub
    ''' <summary>
    ''' Same scan as Angleichen_Pos, but matching only on short text and unit. Positions with
    ''' different numbers are grouped as long as these two agree, and only the unit column gets an
    ''' x.
    ''' </summary>
    Public Sub Angleichen_Pos_KTEH()
        Dim Alleotext As String = ""
        Dim Alleh As String = ""
        Dim Zeilekontrolle As String = ""
        Dim KontrollText As String = ""
        Dim KOntrolleh As String = ""
        Dim KontrollPos As String = ""
        Dim KontrollZ As String = ""
        Dim KontrollZText As String = ""
        Dim KontrollZeh As String = ""
        Dim Ankerzeile As Integer = 0
        Dim Counterr As Integer = 0
        Dim Counterz As Integer = 0
        Dim VergleichZeile As String = ""
        Dim Zeilekontrollieren As String = ""

        For Counterr = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
            If Form1.DataGridView1.Rows(Counterr + 1).Cells(7).Value = "" Then

                Ankerzeile = Form1.DataGridView1.Rows(Counterr).Cells(0).Value
                Kurztext = Form1.DataGridView1.Rows(Counterr).Cells(7).Value
                EH = Form1.DataGridView1.Rows(Counterr).Cells(9).Value
                ' Pos and Z are left out here, so, for example, two positions with different
                ' numbers but the same text and unit "m2" are joined into one group.
                VergleichZeile = Kurztext & EH
                For Counterz = Counterr + 6 To Form1.DataGridView1.Rows.Count - 6 Step 6
                    KontrollZText = Form1.DataGridView1.Rows(Counterz).Cells(7).Value
                    KontrollZeh = Form1.DataGridView1.Rows(Counterz).Cells(9).Value
                    Zeilekontrollieren = KontrollZText & KontrollZeh
                    If VergleichZeile = Zeilekontrollieren Then
                        ' Übergabe:
                        Form1.DataGridView1.Rows(Counterz + 1).Cells(7).Value = "Mehrfachposition Basis Nummer = " & Ankerzeile
                        Form1.DataGridView1.Rows(Counterz + 2).Cells(7).Value = "Vergleich:  Kurztext EH"
                        Form1.DataGridView1.Rows(Counterz + 2).Cells(9).Value = "x"


                        ' Basis:
                        Form1.DataGridView1.Rows(Counterr + 1).Cells(7).Value = "Mehrfachposition Basis Nummer = " & Ankerzeile
                        Form1.DataGridView1.Rows(Counterr + 2).Cells(7).Value = "Vergleich:  Kurztext EH"
                        Form1.DataGridView1.Rows(Counterr + 2).Cells(9).Value = "x"
                    End If
                Next Counterz
            End If
        Next Counterr
    End Sub
    '
    Public Function Dateinamen_prüfen(ByVal strName As String) As String

        '*******************************************************************************************************
        ' Prüft Datei-und Verzeichnisnamen nach gültigen Zeichen und liefert diesen zurück. 
        ' Ungültige Zeichen im Original Namen werden durch Leerzeichen ersetzt. Sollten
        ' dadurch neue Fehler entstehen, wie z. B. zwei aufeinanderfolgende Leerzeichen,
        ' ist dies Sache der aufrufenden Proc. bzw. Funktion.
        '*******************************************************************************************************

        Dim strDateiname As String = Nothing         ' Datei/Verzeichnisname
        ' Each listed character is replaced in place by a space, so the returned string keeps the
        ' input length. Example: "Haus A/B: Neu" becomes "Haus A B  Neu".
        Dim intLaenge As Integer = Len(strName)           ' Länge des Datei/Verzeichnisnamen
        Dim intZaehler As Integer = 0                    ' Laufvariable
        Dim strZeichen As String = Nothing        ' Einzelzeichen

        For intZaehler = 1 To intLaenge             ' Zeichenkette durchlaufen
            strZeichen = Mid(strName, intZaehler, 1)      ' Einzelzeichen aus Zeichenkette extrahieren
            Select Case strZeichen      ' Überprüfung auf spezielle Zeichen
                Case "<", ">", "/", "\", ":", "|", ";", ",", "=", "!", "&", "?", Chr(34),
                "(", ")", "#", "+", "*", ".", "$", "%", "§",
                "'", "´", "~"   ' Fehlerhaftes Zeichen gefunden
                    ' The Mid statement changes the ByVal copy, not the caller's variable.
                    Mid(strName, intZaehler, 1) = " "       ' Zeichen durch Leerzeichen ersetzen  
            End Select
        Next intZaehler

        ' Nothing is trimmed and repeated spaces are not merged; as the header says, that is left
        ' to the caller.
        strDateiname = strName                       ' Rückgabewert vorbereiten
        Dateinamen_prüfen = strDateiname                     ' Rückgabewert zurückliefern

    End Function
End Module
