Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: fresh default forms for each test, answers to modal message boxes and file
''' dialogs, and the path of the copied sample files.
''' </summary>
Public Module Hilfen

    ''' <summary>Texts of the message boxes that were answered during the test.</summary>
    Public Meldungen As New List(Of String)

    ''' <summary>A modal form that the answerer leaves open, as the test closes it itself.</summary>
    Public Offen As Form

    Private WithEvents Antworter As Windows.Forms.Timer
    Private Antwort As DialogResult = DialogResult.OK

    Public Function Probe(Name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "samples", Name)
    End Function

    ''' <summary>
    ''' Drops every default form instance and the settings changes of an earlier test, then
    ''' creates Form1 and shows it as the program does, so its Load runs.
    ''' </summary>
    Public Function NeuesForm1() As Form1
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Kalk001.My.MyProject.Forms.Form1 = Nothing
        Kalk001.My.Settings.Reload()
        Meldungen.Clear()
        Beantworten(DialogResult.OK)
        Dim f1 As Form1 = Kalk001.My.MyProject.Forms.Form1
        f1.Show()
        Application.DoEvents()
        Return f1
    End Function

    ''' <summary>
    ''' From now on, every modal message box or dialog that opens is answered with Ergebnis, and
    ''' its text is kept in Meldungen.
    ''' </summary>
    Public Sub Beantworten(Ergebnis As DialogResult)
        Antwort = Ergebnis
        If Antworter Is Nothing Then
            Antworter = New Windows.Forms.Timer With {.Interval = 50}
            Antworter.Start()
        End If
    End Sub

    Private Sub Antworter_Tick(sender As Object, e As EventArgs) Handles Antworter.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f IsNot Offen Then
                Dim Text As String = f.Text
                ' Mono's MessageBox draws its message itself and keeps it in a private field.
                Dim Nachricht = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If Nachricht IsNot Nothing Then Text &= " | " & CStr(Nachricht.GetValue(f))
                For Each c As Control In f.Controls
                    Text &= " | " & c.Text
                Next
                Meldungen.Add(Text)
                f.DialogResult = Antwort
            End If
        Next
    End Sub

    ''' <summary>
    ''' Answers the next file dialog as a user does: types Pfad as its file name and clicks its
    ''' Save/Open button. On Mono a FileDialog is a modal Form that counts any other close as
    ''' Cancel, so until then the answerer closes nothing (no other modal form may come first).
    ''' </summary>
    Public Sub DateiWaehlen(Pfad As String)
        Dim Vorher As DialogResult = Antwort
        Beantworten(DialogResult.None)
        Dim T As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler T.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.GetType().DeclaringType Is GetType(CommonDialog) Then
                                       T.Dispose()
                                       f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Pfad
                                       Beantworten(Vorher)
                                       CType(f.AcceptButton, Button).PerformClick()
                                   End If
                               Next
                           End Sub
        T.Start()
    End Sub

End Module
