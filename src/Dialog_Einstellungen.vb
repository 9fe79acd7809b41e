Imports Microsoft.Win32

Public Class Dialog_Einstellungen

    ''' <summary>
    ''' Switches the MIN display. On, AnteilPP stores the cheapest column of each block and
    ''' MIN_Summe its sum; off, the grid's formatting no longer paints the yellow cell and the sum
    ''' is cleared.
    ''' </summary>
    Public Sub MIN_AUSEIN()
        My.Settings.AnzeigeMIN = Not My.Settings.AnzeigeMIN
        My.Settings.Save()
        AnteilPP()
        If My.Settings.AnzeigeMIN = False And Form1.DataGridView3.Rows.Count > 0 Then Form1.DataGridView3.Rows(0).Cells(7).Value = ""
        Form1.DataGridView1.Refresh()
    End Sub

    Private Sub Dialog_Einstellungen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        HScrollBar1.Value = SettingsSpaltenanzahl.Default.Spaltenanzahl
        Label19.Text = CStr(HScrollBar1.Value) & "  Varianten"
        CheckBox1.Checked = SettingsSpaltenanzahl.Default.AutoscrollOK
        NumericUpDown1.Value = SettingsSpaltenanzahl.Default.AutoscrollIndex
        TextBox1.Text = My.Settings.Druckerauswahl
        CheckBox2.Checked = My.Settings.AutomatischesSpeichernEin
        NumericUpDown2.Value = My.Settings.AutomSpeicherintervall
        TextBox2.Text = My.Settings.StartordnerImportB2063
        TextBox3.Text = My.Settings.StartordnerProjekteVD
        TextBox4.Text = My.Settings.StartordnerExportB2063
        NumericUpDown3.Value = My.Settings.HzwischenPositionen
        ' Colours and fonts are edited directly on their settings; Cancel reloads them.
        PropertyGrid1.SelectedObject = SettingsColor.Default
        PropertyGrid2.SelectedObject = SettingsFont.Default
    End Sub

    Private Sub HScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles HScrollBar1.ValueChanged
        Label19.Text = CStr(HScrollBar1.Value) & "  Varianten"
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        SettingsSpaltenanzahl.Default.Spaltenanzahl = HScrollBar1.Value
        SettingsSpaltenanzahl.Default.AutoscrollOK = CheckBox1.Checked
        SettingsSpaltenanzahl.Default.AutoscrollIndex = NumericUpDown1.Value
        My.Settings.Druckerauswahl = TextBox1.Text
        My.Settings.AutomatischesSpeichernEin = CheckBox2.Checked
        My.Settings.AutomSpeicherintervall = NumericUpDown2.Value
        My.Settings.StartordnerImportB2063 = TextBox2.Text
        My.Settings.StartordnerProjekteVD = TextBox3.Text
        My.Settings.StartordnerExportB2063 = TextBox4.Text
        My.Settings.HzwischenPositionen = NumericUpDown3.Value
        My.Settings.Save()
        Speichern(SettingsSpaltenanzahl.Default)
        Speichern(SettingsColor.Default)
        Speichern(SettingsFont.Default)
        ' Form1 shows the new variant count at once and the colours on its next formatting.
        Form1.Spalten_ausblenden()
        Form1.Refresh()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mono writes a setting that was never assigned as empty text, which reads back as no colour
    ''' or font; so every value is assigned before the class is saved. It also writes a font size
    ''' as "8,25pt" in German, which reads back as 8 without style, so it saves in the invariant culture.
    ''' </summary>
    Private Sub Speichern(Einstellungen As System.Configuration.ApplicationSettingsBase)
        For Each p As System.Configuration.SettingsProperty In Einstellungen.Properties
            Einstellungen(p.Name) = Einstellungen(p.Name)
        Next
        Dim Kultur As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Einstellungen.Save()
        Threading.Thread.CurrentThread.CurrentCulture = Kultur
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        SettingsColor.Default.Reload()
        SettingsFont.Default.Reload()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Registers the file type Endung for this program in the current user's registry: the class
    ''' key with its description, the default icon and the open command with the file as argument.
    ''' </summary>
    Public Sub Registerfile(ByVal Endung As String, ByVal Beschreibung As String, ByVal ExePfad As String, ByVal IconPfad As String)
        Dim Klasse As String = "Kalk001" & Endung
        Using Schluessel As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Classes\" & Endung)
            Schluessel.SetValue("", Klasse)
        End Using
        Using Schluessel As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Classes\" & Klasse)
            Schluessel.SetValue("", Beschreibung)
            Schluessel.CreateSubKey("DefaultIcon").SetValue("", IconPfad)
            Schluessel.CreateSubKey("shell\open\command").SetValue("", """" & ExePfad & """ ""%1""")
        End Using
    End Sub

End Class
