''' <summary>
''' Shows the long text for the grid's current row. The row's supplier and group cells are joined
''' into a key, Form4's fields are cleared, and a temp file in code page 850 is read line by line
''' through LesenLangtext. Matching "N" records fill the header text boxes, and matching "O" records
''' are appended to RichTextBox1 in file order before Form4 is shown.
''' </summary>
Module Module_Langtext_B2063
    Public Sub LangtextStartB2063()

        'Weitere Kriterien herholen

        Dim index As Integer = Form1.DataGridView1.CurrentCellAddress.Y
        ' Trim strips padding so these values compare equal to the trimmed fixed-width fields read
        ' from the file.
        Dim Lieferant As String = Trim(Form1.DataGridView1.Rows(index).Cells(1).Value.ToString)
        Dim Hauptgruppe As String = Trim(Form1.DataGridView1.Rows(index).Cells(2).Value.ToString)
        Dim Untergruppe1 As String = Trim(Form1.DataGridView1.Rows(index).Cells(3).Value.ToString)
        Dim Untergruppe2 As String = Trim(Form1.DataGridView1.Rows(index).Cells(4).Value.ToString)
        Dim Artikel As String = Trim(Form1.DataGridView1.Rows(index).Cells(5).Value.ToString)
        Dim Farbe As String = Trim(Form1.DataGridView1.Rows(index).Cells(6).Value.ToString)
        Dim Groesse As String = Trim(Form1.DataGridView1.Rows(index).Cells(7).Value.ToString)

        'einlesen Datei 
        Dim KritLangtextGrid As String = Lieferant & Hauptgruppe & Untergruppe1 & Untergruppe2
        ' RichTextBox1 must be cleared here because LesenLangtext only appends to it, so text from
        ' an earlier lookup would otherwise remain.
        Form4.RichTextBox1.Clear()

        Form4.TextBox1.Clear()
        Form4.TextBox2.Clear()
        Form4.TextBox3.Clear()
        Form4.TextBox4.Clear()
        Form4.TextBox5.Clear()
        Form4.TextBox6.Clear()
        Form4.TextBox7.Clear()

        Dim strDir As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Const file As String = "\Kalk_Temp.DTN"
        Dim filnam = strDir + file

        Dim Datei_Art As System.Text.Encoding
        Datei_Art = System.Text.Encoding.GetEncoding(850)
        Dim s As String = Nothing

        Dim Datei_Langtext As New IO.StreamReader(filnam, Datei_Art)


        'Einlesen
        Do
            s = Datei_Langtext.ReadLine
            ' ReadLine returns Nothing at end of file, which is the only exit from this loop.
            If s Is Nothing Then
                Exit Do
            End If

            LesenLangtext(s, KritLangtextGrid)

        Loop

        Datei_Langtext.Close()

        Form4.Show()


    End Sub
    Public Sub LesenLangtext(line, KritLangtextGrid1)

        ' Mid is 1-based, so this takes the single record-type character at position 13.
        Dim GelesenText As String = Mid(line, 13, 1)
        Dim Langtext As String = Nothing

        Dim LieferantDt As String = Trim(Mid(line, 1, 2))
        Dim HauptgruppeDt As String = Trim(Mid(line, 3, 2))
        Dim Untergruppe1Dt As String = Trim(Mid(line, 5, 2))
        Dim Untergruppe2Dt As String = Trim(Mid(line, 7, 6))
        Dim Text_SprachNummer As String = Trim(Mid(line, 19, 1))
        Dim ArtikelGel As String = Trim(Mid(line, 14, 1))
        Dim TextSatzzeile As String = Trim(Mid(line, 20, 42))


        ' The key is joined in the same order as the grid key, so file fields "01", "02", "03" and
        ' "ABC" give "010203ABC".
        Dim KritLangtextDt As String = LieferantDt + HauptgruppeDt + Untergruppe1Dt + Untergruppe2Dt


        If GelesenText = "N" Then

            'Lang Text einlesen
            If KritLangtextDt = KritLangtextGrid1 Then
                Form4.TextBox1.Text = LieferantDt
                Form4.TextBox2.Text = HauptgruppeDt
                Form4.TextBox3.Text = Untergruppe1Dt
                Form4.TextBox4.Text = ArtikelGel
                Form4.TextBox5.Text = Text_SprachNummer
                Form4.TextBox6.Text = TextSatzzeile
                Form4.TextBox7.Text = Untergruppe2Dt
                ' This exits only for the current line, so a later matching "N" record overwrites
                ' these boxes.
                Exit Sub
            End If
        End If

        If GelesenText = "O" Then

            If KritLangtextDt = KritLangtextGrid1 Then
                ' The trailing space keeps consecutive 42-character segments from running
                ' together.
                Langtext = Trim(Mid(line, 20, 42)) + Space(1)


                Form4.RichTextBox1.Text = Form4.RichTextBox1.Text + Langtext
            End If
        End If


    End Sub


End Module
