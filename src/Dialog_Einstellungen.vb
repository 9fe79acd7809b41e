Imports Microsoft.Win32

Public Class Dialog_Einstellungen

    ''' <summary>
    ''' Switches the MIN display. On, AnteilPP stores the cheapest column of each block and
    ''' MIN_Summe its sum; off, the grid's formatting no longer paints the yellow cell.
    ''' </summary>
    Public Sub MIN_AUSEIN()
        My.Settings.AnzeigeMIN = Not My.Settings.AnzeigeMIN
        My.Settings.Save()
        AnteilPP()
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
        SettingsSpaltenanzahl.Default.Save()
        SettingsColor.Default.Save()
        SettingsFont.Default.Save()
        ' Form1 shows the new variant count at once and the colours on its next formatting.
        Form1.Spalten_ausblenden()
        Form1.Refresh()
        Me.DialogResult = DialogResult.OK
        Me.Close()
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
