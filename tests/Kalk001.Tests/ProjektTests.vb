Imports Kalk001

Public Class ProjektTests

    ''' <summary>
    ''' Code page 850 is used to read and rewrite B2063 project lines, so characters outside ASCII
    ''' keep their bytes.
    ''' </summary>
    Private ReadOnly CP850 As Text.Encoding = Text.Encoding.GetEncoding(850)

    ''' <summary>A copy of a sample in a folder of its own, so saving leaves the samples alone.</summary>
    Private Function Kopie(Datei As String) As String
        ' A GUID folder per copy keeps each test's files apart from the samples and from each
        ' other.
        Dim Ziel As String = Path.Combine(Path.GetTempPath(), "Projekt_" & Guid.NewGuid().ToString("N"), Datei)
        Directory.CreateDirectory(Path.GetDirectoryName(Ziel))
        File.Copy(Probe(Datei), Ziel)
        Return Ziel
    End Function

    ''' <summary>What "Projekt öffnen" does after its file dialog: DateiPrüfung, then the format's sub.</summary>
    Private Function Oeffnen(Datei As String) As Form1
        Dim f As Form1 = NeuesForm1()
        ' DateiPrüfung sets AB2063 from the file; the Select then calls the matching reader, and a
        ' value that matches no Case loads nothing.
        DateiPrüfung(Datei)
        Select Case Kalk001.My.Settings.AB2063
            Case "B" : ProjektB2063("", Datei)
            Case "A2009" : ProjektA2063_2009("", Datei)
            Case "A2015" : ProjektA2063_2015("", Datei)
            Case "A2021" : ProjektA2063_2021("", Datei)
        End Select
        Return f
    End Function

    Private Function Zellen(f As Form1, ParamArray RowCol() As Integer) As String()
        ' The arguments come in row, column pairs: Zellen(f, 0, 12, 6, 12) reads rows 0 and 6 of
        ' column 12.
        Return Enumerable.Range(0, RowCol.Length \ 2).Select(Function(i) CStr(f.DataGridView1.Rows(RowCol(2 * i)).Cells(RowCol(2 * i + 1)).Value)).ToArray()
    End Function

    <Theory>
    <InlineData("b2063_projekt.VD", "8,50")>
    <InlineData("a2063_2009_projekt.VD", "3,40")>
    <InlineData("a2063_2015_projekt.VD", "3,40")>
    <InlineData("a2063_2021_projekt.VD", "3,40")>
    Public Sub Projekt_oeffnen_ZeigtNamenUndVariantenpreise(Datei As String, PRA1Pos2 As String)
        Dim f As Form1 = Oeffnen(Probe(Datei))

        Assert.Empty(Meldungen)
        Assert.Equal(24, f.DataGridView1.Rows.Count)
        ' Variant column names come from the project and reach grid 3 as well.
        Assert.Equal({"Angebot Huber", "Angebot Maier", "Angebot Huber"}, {f.DataGridView1.Columns(12).Name, f.DataGridView1.Columns(13).Name, f.DataGridView3.Columns(12).Name})
        ' Rows 0 and 1 are PRA1 and PRA2 of position 1 in columns 12 and 13; row 6 is PRA1 of
        ' position 2, whose value depends on the format.
        Assert.Equal({"2,40", "1,00", "2,60", "1,20", PRA1Pos2}, Zellen(f, 0, 12, 1, 12, 0, 13, 1, 13, 6, 12))
    End Sub

    ''' <summary>A normal position without pzzv after a Wahlposition is no Wahlposition.</summary>
    <Theory>
    <InlineData("a2063_2009_projekt.VD")>
    <InlineData("a2063_2015_projekt.VD")>
    <InlineData("a2063_2021_projekt.VD")>
    Public Sub Projekt_oeffnen_PositionOhnePzzvNachWahlposition(Datei As String)
        Dim Pfad As String = Kopie(Datei)
        Dim Text As String = File.ReadAllText(Pfad)
        ' Finds the empty pzzv markers of normal positions.
        Dim Marken = System.Text.RegularExpressions.Regex.Matches(Text, "<pzzv>\s*<normalposition/>\s*</pzzv>")
        ' The second match is removed first, so the index of the first stays valid for the
        ' replacement after it.
        Text = Text.Remove(Marken(1).Index, Marken(1).Length)
        ' Position 1 becomes a Wahlposition, and position 2 loses its pzzv altogether.
        File.WriteAllText(Pfad, Text.Remove(Marken(0).Index, Marken(0).Length).Insert(Marken(0).Index, "<pzzv><wahlposition/></pzzv>"))

        Dim f As Form1 = Oeffnen(Pfad)

        ' Column 6 holds W for position 1 and nothing for position 2.
        Assert.Equal({"W", ""}, Zellen(f, 0, 6, 6, 6))
    End Sub

    ''' <summary>
    ''' "Projekt Speichern" right after opening writes to the opened file; opened again, it shows
    ''' the changed price and name and the others as before.
    ''' </summary>
    <Theory>
    <InlineData("b2063_projekt.VD", "8,50")>
    <InlineData("a2063_2009_projekt.VD", "3,40")>
    <InlineData("a2063_2015_projekt.VD", "3,40")>
    <InlineData("a2063_2021_projekt.VD", "3,40")>
    Public Sub Speichern_SchreibtInsGeoeffneteProjekt_PreiseBleibenBeimWiederoeffnen(Datei As String, PRA1Pos2 As String)
        Dim Pfad As String = Kopie(Datei)
        Dim f As Form1 = Oeffnen(Pfad)
        ' Changes one price (PRA2 of position 2, column 13) and renames column 14 before saving.
        f.DataGridView1.Rows(7).Cells(13).Value = "7,77"
        f.DataGridView1.Columns(14).Name = "Angebot Neu"
        ' Saving right after opening goes to the file just opened.
        f.SpeichernToolStripMenuItem.PerformClick()

        ' Reopens from the same path with a fresh Form1.
        f = Oeffnen(Pfad)
        Assert.Empty(Meldungen)
        Assert.Equal({"Angebot Huber", "Angebot Maier", "Angebot Neu"}, {12, 13, 14}.Select(Function(c) f.DataGridView1.Columns(c).Name))
        Assert.Equal({"2,40", "1,00", PRA1Pos2, "7,77"}, Zellen(f, 0, 12, 1, 12, 6, 12, 7, 13))
    End Sub

    <Fact>
    Public Sub AutomatischesSpeichern_SpeichertNurEingeschaltetNachEinerAenderung()
        Dim Pfad As String = Kopie("a2063_2021_projekt.VD")
        Dim f As Form1 = Oeffnen(Pfad)
        ' Shortened so the auto-save timer fires within the waits.
        f.Timer1.Interval = 50
        f.DataGridView1.Rows(0).Cells(12).Value = "5,55"
        ' Waits up to ms while pumping messages, but stops as soon as AutomatischesSpeichern turns
        ' False, which the test reads as the save being done.
        Dim Warten = Sub(ms As Integer)
                         Dim Ende As Date = Now.AddMilliseconds(ms)
                         While Now < Ende AndAlso Kalk001.My.Settings.AutomatischesSpeichern : Application.DoEvents() : End While
                     End Sub

        Kalk001.My.Settings.AutomatischesSpeichernEin = False
        f.DataGridView3.Rows(0).Cells(7).Value = "geändert"   ' an edit in grid 3 arms the timer
        Warten(500)
        ' The XML writes a decimal point, so 5.55 appears only after a save.
        Assert.DoesNotContain("5.55", File.ReadAllText(Pfad))

        Kalk001.My.Settings.AutomatischesSpeichernEin = True
        ' Allows up to ten seconds for the save once auto-saving is on.
        Warten(10000)
        Assert.False(Kalk001.My.Settings.AutomatischesSpeichern)
        Assert.Contains("<preisanteil1>5.55</preisanteil1>", File.ReadAllText(Pfad))
    End Sub

    ''' <summary>The program started with a project path (a double-clicked *.VD) opens that project.</summary>
    <Fact>
    Public Sub Befehlszeile_OeffnetDasProjekt()
        Dim Pfad As String = Kopie("a2063_2015_projekt.VD")
        Dim Home As String = Path.Combine(Path.GetDirectoryName(Pfad), "home")
        ' Runs the built program under mono with the project path as its only argument.
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Kalk001.exe") & """ """ & Pfad & """") With {.UseShellExecute = False}
        ' HOME and TMPDIR point to a new folder, so the program's user.config is written there and
        ' kept apart from the test's settings.
        Start.EnvironmentVariables("HOME") = Directory.CreateDirectory(Home).FullName
        Start.EnvironmentVariables("TMPDIR") = Home & "/"
        Dim Einstellungen As String = ""
        Using Programm As Process = Process.Start(Start)
            Dim Ende As Date = Now.AddSeconds(60)
            ' Polls every 500 ms for up to 60 s until the settings file holds both the path and
            ' the project's address text.
            While Now < Ende AndAlso Not (Einstellungen.Contains(Pfad) AndAlso Einstellungen.Contains("Testbau Musterstraße 1"))
                Threading.Thread.Sleep(500)
                For Each Datei In Directory.GetFiles(Home, "user.config", SearchOption.AllDirectories)
                    Einstellungen = File.ReadAllText(Datei)
                Next
            End While
            ' The program keeps running, so it is killed once the settings are read or the time
            ' runs out.
            Programm.Kill()
        End Using
        Assert.Contains(Pfad, Einstellungen)
        ' A2015 shows that the format was detected from the file.
        Assert.Contains("A2015", Einstellungen)
        Assert.Contains("Testbau Musterstraße 1", Einstellungen)
    End Sub

    <Fact>
    Public Sub KeinProjekt_FalscheSatzlaenge_MeldetUndLaedtNichts()
        Dim Pfad As String = Kopie("b2063_projekt.VD")
        Dim Zeilen() As String = File.ReadAllLines(Pfad, CP850)
        ' The eighth record (index 7), cut to 88 characters, gets a wrong record length.
        Zeilen(7) = Zeilen(7).Substring(0, 88)
        File.WriteAllLines(Pfad, Zeilen, CP850)

        Dim f As Form1 = Oeffnen(Pfad)
        Assert.Contains(Meldungen, Function(m) m.StartsWith("Fehler beim Einlesen!"))
        ' The reader reports the error and leaves the grid empty.
        Assert.Equal(0, f.DataGridView1.Rows.Count)

        ' A text file opened after an A2063 project was unloaded is read by no format's reader.
        File.WriteAllText(Pfad, "kein Projekt")
        f = Oeffnen(Probe("a2063_2009_projekt.VD"))
        ' An A2009 project is loaded and then unloaded, so the text file is opened in that state.
        f.ProjektEntladenToolStripMenuItem.PerformClick()
        ' Arms the answer to the file dialog before the menu opens it.
        DateiWaehlen(Pfad)
        f.ProjektÖffnenToolStripMenuItem.PerformClick()
        Assert.Equal(0, f.DataGridView1.Rows.Count)
    End Sub

    ''' <summary>
    ''' The B2063 writer matches S records to grid blocks: two positions that differ only in Z keep
    ''' their own prices, and a larger list saved later in the same session gets all of its prices.
    ''' </summary>
    <Fact>
    Public Sub B2063_Speichern_PositionenNurMitAnderemZ_UndGroessereListeDanach()
        Dim Klein As String = Kopie("b2063_projekt.VD")
        ' Drops every line starting with 010102 and gives lines starting with 010101000020 the
        ' prefix 010101000010, so two positions share a number.
        Dim Zeilen() As String = File.ReadAllLines(Klein, CP850).Where(Function(z) Not z.StartsWith("010102")).
            Select(Function(z) If(z.StartsWith("010101000020"), "010101000010" & z.Substring(12), z)).ToArray()
        ' Character 18 of record 10 becomes A, so the two positions differ only in Z (column 5).
        Zeilen(10) = Zeilen(10).Remove(18, 1).Insert(18, "A")
        File.WriteAllLines(Klein, Zeilen, CP850)
        Dim f As Form1 = Oeffnen(Klein)
        ' After saving and reopening, each block must keep its own price, 2,40 and 8,50.
        f.SpeichernToolStripMenuItem.PerformClick()
        f = Oeffnen(Klein)
        Assert.Equal({"", "2,40", "A", "8,50"}, Zellen(f, 0, 5, 0, 12, 6, 5, 6, 12))

        ' A fresh, larger copy is saved in the same test session.
        Dim Gross As String = Kopie("b2063_projekt.VD")
        f = Oeffnen(Gross)
        ' Row 18 is PRA1 of position 4, the last block.
        f.DataGridView1.Rows(18).Cells(12).Value = "9,99"
        f.SpeichernToolStripMenuItem.PerformClick()
        f = Oeffnen(Gross)
        Assert.Equal({"2,40", "9,99"}, Zellen(f, 0, 12, 18, 12))
    End Sub

End Class
