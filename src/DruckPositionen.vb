' Lets the user find positions in the main form's grid by text and edit their price values in a
' smaller grid, writing each change back. Typing at least three characters in TextBox1, optionally
' narrowed by TextBox2, makes Suche scan Form1.DataGridView1 for the first rows of positions whose
' column 7 contains both strings. Each match and its two following rows are copied here as a
' four-row block labelled PRA1, PRA2, EP plus a blank separator. Editing a cell from column 11 on
' runs CALC_Suche, which rebalances the block's three values, copies them into every Form1 row
' with the same number in column 0, runs the Module_Calc chain and then re-runs the search so the
' grid shows the new state. Window position, size and the number of visible VA columns come from
' application settings.
Imports System.Drawing.Font
Public Class DruckPositionen
    'Columns Widht
    Private ColWithNR As Integer = 30
    Private ColWithHG As Integer = 30
    Private ColWithOG As Integer = 30
    Private ColWithLG As Integer = 30
    Private ColWithPos As Integer = 50
    Private ColWithZ As Integer = 20
    Private ColWithW As Integer = 20
    ''' <summary>
    ''' ColWidthKurztext, ColWidthBasis and the VA widths become MinimumWidth values in
    ''' SetUpDataGridView1; with Fill sizing those columns may grow past them but not shrink below.
    ''' </summary>
    Private ColWidthKurztext As Integer = 220
    Private ColWithMenge As Integer = 50
    Private ColWithEH As Integer = 30
    Private ColWithBez As Integer = 50
    Private ColWidthBasis As Integer = 60
    Private ColWidthVA01 As Integer = 60
    Private ColWidthVA02 As Integer = 60
    Private ColWidthVA03 As Integer = 60
    Private ColWidthVA04 As Integer = 60
    Private ColWidthVA05 As Integer = 60
    Private ColWidthVA06 As Integer = 60
    Private ColWidthVA07 As Integer = 60
    Private ColWidthVA08 As Integer = 60
    Private ColWidthVA09 As Integer = 60
    Private ColWidthVA10 As Integer = 60
    Private ColWidthVA11 As Integer = 60
    Private ColWidthVA12 As Integer = 60


    ''' <summary>
    ''' Scratch copies of the matched position's first-row cells, filled in Suche for each hit and
    ''' handed to RowsDataGridView1_Pro_Suche; they keep the last match's values between searches.
    ''' </summary>
    Private LfdPosNr As String = ""
    Private HG As String = ""
    Private OG As String = ""
    Private LG As String = ""
    Private Pos As String = ""
    Private Z As String = ""
    Private W As String = ""
    Private Kurztext As String = ""
    Private Menge As String = ""
    Private EH As String = ""
    Private Bez As String = ""

    Private Basis As String = ""
    ''' <summary>
    ''' For each price column (Basis, VA01 to VA12) Suche stores three values: the PRA1 one from the
    ''' matched row, PRA2 from the row below and EP from the row two below.
    ''' </summary>
    Private BasisPRA1 As String
    Private BasisPRA2 As String
    Private BasisEP As String

    Private PRA1VA01 As String
    Private PRA2VA01 As String
    Private EPVA01 As String

    Private PRA1VA02 As String
    Private PRA2VA02 As String
    Private EPVA02 As String

    Private PRA1VA03 As String
    Private PRA2VA03 As String
    Private EPVA03 As String

    Private PRA1VA04 As String
    Private PRA2VA04 As String
    Private EPVA04 As String

    Private PRA1VA05 As String
    Private PRA2VA05 As String
    Private EPVA05 As String

    Private PRA1VA06 As String
    Private PRA2VA06 As String
    Private EPVA06 As String

    Private PRA1VA07 As String
    Private PRA2VA07 As String
    Private EPVA07 As String

    Private PRA1VA08 As String
    Private PRA2VA08 As String
    Private EPVA08 As String

    Private PRA1VA09 As String
    Private PRA2VA09 As String
    Private EPVA09 As String

    Private PRA1VA10 As String
    Private PRA2VA10 As String
    Private EPVA10 As String

    Private PRA1VA11 As String
    Private PRA2VA11 As String
    Private EPVA11 As String

    Private PRA1VA12 As String
    Private PRA2VA12 As String
    Private EPVA12 As String

    ''' <summary>
    ''' Index of the current match in Form1's grid; the PRA2 and EP values are read at RowInd + 1
    ''' and RowInd + 2.
    ''' </summary>
    Dim RowInd As Integer
    ''' <summary>
    ''' Cell text captured in CellBeginEdit; CellEndEdit compares against it to skip recalculation
    ''' when the value did not change.
    ''' </summary>
    Dim CellVal As String


    ''' <summary>
    ''' Row left most recently, set by RowLeave and compared in RowEnter to tell whether keyboard
    ''' movement goes down or up.
    ''' </summary>
    Public RowIndexAlt As Integer
    ''' <summary>
    ''' Set False on mouse movement over the grid and True on a key press in it.
    ''' </summary>
    Public NScroll As Boolean = True
    ''' <summary>
    ''' Row and column of the last edited cell as recorded by CALC_Suche; after the grid is rebuilt
    ''' the cell one row below is selected, so editing PRA1 at row 4 leaves the PRA2 cell at row 5
    ''' selected.
    ''' </summary>
    Private RowIndZuvor As Integer = 0
    Private ColIndZuvor As Integer = 0

    Private Sub DruckPositionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the window from the settings saved in FormClosing; the grid must be set up
        ' before Spalten_sperren runs, since that method indexes columns 12 to 23.
        Me.Location = My.Settings.WindowsLocationSuche
        Me.Size = My.Settings.WindowsGroesseSuche
        TextBox1.Text = ""
        TextBox1.Select()
        Call SetUpDataGridView1()
        Call Spalten_sperren()
    End Sub

    Private Sub DruckPositionen_FormClosing(ByVal sender As System.Object, _
       ByVal e As System.Windows.Forms.FormClosingEventArgs) _
       Handles Me.FormClosing
        DataGridView1.Rows.Clear()
        ' Stores position and size under the same settings keys that Load reads, then persists
        ' them.
        My.Settings.WindowsLocationSuche = Me.Location
        My.Settings.WindowsGroesseSuche = Me.Size
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Builds the fixed 24-column layout that every other method indexes by number: columns 0 to 10
    ''' hold descriptive cells and are read-only, column 11 holds the Basis value and columns 12 to
    ''' 23 hold VA01 to VA12. Changing the count or order means changing the hard-coded indexes in
    ''' Suche, RowsDataGridView1_Pro_Suche, CALC_Suche and CellFormatting.
    ''' </summary>
    Private Sub SetUpDataGridView1()
        DataGridView1.ColumnCount = 24

        'Sortieren sperren
        For Each col As DataGridViewColumn In DataGridView1.Columns
            ' Sorting is disabled because each position is a fixed block of four consecutive rows;
            ' reordering them would break the offsets +1, +2 and +3 used by the edit code.
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        With DataGridView1.RowsDefaultCellStyle
            .SelectionBackColor = Color.LightPink
            .BackColor = SettingsColor.Default.Grid1BackColor
            .SelectionForeColor = Color.Black
        End With

        With DataGridView1
            .Name = "dataGridView1"
            .BackgroundColor = SettingsColor.Default.Grid1BackColor
            .GridColor = SettingsColor.Default.Grid1GridColor

            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            ' Fill mode lets the columns without their own AutoSizeMode (Kurztext, Basis and the
            ' VA columns) share the remaining width, each bounded below by its MinimumWidth.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised

            'Ueberschriften
            .ColumnHeadersDefaultCellStyle.Font = SettingsFont.Default.Grid1FontPRA1PRA2
            .ColumnHeadersDefaultCellStyle.ForeColor = SettingsFont.Default.Grid1ColumHeaderFontColor
            .ColumnHeadersDefaultCellStyle.Alignment = _
         DataGridViewContentAlignment.BottomCenter
            .ColumnHeadersDefaultCellStyle.BackColor = _
               SettingsColor.Default.Grid1HeaderColor

            .RowHeadersVisible = False


            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            ' Single cell selection keeps CurrentCell on exactly the edited value that CALC_Suche
            ' reads.
            .SelectionMode = DataGridViewSelectionMode.CellSelect

            .MultiSelect = False


            'Alignment Column Cells 
            .Columns(0).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomCenter

            .Columns(1).DefaultCellStyle.Alignment = _
         DataGridViewContentAlignment.BottomCenter
            .Columns(1).DefaultCellStyle.ForeColor = Color.Green

            .Columns(2).DefaultCellStyle.Alignment = _
         DataGridViewContentAlignment.BottomCenter
            .Columns(2).DefaultCellStyle.ForeColor = Color.Blue

            .Columns(3).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomCenter

            .Columns(4).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomLeft

            .Columns(5).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomCenter

            .Columns(6).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomCenter

            .Columns(7).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomLeft

            .Columns(8).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(9).DefaultCellStyle.Alignment = _
         DataGridViewContentAlignment.BottomCenter

            .Columns(10).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomLeft
            .Columns(10).DefaultCellStyle.ForeColor = Color.Gray

            .Columns(11).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight
            .Columns(11).DefaultCellStyle.ForeColor = Color.Blue

            .Columns(12).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(13).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(14).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(15).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(16).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(17).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(18).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(19).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(20).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(21).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(22).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            .Columns(23).DefaultCellStyle.Alignment = _
               DataGridViewContentAlignment.BottomRight

            'readonly
            .Columns(0).ReadOnly = True
            ' Descriptive columns 0 to 10 cannot be edited; CellBeginEdit and CellEndEdit also
            ' ignore any column below 11.
            .Columns(1).ReadOnly = True
            .Columns(2).ReadOnly = True
            .Columns(3).ReadOnly = True
            .Columns(4).ReadOnly = True
            .Columns(5).ReadOnly = True
            .Columns(6).ReadOnly = True
            .Columns(7).ReadOnly = True
            .Columns(8).ReadOnly = True
            .Columns(9).ReadOnly = True
            .Columns(10).ReadOnly = True

            ' These columns size to their header text, so the padded names given below widen
            ' Menge, EH and Bez.
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(7).MinimumWidth = ColWidthKurztext
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(10).MinimumWidth = 40

            .Columns(11).MinimumWidth = ColWidthBasis
            .Columns(12).MinimumWidth = ColWidthVA01
            .Columns(13).MinimumWidth = ColWidthVA02
            .Columns(14).MinimumWidth = ColWidthVA03
            .Columns(15).MinimumWidth = ColWidthVA04
            .Columns(16).MinimumWidth = ColWidthVA05
            .Columns(17).MinimumWidth = ColWidthVA06
            .Columns(18).MinimumWidth = ColWidthVA07
            .Columns(19).MinimumWidth = ColWidthVA08
            .Columns(20).MinimumWidth = ColWidthVA09
            .Columns(21).MinimumWidth = ColWidthVA10
            .Columns(22).MinimumWidth = ColWidthVA11
            .Columns(23).MinimumWidth = ColWidthVA12
        End With

        With DataGridView1

            ' The names double as the visible header text, since no HeaderText is set.
            .Columns(0).Name = "Lfd. Nr."
            .Columns(1).Name = "HG"
            .Columns(2).Name = "OG"
            .Columns(3).Name = "LG"
            .Columns(4).Name = "Position"
            .Columns(5).Name = "Z"
            .Columns(6).Name = "W"
            .Columns(7).Name = "Leistungsverzeichnis Kurztext"
            .Columns(8).Name = "Menge  "
            .Columns(9).Name = "EH "
            .Columns(10).Name = "Bez.     "
            .Columns(11).Name = "Basis"


            .Columns(12).Name = "VA01"
            .Columns(13).Name = "VA02"
            .Columns(14).Name = "VA03"
            .Columns(15).Name = "VA04"
            .Columns(16).Name = "VA05"
            .Columns(17).Name = "VA06"
            .Columns(18).Name = "VA07"
            .Columns(19).Name = "VA08"
            .Columns(20).Name = "VA09"
            .Columns(21).Name = "VA10"
            .Columns(22).Name = "VA11"
            .Columns(23).Name = "VA12"

        End With
    End Sub
    ''' <summary>
    ''' Marks every fourth row starting at index 3, the blank separator of each four-row block, as
    ''' read-only with its own colour and height. With two matches (8 rows) it formats rows 3 and 7.
    ''' The read-only flag is what RowEnter uses to skip these rows.
    ''' </summary>
    Private Sub RowFormatGrid1()
        Dim i As Integer = 0

        For i = 3 To DataGridView1.Rows.Count - 1 Step 4
            DataGridView1.Rows(i).ReadOnly = True

            DataGridView1.Rows(i).DefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
            ' The second assignment overrides the first, so separators end up in the
            ' ZwischenPositionen colour.
            DataGridView1.Rows(i).DefaultCellStyle.BackColor = SettingsColor.Default.ZwischenPositionen
            DataGridView1.Rows(i).Height = My.Settings.HzwischenPositionen

        Next


    End Sub

    ''' <summary>
    ''' Shows as many VA columns as the Spaltenanzahl setting asks for and hides the rest. With Anz
    ''' = 5, columns 17 to 23 are hidden and 12 to 16 shown; with Anz = 12 the hide loop runs zero
    ''' times. Anz has to lie between 0 and 12 for the indexes to stay within the 24 columns.
    ''' </summary>
    Private Sub Spalten_sperren() 'Bedarfsfunktion
        Dim Anz As Integer = SettingsSpaltenanzahl.Default.Spaltenanzahl
        Dim k As Integer = 1
        For k = Anz + 12 To 23 Step 1
            DataGridView1.Columns(k).Visible = False
        Next
        For k = 12 To 12 + Anz - 1 Step 1
            DataGridView1.Columns(k).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' A search runs only from three characters on. With fewer, TextBox2 is disabled and emptied,
    ''' and with fewer than two the result grid is cleared as well, so at exactly two characters the
    ''' last results stay visible.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged

        If Len(TextBox1.Text) > 2 Then
            TextBox2.Enabled = True
            ' The grid is cleared before each search because Suche only appends rows.
            DataGridView1.Rows.Clear()
            Suche(TextBox1.Text, TextBox2.Text)
        Else
            TextBox2.Enabled = False
            ' Clearing TextBox2 raises its TextChanged handler when it held text; that handler
            ' sees TextBox1 below three characters and takes the same branch.
            TextBox2.Clear()
        End If

        If Len(TextBox1.Text) < 2 Then
            DataGridView1.Rows.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors TextBox1's handler but is keyed on TextBox1's length, so the second term only
    ''' narrows an existing search and never starts one on its own.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged

        If Len(TextBox1.Text) > 2 Then
            TextBox2.Enabled = True
            DataGridView1.Rows.Clear()
            Suche(TextBox1.Text, TextBox2.Text)
        Else
            TextBox2.Enabled = False
            TextBox2.Clear()
        End If

        If Len(TextBox1.Text) < 2 Then
            DataGridView1.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Scans the main form's grid and copies every position whose Kurztext contains both search
    ''' strings into this grid. Only rows with a non-empty column 0 can match. Each match must be
    ''' followed by at least two rows in Form1's grid, since its PRA2 and EP values are read at the
    ''' next two indexes.
    ''' </summary>
    Private Sub Suche(ByVal SuchStr1 As String, ByVal SuchStr2 As String)
        'Index erst nach selectieren des neuen 
        For Each Row As DataGridViewRow In Form1.DataGridView1.Rows
            Dim Suche1, Suche2 As Boolean
            If Row.Cells(0).Value <> "" Then
                Try
                    ' Like with wildcards on both sides lets SuchStr1 appear anywhere in column 7;
                    ' a pattern that makes Like throw ArgumentException counts as no match.
                    Suche1 = Row.Cells(7).Value Like "*" + SuchStr1 + "*"
                Catch ex As ArgumentException
                    Suche1 = False
                End Try
            Else
                Suche1 = False
            End If
            Try
                ' Suche2 requires both terms; an empty SuchStr2 yields the pattern "**", which
                ' matches any text, so then SuchStr1 alone decides.
                Suche2 = Suche1 And (Row.Cells(7).Value Like "*" + SuchStr2 + "*")
            Catch ex As ArgumentException
                Suche2 = False
            End Try

            If Suche2 Then

                RowInd = Row.Index

                LfdPosNr = Row.Cells(0).Value
                HG = Row.Cells(1).Value
                OG = Row.Cells(2).Value
                LG = Row.Cells(3).Value
                Pos = Row.Cells(4).Value
                Z = Row.Cells(5).Value
                W = Row.Cells(6).Value
                Kurztext = Row.Cells(7).Value
                Menge = Row.Cells(8).Value
                EH = Row.Cells(9).Value

                ' Basis and each VA column contribute three values, taken from the same column in
                ' the matched row, the row below and the row two below.
                BasisPRA1 = Row.Cells(11).Value
                BasisPRA2 = Form1.DataGridView1.Rows(RowInd + 1).Cells(11).Value
                BasisEP = Form1.DataGridView1.Rows(RowInd + 2).Cells(11).Value


                PRA1VA01 = Row.Cells(12).Value
                PRA2VA01 = Form1.DataGridView1.Rows(RowInd + 1).Cells(12).Value
                EPVA01 = Form1.DataGridView1.Rows(RowInd + 2).Cells(12).Value

                PRA1VA02 = Row.Cells(13).Value
                PRA2VA02 = Form1.DataGridView1.Rows(RowInd + 1).Cells(13).Value
                EPVA02 = Form1.DataGridView1.Rows(RowInd + 2).Cells(13).Value

                PRA1VA03 = Row.Cells(14).Value
                PRA2VA03 = Form1.DataGridView1.Rows(RowInd + 1).Cells(14).Value
                EPVA03 = Form1.DataGridView1.Rows(RowInd + 2).Cells(14).Value

                PRA1VA04 = Row.Cells(15).Value
                PRA2VA04 = Form1.DataGridView1.Rows(RowInd + 1).Cells(15).Value
                EPVA04 = Form1.DataGridView1.Rows(RowInd + 2).Cells(15).Value

                PRA1VA05 = Row.Cells(16).Value
                PRA2VA05 = Form1.DataGridView1.Rows(RowInd + 1).Cells(16).Value
                EPVA05 = Form1.DataGridView1.Rows(RowInd + 2).Cells(16).Value

                PRA1VA06 = Row.Cells(17).Value
                PRA2VA06 = Form1.DataGridView1.Rows(RowInd + 1).Cells(17).Value
                EPVA06 = Form1.DataGridView1.Rows(RowInd + 2).Cells(17).Value

                PRA1VA07 = Row.Cells(18).Value
                PRA2VA07 = Form1.DataGridView1.Rows(RowInd + 1).Cells(18).Value
                EPVA07 = Form1.DataGridView1.Rows(RowInd + 2).Cells(18).Value

                PRA1VA08 = Row.Cells(19).Value
                PRA2VA08 = Form1.DataGridView1.Rows(RowInd + 1).Cells(19).Value
                EPVA08 = Form1.DataGridView1.Rows(RowInd + 2).Cells(19).Value

                PRA1VA09 = Row.Cells(20).Value
                PRA2VA09 = Form1.DataGridView1.Rows(RowInd + 1).Cells(20).Value
                EPVA09 = Form1.DataGridView1.Rows(RowInd + 2).Cells(20).Value

                PRA1VA10 = Row.Cells(21).Value
                PRA2VA10 = Form1.DataGridView1.Rows(RowInd + 1).Cells(21).Value
                EPVA10 = Form1.DataGridView1.Rows(RowInd + 2).Cells(21).Value

                PRA1VA11 = Row.Cells(22).Value
                PRA2VA11 = Form1.DataGridView1.Rows(RowInd + 1).Cells(22).Value
                EPVA11 = Form1.DataGridView1.Rows(RowInd + 2).Cells(22).Value

                PRA1VA12 = Row.Cells(23).Value
                PRA2VA12 = Form1.DataGridView1.Rows(RowInd + 1).Cells(23).Value
                EPVA12 = Form1.DataGridView1.Rows(RowInd + 2).Cells(23).Value

                ' Appends the four-row block for this match, so results appear in Form1's order.
                Call RowsDataGridView1_Pro_Suche(LfdPosNr, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12, PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12, EPVA01, EPVA02, EPVA03, EPVA04, EPVA05, EPVA06, EPVA07, EPVA08, EPVA09, EPVA10, EPVA11, EPVA12)

            End If

            ' Runs once per scanned Form1 row and re-styles every separator row added so far; the
            ' last pass covers all of them.
            Call RowFormatGrid1()


        Next
        DataGridView1.Update()

    End Sub

    ''' <summary>
    ''' Turns one match into four grid rows: the first carries the position columns and the PRA1
    ''' values, the second PRA2, the third EP, and the fourth is blank. CALC_Suche switches on the
    ''' labels written into column 10, and PosNRRowInd_Suche looks for the non-empty column 0 of the
    ''' first row, so this order must stay. The untyped parameters arrive as Object and are
    ''' converted to strings when stored.
    ''' </summary>
    Public Sub RowsDataGridView1_Pro_Suche(ByVal LfdPosNr, ByVal HG, ByVal OG, ByVal LG, ByVal Pos, ByVal Z, ByVal W, ByVal Kurztext, ByVal Menge, ByVal EH, ByVal BasisPRA1, ByVal BasisPRA2, ByVal BasisEP, ByVal PRA1VA01, ByVal PRA1VA02, ByVal PRA1VA03, ByVal PRA1VA04, ByVal PRA1VA05, ByVal PRA1VA06, ByVal PRA1VA07, ByVal PRA1VA08, ByVal PRA1VA09, ByVal PRA1VA10, ByVal PRA1VA11, ByVal PRA1VA12, ByVal PRA2VA01, ByVal PRA2VA02, ByVal PRA2VA03, ByVal PRA2VA04, ByVal PRA2VA05, ByVal PRA2VA06, ByVal PRA2VA07, ByVal PRA2VA08, ByVal PRA2VA09, ByVal PRA2VA10, ByVal PRA2VA11, ByVal PRA2VA12, ByRef EPVA01, ByRef EPVA02, ByRef EPVA03, ByRef EPVA04, ByRef EPVA05, ByRef EPVA06, ByRef EPVA07, ByRef EPVA08, ByRef EPVA09, ByRef EPVA10, ByRef EPVA11, ByRef EPVA12)

        Dim Row1(0 To 23) As String
        Dim Row2(0 To 23) As String
        Dim Row3(0 To 23) As String
        Dim Row4(0 To 23) As String


        Row1(0) = LfdPosNr    'Lfd POSNR 
        Row1(1) = HG      'HG
        Row1(2) = OG      'OG
        Row1(3) = LG      'LG
        Row1(4) = Pos        'Pos
        Row1(5) = Z      'Z
        Row1(6) = W      'W
        Row1(7) = Kurztext      'Kurztext
        Row1(8) = Menge      'Menge
        Row1(9) = EH      'EH
        Row1(10) = "PRA1"      'Bez
        Row1(11) = BasisPRA1      'Basis
        Row1(12) = PRA1VA01   'VA01
        Row1(13) = PRA1VA02   'VA02
        Row1(14) = PRA1VA03   'VA03
        Row1(15) = PRA1VA04   'VA04
        Row1(16) = PRA1VA05   'VA05
        Row1(17) = PRA1VA06   'VA06
        Row1(18) = PRA1VA07   'VA07
        Row1(19) = PRA1VA08   'VA08
        Row1(20) = PRA1VA09   'VA09
        Row1(21) = PRA1VA10   'VA10
        Row1(22) = PRA1VA11   'VA11
        Row1(23) = PRA1VA12   'VA12

        ' Rows 2 and 3 leave column 0 empty, which marks them as continuation rows of the block.
        Row2(0) = ""     'Lfd POSNR 
        Row2(1) = ""    'HG
        Row2(2) = ""    'OG
        Row2(3) = ""   'LG
        Row2(4) = ""      'Pos
        Row2(5) = ""   'Z
        Row2(6) = ""   'W
        Row2(7) = ""      'Kurztext
        Row2(8) = ""      'Menge
        Row2(9) = ""      'EH
        Row2(10) = "PRA2"   'Bez
        Row2(11) = BasisPRA2  'Basis 
        Row2(12) = PRA2VA01   'VA01
        Row2(13) = PRA2VA02   'VA02
        Row2(14) = PRA2VA03   'VA03
        Row2(15) = PRA2VA04   'VA04
        Row2(16) = PRA2VA05   'VA05
        Row2(17) = PRA2VA06   'VA06
        Row2(18) = PRA2VA07   'VA07
        Row2(19) = PRA2VA08   'VA08
        Row2(20) = PRA2VA09   'VA09
        Row2(21) = PRA2VA10   'VA10
        Row2(22) = PRA2VA11   'VA11
        Row2(23) = PRA2VA12   'VA12


        Row3(0) = ""     'Lfd POSNR 
        Row3(1) = ""    'HG
        Row3(2) = ""    'OG
        Row3(3) = ""   'LG
        Row3(4) = ""      'Pos
        Row3(5) = ""   'Z
        Row3(6) = ""   'W
        Row3(7) = ""      'Kurztext
        Row3(8) = ""      'Menge
        Row3(9) = ""      'EH
        Row3(10) = "EP"   'Bez
        Row3(11) = BasisEP   'Basis
        Row3(12) = EPVA01   'VA01
        Row3(13) = EPVA02   'VA02
        Row3(14) = EPVA03   'VA03
        Row3(15) = EPVA04   'VA04
        Row3(16) = EPVA05   'VA05
        Row3(17) = EPVA06   'VA06
        Row3(18) = EPVA07   'VA07
        Row3(19) = EPVA08   'VA08
        Row3(20) = EPVA09   'VA09
        Row3(21) = EPVA10   'VA10
        Row3(22) = EPVA11   'VA11
        Row3(23) = EPVA12   'VA12

        ' The blank fourth row becomes the read-only separator formatted by RowFormatGrid1;
        ' CellEndEdit writes Basis percentages into it after a Basis edit.
        Row4(0) = ""     'Lfd POSNR 
        Row4(1) = ""    'HG
        Row4(2) = ""    'OG
        Row4(3) = ""   'LG
        Row4(4) = ""      'Pos
        Row4(5) = ""   'Z
        Row4(6) = ""   'W
        Row4(7) = ""      'Kurztext
        Row4(8) = ""      'Menge
        Row4(9) = ""      'EH
        Row4(10) = ""   'Bez
        Row4(11) = ""   'Basis
        Row4(12) = ""   'VA01
        Row4(13) = ""   'VA02
        Row4(14) = ""   'VA03
        Row4(15) = ""   'VA04
        Row4(16) = ""   'VA05
        Row4(17) = ""   'VA06
        Row4(18) = ""   'VA07
        Row4(19) = ""   'VA08
        Row4(20) = ""   'VA09
        Row4(21) = ""   'VA10
        Row4(22) = ""   'VA11
        Row4(23) = ""   'VA12

        ' The order of these Adds fixes the offsets 0 to 3 that CALC_Suche and the percentage code
        ' rely on.
        With DataGridView1.Rows
            .Add(Row1)
            .Add(Row2)
            .Add(Row3)
            .Add(Row4)
        End With
    End Sub
    ''' <summary>
    ''' Only columns 11 and up are edited. A non-numeric cell is first replaced with a formatted
    ''' zero (two decimals, digit grouping), so CellVal and the later numeric conversions see a
    ''' number.
    ''' </summary>
    Private Sub DataGridView1_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        If e.ColumnIndex < 11 Then Exit Sub
        If Not IsNumeric(DataGridView1.CurrentCell.Value) Then _
          DataGridView1.CurrentCell.Value = FormatNumber(0, 2, , , TriState.True)
        CellVal = CStr(DataGridView1.CurrentCell.Value)
    End Sub

    ''' <summary>
    ''' After an edit in a price column the value is forced numeric, and if it differs from the text
    ''' saved at edit start, CALC_Suche rebalances and writes back the block. The percentage fill is
    ''' posted with BeginInvoke after CALC_Suche has posted its own grid rebuild, so it runs on the
    ''' rebuilt rows.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        If e.ColumnIndex < 11 Then Exit Sub
        If Not IsNumeric(DataGridView1.CurrentCell.Value) Then _
      DataGridView1.CurrentCell.Value = FormatNumber(0, 2, , , TriState.True)

        ' An unchanged value needs no recalculation, and the grid is not rebuilt.
        If CellVal = DataGridView1.CurrentCell.Value Then Exit Sub
        Call CALC_Suche()

        Me.BeginInvoke(New MethodInvoker(Sub()
        ' Basiswert is the block's EP value in the Basis column, reached through the block's first
        ' row plus two.
        Dim Basiswert As Single = CSng(DataGridView1.Rows(PosNRRowInd_Suche(e.RowIndex) + 2).Cells(11).Value)
        ' Only a Basis edit refreshes the fourth row: each VA column gets its EP divided by Basis
        ' times 100, so EP 50 and Basis 200 give 25 shown with two decimals.
        If e.ColumnIndex = 11 Then
            If Not Basiswert = 0 Then
                For I As Integer = 12 To 23
                    DataGridView1.Rows(PosNRRowInd_Suche(e.RowIndex) + 3).Cells(I).Value = FormatNumber(DataGridView1.Rows(PosNRRowInd_Suche(e.RowIndex) + 2).Cells(I).Value / Basiswert * 100, 2, , , TriState.True)
                Next
            Else
                ' With a zero Basis all twelve cells get a formatted zero instead of a division.
                For I As Integer = 12 To 23
                    DataGridView1.Rows(PosNRRowInd_Suche(e.RowIndex) + 3).Cells(I).Value = FormatNumber(0, 2, , , TriState.True)
                Next
            End If
            DataGridView1.Refresh()
        End If
                                         End Sub))
    End Sub

    ''' <summary>
    ''' Finds the first row of the block containing CellRowInd by walking upward at most six rows
    ''' until column 0 is non-empty. With blocks starting at rows 0 and 4, row 6 checks 6, 5 and 4
    ''' and returns 4. The given row must be no more than six rows below a row with a number in
    ''' column 0; the four-row blocks built here keep it within three. An empty grid returns 0.
    ''' </summary>
    Private Function PosNRRowInd_Suche(ByVal CellRowInd) As Integer
        If DataGridView1.Rows.Count = 0 Then Return 0
        Dim YK As Integer = 0
        Dim YI As Integer = 0
        For YK = CellRowInd To CellRowInd - 6 Step -1
            ' Value.ToString needs a non-Nothing cell; column 0 of rows added by
            ' RowsDataGridView1_Pro_Suche always holds a string.
            If Not DataGridView1.Rows(YK).Cells(0).Value.ToString = "" Then
                YI = DataGridView1.Rows(YK).Cells(0).RowIndex
                Exit For
            End If
        Next
        Return DataGridView1.Rows(YK).Cells(0).RowIndex
    End Function

    ''' <summary>
    ''' Recalculates the block of the current cell after an edit and pushes the result into the main
    ''' grid. It reads the PRA1, PRA2 and EP values of the edited column and picks the rule by the
    ''' label in column 10 of the edited row. The three values are written back here and into each
    ''' Form1 row with the same number in column 0, the Module_Calc chain runs, and a rebuild of
    ''' this grid is posted.
    ''' </summary>
    Private Sub CALC_Suche()
        DataGridView1.SuspendLayout()
        Dim dblMenge As Double = 0
        Dim strW As String = ""
        Dim strBez As String = ""
        Dim dblPRA1 As Double = 0
        Dim dblPRA2 As Double = 0
        Dim dblEP As Double = 0
        Dim dblGesamt As Double = 0
        Dim dblAnteil As Double = 0
        Dim dblSumme As Double = 0
        Dim dblBasisEP As Double = 0
        Dim dblFaktorPRA1 As Double = 0
        Dim dblFaktorPRA2 As Double = 0
        ' Zeile and Spalte come from the current cell, so this method must run while the edited
        ' cell is still current, as it is from CellEndEdit.
        Dim Zeile As Integer = DataGridView1.CurrentCellAddress.Y
        Dim Spalte As Integer = DataGridView1.CurrentCellAddress.X

        ' The edited cell is normalised to two decimals before the block is read, so the values
        ' read below include the rounded one.
        If IsNumeric(DataGridView1.CurrentCell.Value) Then
            DataGridView1.CurrentCell.Value = FormatNumber(DataGridView1.CurrentCell.Value, 2, , , TriState.True)
        Else
            DataGridView1.CurrentCell.Value = FormatNumber(0, 2, , , TriState.True)
        End If

        Dim PosZeile As Integer = PosNRRowInd_Suche(Zeile)
        ' Values are read only for price columns; when called from CellEndEdit the column is
        ' always 11 or higher.
        If DataGridView1.CurrentCellAddress.X > 10 Then
            dblPRA1 = CDbl(DataGridView1.Rows(PosZeile).Cells(Spalte).Value)
            dblPRA2 = CDbl(DataGridView1.Rows(PosZeile + 1).Cells(Spalte).Value)
            dblEP = CDbl(DataGridView1.Rows(PosZeile + 2).Cells(Spalte).Value)
            ' The label comes from the edited row, not from the block's first row, so it tells
            ' which of the three values the user changed.
            strBez = DataGridView1.CurrentRow.Cells(10).Value.ToString
            ' Menge, W and the Basis EP belong to the position, so they come from the block's
            ' first row and its EP row.
            dblMenge = CDbl(DataGridView1.Rows(PosZeile).Cells(8).Value)
            strW = CStr(DataGridView1.Rows(PosZeile).Cells(6).Value)
            dblBasisEP = CDbl(DataGridView1.Rows(PosZeile + 2).Cells(11).Value)
        End If

        ' Editing PRA1 or PRA2 keeps both and sets EP to their sum; PRA1 30 and PRA2 10 give EP
        ' 40.
        Select Case strBez
            Case "PRA1"
                dblEP = dblPRA1 + dblPRA2
                If strW <> "" Then
                    dblGesamt = CDbl("0,00")
                Else
                    dblGesamt = dblMenge * dblEP
                End If
                If Not dblBasisEP = 0 Then
                    dblAnteil = CDbl(FormatNumber(dblEP / dblBasisEP * 100, 2, , , TriState.True))
                Else
                    dblAnteil = 0
                End If
                If Spalte = 11 Then dblAnteil = 100
                RowIndZuvor = DataGridView1.CurrentCell.RowIndex
                ColIndZuvor = DataGridView1.CurrentCell.ColumnIndex

            Case "PRA2"
                dblEP = dblPRA1 + dblPRA2
                If strW <> "" Then
                    dblGesamt = CDbl("0,00")
                Else
                    dblGesamt = dblMenge * dblEP
                End If
                If Not dblBasisEP = 0 Then
                    dblAnteil = CDbl(FormatNumber(dblEP / dblBasisEP * 100, 2, , , TriState.True))
                Else
                    dblAnteil = 0
                End If
                If Spalte = 11 Then dblAnteil = 100
                RowIndZuvor = DataGridView1.CurrentCell.RowIndex
                ColIndZuvor = DataGridView1.CurrentCell.ColumnIndex

            ' Editing EP splits the new EP between PRA1 and PRA2 in the ratio they had before.
            ' PRA1 30, PRA2 10 and a new EP of 60 give factors 0.75 and 0.25, so PRA1 becomes 45
            ' and PRA2 15. If both were zero, each gets half.
            Case "EP"
                If Not dblPRA1 + dblPRA2 = 0 Then
                    dblFaktorPRA1 = CDbl(FormatNumber(dblPRA1 / (dblPRA1 + dblPRA2), -1, , TriState.True))
                Else
                    dblFaktorPRA1 = 0.5
                End If
                If Not dblPRA1 + dblPRA2 = 0 Then
                    dblFaktorPRA2 = CDbl(FormatNumber(dblPRA2 / (dblPRA1 + dblPRA2), -1, , TriState.True))
                Else
                    dblFaktorPRA2 = 0.5
                End If
                dblPRA1 = Double.Parse(CStr(dblFaktorPRA1 * dblEP))
                dblPRA2 = Double.Parse(CStr(dblFaktorPRA2 * dblEP))
                dblEP = dblPRA1 + dblPRA2
                ' On an even split PRA1 is rounded to two decimals and PRA2 takes the remainder,
                ' so the two still add up to EP; an EP of 7 split from two zeros gives 3.50 and
                ' 3.5.
                If dblPRA1 = dblPRA2 Then
                    dblPRA1 = CDbl(FormatNumber(dblEP / 2, 2, , , TriState.True))
                    dblPRA2 = dblEP - dblPRA1
                End If
                If strW <> "" Then
                    dblGesamt = CDbl("0,00")
                Else
                    dblGesamt = Double.Parse(CStr(dblMenge * dblEP))
                End If
                If Not dblBasisEP = 0 Then
                    dblAnteil = CDbl(FormatNumber(dblEP / dblBasisEP * 100, 2, , , TriState.True))
                Else
                    dblAnteil = 0
                End If
                If Spalte = 11 Then dblAnteil = 100
                RowIndZuvor = DataGridView1.CurrentCell.RowIndex
                ColIndZuvor = DataGridView1.CurrentCell.ColumnIndex

            ' For a blank label (separator row) no rule applies; the values read are written back
            ' unchanged apart from formatting, and RowIndZuvor keeps its earlier value.
            Case ""

        End Select

        ' All three block cells of the column are rewritten, not just the edited one, each
        ' formatted to two decimals with digit grouping.
        DataGridView1.Rows(PosZeile).Cells(Spalte).Value = FormatNumber(dblPRA1, 2, , , TriState.True).ToString
        DataGridView1.Rows(PosZeile + 1).Cells(Spalte).Value = FormatNumber(dblPRA2, 2, , , TriState.True).ToString
        DataGridView1.Rows(PosZeile + 2).Cells(Spalte).Value = FormatNumber(dblEP, 2, , , TriState.True).ToString
        DataGridView1.ResumeLayout()

        'Werte in die Hauptliste zurückschreiben
        Dim Form1Zeile As Integer = 0
        ' The number in column 0 links the two grids. Every Form1 row holding the same number
        ' receives the three values at offsets 0, 1 and 2 and the same column index, so both grids
        ' must share the column layout.
        For Each Row As DataGridViewRow In Form1.DataGridView1.Rows
            If Row.Cells(0).Value = DataGridView1.Rows(PosZeile).Cells(0).Value Then
                Form1Zeile = Row.Index
                Form1.DataGridView1.Rows(Form1Zeile).Cells(Spalte).Value = FormatNumber(dblPRA1, 2, , , TriState.True).ToString
                Form1.DataGridView1.Rows(Form1Zeile + 1).Cells(Spalte).Value = FormatNumber(dblPRA2, 2, , , TriState.True).ToString
                Form1.DataGridView1.Rows(Form1Zeile + 2).Cells(Spalte).Value = FormatNumber(dblEP, 2, , , TriState.True).ToString
                Form1.DataGridView1.Rows(Form1Zeile + 2).Cells(Spalte).Selected = True
                ' The Module_Calc steps are called once per matching Form1 row, in this order,
                ' after the new values are in place.
                If Form1.DataGridView1.Rows(Form1Zeile + 1).Cells(Spalte).Value <> "" Then Module_Calc.Angleichen_rechnen()
                Module_Calc.LVSumme()
                Module_Calc.Vor_Druck()
                Module_Calc.Zusammenstellung()
                Module_Calc.AnteilSummeGrid2()
                Module_Calc.AnteilSummeGrid3()
                Module_Calc.DurchrechnenLV()
                Form1.DataGridView1.ResumeLayout()
            End If
        Next

        ' The rebuild is posted instead of run here, so the edit event that led here can finish
        ' before its rows are cleared; afterwards the cell one row below the edited one is
        ' selected.
        Me.SuspendLayout()
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             DataGridView1.Rows.Clear()
                                             Suche(TextBox1.Text, TextBox2.Text)
                                             ' RowIndZuvor refers to the old grid; it lands on the
                                             ' same block only when the repeated search returns
                                             ' the same blocks in the same order.
                                             DataGridView1.Rows(RowIndZuvor + 1).Cells(ColIndZuvor).Selected = True
                                         End Sub))
        Me.ResumeLayout()
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        'Leer
    End Sub

    ''' <summary>
    ''' Sets colours and fonts at paint time; apart from the Anteil Basis display it leaves the
    ''' shown values as stored.
    ''' </summary>
    Private Sub dataGridView1_CellFormatting(sender As Object, e As _
       System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' With the AnzeigeNullwerte setting on, a VA cell equal to the Basis value of its own row
        ' is highlighted in the GleicherPreis colour; rows labelled Anteil are excluded.
        If My.Settings.AnzeigeNullwerte Then
            If e.ColumnIndex > 11 AndAlso CStr(e.Value) <> "" Then
                If DataGridView1.Rows(e.RowIndex).Cells(10).Value <> "Anteil" Then
                    If (e.Value = DataGridView1.Rows(e.RowIndex).Cells(11).Value) = True Then
                        e.CellStyle.BackColor = SettingsColor.Default.GleicherPreis
                    End If
                End If
            End If
        End If
        ' Any non-empty Basis cell gets the Basis background.
        If e.ColumnIndex = 11 And e.Value <> Nothing Then
            e.CellStyle.BackColor = SettingsColor.Default.BasisBackColor
        End If

        ' Rows labelled Anteil show 100,00 in the Basis column whatever value is stored.
        If DataGridView1.Rows(e.RowIndex).Cells(10).Value = "Anteil" And e.ColumnIndex = 11 Then
            e.Value = "100,00"
        End If

        ' A non-empty column 0 marks a block's first row, so its Kurztext is bold; the prefix
        ' checks that follow run later and switch matching texts back to a regular or EP font.
        If e.ColumnIndex = 7 And DataGridView1.Rows(e.RowIndex).Cells(0).Value <> "" Then ' Dies ist Überschrift 
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontPRA1PRA2, FontStyle.Bold)
        End If
        If e.ColumnIndex = 7 And Mid(e.Value, 1, 16) = "Mehrfachposition" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontPRA1PRA2, FontStyle.Regular)
        End If
        If e.ColumnIndex = 7 And Mid(e.Value, 1, 10) = "Vergleich:" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontEP, FontStyle.Regular)
        End If
        If e.ColumnIndex = 7 And Mid(e.Value, 1, 17) = "Spezielkriterium:" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontEP, FontStyle.Regular)
        End If
        'Schriftfarbe Texte
        If e.ColumnIndex = 4 Then
            e.CellStyle.ForeColor = Color.Black
        End If
        If e.ColumnIndex = 5 Then
            e.CellStyle.ForeColor = Color.Black
        End If
        If e.ColumnIndex = 7 Then
            e.CellStyle.ForeColor = Color.Black
        End If
        If e.ColumnIndex = 8 Then
            e.CellStyle.ForeColor = Color.Black
        End If
        If e.ColumnIndex = 9 Then
            e.CellStyle.ForeColor = Color.Black
        End If

        'color all Zeilen Cells in Columns Index<11
        If e.ColumnIndex = 0 Then
            e.CellStyle.ForeColor = Color.Blue
        End If
        If e.ColumnIndex = 1 Then
            e.CellStyle.ForeColor = Color.Green
        End If
        If e.ColumnIndex = 2 Then
            e.CellStyle.ForeColor = Color.Blue
        End If
        If e.ColumnIndex = 3 Then
            e.CellStyle.ForeColor = Color.Black
        End If

        If CStr(e.Value) = "x" Then
            e.CellStyle.Font = New Font(SettingsFont.Default.Grid1FontEP, FontStyle.Regular)
        End If

        ' Cells holding exactly "x" use the EP font in any column.
        e.Value = e.Value
    End Sub

    ''' <summary>
    ''' RowLeave fires before RowEnter of the target row, so RowIndexAlt holds the row being left
    ''' when RowEnter compares.
    ''' </summary>
    Private Sub DataGridView1_RowLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowLeave
        RowIndexAlt = e.RowIndex
    End Sub

    ''' <summary>
    ''' Skips read-only rows during keyboard navigation: landing on one while moving down sends
    ''' another Down key, while moving up another Up key, so a block's separator row is passed in
    ''' the direction of travel. On Error Resume Next ignores any error in this handler.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        On Error Resume Next

        If RowIndexAlt < e.RowIndex Then
            If DataGridView1.Rows(e.RowIndex).ReadOnly = True Then
                SendKeys.Send("{DOWN}")
            End If
        End If
        If RowIndexAlt > e.RowIndex Then
            If DataGridView1.Rows(e.RowIndex).ReadOnly = True Then
                SendKeys.Send("{UP}")
            End If

        End If
    End Sub

    Private Sub DataGridView1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseMove
        NScroll = False
    End Sub

    Private Sub DataGridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        NScroll = True
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Opens the compiled help file, then opens it again at the keyword entry "Suche".
        System.Windows.Forms.Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm")
        System.Windows.Forms.Help.ShowHelp(Me, "V-Dat ÖNORM Help.chm", "Suche")
    End Sub
End Class
