' This form reads its starting state from My.Settings when it loads, and from Form1's grids and
' status label: scrollbar positions, limit values and window location. It writes that state back
' when it closes. Its calculation buttons work on the column that is current in
' Form1.DataGridView1. They call calculation routines not defined in this class, then select that
' column's cells in rows 1 and 0 of DataGridView1 and row 0 of DataGridView3. The radio button
' handlers fill the header text boxes, or enable and colour ComboBox11, ListView1 and a set of
' labels. My.Settings.AB2063 decides which button set can be used: GroupBox25 with Button9,
' Button10 and Button41, or GroupBox6 with Button24, Button2 and Button1.
Partial Public Class Dialog_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that Handles clauses can bind to their events; in
    ''' this class only RadioButton48, CheckBox9 and Label158 are set, all during Load.
    ''' </summary>
    Friend WithEvents RadioButton46 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox97 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox98 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox99 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox100 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox101 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox102 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox103 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox104 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton47 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton48 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents RadioButton49 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton50 As System.Windows.Forms.RadioButton
    Friend WithEvents Label159 As System.Windows.Forms.Label

    ''' <summary>
    ''' The settings are assigned first and Save() writes them all in one call; Button1 and Button5
    ''' close the form through Me.Close, so they also pass through here.
    ''' </summary>
    Private Sub Dialog_Main_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.PRA1Max = HScrollBar1.Value
        My.Settings.PRA1Min = HScrollBar2.Value
        My.Settings.PRA2Min = HScrollBar3.Value
        My.Settings.PRA2Max = HScrollBar4.Value

        ' The limit scrollbars map to settings in descending control order, 25, 24, 23, 22; Load
        ' restores them through TextBox65 to TextBox62 in the same pairing, so both places must
        ' change together.
        My.Settings.GrenzwertPRA1Max = HScrollBar25.Value
        My.Settings.GrenzwertPRA1Min = HScrollBar24.Value
        My.Settings.GrenzwertPRA2Max = HScrollBar23.Value
        My.Settings.GrenzwertPRA2Min = HScrollBar22.Value

        My.Settings.WindowsLocationMain = Me.Location

        My.Settings.GrenzwertJaNein = CheckBox5.CheckState
        My.Settings.GrenzwertVorgabe = HScrollBar20.Value
        My.Settings.Save()
        ListView1.Clear()

    End Sub

    Private Sub Dialog_Main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' This title stays only when AB2063 is neither an A2063 version nor "B". Otherwise one of the
        ' two blocks further down overwrites it.
        Me.Text = "Berechnungen für die Spalte:    " & Form1.ToolStripStatusLabel14.Text

        ' Setting an HScrollBar's Value outside its Minimum to Maximum range throws
        ' ArgumentOutOfRangeException, so any stored setting must stay within the designer's
        ' range.
        Me.Location = My.Settings.WindowsLocationMain
        HScrollBar1.Value = My.Settings.PRA1Max
        HScrollBar2.Value = My.Settings.PRA1Min
        HScrollBar3.Value = My.Settings.PRA2Min
        HScrollBar4.Value = My.Settings.PRA2Max
        ' HScrollBar6 starts at 0 on every load; this matches TextBox7 being set to 0 just below.
        HScrollBar6.Value = 0

        ' Setting Value in code does not raise the Scroll event, so the text boxes are filled here
        ' by hand instead of through the Scroll handlers.
        TextBox1.Text = HScrollBar1.Value
        TextBox2.Text = HScrollBar2.Value
        TextBox3.Text = HScrollBar3.Value
        TextBox4.Text = HScrollBar4.Value
        TextBox5.Text = HScrollBar6.Value

        Label12.Text = Form1.DataGridView1.Columns(11).Name

        ' This uses two decimals with digit grouping; TextBox61 and the HScrollBar6 handler later
        ' parse this text back with CDbl.
        TextBox6.Text = FormatNumber(Form1.DataGridView3.Rows(0).Cells(11).Value, 2, , , TriState.True).ToString
        TextBox7.Text = 0
        RadioButton1.Checked = True

        Label37.Text = Form1.ToolStripStatusLabel14.Text

        ' Column 11 is the same column that TextBox6 reads from DataGridView3; while it is
        ' current, the percentage scrollbar stays disabled, and Button6 ignores every column up to
        ' 11 anyway.
        If Form1.DataGridView1.CurrentCellAddress.X = 11 Then
            HScrollBar6.Enabled = False
        Else
            HScrollBar6.Enabled = True
        End If

        ' Grenzwerte------------------------------
        If My.Settings.GrenzwertJaNein = False Then
            ' The enabled state here follows the stored flag, which is also copied into CheckBox5
            ' just after this block.
            TextBox60.Enabled = False
            TextBox61.Enabled = False
            HScrollBar20.Enabled = False
            GroupBox28.Enabled = False
            GroupBox14.Enabled = False
        Else
            TextBox60.Enabled = True
            TextBox61.Enabled = True
            HScrollBar20.Enabled = True
            GroupBox28.Enabled = True
            GroupBox14.Enabled = True
        End If

        CheckBox5.Checked = My.Settings.GrenzwertJaNein
        TextBox65.Text = My.Settings.GrenzwertPRA1Max
        TextBox64.Text = My.Settings.GrenzwertPRA1Min
        TextBox63.Text = My.Settings.GrenzwertPRA2Max
        TextBox62.Text = My.Settings.GrenzwertPRA2Min

        ' Each scrollbar gets its value from the text just written from the same setting, so a
        ' stored value outside the scrollbar's range throws at this point.
        HScrollBar25.Value = CInt(TextBox65.Text)
        HScrollBar24.Value = CInt(TextBox64.Text)
        HScrollBar23.Value = CInt(TextBox63.Text)
        HScrollBar22.Value = CInt(TextBox62.Text)

        HScrollBar20.Value = My.Settings.GrenzwertVorgabe

        ' GrenzwertVorgabe is stored in hundredths: a stored 250 becomes 2.50, shown with the
        ' current culture's separators.
        TextBox60.Text = FormatNumber((My.Settings.GrenzwertVorgabe) / 100, 2, , , TriState.True).ToString
        ' TextBox61 = TextBox6 × TextBox60 / 100, using the TextBox60 just set. For example,
        ' 1.000,00 × 2,50 / 100 gives 25,00.
        TextBox61.Text = FormatNumber(CDbl(TextBox6.Text) * CDbl(TextBox60.Text) / 100, 2, , , TriState.True).ToString

        ' AnteilGrenzwerte is called only once TextBox6, TextBox60 and TextBox61 hold their values
        ' for this load.
        AnteilGrenzwerte()

        ' These headers match RadioButton3, which is checked below; setting Checked to True raises
        ' CheckedChanged only when the state actually changes, so these lines give the same result
        ' either way.
        TextBox8.Text = "LG"
        TextBox9.Text = "Pos"
        TextBox11.Text = "Kurztext"
        TextBox12.Text = "EH"

        TextBox17.Text = ""
        TextBox16.Text = ""
        TextBox14.Text = ""
        TextBox13.Text = ""
        TextBox22.Text = ""
        TextBox21.Text = ""
        TextBox19.Text = ""
        TextBox18.Text = ""

        RadioButton3.Checked = True
        CheckBox9.Checked = False

        Label38.Text = Form1.ToolStripStatusLabel14.Text
        RadioButton31.Checked = True

        'Bei Aufruf immer alles löschen
        HScrollBar16.Value = 0
        HScrollBar17.Value = 0
        TextBox58.Text = 0
        TextBox59.Text = 0
        Label142.Text = ""
        Label143.Text = ""
        Label144.Text = ""
        Label145.Text = ""
        Label150.Text = ""

        ' ladenLV rebuilds the list from Form1.DataGridView1 on each load, so rows added in the
        ' main grid since the last opening appear.
        ladenLV()

        TextBox58.Text = 0
        TextBox59.Text = 0
        Label74.Text = Form1.ToolStripStatusLabel14.Text
        ' The item list is emptied on each load, before the Combo11_LG call further down.
        ComboBox11.Items.Clear()

        CheckBox8.Checked = False
        RadioButton41.Checked = True
        ' Both radio buttons are disabled with RadioButton41 checked, so the user cannot switch
        ' between them from this state.
        RadioButton41.Enabled = False
        RadioButton42.Enabled = False
        RadioButton41.Checked = True
        RadioButton42.Checked = False

        Combo11_LG()

        Label79.Text = Form1.ToolStripStatusLabel14.Text
        RadioButton44.Checked = True

        ' The labels are set by hand because setting Value in code does not raise Scroll.
        HScrollBar18.Value = 1
        HScrollBar19.Value = 1
        Label80.Text = "1"
        Label81.Text = "1"

        ' The A2063 versions ("A2009", "A2015", "A2021") and "B" enable opposite control sets. Any
        ' other value leaves the designer's enabled states untouched.
        If My.Settings.AB2063 Like "A*" Then
            Me.Text = "V-Dat A2063 Ing. Hans Muster"
            GroupBox25.Enabled = True
            Button9.Enabled = True
            Button10.Enabled = True
            Button41.Enabled = True
            GroupBox6.Enabled = False
            Button24.Enabled = False
            Button2.Enabled = False
            Button1.Enabled = False
        End If

        If My.Settings.AB2063 = "B" Then
            Me.Text = "V-Dat B2063 Ing. Hans Muster"
            GroupBox6.Enabled = True
            Button24.Enabled = True
            Button2.Enabled = True
            Button1.Enabled = True
            GroupBox25.Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            Button41.Enabled = False
        End If

        Label158.Text = Form1.ToolStripStatusLabel14.Text
        RadioButton48.Checked = True
        CheckBox1.Checked = False
        ' AnzeigeMIN is forced to True and saved on every load, before MIN_AUSEIN runs on the
        ' default instance of Dialog_Einstellungen.
        My.Settings.AnzeigeMIN = True
        My.Settings.Save()
        Dialog_Einstellungen.MIN_AUSEIN()
    End Sub


    ''' <summary>
    ''' The list is filled from column indexes 0 to 7 and 9 of each main-grid row; a row whose first
    ''' cell is blank or Nothing is skipped, because late-bound string comparison treats Nothing as
    ''' an empty string.
    ''' </summary>
    Private Sub ladenLV()
        Dim FX As String = ""
        Dim FY As String = ""
        Dim FZ As String = ""
        Dim FXY As String = ""
        Dim FXZ As String = ""
        Dim FP As String = ""
        Dim FF As String = ""
        Dim FG As String = ""
        Dim FH As String = ""


         ' ListView.Clear removes columns as well as items, so the nine columns are added again on
         ' every call; the widths are in pixels.
         ListView1.Clear()
        ListView1.Columns.Add("NR", 30, HorizontalAlignment.Center)
        ListView1.Columns.Add("HG", 28, HorizontalAlignment.Center)
        ListView1.Columns.Add("OG", 28, HorizontalAlignment.Center)
        ListView1.Columns.Add("LG", 28, HorizontalAlignment.Center)
        ListView1.Columns.Add("Pos", 46, HorizontalAlignment.Left)
        ListView1.Columns.Add("Z", 18, HorizontalAlignment.Center)
        ListView1.Columns.Add("W", 20, HorizontalAlignment.Center)
        ListView1.Columns.Add("Kurztext", 210, HorizontalAlignment.Left)
        ListView1.Columns.Add("EH", 28, HorizontalAlignment.Right)

        For Each row As DataGridViewRow In Form1.DataGridView1.Rows
            If row.Cells(0).Value <> "" Then
                FX = row.Cells(0).Value
                FY = row.Cells(1).Value
                FZ = row.Cells(2).Value
                FXY = row.Cells(3).Value
                FXZ = row.Cells(4).Value
                FP = row.Cells(5).Value
                FF = row.Cells(6).Value
                FG = row.Cells(7).Value
                ' Column index 8 is passed over; the EH value comes from index 9.
                FH = row.Cells(9).Value

                Dim item As ListViewItem = ListView1.Items.Add(FX)
                item.SubItems.Add(FY)
                item.SubItems.Add(FZ)
                item.SubItems.Add(FXY)
                item.SubItems.Add(FXZ)
                item.SubItems.Add(FP)
                item.SubItems.Add(FF)
                item.SubItems.Add(FG)
                item.SubItems.Add(FH)
            End If
        Next
    End Sub
    ''' <summary>
    ''' This button is enabled only when AB2063 is "B". The import takes the current column index,
    ''' and Durchrechnen_Generieren runs only after the import returns.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Label139.Text = "Bitte warten..."

        Import_Objekt_B2063(CInt(Form1.DataGridView1.CurrentCellAddress.X))

        Durchrechnen_Generieren()

        ' Rows 1 and 0 of DataGridView1 and row 0 of DataGridView3 are selected in the current
        ' column, in that order, with DataGridView1 row 0 last; Button6 and Button19 repeat this
        ' same sequence.
        Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
        Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
        Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
        Label139.Text = ""
    End Sub

    ''' <summary>
    ''' All twelve header boxes are cleared whether the button becomes checked or unchecked; only
    ''' the checked branch writes LG, Pos, Kurztext and EH into TextBox8, TextBox9, TextBox11 and
    ''' TextBox12.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox17.Text = ""
        TextBox16.Text = ""
        TextBox14.Text = ""
        TextBox13.Text = ""
        TextBox22.Text = ""
        TextBox21.Text = ""
        TextBox19.Text = ""
        TextBox18.Text = ""

        If RadioButton3.Checked = True Then
            TextBox8.Text = "LG"
            TextBox9.Text = "Pos"
            TextBox11.Text = "Kurztext"
            TextBox12.Text = "EH"

        End If
    End Sub
    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox17.Text = ""
        TextBox16.Text = ""
        TextBox14.Text = ""
        TextBox13.Text = ""
        TextBox22.Text = ""
        TextBox21.Text = ""
        TextBox19.Text = ""
        TextBox18.Text = ""
        ' Checked fills only TextBox16, TextBox14 and TextBox13, leaving TextBox17 and the other
        ' groups empty.
        If RadioButton4.Checked = True Then
            RadioButton3.Checked = False
            RadioButton5.Checked = False
            TextBox16.Text = "Pos"
            TextBox14.Text = "Kurztext"
            TextBox13.Text = "EH"
        End If
    End Sub
    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox17.Text = ""
        TextBox16.Text = ""
        TextBox14.Text = ""
        TextBox13.Text = ""
        TextBox22.Text = ""
        TextBox21.Text = ""
        TextBox19.Text = ""
        TextBox18.Text = ""
        ' Checked fills only TextBox19 and TextBox18 with Kurztext and EH.
        If RadioButton5.Checked = True Then
            RadioButton3.Checked = False
            RadioButton4.Checked = False
            TextBox19.Text = "Kurztext"
            TextBox18.Text = "EH"
        End If
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which saves the settings before the form goes away.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Only columns to the right of index 11 are calculated; otherwise only the label is
        ' cleared, at the end.
        If Form1.DataGridView1.CurrentCellAddress.X > 11 Then
            Label140.Text = "Bitte warten..."
            ' Me.Update repaints the form at once, so the wait text shows before the long
            ' calculation starts.
            Me.Update()

            ' TextBox7's text is compared numerically with 0, so the 0 set in Load or a formatted
            ' 0.00 both skip the calculation. Because the two If blocks are independent, when one
            ' variant runs, the other block's Else still resets HScrollBar5 to 0.
            If RadioButton1.Checked = True And TextBox7.Text <> 0 Then
                Var_rechnen_1()
                Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
                Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
                Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Else
                HScrollBar5.Value = 0
            End If

            If RadioButton2.Checked = True And TextBox7.Text <> 0 Then
                Var_rechnen_2()
                Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
                Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
                Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Else
                HScrollBar5.Value = 0
            End If
        End If
        Label140.Text = ""

    End Sub

    Private Sub HScrollBar6_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar6.Scroll
        ' TextBox7 = TextBox6 × (1 + TextBox5 / 100). For example, with TextBox6 at 1,000.00 and
        ' the scrollbar at 5, 5 × 1000 / 100 + 1000 = 1050, shown as 1,050.00.
        TextBox5.Text = FormatNumber(HScrollBar6.Value, 0, , , TriState.True).ToString
        TextBox7.Text = FormatNumber((CDbl(TextBox5.Text) * CDbl(TextBox6.Text) / 100) + CDbl(TextBox6.Text), 2, , , TriState.True).ToString
    End Sub

    Private Sub HScrollBar1_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' The Integer Value is converted to text implicitly; this mirrors what Load writes into
        ' TextBox1 to TextBox4.
        TextBox1.Text = HScrollBar1.Value
    End Sub

    Private Sub HScrollBar2_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar2.Scroll
        TextBox2.Text = HScrollBar2.Value
    End Sub
    Private Sub HScrollBar3_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar3.Scroll
        TextBox3.Text = HScrollBar3.Value
    End Sub
    Private Sub HScrollBar4_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar4.Scroll
        TextBox4.Text = HScrollBar4.Value
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click
        Label150.Text = "bitte warten..."
        Me.Update()
        ' Each checked option's routine runs, tested in the order 31, 30, 29, 28, 43. The cell
        ' reselection and the clearing of CheckBox8 happen whichever routine ran.
        If RadioButton31.Checked = True Then
            Linear_rechnen_1()
        End If
        If RadioButton30.Checked = True Then
            Linear_rechnen_2()
        End If
        If RadioButton29.Checked = True Then
            Linear_rechnen_3()
        End If
        If RadioButton28.Checked = True Then
            Linear_rechnen_4()
        End If

        If RadioButton43.Checked = True Then
            Linear_rechnen_5()
        End If

        Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
        Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
        Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True

        CheckBox8.Checked = False

        Label150.Text = ""
        Me.Update()

    End Sub

    Private Sub RadioButton28_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton28.CheckedChanged
        ' RadioButton28 and RadioButton29 both enable ComboBox11 in yellow when checked, and
        ' disable it in silver when unchecked; the text is cleared in both cases.
        If RadioButton28.Checked = True Then
            ComboBox11.Enabled = True
            ComboBox11.Text = ""
            ComboBox11.BackColor = Color.Yellow
        Else
            ComboBox11.Enabled = False
            ComboBox11.Text = ""
            ComboBox11.BackColor = Color.Silver
        End If
    End Sub

    Private Sub RadioButton29_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton29.CheckedChanged
        If RadioButton29.Checked = True Then
            ComboBox11.Enabled = True
            ComboBox11.Text = ""
            ComboBox11.BackColor = Color.Yellow
        Else
            ComboBox11.Enabled = False
            ComboBox11.Text = ""
            ComboBox11.BackColor = Color.Silver
        End If

    End Sub
    Private Sub RadioButton30_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton30.CheckedChanged
        ' Unlike the handlers for 28 and 29, this one disables the combo when checked and enables
        ' it when unchecked, without changing its colour.
        If RadioButton30.Checked = True Then
            ComboBox11.Enabled = False
            ComboBox11.Text = ""
        Else
            ComboBox11.Enabled = True
            ComboBox11.Text = ""
        End If
    End Sub
    Private Sub RadioButton31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton31.CheckedChanged
        ' Load checks RadioButton31, which runs this handler if it was not already checked and
        ' leaves ComboBox11 disabled.
        If RadioButton31.Checked = True Then
            ComboBox11.Enabled = False
            ComboBox11.Text = ""
        Else
            ComboBox11.Enabled = True
            ComboBox11.Text = ""
        End If
    End Sub

    Private Sub RadioButton43_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton43.CheckedChanged
        ' Only this option enables ListView1 and marks the six result labels yellow; unchecking it
        ' disables the list and turns the labels silver again.
        If RadioButton43.Checked = True Then
            ComboBox11.Text = ""
            ComboBox11.Enabled = False
            ListView1.Enabled = True
            Label144.BackColor = Color.Yellow
            Label145.BackColor = Color.Yellow
            Label142.BackColor = Color.Yellow
            Label143.BackColor = Color.Yellow
            Label147.BackColor = Color.Yellow
            Label146.BackColor = Color.Yellow
        Else
            ComboBox11.Text = ""
            ListView1.Enabled = False
            ComboBox11.Enabled = False
            Label144.BackColor = Color.Silver
            Label145.BackColor = Color.Silver
            Label142.BackColor = Color.Silver
            Label143.BackColor = Color.Silver
            Label147.BackColor = Color.Silver
            Label146.BackColor = Color.Silver
        End If
    End Sub
End Class
