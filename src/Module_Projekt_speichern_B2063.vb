''' <summary>
''' Writes the working data from the temp file Kalk_Temp.DTN out as a project file, filling in
''' values from Form1.DataGridView1 on the way. Both save routines read the temp file line by line
''' in code page 850 and look at the record type at character 13 to decide what to change. Each line
''' read is written to the target once: type 0 gets the offer date, type 2 gets the grid column
''' names, and type S goes to Daten, which fills in the values of the matching grid block. Type N
''' lines are copied unchanged but also set ZB2063, which the following S lines use in their key.
''' Projekt_speichernB2063 saves to My.Settings.SpeicherPfad, while Projekt_speichern_unterB2063
''' first asks for a path and stops Form1.Timer1 until it is done; both store the path used back
''' into SpeicherPfad.
''' </summary>
Module Module_Projekt_speichern_B2063

    Dim iLV As Integer
    Dim CellColInd As Integer = Form1.DataGridView1.CurrentCellAddress.X
    ''' <summary>
    ''' Zeilen is the index of the last row, read again at the start of each save, so a list opened
    ''' later in the session is written in full.
    ''' </summary>
    Dim Zeilen As Integer = Form1.DataGridView1.Rows.Count - 1

    ''' <summary>
    ''' Key parts from grid columns 1 to 4 of the first row of the six-row block that Daten is
    ''' checking.
    ''' </summary>
    Dim HG As String = "", OG As String = "", LG As String = "", Pos As String = ""
    Dim BasisPRA1 As String
    Dim BasisPRA2 As String

    ''' <summary>
    ''' Values from the first row of a matched block, columns 12 to 23, each right-aligned in 12
    ''' characters.
    ''' </summary>
    Dim PRA1VA01 As String
    Dim PRA1VA02 As String
    Dim PRA1VA03 As String
    Dim PRA1VA04 As String
    Dim PRA1VA05 As String
    Dim PRA1VA06 As String
    Dim PRA1VA07 As String
    Dim PRA1VA08 As String
    Dim PRA1VA09 As String
    Dim PRA1VA10 As String
    Dim PRA1VA11 As String
    Dim PRA1VA12 As String

    ''' <summary>
    ''' The same values from the second row of the block, each written 12 characters after its
    ''' first-row partner, so VA01 of the second row lands at 101.
    ''' </summary>
    Dim PRA2VA01 As String
    Dim PRA2VA02 As String
    Dim PRA2VA03 As String
    Dim PRA2VA04 As String
    Dim PRA2VA05 As String
    Dim PRA2VA06 As String
    Dim PRA2VA07 As String
    Dim PRA2VA08 As String
    Dim PRA2VA09 As String
    Dim PRA2VA10 As String
    Dim PRA2VA11 As String
    Dim PRA2VA12 As String

    Dim EPVA01 As String
    Dim EPVA02 As String
    Dim EPVA03 As String
    Dim EPVA04 As String
    Dim EPVA05 As String
    Dim EPVA06 As String
    Dim EPVA07 As String
    Dim EPVA08 As String
    Dim EPVA09 As String
    Dim EPVA10 As String
    Dim EPVA11 As String
    Dim EPVA12 As String

    Dim PPVA01 As String
    Dim PPVA02 As String
    Dim PPVA03 As String
    Dim PPVA04 As String
    Dim PPVA05 As String
    Dim PPVA06 As String
    Dim PPVA07 As String
    Dim PPVA08 As String
    Dim PPVA09 As String
    Dim PPVA10 As String
    Dim PPVA11 As String
    Dim PPVA12 As String

    Dim VerglPosLV As String

    ''' <summary>
    ''' Current line of the temp file; Daten has a parameter of the same name, so inside Daten the
    ''' name means its own copy and not this field.
    ''' </summary>
    Dim Daten2063_ As String
    Dim Daten2063a As String
    ''' <summary>
    ''' Set in the S case just before Daten is called and read inside Daten, so it must be assigned
    ''' first.
    ''' </summary>
    Dim VerglB2063 As String
    ''' <summary>
    ''' Keeps its value from line to line and from save to save; it starts as "", so S records
    ''' before any N record are keyed on their first 12 characters alone.
    ''' </summary>
    Dim ZB2063 As String = ""
    Dim FileName As String
    Dim Datenzeile As String

    Sub Projekt_speichernB2063()
        Zeilen = Form1.DataGridView1.Rows.Count - 1

        ' One step per six-row block, and Daten adds one per match: 60 rows give Zeilen 59 and a
        ' maximum of 10.
        Form1.ToolStripProgressBar1.Maximum = (Zeilen + 1) / 6
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True
        Dim SatzArt As String
        ' Column headers right-aligned to 24 characters; those of columns 12 to 23, twelve names,
        ' fill the type 2 record.
        Dim PRA1 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(11).Name.ToString, 24))
        Dim PRA2 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(12).Name.ToString, 24))
        Dim VA01 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(13).Name.ToString, 24))
        Dim VA02 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(14).Name.ToString, 24))
        Dim VA03 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(15).Name.ToString, 24))
        Dim VA04 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(16).Name.ToString, 24))
        Dim VA05 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(17).Name.ToString, 24))
        Dim VA06 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(18).Name.ToString, 24))
        Dim VA07 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(19).Name.ToString, 24))
        Dim VA08 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(20).Name.ToString, 24))
        Dim VA09 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(21).Name.ToString, 24))
        Dim VA10 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(22).Name.ToString, 24))
        Dim VA11 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(23).Name.ToString, 24))
        ' Reader and writer use the same code page, so characters outside ASCII come out as the
        ' same bytes they were read as.
        Dim Codierung As Text.Encoding = System.Text.Encoding.GetEncoding(850)

        Dim TempVerzeichnis As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim TempDatei As String = TempVerzeichnis & "\Kalk_Temp.DTN"

        Dim LeseDatei As New System.IO.StreamReader(TempDatei, Codierung)
        FileName = My.Settings.SpeicherPfad
        Form1.Text = " V-Dat ÖNORM B2063  " & "Projekt:  " & FileName.ToString & "    " & My.Settings.Projektname

        ' False overwrites the target instead of appending to it.
        Dim SchreibeDatei As New System.IO.StreamWriter(FileName, False, Codierung)

        Form1.ToolStripStatusLabel12.Text = "Speichern..."
        ' Repaints the form so "Speichern..." is shown before the loop keeps the UI thread busy.
        Form1.Update()

        Do
            Daten2063_ = LeseDatei.ReadLine
            ' ReadLine returns Nothing at end of file, which equals "" in VB, so the loop ends
            ' there or at the first empty line, and nothing after an empty line is copied.
            If Daten2063_ = "" Then Exit Do

            ' The Mid statement never lengthens a string, so short records are padded to reach
            ' character 376, the end of the last value slot; an 88-character line becomes 376
            ' long.
            If Len(Daten2063_) < 376 Then Daten2063_ += Space(288)
            SatzArt = Mid(Daten2063_, 13, 1)
            ' Z of an N record sits at character 19; Trim makes a blank one "".
            If SatzArt = "N" Then ZB2063 = Trim(Mid(Daten2063_, 19, 1))
            Select Case SatzArt
                Case "0"
                    ' yyyyMMdd gives 8 digits, and the Mid statement replaces only as many
                    ' characters as it is given, so characters 63 to 70 change and 71 to 74 keep
                    ' their content.
                    Mid(Daten2063_, 63, 12) = Format(My.Settings.Angebotsabgabe, "yyyy") & Format(My.Settings.Angebotsabgabe, "MM") & Format(My.Settings.Angebotsabgabe, "dd")
                    SchreibeDatei.WriteLine(Daten2063_)
                Case "2"
                    ' Twelve names of 24 characters fill exactly the 288 characters from 89 to
                    ' 376.
                    Mid(Daten2063_, 89, 288) = PRA2 + VA01 + VA02 + VA03 + VA04 + VA05 + VA06 + VA07 + VA08 + VA09 + VA10 + VA11
                    SchreibeDatei.WriteLine(Daten2063_)
                Case "S"
                    ' The first 12 characters and Z of the N record before are the position key
                    ' that Daten compares with HG, OG, LG, Pos and Z from the grid.
                    VerglB2063 = Mid(Daten2063_, 1, 12) & ZB2063
                    Datenzeile = Daten(Daten2063_)
                    SchreibeDatei.WriteLine(Datenzeile)
                ' Each test here is true for any type not caught above, so every other record, N
                ' included, is copied unchanged.
                Case Is <> "0", Is <> "2", Is <> "S"
                    SchreibeDatei.WriteLine(Daten2063_)
            End Select
        Loop

        LeseDatei.Close()
        ' Closing the writer flushes its buffer; before this the target file may be incomplete.
        SchreibeDatei.Close()

        Form1.ToolStripStatusLabel12.Text = ""
        Form1.ToolStripProgressBar1.Visible = False

        ' Storing the path lets the next plain save write to the same file.
        My.Settings.SpeicherPfad = FileName
        My.Settings.Save()
        ' Daten turns the bar red when it finds a match; green marks the end of the save.
        Form1.ToolStripProgressBar1.ForeColor = Color.Green


    End Sub

    ''' <summary>
    ''' Runs the same loop as Projekt_speichernB2063, but the target comes from a save dialog that
    ''' is preset with a file name built from the settings in SettingsDateinameProjekt.
    ''' </summary>
    Sub Projekt_speichern_unterB2063()
        Zeilen = Form1.DataGridView1.Rows.Count - 1
        Form1.ToolStripProgressBar1.Maximum = (Zeilen + 1) / 6
        Form1.ToolStripProgressBar1.Minimum = 0
        Form1.ToolStripProgressBar1.Value = 0
        Form1.ToolStripProgressBar1.Visible = True
        Dim SatzArt As String
        Dim PRA1 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(11).Name.ToString, 24))
        Dim PRA2 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(12).Name.ToString, 24))
        Dim VA01 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(13).Name.ToString, 24))
        Dim VA02 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(14).Name.ToString, 24))
        Dim VA03 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(15).Name.ToString, 24))
        Dim VA04 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(16).Name.ToString, 24))
        Dim VA05 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(17).Name.ToString, 24))
        Dim VA06 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(18).Name.ToString, 24))
        Dim VA07 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(19).Name.ToString, 24))
        Dim VA08 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(20).Name.ToString, 24))
        Dim VA09 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(21).Name.ToString, 24))
        Dim VA10 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(22).Name.ToString, 24))
        Dim VA11 = Dateinamen_prüfen(RSet(Form1.DataGridView1.Columns(23).Name.ToString, 24))
        Dim Codierung As Text.Encoding = System.Text.Encoding.GetEncoding(850)

        Dim TempVerzeichnis As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim TempDatei As String = TempVerzeichnis & "\Kalk_Temp.DTN"
        Dim LeseDatei As New System.IO.StreamReader(TempDatei, Codierung)
        ' The timer stays stopped while the dialog is open and the file is written; it is started
        ' again on both the cancel path and the normal end.
        Form1.Timer1.Stop()

        Dim Prefix As String = Nothing
        Dim Datum As String = Nothing
        Dim Projekt As String = Nothing
        Dim Sufix As String = Nothing
        Dim DateinameKomplett As String = Nothing

        ' Each part that is switched on ends with "_", so a prefix "A" and a project name "Bau"
        ' give "A_Bau_" before Dateinamen_prüfen is applied.
        If SettingsDateinameProjekt.Default.FreitextVor = True Then
            Prefix = SettingsDateinameProjekt.Default.StrFreitextVor & "_"
        Else : Prefix = Nothing
        End If
        If SettingsDateinameProjekt.Default.DatumAngebotsabgabe = True Then
            ' Here the date is joined in its default string form, unlike the yyyyMMdd form written
            ' into type 0 records.
            Datum = My.Settings.Angebotsabgabe & "_"
        Else : Datum = Nothing
        End If
        If SettingsDateinameProjekt.Default.NameBauvorhaben = True Then
            Projekt = Trim(My.Settings.Projektname) & "_"
        Else : Projekt = Nothing
        End If
        If SettingsDateinameProjekt.Default.FreitextNach = True Then
            Sufix = SettingsDateinameProjekt.Default.StrFreitextNach & "_"
        Else : Sufix = Nothing
        End If
        ' Trim removes only spaces at the ends, so the trailing "_" of the last part stays in the
        ' name.
        DateinameKomplett = Dateinamen_prüfen(Trim(Prefix & Datum & Projekt & Sufix))

        With Form1.SaveFileDialog1
            .AddExtension = True
            .Title = " V-Dat B2063 Ing. Max Beispiel  " & "Projekt Speichern unter..."
            .InitialDirectory = My.Settings.StartordnerProjekteVD
            ' With AddExtension set, a name typed without an extension gets .VD added.
            .DefaultExt = ".VD"
            .Filter = "V-Dat B2063 Projekt *.VD|*.VD"
            .FileName = DateinameKomplett
        End With
        ' On cancel the reader is closed, automatic saving is switched off and the timer is
        ' restarted before leaving, and no file is written.
        If Form1.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FileName = Form1.SaveFileDialog1.FileName
        Else : Form1.ToolStripProgressBar1.Visible = False : My.Settings.AutomatischesSpeichern = False : LeseDatei.Close() : Form1.Timer1.Start() : Exit Sub
        End If

        Form1.Text = " V-Dat B2063 Ing. Max Beispiel    " & "Projekt:  " & FileName.ToString & "    " & My.Settings.Projektname

        ' The writer is opened only after a path has been chosen, so cancelling leaves any
        ' existing file untouched.
        Dim SchreibeDatei As New System.IO.StreamWriter(FileName, False, Codierung)

        Form1.ToolStripStatusLabel12.Text = "Speichern..."
        Form1.Update()
        Do
            Daten2063_ = LeseDatei.ReadLine
            If Daten2063_ = "" Then Exit Do
            If Len(Daten2063_) < 376 Then Daten2063_ += Space(288)
            SatzArt = Mid(Daten2063_, 13, 1)
            If SatzArt = "N" Then ZB2063 = Trim(Mid(Daten2063_, 19, 1))
            Select Case SatzArt
                Case "0"
                    Mid(Daten2063_, 63, 12) = Format(My.Settings.Angebotsabgabe, "yyyy") & Format(My.Settings.Angebotsabgabe, "MM") & Format(My.Settings.Angebotsabgabe, "dd")
                    SchreibeDatei.WriteLine(Daten2063_)
                Case "2"
                    Mid(Daten2063_, 89, 288) = PRA2 + VA01 + VA02 + VA03 + VA04 + VA05 + VA06 + VA07 + VA08 + VA09 + VA10 + VA11
                    SchreibeDatei.WriteLine(Daten2063_)
                Case "S"
                    VerglB2063 = Mid(Daten2063_, 1, 12) & ZB2063
                    Datenzeile = Daten(Daten2063_)
                    SchreibeDatei.WriteLine(Datenzeile)
                Case Is <> "0", Is <> "2", Is <> "S"
                    SchreibeDatei.WriteLine(Daten2063_)
            End Select
        Loop

        LeseDatei.Close()
        SchreibeDatei.Close()

        Form1.ToolStripStatusLabel12.Text = ""
        Form1.ToolStripProgressBar1.Visible = False
        My.Settings.SpeicherPfad = FileName
        My.Settings.Save()
        Form1.Timer1.Start()
        Form1.ToolStripProgressBar1.ForeColor = Color.Green


    End Sub

    ''' <summary>
    ''' Searches the grid in six-row blocks for the block whose key equals VerglB2063 and writes the
    ''' values of that block's first two rows into fixed 12-character slots of the record. An S
    ''' record with no matching block comes back unchanged.
    ''' </summary>
    Function Daten(Daten2063_)

        ' Checks rows 0, 6, 12 and so on up to Zeilen; the loop does not stop at a match, so a
        ' later block with the same key overwrites the values of an earlier one.
        For iLV = 0 To Zeilen Step 6
            HG = Form1.DataGridView1.Rows(iLV).Cells(1).Value
            OG = Form1.DataGridView1.Rows(iLV).Cells(2).Value
            LG = Form1.DataGridView1.Rows(iLV).Cells(3).Value
            Pos = Form1.DataGridView1.Rows(iLV).Cells(4).Value
            ' A null cell adds nothing to the key, so the grid values must make up all 12
            ' characters, padding included. Z (column 5) tells apart positions with the same
            ' number.
            VerglPosLV = HG & OG & LG & Pos & Form1.DataGridView1.Rows(iLV).Cells(5).Value

            If VerglPosLV = VerglB2063 Then
                Form1.ToolStripProgressBar1.ForeColor = Color.Red
                Form1.ToolStripProgressBar1.Value += 1
                ' Each value is multiplied by 100 and right-aligned in 12 characters, so 12.5
                ' becomes 1250 with eight leading spaces; RSet keeps only the leftmost 12
                ' characters of a longer string.
                BasisPRA1 = RSet(Form1.DataGridView1.Rows(iLV).Cells(11).Value * 100, 12)
                ' The second value of each pair comes from the row after the key row, so a matched
                ' block needs at least two rows in the grid.
                BasisPRA2 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(11).Value * 100, 12)

                PRA1VA01 = RSet(Form1.DataGridView1.Rows(iLV).Cells(12).Value * 100, 12)
                PRA2VA01 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(12).Value * 100, 12)

                PRA1VA02 = RSet(Form1.DataGridView1.Rows(iLV).Cells(13).Value * 100, 12)
                PRA2VA02 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(13).Value * 100, 12)

                PRA1VA03 = RSet(Form1.DataGridView1.Rows(iLV).Cells(14).Value * 100, 12)
                PRA2VA03 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(14).Value * 100, 12)

                PRA1VA04 = RSet(Form1.DataGridView1.Rows(iLV).Cells(15).Value * 100, 12)
                PRA2VA04 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(15).Value * 100, 12)

                PRA1VA05 = RSet(Form1.DataGridView1.Rows(iLV).Cells(16).Value * 100, 12)
                PRA2VA05 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(16).Value * 100, 12)

                PRA1VA06 = RSet(Form1.DataGridView1.Rows(iLV).Cells(17).Value * 100, 12)
                PRA2VA06 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(17).Value * 100, 12)

                PRA1VA07 = RSet(Form1.DataGridView1.Rows(iLV).Cells(18).Value * 100, 12)
                PRA2VA07 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(18).Value * 100, 12)

                PRA1VA08 = RSet(Form1.DataGridView1.Rows(iLV).Cells(19).Value * 100, 12)
                PRA2VA08 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(19).Value * 100, 12)

                PRA1VA09 = RSet(Form1.DataGridView1.Rows(iLV).Cells(20).Value * 100, 12)
                PRA2VA09 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(20).Value * 100, 12)

                PRA1VA10 = RSet(Form1.DataGridView1.Rows(iLV).Cells(21).Value * 100, 12)
                PRA2VA10 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(21).Value * 100, 12)

                PRA1VA11 = RSet(Form1.DataGridView1.Rows(iLV).Cells(22).Value * 100, 12)
                PRA2VA11 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(22).Value * 100, 12)

                PRA1VA12 = RSet(Form1.DataGridView1.Rows(iLV).Cells(23).Value * 100, 12)
                PRA2VA12 = RSet(Form1.DataGridView1.Rows(iLV + 1).Cells(23).Value * 100, 12)


                ' The base values of the two rows go to characters 20 and 32.
                Mid(Daten2063_, 20, 12) = BasisPRA1
                Mid(Daten2063_, 32, 12) = BasisPRA2

                ' Slot k of the first row starts at 89 + 24 × (k − 1), and the second row follows
                ' 12 characters later; VA03 uses 137 and 149, and VA12 ends at 376.
                Mid(Daten2063_, 89, 12) = PRA1VA01
                Mid(Daten2063_, 101, 12) = PRA2VA01

                Mid(Daten2063_, 113, 12) = PRA1VA02
                Mid(Daten2063_, 125, 12) = PRA2VA02

                Mid(Daten2063_, 137, 12) = PRA1VA03
                Mid(Daten2063_, 149, 12) = PRA2VA03

                Mid(Daten2063_, 161, 12) = PRA1VA04
                Mid(Daten2063_, 173, 12) = PRA2VA04

                Mid(Daten2063_, 185, 12) = PRA1VA05
                Mid(Daten2063_, 197, 12) = PRA2VA05

                Mid(Daten2063_, 209, 12) = PRA1VA06
                Mid(Daten2063_, 221, 12) = PRA2VA06

                Mid(Daten2063_, 233, 12) = PRA1VA07
                Mid(Daten2063_, 245, 12) = PRA2VA07

                Mid(Daten2063_, 257, 12) = PRA1VA08
                Mid(Daten2063_, 269, 12) = PRA2VA08

                Mid(Daten2063_, 281, 12) = PRA1VA09
                Mid(Daten2063_, 293, 12) = PRA2VA09

                Mid(Daten2063_, 305, 12) = PRA1VA10
                Mid(Daten2063_, 317, 12) = PRA2VA10

                Mid(Daten2063_, 329, 12) = PRA1VA11
                Mid(Daten2063_, 341, 12) = PRA2VA11

                Mid(Daten2063_, 353, 12) = PRA1VA12
                Mid(Daten2063_, 365, 12) = PRA2VA12

            End If

        Next iLV
        ' Returns the changed local copy; the caller writes it in place of the line it read.
        Return Daten2063_
    End Function

End Module
