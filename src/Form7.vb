Public Class Form7

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If SettingsKriterien.Default.LocationForm7 <> Point.Empty Then Me.Location = SettingsKriterien.Default.LocationForm7
        DataGridView1.Rows.Clear()
        For k As Integer = 1 To 6
            DataGridView1.Rows.Add(SettingsKriterien.Default("SK" & k & "LG"), SettingsKriterien.Default("SK" & k & "Krit"), SettingsKriterien.Default("SK" & k & "EH"))
        Next
    End Sub

    ''' <summary>
    ''' Saves the six criteria, marks the equal positions as Positionen angleichen EIN does and then
    ''' the positions of each criterion.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        DataGridView1.EndEdit()
        For k As Integer = 1 To 6
            SettingsKriterien.Default("SK" & k & "LG") = Trim(DataGridView1.Rows(k - 1).Cells(0).Value)
            SettingsKriterien.Default("SK" & k & "Krit") = Trim(DataGridView1.Rows(k - 1).Cells(1).Value)
            SettingsKriterien.Default("SK" & k & "EH") = Trim(DataGridView1.Rows(k - 1).Cells(2).Value)
        Next
        SettingsKriterien.Default.LocationForm7 = Me.Location
        SettingsKriterien.Default.Save()
        Form1.Positionen_angleichen_AUS()
        Form1.Positionen_angleichen_EIN()
        Spezialkriterien_angleichen()
    End Sub

    ''' <summary>
    ''' Marks the positions that meet a criterion (group in cell 3, short text containing the text,
    ''' unit in cell 9; an empty part matches any) like Angleichen_Pos marks equal positions: all get
    ''' the number of the first as "Mehrfachposition Basis Nummer", so DurchrechnenLV and
    ''' Angleichen_rechnen give them the same prices. A criterion met by one position marks nothing.
    ''' </summary>
    Public Sub Spezialkriterien_angleichen()
        For k As Integer = 1 To 6
            Dim SLG As String = SettingsKriterien.Default("SK" & k & "LG")
            Dim SKrit As String = SettingsKriterien.Default("SK" & k & "Krit")
            Dim SEH As String = SettingsKriterien.Default("SK" & k & "EH")
            If SLG & SKrit & SEH = "" Then Continue For
            Dim Treffer As New List(Of Integer)
            For r As Integer = 0 To Form1.DataGridView1.Rows.Count - 6 Step 6
                Dim Zeile As DataGridViewRow = Form1.DataGridView1.Rows(r)
                If (SLG = "" OrElse Trim(Zeile.Cells(3).Value) = SLG) AndAlso (SKrit = "" OrElse InStr(1, Zeile.Cells(7).Value, SKrit, CompareMethod.Text) > 0) AndAlso (SEH = "" OrElse Trim(Zeile.Cells(9).Value) = SEH) Then Treffer.Add(r)
            Next
            If Treffer.Count < 2 Then Continue For
            For Each r As Integer In Treffer
                Form1.DataGridView1.Rows(r + 1).Cells(7).Value = "Mehrfachposition Basis Nummer = " & Form1.DataGridView1.Rows(Treffer(0)).Cells(0).Value
                Form1.DataGridView1.Rows(r + 2).Cells(7).Value = "Spezielkriterium: " & k & "  LG " & SLG & "  Kurztext " & SKrit & "  EH " & SEH
                Form1.DataGridView1.Rows(r + 2).Cells(3).Value = IIf(SLG = "", "", "x")
                Form1.DataGridView1.Rows(r + 2).Cells(4).Value = ""
                Form1.DataGridView1.Rows(r + 2).Cells(5).Value = ""
                Form1.DataGridView1.Rows(r + 2).Cells(9).Value = IIf(SEH = "", "", "x")
            Next
        Next
    End Sub

End Class
