Imports System.Reflection
Imports Kalk001

''' <summary>
''' Dialog_Main, the calculation dialog of a variant column, on the loaded B2063 project
''' (VA01 = column 12: PRA1/PRA2 of the four positions 2,40/1,00, 8,50/3,20, 95,00/42,00, 18,00/22,00).
''' </summary>
Public Class Issue6Tests

    Private f As Form1

    ''' <summary>Loads the B2063 project and opens the dialog for Spalte as the header click does.</summary>
    Private Function Oeffnen(Spalte As Integer, Optional Gesperrt As Integer = 0) As Dialog_Main
        f = NeuesForm1()
        Kalk001.My.Settings.AB2063 = "B"
        Module_Projekt_öffnen_B2063.ProjektB2063("", Probe("b2063_projekt.VD"))
        If Gesperrt > 0 Then f.DataGridView1.Rows(Gesperrt * 6 - 2).Cells(9).Value = "X"
        f.DataGridView1.Rows(0).Cells(Spalte).Selected = True
        Dim d As Dialog_Main = Kalk001.My.MyProject.Forms.Dialog_Main
        d.Show()
        Application.DoEvents()
        Return d
    End Function

    ''' <summary>Raises a control's event as a user action would (OnScroll, OnMouseDoubleClick, OnClick).</summary>
    Private Sub Ausloesen(c As Control, Methode As String, e As EventArgs)
        c.GetType().GetMethod(Methode, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    Private Sub Schieben(s As ScrollBar, Wert As Integer)
        s.Value = Wert
        Ausloesen(s, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, Wert))
    End Sub

    ''' <summary>PRA1 and PRA2 of each position in column Spalte.</summary>
    Private Function Preise(Spalte As Integer) As String()
        Return Enumerable.Range(0, 4).Select(Function(p) CStr(f.DataGridView1.Rows(p * 6).Cells(Spalte).Value & "/" & f.DataGridView1.Rows(p * 6 + 1).Cells(Spalte).Value)).ToArray()
    End Function

    <Theory>
    <InlineData("RadioButton31", "", "", "2,46/0,50|8,70/1,60|95,00/42,00|18,43/11,00")>
    <InlineData("RadioButton30", "", "", "2,46/0,50|8,70/1,60|97,28/21,00|18,43/11,00")>
    <InlineData("RadioButton29", "02", "", "2,40/1,00|8,50/3,20|95,00/42,00|18,43/11,00")>
    <InlineData("RadioButton28", "02", "", "2,40/1,00|8,50/3,20|97,28/21,00|18,43/11,00")>
    <InlineData("RadioButton43", "", "", "2,40/1,00|8,70/1,60|97,28/21,00|18,00/22,00")>
    <InlineData("RadioButton31", "", "RadioButton42", "0,00/2,96|0,00/10,30|95,00/42,00|0,00/29,43")>
    Public Sub LinearRechnen_AendertNurDieGewaehltenPositionen(Modus As String, LG As String, Subunternehmer As String, Erwartet As String)
        Dim d As Dialog_Main = Oeffnen(12, 3)
        d.TabControl1.SelectedTab = d.TabPage11
        CType(d.Controls.Find(Modus, True)(0), RadioButton).Checked = True
        If LG <> "" Then d.ComboBox11.SelectedItem = d.ComboBox11.Items.Cast(Of String).First(Function(s) s.StartsWith(LG))
        For Each Nr In If(d.ListView1.Enabled, {1, 2}, {})
            d.ListView1.Items(Nr).Selected = True
            Ausloesen(d.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Next
        d.CheckBox8.Checked = Subunternehmer <> ""
        If Subunternehmer <> "" Then CType(d.Controls.Find(Subunternehmer, True)(0), RadioButton).Checked = True
        Schieben(d.HScrollBar16, 24)
        Schieben(d.HScrollBar17, -500)
        d.Button19.PerformClick()

        Assert.Equal(Erwartet, String.Join("|", Preise(12)))
        Assert.Equal({"0", "0"}, {d.TextBox58.Text, d.TextBox59.Text})
    End Sub

End Class
