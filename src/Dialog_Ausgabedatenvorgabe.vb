''' <summary>
''' Lets the user edit the offer submission date and the switches and free texts that make up the
''' proposed export and project file names. Load copies the saved values from My.Settings and the
''' two file-name settings classes into the controls, and OK writes them back in the same pairing.
''' OK checks the date first and stops before anything is stored, so a refused date leaves all three
''' settings stores as they were. Only after that check does it save each store and update Form1's
''' Label3.
''' </summary>
Public Class Dialog_Ausgabedatenvorgabe

    ''' <summary>
    ''' Shows the submission date and the parts of the proposed export and project file names as
    ''' they are saved.
    ''' </summary>
    Private Sub Dialog_Ausgabedatenvorgabe_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' ToShortDateString writes the current culture's pattern, and IsDate and CDate in OK read
        ' it back in the same culture, so an unchanged text gives the same date again.
        TextBoxAngebotsabgabe.Text = My.Settings.Angebotsabgabe.ToShortDateString
        With SettingsDateinameExport.Default
            CheckBoxExportVARName.Checked = .VARName
            CheckBoxExportDatum.Checked = .DatumAngebotsabgabe
            CheckBoxExportBauvorhaben.Checked = .NameBauvorhaben
            CheckBoxExportFreitext.Checked = .Freitext
            TextBoxExportFreitext.Text = .StrFreitext
            TextBoxBieterlücke.Text = .Bieterlücke
        End With
        With SettingsDateinameProjekt.Default
            CheckBoxProjektFreitextVor.Checked = .FreitextVor
            CheckBoxProjektDatum.Checked = .DatumAngebotsabgabe
            CheckBoxProjektBauvorhaben.Checked = .NameBauvorhaben
            CheckBoxProjektFreitextNach.Checked = .FreitextNach
            TextBoxProjektFreitextVor.Text = .StrFreitextVor
            TextBoxProjektFreitextNach.Text = .StrFreitextNach
        End With
    End Sub

    ''' <summary>
    ''' Saves what is shown. An invalid date is refused and the dialog stays open.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If Not IsDate(TextBoxAngebotsabgabe.Text) Then
            MsgBox("Bitte ein gültiges Datum eingeben!", MsgBoxStyle.Exclamation, "Angebotsabgabe")
            ' Setting None keeps the modal dialog open after this click. Nothing has been assigned
            ' yet, so every setting keeps its old value while the user corrects the text.
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If
        My.Settings.Angebotsabgabe = CDate(TextBoxAngebotsabgabe.Text)
        My.Settings.Save()
        Form1.Label3.Text = "Angebotsabgabe: " & My.Settings.Angebotsabgabe
        With SettingsDateinameExport.Default
            .VARName = CheckBoxExportVARName.Checked
            .DatumAngebotsabgabe = CheckBoxExportDatum.Checked
            .NameBauvorhaben = CheckBoxExportBauvorhaben.Checked
            .Freitext = CheckBoxExportFreitext.Checked
            .StrFreitext = TextBoxExportFreitext.Text
            .Bieterlücke = TextBoxBieterlücke.Text
            .Save()
        End With
        With SettingsDateinameProjekt.Default
            .FreitextVor = CheckBoxProjektFreitextVor.Checked
            .DatumAngebotsabgabe = CheckBoxProjektDatum.Checked
            .NameBauvorhaben = CheckBoxProjektBauvorhaben.Checked
            .FreitextNach = CheckBoxProjektFreitextNach.Checked
            .StrFreitextVor = TextBoxProjektFreitextVor.Text
            .StrFreitextNach = TextBoxProjektFreitextNach.Text
            .Save()
        End With
    End Sub

End Class
