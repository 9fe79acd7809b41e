''' <summary>
''' Imports unit and total prices from a fixed-width ÖNORM B 2063 file into one column of
''' Form1.DataGridView1. Import_Objekt_B2063 first checks the line width of the file's opening
''' lines. It then rereads the file, keeps the descriptive fields of each "N" record in module
''' fields, and on each following "S" record parses two prices and hands them to the matching
''' routines chosen by Dialog_Main radio buttons. Every routine treats the grid as blocks of six
''' rows per position and uses CheckBox1 to decide whether existing prices may be overwritten. The
''' module-level counter i is shared: the three search routines reset and advance it, while the
''' sequential comparison receives it from the import loop, which advances it by six per "S" record.
''' </summary>
Module Module_Generieren_B2063

    ''' <summary>
    ''' Path picked in the dialog; both readers open the same file.
    ''' </summary>
    Private FileName As String
    ''' <summary>
    ''' LG, Pos, Z, W, Kurztext and EH hold the latest "N" record and persist across lines, so each
    ''' "S" record is matched with the description read before it.
    ''' </summary>
    Private LG As String
    Private Pos As String
    Private Z As String
    Private W As String
    Private Kurztext As String
    Private EH As String
    ''' <summary>
    ''' Price texts already formatted for the grid; they are reset to "0,00" after each "S" record.
    ''' </summary>
    Private PRA1 As String
    Private PRA2 As String
    Private Satzzeichen As String
    Private CellColInd As Integer
    Private CellRowInd As Integer
    ''' <summary>
    ''' Shared row index; after a Vergleich_Pos routine it points past the last grid row, in the
    ''' sequential mode it holds the first row of the current six-row block (0, 6, 12, ...).
    ''' </summary>
    Private i As Integer


    ''' <summary>
    ''' The parameter CellColInd shadows the module field and is the grid column that receives the
    ''' prices.
    ''' </summary>
    Public Sub Import_Objekt_B2063(ByVal CellColInd)   '-------------------Import Ergebnis B2063 -----------------------------------
        '----------------------------------------------------------------------------------------------
        Dim NewLine As String

        ' Z.B. horizontal suchen
        i = 0

        Form1.OpenFileDialog1.Title = "Bitte Datei im Format ÖNORM B2063 / 96 auswählen:"
        Form1.OpenFileDialog1.Filter = "ÖNORM B2063 *.DTN, *.DTA, *.* |*.DTN;*.DTA; *.*"
        'Fenster zur Suche der Ausschreibungsdatei
        NewLine = ""

        Dim EnCod As System.Text.Encoding
        ' The file is read as DOS code page 850 so umlauts in the short texts decode correctly.
        EnCod = System.Text.Encoding.GetEncoding(850)

        ' Cancelling clears the status label and leaves before any file is opened.
        If Form1.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FileName = Form1.OpenFileDialog1.FileName
        Else
            Dialog_Main.Label139.Text = ""
            Exit Sub
        End If

        Dialog_Main.Label139.Text = "Bitte warten..."
        Dialog_Main.Update()

        ' First pass only validates the format; it reads to the end of the file but changes no
        ' data.
        Dim objReader01 As New System.IO.StreamReader(FileName, EnCod)
        Dim count_01 As Integer
        count_01 = 0

        Do
            NewLine = objReader01.ReadLine
            count_01 = count_01 + 1
            If NewLine Is Nothing Then
                Exit Do
            End If
            If count_01 < 10 Then 'mind. 10 Zeilen return aus readline
                ' A file whose opening lines are 85 characters wide is rejected here.
                If Len(NewLine) <> 88 Then   ' 88 Spalten waern genau B2063 mit BK (85 ohne)
                    objReader01.Close()
                    MsgBox("Die Datei liegt nicht im Format gemäß ÖNORM B 2063 / 96 vor!", 64, "Fehler beim Einlesen!")
                    Dialog_Main.Label139.Text = ""
                    Exit Sub
                End If
            End If
        Loop
        ' Second reader starts again at the top of the file for the actual import.
        Dim objReader As New System.IO.StreamReader(FileName, EnCod)

        Try
        Do
            NewLine = objReader.ReadLine
            '_________________________________________________________________________________________
            If NewLine Is Nothing Then
                Exit Do
            End If
            '_________________________________________________________________________________________

            '---------------------------------------------------------------------------------------
            '' Datenselektion
            '---------------------------------------------------------------------------------------

            'Satzzeichen
            Satzzeichen = Mid(NewLine, 13, 1)
            ' Column 13 holds the record type; lines with any other type are skipped.
            Select Case Satzzeichen
                Case "N" ' Dateikopf

                    'Zeile 1
                    LG = Space(2)
                    Pos = Space(6)
                    Z = Space(1)
                    W = Space(1)
                    Kurztext = Space(42)

                    EH = Space(2)

                    'Variable Zuordnung Zeile 1
                    LG = Mid(NewLine, 5, 2)
                    Pos = Mid(NewLine, 7, 6)
                    Z = Trim(Mid(NewLine, 19, 1))
                    W = Trim(Mid(NewLine, 14, 1))
                    Kurztext = Trim(Mid(NewLine, 20, 42))
                    ' Unit taken from columns 74–75, trimmed.
                    EH = Trim(Mid(NewLine, 74, 2))


                Case "S"

                    ' Each price field is 12 characters with two implied decimals: "000000012345"
                    ' becomes 123.45, formatted with two decimals and digit grouping in the
                    ' current culture (e.g. "123,45" under German settings); a blank field gives
                    ' "0,00".
                    If Trim(Mid(NewLine, 20, 12)) <> "" Then
                        PRA1 = FormatNumber(CDbl(Trim(Mid(NewLine, 20, 12))) / 100, 2, , , TriState.True).ToString
                    Else
                        PRA1 = "0,00"
                    End If
                    If Trim(Mid(NewLine, 32, 12)) <> "" Then
                        PRA2 = FormatNumber(CDbl(Trim(Mid(NewLine, 32, 12))) / 100, 2, , , TriState.True).ToString
                    Else
                        PRA2 = "0,00"
                    End If
                    ' Each checked mode runs in turn, all using the same parsed values.
                    If Dialog_Main.RadioButton3.Checked = True Then
                        Call Vergleich_Pos_A(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)                   'VV
                    End If
                    If Dialog_Main.RadioButton4.Checked = True Then
                        Call Vergleich_Pos_B(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)                   'VP
                    End If
                    If Dialog_Main.RadioButton5.Checked = True Then
                        Call Vergleich_Pos_C(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd)                  'HP
                    End If
                    If Dialog_Main.RadioButton49.Checked = True Then
                        ' Guard keeps rows i to i+4 inside the grid: with 12 rows, i = 6 passes
                        ' (10 < 12) but i = 12 is skipped.
                        If i + 4 < Form1.DataGridView1.Rows.Count Then
                            Call Vergleich_LV(LG, Pos, Z, W, Kurztext, EH, PRA1, PRA2, CellColInd, i)                      'LV Vergleich ÖN B2063
                        End If
                        ' i advances even when the guard skips, so the n-th "S" record always maps
                        ' to grid row 6·(n−1).
                        i = i + 6
                    End If

                    ' Clears the prices so they do not leak into the next record.
                    PRA1 = "0,00"
                    PRA2 = "0,00"

            End Select
        Loop
        Finally
            ' Both readers are closed here even if parsing or a comparison throws.
            objReader.Close()
            objReader01.Close()
        End Try

        ''########### Variablen Reset
        PRA1 = ""
        PRA2 = ""
        EH = ""
        '########################

    End Sub

    ''' <summary>
    ''' Searches every six-row block for one whose short text, LG, Pos and unit (grid columns 7, 3,
    ''' 4, 9) match the record, compared as one concatenated string, and writes the unit price into
    ''' row i and the total price into row i+1.
    ''' </summary>
    Public Sub Vergleich_Pos_A(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd) 'VV

        '_______________________________________ Hauptprogramm _________________________________________________

        i = 0       'Zählervariable
        Dim c = Form1.DataGridView1.Rows.Count - 1
        ' i runs 0, 6, 12, ... until it passes the last row index, so only the first row of each
        ' block is compared.
        Do Until i > c

            'Komplexe Bedingungen
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & LG & Pos & EH Then
                'EH
                'Preis1  und PRA2

                If Dialog_Main.CheckBox1.Checked = False Then
                    ' Prices are written only when column 9 of the block's fifth row is empty.
                    If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then
                        ' Without CheckBox1, a block is filled only if row i+2 of the target
                        ' column still equals 0, so existing prices are kept.
                        If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then

                            'Preis1 Einheitspreis
                            Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                            'Preis2 Gesamtpreis
                            Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                        End If
                    End If
                End If

                ' With CheckBox1 checked, matching prices are overwritten regardless of row i+2.
                If Dialog_Main.CheckBox1.Checked = True Then
                    If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then


                        'Preis1 Einheitspreis
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                        'Preis2 Gesamtpreis
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                    End If
                End If

            End If
            i = i + 6 'Dateizeile bestimmen
        Loop

    End Sub


    ''' <summary>
    ''' Same as Vergleich_Pos_A but LG is left out of the comparison, so equal positions in
    ''' different groups all receive the price.
    ''' </summary>
    Public Sub Vergleich_Pos_B(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd) 'VP

        '_________________________________________Hauptprogramm _________________________________________________

        i = 0       'Zählervariable
        Dim c = Form1.DataGridView1.Rows.Count - 1
        Do Until i > c

            'Komplexe Bedingungen
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & Pos & EH Then


                'EH
                'Preis1
                If Dialog_Main.CheckBox1.Checked = False Then
                    If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then
                        If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then

                            'Preis1
                            Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                            'Preis2
                            Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                        End If
                    End If
                End If

                If Dialog_Main.CheckBox1.Checked = True Then
                    If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then

                        'Preis1
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                        'Preis2
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                    End If
                End If

            End If
            i = i + 6 'Dateizeile bestimmen
        Loop

    End Sub

    ''' <summary>
    ''' Matches on short text and unit only, so every block with the same text and unit gets the
    ''' price.
    ''' </summary>
    Public Sub Vergleich_Pos_C(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd) 'HP

        '___________________________________ Hauptprogramm _________________________________________________

        i = 0       'Zählervariable
        Dim c = Form1.DataGridView1.Rows.Count - 1
        Do Until i > c

            'Komplexe Bedingungen
            If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & EH Then
                'EH
                'Preis1 und PRA2

                'If Preis Value is not set - copy data from Span Preis1/2
                If Dialog_Main.CheckBox1.Checked = False Then
                    If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then
                        If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then

                            'Preis1 Einheitspreis
                            Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                            'Preis2 Gesamtpreis
                            Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                        End If
                    End If
                End If

                If Dialog_Main.CheckBox1.Checked = True Then
                    If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then
                        'Preis1 Einheitspreis
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                        'Preis2 Gesamtpreis
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                    End If
                End If


            End If
            i = i + 6 'Dateizeile bestimmen
        Loop

    End Sub

    ''' <summary>
    ''' Compares just the single block starting at row i supplied by the caller instead of
    ''' searching; the parameter i shadows the module counter.
    ''' </summary>
    Public Sub Vergleich_LV(ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal EH, ByVal PRA1, ByVal PRA2, ByVal CellcolInd, ByVal i) 'Restliches LV als Vergleich


        Dim c = Form1.DataGridView1.Rows.Count - 1

        'Komplexe Bedingungen
        If Form1.DataGridView1.Rows(i).Cells(7).Value & Form1.DataGridView1.Rows(i).Cells(3).Value & Form1.DataGridView1.Rows(i).Cells(4).Value & Form1.DataGridView1.Rows(i).Cells(9).Value = Kurztext & LG & Pos & EH Then


            If Dialog_Main.CheckBox1.Checked = False Then
                ' Same fifth-row condition as in the search routines.
                If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then
                    If Form1.DataGridView1.Rows(i + 2).Cells.Item(CellcolInd).Value = 0 Then

                        'Preis1 Einheitspreis
                        Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                        'Preis2 Gesamtpreis
                        Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                    End If
                End If
            End If

            If Dialog_Main.CheckBox1.Checked = True Then
                ' Overwrite mode: only the fifth-row condition is checked.
                If (Form1.DataGridView1.Rows(i + 4).Cells(9).Value = Nothing) Then


                    'Preis1 Einheitspreis
                    Form1.DataGridView1.Rows(i).Cells.Item(CellcolInd).Value = PRA1

                    'Preis2 Gesamtpreis
                    Form1.DataGridView1.Rows(i + 1).Cells.Item(CellcolInd).Value = PRA2

                End If
            End If

        End If

    End Sub
End Module
