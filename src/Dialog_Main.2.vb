' Drives a dialog whose controls read from and write to the grids of Form1 rather than holding
' data of their own. Scroll bars are mirrored into text boxes and labels, and the threshold bar
' feeds AnteilGrenzwerte. AnteilGrenzwerte counts how many PP rows of Form1.DataGridView1 lie at
' or below the derived limit. Double-clicks in ListView1 fill a from-slot and then a to-slot of
' labels, and clicking any of those labels empties both. Button10 imports the current grid column
' with the routine chosen by My.Settings.AB2063, reruns the calculation and reselects that column
' in Form1's grids.
Imports Kalk001.Form1
Imports Kalk001.Module_Generieren_A2063_2009
Imports Kalk001.Module_Generieren_A2063_2015
Imports System.Math
Imports Kalk001.Module_Calc
Imports Kalk001.Module_Generieren
Imports Kalk001.Module_SQL_Generieren_2009
Imports Kalk001.Module_SQL_Generieren_2015
Imports Kalk001.Module_Aufruf_BDT
Imports Kalk001.Module_Aufruf_RTF


Partial Public Class Dialog_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses in this class attach to these controls, such as
    ''' ListView1.MouseDoubleClick and CheckBox8.CheckedChanged.
    ''' </summary>
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents RadioButton42 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton41 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents TextBox93 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox94 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox95 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox96 As System.Windows.Forms.TextBox


    Private Sub HScrollBar16_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar16.Scroll
        ' The bar works in tenths: a position of 25 shows as 2.5, written with the current
        ' culture's decimal separator by VB's implicit Double-to-String conversion.
        TextBox58.Text = HScrollBar16.Value / 10
    End Sub

    Private Sub HScrollBar17_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar17.Scroll
        ' Same tenths scaling as HScrollBar16, written to TextBox59.
        TextBox59.Text = HScrollBar17.Value / 10
    End Sub

    ''' <summary>
    ''' Fills ComboBox11 with one entry per distinct pair of column 3 and column 7 text. The pairs
    ''' come from the rows of Form1.DataGridView2 whose column 10 reads "Summe", skipping rows whose
    ''' column 3 is exactly two spaces. Items.Contains stops a pair that occurs on several rows from
    ''' being added twice. Existing items are not cleared, so a later call only adds pairs not yet
    ''' listed.
    ''' </summary>
    Private Sub Combo11_LG()

        Dim str4 As String = ""
        Dim str5 As String = ""

        For Each row2 As DataGridViewRow In Form1.DataGridView2.Rows

            If (row2.Cells(10).Value = "Summe") Then
                If (row2.Cells(3).Value <> "  ") Then
                    str4 = row2.Cells(3).Value.ToString()
                    str5 = row2.Cells(7).Value.ToString()
                    If Not ComboBox11.Items.Contains(str4 + " " + str5) Then
                        ComboBox11.Items.Add(str4 + " " + str5)
                    End If
                End If
            End If
        Next

        ' Sorting is by string, so "10 x" is listed before "9 x".
        ComboBox11.Sorted = True

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only once attached with AddHandler; it then blanks
    ''' ComboBox11's text on every text change.
    ''' </summary>
    Private Sub ComboBox12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBox11.Text = ""
    End Sub


    Private Sub ComboBox10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBox11.Text = ""
    End Sub

    ''' <summary>
    ''' Also has no Handles clause; the click that is wired for Button9 goes to Button9_Click
    ''' further down.
    ''' </summary>
    Private Sub Button9_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        TextBox58.Text = "-100"
    End Sub


    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs Start_Runden, then marks the cells of the current column as selected in rows 1 and 0 of
    ''' Form1.DataGridView1 and in row 0 of Form1.DataGridView3. Setting Selected does not move the
    ''' current cell, so CurrentCellAddress.X gives the same column on all three lines. Each grid
    ''' needs those rows and that column, or the indexer throws.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Start_Runden()
        Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
        Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
        Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
    End Sub

    ''' <summary>
    ''' Mirror of HScrollBar19_Scroll for the other bar: checks RadioButton36, shows the new
    ''' position in Label80 and resets HScrollBar19 and Label81 to 1. After each scroll, only the
    ''' bar just moved can stand above 1.
    ''' </summary>
    Private Sub HScrollBar18_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar18.Scroll
        RadioButton36.Checked = True
        ' e.NewValue is the position being scrolled to; the bar's Value is set to it after this
        ' handler returns, so the reset to 1 done by RadioButton36_CheckedChanged does not stick.
        Label80.Text = e.NewValue.ToString
        HScrollBar19.Value = 1
        Label81.Text = "1"
    End Sub

    ''' <summary>
    ''' Setting a scroll bar's Value in code does not raise Scroll, so these paired handlers do not
    ''' call each other. Checking RadioButton36 raises RadioButton36_CheckedChanged only if it was
    ''' unchecked. That handler resets HScrollBar18 and Label80 to 1, so the label is written after it.
    ''' </summary>
    Private Sub HScrollBar19_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar19.Scroll
        RadioButton34.Checked = True
        Label81.Text = e.NewValue.ToString
        HScrollBar18.Value = 1
        Label80.Text = "1"
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button is checked and when it is unchecked, so switching
    ''' option in either direction puts HScrollBar18 and Label80 back to 1.
    ''' </summary>
    Private Sub RadioButton36_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton36.CheckedChanged
        Label80.Text = "1"
        HScrollBar18.Value = 1
    End Sub

    ''' <summary>
    ''' Same reset for HScrollBar19 and Label81 whenever RadioButton34 changes state.
    ''' </summary>
    Private Sub RadioButton34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton34.CheckedChanged
        Label81.Text = "1"
        HScrollBar19.Value = 1
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The bar holds hundredths of a percent: position 1250 gives 12.50 in TextBox60, grouped and
    ''' formatted for the current culture.
    ''' </summary>
    Private Sub HScrollBar20_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar20.Scroll
        TextBox60.Text = FormatNumber(HScrollBar20.Value / 100, 2, , , TriState.True).ToString
        ' TextBox61 takes that percentage of TextBox6, for example 200 × 12.50 / 100 = 25.00,
        ' using VB's implicit string-to-number conversion; AnteilGrenzwerte then recounts against
        ' this limit.
        TextBox61.Text = FormatNumber(TextBox6.Text * TextBox60.Text / 100, 2, , , TriState.True).ToString
        AnteilGrenzwerte()
    End Sub

    ''' <summary>
    ''' Enables or disables the threshold text boxes, their bar, GroupBox14 and GroupBox28 together;
    ''' nothing is cleared, so the last values stay visible.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = False Then
            TextBox60.Enabled = False
            TextBox61.Enabled = False
            HScrollBar20.Enabled = False
            GroupBox14.Enabled = False
            GroupBox28.Enabled = False
        Else
            TextBox60.Enabled = True
            TextBox61.Enabled = True
            HScrollBar20.Enabled = True
            GroupBox14.Enabled = True
            GroupBox28.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This handler and the three below mirror a bar's whole-number position into its text box.
    ''' StandardwerteMain writes both sides itself because assigning Value in code raises no Scroll.
    ''' </summary>
    Private Sub HScrollBar25_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar25.Scroll
        TextBox65.Text = HScrollBar25.Value
    End Sub

    Private Sub HScrollBar24_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar24.Scroll
        TextBox64.Text = HScrollBar24.Value
    End Sub

    Private Sub HScrollBar23_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar23.Scroll
        TextBox63.Text = HScrollBar23.Value
    End Sub

    Private Sub HScrollBar22_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar22.Scroll
        TextBox62.Text = HScrollBar22.Value
    End Sub

    ''' <summary>
    ''' Restores defaults to eight text box and bar pairs, writing each pair on both sides. Each
    ''' value must lie between its bar's Minimum and Maximum, or the assignment throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub StandardwerteMain()
        TextBox1.Text = "150"
        TextBox2.Text = "90"
        TextBox3.Text = "90"
        TextBox4.Text = "120"
        HScrollBar1.Value = 150
        HScrollBar2.Value = 90
        HScrollBar3.Value = 90
        HScrollBar4.Value = 120
        TextBox65.Text = "250"
        TextBox64.Text = "90"
        TextBox63.Text = "250"
        TextBox62.Text = "80"
        HScrollBar25.Value = 250
        HScrollBar24.Value = 90
        HScrollBar23.Value = 250
        HScrollBar22.Value = 80
    End Sub

    ''' <summary>
    ''' Counts rows of Form1.DataGridView1 whose column 10 is "PP" and whose column 11 is not the
    ''' text "0,00", and among them those whose column 11 is at most the limit in TextBox61. For
    ''' example, 8 counted rows with 3 at or below the limit report a share of 37.50 percent.
    ''' </summary>
    Sub AnteilGrenzwerte()
        Dim zahl1 As Integer = 0
        Dim zahl2 As Integer = 0
        Dim zahl3 As Single = 0

        For Each row1 As DataGridViewRow In Form1.DataGridView1.Rows
            ' And does not short-circuit, so column 11 is read on every row, PP or not; column 10
            ' needs a value on every row because ToString is called on it.
            If (row1.Cells(10).Value.ToString = "PP") And (row1.Cells(11).Value <> "0,00") Then
                zahl1 = zahl1 + 1
                ' The cell value and the limit are compared as numbers, with cell text converted
                ' in the current culture.
                If row1.Cells(11).Value <= CSng(TextBox61.Text) Then zahl2 = zahl2 + 1
            End If
        Next
        ' / on two Integers yields a Double, so 3 of 8 gives 0.375 before scaling to 37.5.
        zahl3 = (zahl2 / zahl1) * 100

        Label97.Text = zahl2 & " von " & zahl1 & " Positionen unter Grenzwert = " & FormatNumber(zahl3, 2, , , TriState.True).ToString & " %"

    End Sub

    ''' <summary>
    ''' The first call opens the help file and the second jumps to the topic for the given keyword;
    ''' the other help buttons below follow the same pattern with their own keywords.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm", "Var-Berechnungen")
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm", "Import-B2063-Preise")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm", "Import-B2063-Preise")
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm", "Linear-Berechnungen")
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")
        Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm", "Rundung")
    End Sub

    ''' <summary>
    ''' RadioButton41 and RadioButton42 can be used only while CheckBox8 is checked; their checked
    ''' state is left unchanged.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If CheckBox8.Checked = True Then
            RadioButton41.Enabled = True
            RadioButton42.Enabled = True
        Else
            RadioButton41.Enabled = False
            RadioButton42.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles between -100 and 0 on each click, writing both the text box and the bar because
    ''' assigning Value raises no Scroll. The test is on exact text, so any other content, including
    ''' a typed value, switches to -100.
    ''' </summary>
    Private Sub Label141_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label141.Click
        If TextBox58.Text = "-100" Then
            TextBox58.Text = "0"
            HScrollBar16.Value = 0
        Else
            TextBox58.Text = "-100"
            HScrollBar16.Value = -100
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for TextBox59 and HScrollBar17.
    ''' </summary>
    Private Sub Label86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label86.Click
        If TextBox59.Text = "-100" Then
            TextBox59.Text = "0"
            HScrollBar17.Value = 0
        Else
            TextBox59.Text = "-100"
            HScrollBar17.Value = -100
        End If
    End Sub

    ''' <summary>
    ''' Builds a range from two double-clicked list rows. The first fills the from-slot: Label144
    ''' gets column 0, Label142 the text of columns 1 to 7 and Label147 column 8. The next fills the
    ''' to-slot in Label145, Label143 and Label146, but only if its column 0 is at least the
    ''' from-value; a lower one is ignored. Once both slots are filled, further double-clicks change
    ''' nothing until a slot label is clicked.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Dim sab As Integer = 0
        Dim slg As String = ""
        Dim spos As String = ""
        Dim skurz1 As String = ""
        Dim skurz2 As String = ""
        Dim skurz3 As String = ""
        Dim skurz4 As String = ""
        Dim sanzahl As String = ""
        Dim seh As String = ""


        ' Column 0 goes through an implicit Integer conversion, so the list's first column must
        ' hold a number.
        sab = ListView1.SelectedItems(0).SubItems(0).Text
        ' Columns 1 to 7 each get a trailing space, so joining them gives space-separated text;
        ' column 8 stays bare because it is shown alone.
        slg = ListView1.SelectedItems(0).SubItems(1).Text & " "
        spos = ListView1.SelectedItems(0).SubItems(2).Text & " "
        skurz1 = ListView1.SelectedItems(0).SubItems(3).Text & " "
        skurz2 = ListView1.SelectedItems(0).SubItems(4).Text & " "
        skurz3 = ListView1.SelectedItems(0).SubItems(5).Text & " "
        skurz4 = ListView1.SelectedItems(0).SubItems(6).Text & " "
        sanzahl = ListView1.SelectedItems(0).SubItems(7).Text & " "
        seh = ListView1.SelectedItems(0).SubItems(8).Text

        If Label144.Text = "" Then

            Label144.Text = sab
            Label142.Text = slg & spos & skurz1 & skurz2 & skurz3 & skurz4 & sanzahl
            Label147.Text = seh

        Else
            If Label145.Text = "" Then
                ' An Integer compared with a string makes VB convert the text to a number, so the
                ' test is numeric: 12 >= "9" holds.
                If sab >= Label144.Text Then

                    Label145.Text = sab
                    Label143.Text = slg & spos & skurz1 & skurz2 & skurz3 & skurz4 & sanzahl
                    Label146.Text = seh

                Else

                End If
            Else

            End If

        End If
    End Sub

    ''' <summary>
    ''' All six slot labels behave alike: clicking any one empties both the from-slot and the
    ''' to-slot, so a range can only be restarted, not edited one end at a time. The five handlers
    ''' below do the same.
    ''' </summary>
    Private Sub Label142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label142.Click

        Label144.Text = ""
        Label142.Text = ""
        Label147.Text = ""
        Label145.Text = ""
        Label143.Text = ""
        Label146.Text = ""

    End Sub

    Private Sub Label143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label143.Click
        Label145.Text = ""
        Label143.Text = ""
        Label146.Text = ""
        Label144.Text = ""
        Label142.Text = ""
        Label147.Text = ""
    End Sub

    Private Sub Label144_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label144.Click
        Label144.Text = ""
        Label142.Text = ""
        Label147.Text = ""
        Label145.Text = ""
        Label143.Text = ""
        Label146.Text = ""
    End Sub

    Private Sub Label145_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label145.Click
        Label144.Text = ""
        Label142.Text = ""
        Label147.Text = ""
        Label145.Text = ""
        Label143.Text = ""
        Label146.Text = ""
    End Sub

    Private Sub Label147_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label147.Click
        Label144.Text = ""
        Label142.Text = ""
        Label147.Text = ""
        Label145.Text = ""
        Label143.Text = ""
        Label146.Text = ""
    End Sub

    Private Sub Label146_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label146.Click
        Label144.Text = ""
        Label142.Text = ""
        Label147.Text = ""
        Label145.Text = ""
        Label143.Text = ""
        Label146.Text = ""
    End Sub

    ''' <summary>
    ''' Gives the list focus as soon as the pointer enters it, so the wheel and arrow keys act on it
    ''' without a click first.
    ''' </summary>
    Private Sub ListView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseEnter

        ListView1.Select()

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Shows a wait text, then picks the import by My.Settings.AB2063. "A2009", "A2015" and "A2021"
    ''' each call their own Import_Objekt routine with the current column of Form1.DataGridView1,
    ''' rerun Durchrechnen_Generieren and reselect that column before clearing the text. Any other
    ''' setting runs nothing, and the wait text stays.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Label159.Text = "Bitte warten..."

        If My.Settings.AB2063 = "A2009" Then


            Import_Objekt_A2063_2009(Form1.DataGridView1.CurrentCellAddress.X)

            Durchrechnen_Generieren()

            ' Same reselection as Button22_Click, done after the recalculation so it applies to
            ' the refreshed grids.
            Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True

            Label159.Text = ""

        End If

        If My.Settings.AB2063 = "A2015" Then

            Import_Objekt_A2063_2015(Form1.DataGridView1.CurrentCellAddress.X)

            Durchrechnen_Generieren()

            Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True

            Label159.Text = ""

        End If

        If My.Settings.AB2063 = "A2021" Then

            Import_Objekt_A2063_2021(Form1.DataGridView1.CurrentCellAddress.X)
            Durchrechnen_Generieren()
            Form1.DataGridView1.Rows(1).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Form1.DataGridView3.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Form1.DataGridView1.Rows(0).Cells(Form1.DataGridView1.CurrentCellAddress.X).Selected = True
            Label159.Text = ""

        End If

    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The twelve text boxes form three groups of four: TextBox104 to TextBox101, TextBox100 to
    ''' TextBox97, and TextBox96 to TextBox93. Each option clears all twelve, then writes headers
    ''' into its own group only; this one fills all four boxes of the first group with LG, Pos,
    ''' Kurztext and EH.
    ''' </summary>
    Private Sub RadioButton48_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton48.CheckedChanged
        TextBox104.Text = ""
        TextBox103.Text = ""
        TextBox102.Text = ""
        TextBox101.Text = ""
        TextBox100.Text = ""
        TextBox99.Text = ""
        TextBox98.Text = ""
        TextBox97.Text = ""
        TextBox96.Text = ""
        TextBox95.Text = ""
        TextBox94.Text = ""
        TextBox93.Text = ""

        ' CheckedChanged also fires on unchecking, and then only the clearing above runs.
        If RadioButton48.Checked = True Then

            TextBox104.Text = "LG"
            TextBox103.Text = "Pos"
            TextBox102.Text = "Kurztext"
            TextBox101.Text = "EH"

        End If

    End Sub

    ''' <summary>
    ''' Fills three headers, Pos, Kurztext and EH, from TextBox99 down, leaving TextBox100 empty.
    ''' </summary>
    Private Sub RadioButton47_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton47.CheckedChanged
        TextBox104.Text = ""
        TextBox103.Text = ""
        TextBox102.Text = ""
        TextBox101.Text = ""
        TextBox100.Text = ""
        TextBox99.Text = ""
        TextBox98.Text = ""
        TextBox97.Text = ""
        TextBox96.Text = ""
        TextBox95.Text = ""
        TextBox94.Text = ""
        TextBox93.Text = ""

        If RadioButton47.Checked = True Then
            ' The other two options are unchecked explicitly; radio buttons uncheck each other
            ' automatically only when they share a container.
            RadioButton48.Checked = False
            RadioButton46.Checked = False

            TextBox99.Text = "Pos"
            TextBox98.Text = "Kurztext"
            TextBox97.Text = "EH"

        End If
    End Sub

    ''' <summary>
    ''' Fills only two headers, Kurztext and EH, into the last two boxes of the third group.
    ''' </summary>
    Private Sub RadioButton46_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton46.CheckedChanged
        TextBox104.Text = ""
        TextBox103.Text = ""
        TextBox102.Text = ""
        TextBox101.Text = ""
        TextBox100.Text = ""
        TextBox99.Text = ""
        TextBox98.Text = ""
        TextBox97.Text = ""
        TextBox96.Text = ""
        TextBox95.Text = ""
        TextBox94.Text = ""
        TextBox93.Text = ""

        If RadioButton46.Checked = True Then
            RadioButton48.Checked = False
            RadioButton47.Checked = False

            TextBox94.Text = "Kurztext"
            TextBox93.Text = "EH"

        End If
    End Sub

    Private Sub RadioButton49_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton49.CheckedChanged
    End Sub

    Private Sub RadioButton50_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton50.CheckedChanged
    End Sub

End Class
