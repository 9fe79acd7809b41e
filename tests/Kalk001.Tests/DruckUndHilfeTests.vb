Imports System.Drawing.Printing
Imports Kalk001

''' <summary>
''' Printing, help, update check and links, through the stand-ins of .ci/run and stubs/: the CUPS
''' PDF queue, the help viewer and xdg-open that record into STUB_LOG, and the FTP update server.
''' </summary>
Public Class DruckUndHilfeTests

    ''' <summary>
    ''' BaseDirectory is the test output folder. Five levels above it lies the folder that holds
    ''' stubs.
    ''' </summary>
    Private ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"))
    Private ReadOnly StubLog As String = Path.Combine(Path.GetTempPath(), "stubs_tests.log")

    Private Function Projekt() As Form1
        Dim f As Form1 = NeuesForm1()
        ' AB2063 = "B" selects the B2063 format before the project file is read.
        Kalk001.My.Settings.AB2063 = "B"
        ProjektB2063("", Probe("b2063_projekt.VD"))
        Return f
    End Function

    ''' <summary>Runs Drucken and returns the text of the PDF that the cups-pdf queue writes, one entry per page.</summary>
    Private Function GedrucktePdfSeiten(Drucken As Action) As String()
        ' The home folder is the sixth colon-separated field of the user's /etc/passwd entry. The
        ' PDF print queue writes into its PDF subfolder.
        Dim Ordner As String = File.ReadLines("/etc/passwd").Select(Function(z) z.Split(":"c)).First(Function(t) t(0) = Environment.UserName)(5) & "/PDF"
        ' Files present before printing are remembered, so an older PDF is not taken as the
        ' result.
        Dim Vorher As String() = If(Directory.Exists(Ordner), Directory.GetFiles(Ordner), {})
        Drucken()
        Dim Neu As String = Nothing
        ' This polls up to 120 × 250 ms, which is 30 seconds, for a PDF that was not there before.
        For i As Integer = 1 To 120
            If Directory.Exists(Ordner) Then Neu = Directory.GetFiles(Ordner, "*.pdf").Except(Vorher).FirstOrDefault()
            If Neu IsNot Nothing Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.NotNull(Neu)
        ' The extra half second gives the queue time to finish writing a file that has only just
        ' appeared.
        Threading.Thread.Sleep(500)
        ' With "-" as the output, pdftotext writes the text to standard output. The path is quoted
        ' so that spaces in it survive.
        Using p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & Neu & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' pdftotext ends every page with a form feed (character 12). Trimming the last one
            ' before splitting gives one entry per page, e.g. two entries for two pages rather
            ' than three.
            Return p.StandardOutput.ReadToEnd().TrimEnd(ChrW(12)).Split(ChrW(12))
        End Using
    End Function

    Private Function Protokoll(Erwartet As String) As String
        ' This polls up to 40 × 250 ms for Erwartet in the log. It then returns whatever the log
        ' holds, or an empty string, so the caller's assertion shows what was logged.
        For i As Integer = 1 To 40
            If File.Exists(StubLog) AndAlso File.ReadAllText(StubLog).Contains(Erwartet) Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Return If(File.Exists(StubLog), File.ReadAllText(StubLog), "")
    End Function

    <Theory>
    <InlineData(False, 3)>
    <InlineData(True, 2)>
    Public Sub Projektdruck_DeckblattPositionenUndGruppensummen(NurSummen As Boolean, Seiten As Integer)
        Dim f As Form1 = Projekt()
        ' A fresh Form6 ensures that only this Shown handler runs when the menu opens the form.
        Kalk001.My.MyProject.Forms.Form6 = Nothing
        Dim F6 As Form6 = Kalk001.My.MyProject.Forms.Form6
        Dim Vorschau As New PreviewPrintController
        AddHandler F6.Shown, Sub()
                                 F6.CheckBox1.Checked = NurSummen
                                 ' PreviewPrintController keeps each page as an image, which
                                 ' GetPreviewPageInfo hands back below.
                                 F6.PrintPreviewDialog1.Document.PrintController = Vorschau
                                 F6.DruckStart()
                             End Sub
        f.ProjektDruckenToolStripMenuItem.PerformClick()
        ' The default instance is cleared again, so the printing part below gets a new Form6
        ' without the preview handler.
        Kalk001.My.MyProject.Forms.Form6 = Nothing

        ' The band under each page heading is blue on position pages and green on group-total
        ' pages; the cover has none but carries "Projektausdruck" in light grey.
        Dim Bilder As List(Of Bitmap) = Vorschau.GetPreviewPageInfo().Select(Function(s) CType(s.Image, Bitmap)).ToList()
        ' Pixel (200, 111) lies in the heading band. Colours are compared as hex ARGB strings, so
        ' colour names play no part.
        Dim Band As String() = Bilder.Select(Function(b) b.GetPixel(200, 111).ToArgb.ToString("X")).ToArray()
        ' With NurSummen the position pages are left out, giving cover plus group total: 2 pages
        ' instead of 3.
        Dim Farben As Color() = If(NurSummen, {Color.White, Color.Green}, {Color.White, Color.Blue, Color.Green})
        Assert.Equal(Seiten, Bilder.Count)
        Assert.Equal(Farben.Select(Function(c) c.ToArgb.ToString("X")), Band)
        ' This samples every second pixel over the 800 × 600 area of the cover to find the light
        ' grey lettering.
        Assert.True(Enumerable.Range(0, 400).Any(Function(x) Enumerable.Range(0, 300).Any(Function(y) Bilder(0).GetPixel(2 * x, 2 * y).ToArgb = Color.LightGray.ToArgb)))

        ' Printed, every page carries "Seite:" at its right edge, as the preview does. Mono prints
        ' Form6's small letters spaced, so the spaces are dropped.
        Dim F6Druck As Form6 = Kalk001.My.MyProject.Forms.Form6
        AddHandler F6Druck.Shown, Sub()
                                      F6Druck.CheckBox1.Checked = NurSummen
                                      ' Here no PrintController is set, so DruckStart sends the
                                      ' pages to the printer queue instead of the preview.
                                      F6Druck.DruckStart()
                                  End Sub
        Dim Gedruckt As String() = GedrucktePdfSeiten(Sub() f.ProjektDruckenToolStripMenuItem.PerformClick())
        Kalk001.My.MyProject.Forms.Form6 = Nothing
        Assert.Equal(Seiten, Gedruckt.Count(Function(t) t.Replace(" ", "").Contains("Seite:")))
    End Sub

    ''' <summary>Six positions fill a page, so a seventh is printed on a second position page.</summary>
    <Fact>
    Public Sub Projektdruck_SiebtePositionAufZweiterPositionsseite()
        Dim f As Form1 = Projekt()
        ' Positions 5 to 7 are appended with quantity 1 and price 1,00. The expected bands are
        ' cover, two blue position pages and one green total page.
        For Nr As Integer = 5 To 7
            f.RowsDataGridView1(Nr, "01", "01", "02", "00000" & Nr, "", "", "Position " & Nr, "1", "m", "1,00", "0,00", "1,00", "1,00")
        Next
        Kalk001.My.MyProject.Forms.Form6 = Nothing
        Dim F6 As Form6 = Kalk001.My.MyProject.Forms.Form6
        Dim Vorschau As New PreviewPrintController
        AddHandler F6.Shown, Sub()
                                 F6.PrintPreviewDialog1.Document.PrintController = Vorschau
                                 F6.DruckStart()
                             End Sub
        f.ProjektDruckenToolStripMenuItem.PerformClick()
        Kalk001.My.MyProject.Forms.Form6 = Nothing

        ' Only the band colour of each page is read. The page count follows from the length of the
        ' array.
        Dim Band As String() = Vorschau.GetPreviewPageInfo().Select(Function(s) CType(s.Image, Bitmap).GetPixel(200, 111).ToArgb.ToString("X")).ToArray()
        Assert.Equal({Color.White, Color.Blue, Color.Blue, Color.Green}.Select(Function(c) c.ToArgb.ToString("X")), Band)
    End Sub

    <Fact>
    Public Sub Etiketten_VorschauUndEineSeiteMitVariantenUndSummen()
        Dim f As Form1 = Projekt()
        ' A price for VA03 fills the third label column, at the right edge of the sheet.
        f.DataGridView3.Rows(0).Cells(14).Value = "1.234,56"
        ' Labels need no dialog; the menu click prints at once.
        Dim Seiten As String() = GedrucktePdfSeiten(Sub() f.EtikettendruckToolStripMenuItem.PerformClick())

        ' Exactly one message and exactly one page are expected. The three variant columns fit on
        ' a single sheet.
        Assert.Single(Meldungen)
        Assert.Single(Seiten)
        Assert.Contains("Angebot Hu", Seiten(0))
        Assert.Contains("4.725,85", Seiten(0))
        Assert.Contains("Angebot Ma", Seiten(0))
        Assert.Contains("4.880,00", Seiten(0))
        Assert.Contains("1.234,56", Seiten(0))
    End Sub

    <Fact>
    Public Sub Zusammenstellung_EineSeiteMitVariantenUndSummen()
        Dim f As Form1 = Projekt()
        Kalk001.My.MyProject.Forms.Form8 = Nothing
        Dim F8 As Form8 = Kalk001.My.MyProject.Forms.Form8
        AddHandler F8.Shown, Sub()
                                 ' CheckBox1 is set before Button2 starts the print from inside
                                 ' Shown.
                                 F8.CheckBox1.Checked = True
                                 F8.Button2.PerformClick()
                             End Sub
        Dim Seiten As String() = GedrucktePdfSeiten(Sub() f.DruckZusammenstellungToolStripMenuItem.PerformClick())
        Kalk001.My.MyProject.Forms.Form8 = Nothing

        Assert.Single(Seiten)
        Assert.Contains("Zusammenstellung:", Seiten(0))
        Assert.Contains("Angebot Hu", Seiten(0))
        Assert.Contains("4.725,85", Seiten(0))
        Assert.Contains("4.880,00", Seiten(0))
        Assert.Contains("542,22 %", Seiten(0))
    End Sub

    <Fact>
    Public Sub Etiketten_OhneVariantenSummen_MeldungStattDruck()
        Dim f As Form1 = NeuesForm1()
        Kalk001.My.Settings.AB2063 = "B"
        ' Only the list is imported, with no project, so there are no variant sums. The label
        ' print must then report instead of printing.
        Module_Import_Basis_B2063.FileB2063_LV(Probe("b2063_basis.DTN"))

        f.EtikettendruckToolStripMenuItem.PerformClick()

        Assert.Equal(1, Meldungen.Count)
        Assert.Contains("Es sind keine Daten zum drucken vorhanden!", Meldungen(0))
    End Sub

    <Fact>
    Public Sub Hilfe_ErreichtDenViewerMitStichwort()
        NeuesForm1()
        File.Delete(StubLog)
        ' STUB_LOG tells the recording programs where to write. MONO_HELP_VIEWER sends help
        ' requests to the viewer in stubs.
        Environment.SetEnvironmentVariable("STUB_LOG", StubLog)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(Stubs, "hilfe-viewer"))
        Kalk001.My.MyProject.Forms.Form6 = Nothing
        Dim F6 As Form6 = Kalk001.My.MyProject.Forms.Form6
        F6.Show()

        ' The button is found by its caption Hilfe, not by its field name.
        F6.Controls.OfType(Of Button).First(Function(b) b.Text = "Hilfe").PerformClick()

        ' The log must show the help file together with the Druck_Projekt topic.
        Assert.Contains("Help.chm::/Druck_Projekt", Protokoll("Druck_Projekt"))
    End Sub

    <Fact>
    Public Sub Updatepruefung_ZeigtUpdateTxtDesServers_UndOhneServerDenHinweis()
        ' PATH is saved here and restored in Finally, so stubs does not stay first for later
        ' tests.
        Dim Pfad As String = Environment.GetEnvironmentVariable("PATH")
        Dim f As Form1 = NeuesForm1()
        File.Delete(StubLog)
        Environment.SetEnvironmentVariable("STUB_LOG", StubLog)
        ' With stubs first in PATH, the program's call of xdg-open reaches the recording one.
        Environment.SetEnvironmentVariable("PATH", Stubs & ":" & Pfad)
        Try
            ' The server is started without a shell, so Kill below stops that process itself.
            Using Server As Process = Process.Start(New ProcessStartInfo(Path.Combine(Stubs, "update-server")) With {.UseShellExecute = False, .RedirectStandardError = True})
                ' This waits up to 40 × 250 ms until a TCP connection to port 21 succeeds. The
                ' connection is closed at once, because it only checks that the server is ready.
                For i As Integer = 1 To 40
                    Try
                        Using t As New Net.Sockets.TcpClient("127.0.0.1", 21) : End Using
                        Exit For
                    Catch ex As Net.Sockets.SocketException
                        Threading.Thread.Sleep(250)
                    End Try
                Next
                f.PrüfeAufNeueVersionToolStripMenuItem.PerformClick()
                ' The server is killed right after the first check, so the second check finds no
                ' server.
                Server.Kill()
            End Using
            Dim F9 As Form9_update = Kalk001.My.MyProject.Forms.Form9_update
            Assert.Empty(Meldungen)
            Assert.Contains("Aktuelle Version: 1.0.0.0", F9.RichTextBox1.Text)
            ' The link handler is private, so it is called by reflection with Nothing for sender
            ' and arguments.
            GetType(Form9_update).GetMethod("LinkLabel3_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F9, {Nothing, Nothing})
            ' The mail link is opened through xdg-open, which writes to the log.
            Assert.Contains("xdg-open Mailto:software@ing-beispiel.example", Protokoll("Mailto:"))

            ' Disposing F9 makes My.Forms build a new window if the second check needs one.
            F9.Dispose()
            f.PrüfeAufNeueVersionToolStripMenuItem.PerformClick()
            ' Without a server, the check ends in a single message about the internet connection.
            Assert.Contains("Möglicherweise besteht keine aktive Internetverbindung", Meldungen.Single())
        Finally
            Environment.SetEnvironmentVariable("PATH", Pfad)
        End Try
    End Sub

End Class
