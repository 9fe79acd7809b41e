' Sets up the main window around three DataGridViews and the rows they hold. On load it writes
' values through Dialog_Ausgabe, applies colours from SettingsColor, restores position and size,
' builds the columns of all three grids and clears the project settings. When a file path is
' passed on the command line, it hands that path to one of four project loaders. The grids share
' one 24-column layout: columns 0 to 10 identify a row, column 11 is Basis and columns 12 to 23
' are VA01 to VA12. Rows are appended in fixed blocks (six per position in DataGridView1, three
' per group in DataGridView2, three total rows in DataGridView3), always as string cells built by
' NeueZeile. The RowFormatGrid methods style rows purely by index modulo the block size, so rows
' must come only through the Rows methods, and formatting must follow filling.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Minimum width in pixels of column 7 in all three grids: the short text in DataGridView1, the
    ''' group heading in DataGridView2 and "Gesamtsumme" in DataGridView3. Because column 7 fills
    ''' with the grid, this is its lower bound.
    ''' </summary>
    Private ColWidthKurztext As Integer = 220
    ''' <summary>
    ''' Minimum width of column 11 (Basis) in all three grids.
    ''' </summary>
    Private ColWidthBasis As Integer = 60
    ''' <summary>
    ''' VA01 to VA12 set the minimum widths of columns 12 to 23 one by one in DataGridView1 and
    ''' DataGridView2. DataGridView3 uses ColWidthVA01 for all twelve, so changing only VA02 to VA12
    ''' leaves its variant columns as they are.
    ''' </summary>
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
    ''' Written to slot 1 by Dialog_Ausgabe.SchreibenREGSET_Jahr at load and shown in Label2 after
    ''' "Lizenz bis: ". Being a Const, it is fixed at build time.
    ''' </summary>
    Public Const LizenzJahr As String = "2024"

    ''' <summary>
    ''' The item grid in SplitContainer1.Panel1. SetUpDataGridView1 fixes its 24 columns, and
    ''' RowsDataGridView1_Pro fills it in blocks of six rows.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel9 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel14 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' The summary grid in SplitContainer1.Panel2, filled in groups of three rows by
    ''' GruppeDataGridView2.
    ''' </summary>
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripStatusLabel12 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel13 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Order matters here: the project settings are cleared before a command-line file is handed to
    ''' a loader, so the loader starts from empty values, and everything is saved at the very end.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The first argument picks the slot: 1 gets LizenzJahr, 2 the current year, and 4 and 5
        ' the results of EMAILUser and AccountsUser. Slot 3 is not written here.
        Dialog_Ausgabe.SchreibenREGSET_Jahr(1, LizenzJahr)
        ' Now.ToString("yyyy") gives the current year as four digits, so slot 2 follows the clock
        ' while slot 1 stays at the built-in LizenzJahr.
        Dialog_Ausgabe.SchreibenREGSET_Jahr(2, Now.ToString("yyyy"))
        Dialog_Ausgabe.SchreibenREGSET_Jahr(4, EMAILUser())
        Dialog_Ausgabe.SchreibenREGSET_Jahr(5, AccountsUser())

        TextDatei_schreiben_senden()
        VorschauDruckbar(PrintPreviewDialog1, PrintDocument1, PrintDocument2)

        ' The menu items and every label share Form1FontMenueColor, while the form, menu strip and
        ' status strip take their own background settings.
        Me.BackColor = SettingsColor.Default.Form1BackColor
        Me.MenuStrip1.BackColor = SettingsColor.Default.Form1MenuStripBackColor

        Me.StatusStrip1.BackColor = SettingsColor.Default.Form1StatusStripColor
        Me.DateiToolStripMenuItem.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.DateiToolStripMenuItem.BackColor = SettingsColor.Default.Form1MenuStripBackColor
        Me.ToolStripMenuItem1.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ExtrasToolStripMenuItem.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.HilfeToolStripMenuItem.ForeColor = SettingsColor.Default.Form1FontMenueColor

        Me.Label1.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.Label2.ForeColor = SettingsColor.Default.Form1FontMenueColor   'Lizenz
        Me.Label3.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel1.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel2.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel3.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel4.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel5.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel6.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel7.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel8.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel9.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel10.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel12.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel13.ForeColor = SettingsColor.Default.Form1FontMenueColor
        Me.ToolStripStatusLabel14.ForeColor = SettingsColor.Default.Form1FontMenueColor

        Me.Location = My.Settings.WindowsLocationForm1
        Me.Size = My.Settings.WindowsSizeForm1

        ' SetUpDataGridView3 copies the column names of DataGridView1 for columns 0 to 10 and 12
        ' to 23, so it must stay after SetUpDataGridView1.
        SetUpDataGridView1()
        SetUpDataGridView2()
        SetUpDataGridView3()

        'Lizenz anzeigen wann die Lizenz bis dato eingetragen ist
        Dim d As String = "Lizenz bis: " & LizenzJahr
        Me.Label2.Text = d

        ' -----------------------------
        ' Alle Settings vom Projekt auf leer setzen

        My.Settings.SpeicherPfad = "" 'SpeicherPfad als String definieren
        My.Settings.Projektname = "" 'Projektname als String definieren
        My.Settings.ProjektnameOriginalname = "" 'Projektname ohne Kürzel als String definieren
        ' ToShortDateString followed by CDate turns today into a string and back with the current
        ' culture, leaving today's date with no time part.
        My.Settings.Angebotsabgabe = CDate(Date.Today.ToShortDateString()) 'Angebotsabgabe auf heute setzen
        My.Settings.Ausschreiber = "" 'Ausschreiber als String definieren
        My.Settings.AusschreiberOriginalname = "" 'Ausschreiber als String definieren
        My.Settings.Auftraggeber = "" 'Auftraggeber als String definieren
        ' Nothing resets this setting to the default value of its type rather than to an empty
        ' string.
        My.Settings.Schemaprüfung = Nothing


        'An dieser Stelle wird der Autom. Speicherintervall gesetzt
        Dim Min As Integer = My.Settings.AutomSpeicherintervall
        ' The setting is in minutes and Interval in milliseconds: 5 minutes gives 5 × 60000 =
        ' 300000. Timer.Interval accepts only values of at least 1, so the setting must be at
        ' least 1. Values above 35791 exceed the Integer range in this product.
        Me.Timer1.Interval = Min * 60000
        ' The interval is set, but the timer stays stopped here; it runs only once something
        ' starts or enables it.
        Timer1.Stop()


        Spalten_ausblenden()

        Me.ToolStripStatusLabel12.Text = ""

        'Programm als Standardprogramm für bestimmte Datendateien definieren (Registrieren)
        Dialog_Einstellungen.Registerfile(".VD", "V-Dat ÖNORM Projekt", System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.StartupPath & "\00002.ico")

        'Gibt es Arbeitsauftrage?
        Dim u As String = Command()
        ' A project passed on the command line (a double-clicked *.VD, registered above with its
        ' path in quotes) is opened as "Projekt öffnen" opens it.
        u = Trim(Replace(u, """", ""))
        ' Command() returns the whole argument string after the program name. A quoted path loses
        ' its quotes and outer spaces before the existence check. With two or more arguments the
        ' text stays one string, FileExists fails and nothing is opened; an empty command line
        ' also skips loading.
        If u <> "" AndAlso My.Computer.FileSystem.FileExists(u) Then
            DateiPrüfung(u)
            ' The four strings of My.Settings.AB2063, read after DateiPrüfung, choose the loader.
            ' Any other value loads nothing, and the settings cleared above then stay empty.
            If My.Settings.AB2063 = "B" Then ProjektB2063(u)
            If My.Settings.AB2063 = "A2009" Then ProjektA2063_2009(u)
            If My.Settings.AB2063 = "A2015" Then ProjektA2063_2015(u)
            If My.Settings.AB2063 = "A2021" Then ProjektA2063_2021(u)
        End If


        ' Saves the cleared project settings, the reset Angebotsabgabe and anything a loader
        ' changed.
        My.Settings.Save()


    End Sub
    ''' <summary>
    ''' Builds the 24 columns of the item grid and places it in Panel1. Columns 0 to 10 hold the
    ''' identification of a position and are read-only. Column 11 (Basis) and columns 12 to 23 (VA01
    ''' to VA12) stay editable at column level.
    ''' </summary>
    Private Sub SetUpDataGridView1()
        ' Bind the DataGridView control to the SplitContainer.Panel1.
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)

        ' Add columns.
        Me.DataGridView1.ColumnCount = 24

        ' Sorting is turned off on every column because each position occupies six consecutive
        ' rows and RowFormatGrid1 styles rows by their index modulo 6. A sort would scatter the
        ' blocks and misassign the styles.
        For Each column As DataGridViewColumn In DataGridView1.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Change some settings to improve the control's appearance.
        Me.DataGridView1.RowsDefaultCellStyle.SelectionBackColor = Color.LightPink

        Me.DataGridView1.RowsDefaultCellStyle.BackColor = SettingsColor.Default.Grid1BackColor
        Me.DataGridView1.RowsDefaultCellStyle.SelectionForeColor = Color.Black

        With DataGridView1
            .Name = "dataGridView1"

            .BackgroundColor = SettingsColor.Default.Grid1BackColor
            .GridColor = SettingsColor.Default.Grid1GridColor
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            ' With Fill, columns whose AutoSizeMode is left NotSet share the width that the
            ' header-sized columns leave over, never narrower than their MinimumWidth. Here those
            ' are column 7 and columns 11 to 23.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised

            .ColumnHeadersDefaultCellStyle.Font = SettingsFont.Default.Grid1FontPRA1PRA2

            .ColumnHeadersDefaultCellStyle.ForeColor = SettingsFont.Default.Grid1ColumHeaderFontColor

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            .ColumnHeadersDefaultCellStyle.BackColor = SettingsColor.Default.Grid1HeaderColor

            ' No row headers to display.
            .RowHeadersVisible = False
            ' Rows keep a fixed height, so the Height that RowFormatGrid1 gives the separator rows
            ' is not recalculated by the grid.
            .AutoSizeRowsMode =
                DataGridViewAutoSizeRowsMode.None

            ' Set selection mode.
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            ' Only one cell at a time can be selected, shown in black on light pink.
            .MultiSelect = False

            'Set DefaultCellStyle Alignment für HG/OG/LG  usw.
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            ' Row-level styles outrank column-level ones in a DataGridView. Once RowFormatGrid1
            ' sets a ForeColor on rows 0 to 4 of a block, that colour replaces this green; the
            ' column colour shows only where no row colour is set.
            .Columns(1).DefaultCellStyle.ForeColor = Color.Green

            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .Columns(2).DefaultCellStyle.ForeColor = Color.Blue

            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            ' Column 10 carries the row labels PRA1, PRA2, EP, PP and Anteil written by
            ' RowsDataGridView1_Pro.
            .Columns(10).DefaultCellStyle.ForeColor = Color.Gray
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(11).DefaultCellStyle.ForeColor = Color.Blue

            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            ' Columns 0 to 10 are read-only in every row. The separator rows are locked as a whole
            ' later by RowFormatGrid1.
            .Columns(0).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(1).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(2).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(3).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(4).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(5).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(6).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(7).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(8).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(9).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(10).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein


            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            ' Column 7 has no AutoSizeMode of its own, so it fills with the grid, and
            ' ColWidthKurztext is its lower bound.
            .Columns(7).MinimumWidth = ColWidthKurztext
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            ' The header fixes the width of column 10, but never below 40 pixels.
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

        ' Name the columns of DataGridView
        With DataGridView1
            ' These names are also the keys for Columns(name) lookups, so code that addresses a
            ' column by name must match them exactly, including the trailing spaces in "Menge  ",
            ' "EH " and "Bez.     ".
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
    ''' Gives the summary grid in Panel2 the same layout as the item grid. Column 11 is read-only
    ''' here as well, so only columns 12 to 23 stay editable at column level, and column 7 carries
    ''' the group heading.
    ''' </summary>
    Private Sub SetUpDataGridView2()
        ' Bind the DataGridView control to the SplitContainer.Panel2.
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView2)

        ' Add columns.
        Me.DataGridView2.ColumnCount = 24

        ' Sorting is off for the same reason as in DataGridView1: RowFormatGrid2 styles rows by
        ' their index modulo 3.
        For Each column As DataGridViewColumn In DataGridView2.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Change some settings to improve the control's appearance.
        Me.DataGridView2.RowsDefaultCellStyle.SelectionBackColor = Color.LightPink

        Me.DataGridView2.RowsDefaultCellStyle.BackColor = SettingsColor.Default.Grid2BackColor
        Me.DataGridView2.RowsDefaultCellStyle.SelectionForeColor = Color.Black

        With DataGridView2
            .Name = "dataGridView1"

            .BackgroundColor = SettingsColor.Default.Grid2BackColor
            .GridColor = SettingsColor.Default.Grid2GridColor
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            ' Column 7 and columns 11 to 23 again share the leftover width, bounded below by their
            ' minimum widths.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised

            .ColumnHeadersDefaultCellStyle.Font = SettingsFont.Default.Grid1FontPRA1PRA2

            .ColumnHeadersDefaultCellStyle.ForeColor = SettingsFont.Default.Grid2ColumHeaderFontColor

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            .ColumnHeadersDefaultCellStyle.BackColor = SettingsColor.Default.Grid2HeaderColor

            ' No row headers to display.
            .RowHeadersVisible = False
            .AutoSizeRowsMode =
                DataGridViewAutoSizeRowsMode.None

            ' Set selection mode.
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False

            'Set DefaultCellStyle Alignment für HG/OG/LG  usw.
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            ' Row styles take precedence over column styles. For the sum and share rows, the fonts
            ' and colours set by RowFormatGrid2 win over this Arial 10 and green.
            .Columns(0).DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            .Columns(0).DefaultCellStyle.ForeColor = Color.Green

            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter

            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns(10).DefaultCellStyle.ForeColor = Color.Gray
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(11).DefaultCellStyle.ForeColor = Color.Blue

            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            ' Unlike DataGridView1, column 11 (Basis) is read-only here too.
            .Columns(0).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(1).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(2).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(3).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(4).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(5).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(6).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(7).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(8).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(9).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(10).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein
            .Columns(11).ReadOnly = True                                         'Die Eingabe Soll ReadOnly sein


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

        ' Name the columns of DataGridView2
        With DataGridView2
            .Columns(0).Name = "Lfd. Nr."
            .Columns(1).Name = "HG"
            .Columns(2).Name = "OG"
            .Columns(3).Name = "LG"
            .Columns(4).Name = "Position"
            .Columns(5).Name = "Z"
            .Columns(6).Name = "W"
            ' In the summary grid, column 7 holds the text that GruppeDataGridView2 writes into
            ' Row(7): a group heading or "Gesamtsumme".
            .Columns(7).Name = "Zusammenstellung  HG  OG  LG"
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
    ''' Builds the totals grid above the item grid: the same 24 columns and names as the first grid,
    ''' all read-only, with the Grid3 colour settings.
    ''' </summary>
    Private Sub SetUpDataGridView3()
        ' Unlike the other two grids, this grid is not added to a SplitContainer panel here.
        Me.DataGridView3.ColumnCount = 24

        ' Sorting is off so the net, share and gross rows keep the indices 0, 1 and 2 that
        ' RowFormatGrid3 styles.
        For Each column As DataGridViewColumn In DataGridView3.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Me.DataGridView3.RowsDefaultCellStyle.SelectionBackColor = Color.LightPink
        Me.DataGridView3.RowsDefaultCellStyle.BackColor = SettingsColor.Default.Grid3BackColor
        Me.DataGridView3.RowsDefaultCellStyle.SelectionForeColor = Color.Black

        With DataGridView3
            .BackgroundColor = SettingsColor.Default.Grid3BackColor
            .GridColor = SettingsColor.Default.Grid3GridColor
            .ColumnHeadersDefaultCellStyle.Font = SettingsFont.Default.Grid1FontPRA1PRA2
            .ColumnHeadersDefaultCellStyle.ForeColor = SettingsFont.Default.Grid3ColumHeaderFontColor
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .ColumnHeadersDefaultCellStyle.BackColor = SettingsColor.Default.Grid3HeaderColor
            .RowHeadersVisible = False

            ' Columns 0 to 10 take their names from DataGridView1, so SetUpDataGridView1 must have
            ' run first. All eleven are sized to their header.
            For i As Integer = 0 To 10
                .Columns(i).Name = DataGridView1.Columns(i).Name
                .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            Next
            ' NotSet makes column 7 follow the grid's own AutoSizeColumnsMode instead of its
            ' header, and its copied name is then replaced by "Gesamtsumme".
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(7).Name = "Gesamtsumme"
            .Columns(7).MinimumWidth = ColWidthKurztext
            .Columns(10).MinimumWidth = 40
            .Columns(11).Name = "Basis"
            .Columns(11).MinimumWidth = ColWidthBasis
            .Columns(11).DefaultCellStyle.ForeColor = Color.Blue
            ' All twelve variant columns copy the VA names from DataGridView1 and share
            ' ColWidthVA01 as their minimum.
            For i As Integer = 12 To 23
                .Columns(i).Name = DataGridView1.Columns(i).Name
                .Columns(i).MinimumWidth = ColWidthVA01
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            Next
        End With

    End Sub

    ''' <summary>
    ''' Appends one six-row block for a position: PRA1, PRA2, EP, PP and Anteil (column 10 names
    ''' them) and a separator row. Column 11 holds the base prices, the variant columns 12 to 23
    ''' start at "0,00". Every cell gets a string, because the grid code reads Value.ToString.
    ''' </summary>
    Public Sub RowsDataGridView1(ByVal LfdPosNr As Integer, ByVal HG As String, ByVal OG As String, ByVal LG As String, ByVal Pos As String, ByVal Z As String, ByVal W As String, ByVal Kurztext As String, ByVal Menge As String, ByVal EH As String, ByVal BasisPRA1 As String, ByVal BasisPRA2 As String, ByVal BasisEP As String, ByVal BasisPP As String)
        ' Twelve "0,00" strings, written with a decimal comma like every default number in the
        ' grids, fill both the PRA1 and the PRA2 argument lists. A new position therefore starts
        ' with every variant price at zero.
        Dim Leer(11) As String
        For i As Integer = 0 To 11
            Leer(i) = "0,00"
        Next
        RowsDataGridView1_Pro(LfdPosNr, HG, OG, LG, Pos, Z, W, Kurztext, Menge, EH, BasisPRA1, BasisPRA2, BasisEP, BasisPP,
                              Leer(0), Leer(1), Leer(2), Leer(3), Leer(4), Leer(5), Leer(6), Leer(7), Leer(8), Leer(9), Leer(10), Leer(11),
                              Leer(0), Leer(1), Leer(2), Leer(3), Leer(4), Leer(5), Leer(6), Leer(7), Leer(8), Leer(9), Leer(10), Leer(11))
    End Sub

    ''' <summary>
    ''' The same block with the PRA1 and PRA2 prices of the twelve variants filled in (a project
    ''' being opened). EP, PP and Anteil of the variants start at "0,00" and are calculated after
    ''' loading.
    ''' </summary>
    Public Sub RowsDataGridView1_Pro(ByVal LfdPosNr As Integer, ByVal HG As String, ByVal OG As String, ByVal LG As String, ByVal Pos As String, ByVal Z As String, ByVal W As String, ByVal Kurztext As String, ByVal Menge As String, ByVal EH As String, ByVal BasisPRA1 As String, ByVal BasisPRA2 As String, ByVal BasisEP As String, ByVal BasisPP As String,
                                     ByVal PRA1VA01 As String, ByVal PRA1VA02 As String, ByVal PRA1VA03 As String, ByVal PRA1VA04 As String, ByVal PRA1VA05 As String, ByVal PRA1VA06 As String, ByVal PRA1VA07 As String, ByVal PRA1VA08 As String, ByVal PRA1VA09 As String, ByVal PRA1VA10 As String, ByVal PRA1VA11 As String, ByVal PRA1VA12 As String,
                                     ByVal PRA2VA01 As String, ByVal PRA2VA02 As String, ByVal PRA2VA03 As String, ByVal PRA2VA04 As String, ByVal PRA2VA05 As String, ByVal PRA2VA06 As String, ByVal PRA2VA07 As String, ByVal PRA2VA08 As String, ByVal PRA2VA09 As String, ByVal PRA2VA10 As String, ByVal PRA2VA11 As String, ByVal PRA2VA12 As String)
        ' These are parallel arrays indexed by the row within the block. Zeile 0 to 5 picks the
        ' label for column 10 and the Basis value for column 11; Anteil starts at "100,00", and
        ' the separator row gets empty strings.
        Dim Bez() As String = {"PRA1", "PRA2", "EP", "PP", "Anteil", ""}
        Dim Basis() As String = {BasisPRA1, BasisPRA2, BasisEP, BasisPP, "100,00", ""}
        Dim PRA1() As String = {PRA1VA01, PRA1VA02, PRA1VA03, PRA1VA04, PRA1VA05, PRA1VA06, PRA1VA07, PRA1VA08, PRA1VA09, PRA1VA10, PRA1VA11, PRA1VA12}
        Dim PRA2() As String = {PRA2VA01, PRA2VA02, PRA2VA03, PRA2VA04, PRA2VA05, PRA2VA06, PRA2VA07, PRA2VA08, PRA2VA09, PRA2VA10, PRA2VA11, PRA2VA12}

        ' Each call appends six rows in order. As long as rows reach DataGridView1 only through
        ' here, position n (counting from 0) occupies rows 6n to 6n+5. For example, the third
        ' position's EP row is row 14, and 14 Mod 6 = 2 is the case RowFormatGrid1 matches for EP.
        For Zeile As Integer = 0 To 5
            Dim Row(0 To 23) As String
            For i As Integer = 0 To 23
                Row(i) = ""
            Next
            ' Only the first row of the block carries the position data; the other five leave
            ' columns 0 to 9 empty.
            If Zeile = 0 Then
                ' The running number is stored as text, e.g. 3 becomes "3".
                Row(0) = LfdPosNr.ToString   'Lfd POSNR
                Row(1) = HG
                Row(2) = OG
                Row(3) = LG
                Row(4) = Pos
                Row(5) = Z
                Row(6) = W
                Row(7) = Kurztext
                Row(8) = Menge
                Row(9) = EH
            End If
            Row(10) = Bez(Zeile)
            Row(11) = Basis(Zeile)
            ' Rows 0 and 1 take the variant PRA1 and PRA2 prices by index, VA01 in column 12 up to
            ' VA12 in column 23. Rows 2 to 4 start at "0,00", and the separator row (Zeile 5)
            ' keeps empty variant cells.
            If Zeile < 5 Then
                For i As Integer = 0 To 11
                    Select Case Zeile
                        Case 0 : Row(12 + i) = PRA1(i)
                        Case 1 : Row(12 + i) = PRA2(i)
                        Case Else : Row(12 + i) = "0,00"
                    End Select
                Next
            End If
            ' Each row is built complete and only then added, so the grid never holds a
            ' half-filled row.
            DataGridView1.Rows.Add(NeueZeile(DataGridView1, Row))
        Next
    End Sub

    ''' <summary>
    ''' Appends the three rows of one group to the summary grid: the "Summe" row with the group
    ''' numbers, the heading in column 7 and the base sum, the share row and a blank row. Only
    ''' the level's own heading and sum are given, the others are empty.
    ''' </summary>
    Public Sub RowsDataGridView2(ByVal HG As String, ByVal OG As String, ByVal LG As String, ByVal ÜHG As String, ByVal ÜOG As String, ByVal ÜLG As String, ByVal SummeHG As String, ByVal SummeOG As String, ByVal SummeLG As String)
        ' The three heading arguments are joined without a separator, so the caller puts text in
        ' just one of them; two non-empty ones would run together, e.g. "A" and "B" give "AB". The
        ' three sums are joined the same way, and if all are empty GruppeDataGridView2 writes
        ' "0,00".
        GruppeDataGridView2(HG, OG, LG, ÜHG & ÜOG & ÜLG, "Summe", SummeHG & SummeOG & SummeLG)
    End Sub

    ''' <summary>
    ''' The closing group of the summary grid: the net total of the whole list.
    ''' </summary>
    Public Sub RowsDataGridView2Summe()
        ' Two spaces go into the group columns and the base starts at "0,00". The closing block
        ' has the same three-row shape, so the index modulo 3 in RowFormatGrid2 still matches it.
        GruppeDataGridView2("  ", "  ", "  ", "Gesamtsumme", "Netto", "0,00")
    End Sub

    ''' <summary>
    ''' Writes one three-row group: Zeile 0 is the sum row, 1 the share row and 2 the blank row.
    ''' </summary>
    Private Sub GruppeDataGridView2(ByVal HG As String, ByVal OG As String, ByVal LG As String, ByVal Text As String, ByVal Bez As String, ByVal Summe As String)
        For Zeile As Integer = 0 To 2
            Dim Row(0 To 23) As String
            For i As Integer = 0 To 23
                ' Columns 11 to 23 of the sum and share rows start at "0,00"; the blank row and
                ' columns 0 to 10 start empty.
                Row(i) = If(Zeile < 2 And i > 10, "0,00", "")
            Next
            If Zeile = 0 Then
                Row(1) = HG
                Row(2) = OG
                Row(3) = LG
                Row(7) = Text
                Row(10) = Bez
                ' An empty sum becomes "0,00", so the base cell of a sum row always holds a number
                ' string.
                Row(11) = If(Summe = "", "0,00", Summe)
            ElseIf Zeile = 1 Then
                Row(10) = "Anteil"
                Row(11) = "100,00"
            End If
            ' Groups are appended in threes, so group n (counting from 0) covers rows 3n to 3n+2,
            ' which RowFormatGrid2 depends on.
            DataGridView2.Rows.Add(NeueZeile(DataGridView2, Row))
        Next
    End Sub

    ''' <summary>
    ''' The three total rows: net sum, share of the base in percent and gross (net plus 20 %).
    ''' </summary>
    Public Sub RowsDataGridView3()
        ' Every column from 11 up starts at "0,00" in all three rows, except the Anteil row, whose
        ' base starts at "100,00".
        Dim Bez() As String = {"Netto", "Anteil", "Brutto"}
        For Zeile As Integer = 0 To 2
            Dim Row(0 To 23) As String
            For i As Integer = 0 To 23
                Row(i) = If(i > 10, "0,00", "")
            Next
            Row(10) = Bez(Zeile)
            If Zeile = 1 Then Row(11) = "100,00"
            ' Each call appends three more rows, but RowFormatGrid3 styles only rows 0 to 2.
            DataGridView3.Rows.Add(NeueZeile(DataGridView3, Row))
        Next
    End Sub

    ''' <summary>
    ''' Fonts and colours of the five value rows of every block, and the separator rows: read-only,
    ''' in the separator colour and My.Settings.HzwischenPositionen high.
    ''' </summary>
    Public Sub RowFormatGrid1()
        ' Styles depend only on the row index modulo 6, so this is right only when DataGridView1
        ' holds whole six-row blocks from row 0. It can be called again after rows are added,
        ' because it reapplies every style from the top.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            With DataGridView1.Rows(i)
                Select Case i Mod 6
                    Case 0, 1
                        .DefaultCellStyle.Font = SettingsFont.Default.Grid1FontPRA1PRA2
                        .DefaultCellStyle.ForeColor = SettingsFont.Default.Grid1FontPRA1PRA2Color
                    Case 2
                        .DefaultCellStyle.Font = SettingsFont.Default.Grid1FontEP
                        .DefaultCellStyle.ForeColor = SettingsFont.Default.Grid1FontEPColor
                    Case 3
                        .DefaultCellStyle.Font = SettingsFont.Default.Grid1FontPP
                        .DefaultCellStyle.ForeColor = SettingsFont.Default.Grid1FontPPColor
                    Case 4
                        .DefaultCellStyle.Font = SettingsFont.Default.Grid1FontAnteil
                        .DefaultCellStyle.ForeColor = SettingsFont.Default.Grid1FontAnteilColor
                    Case 5
                        ' Separator rows are locked as a whole and get their own colour and
                        ' height. AutoSizeRowsMode None keeps that height from being recalculated.
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = SettingsColor.Default.ZwischenPositionen
                        .Height = My.Settings.HzwischenPositionen
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' Fonts and colours of the summary grid: group sums and their shares; the blank rows are
    ''' read-only, and so are the share rows.
    ''' </summary>
    Public Sub RowFormatGrid2()
        ' Styles follow the row index modulo 3, matching the sum, share and blank rows of every
        ' group written by GruppeDataGridView2, including the closing Gesamtsumme group.
        For i As Integer = 0 To DataGridView2.Rows.Count - 1
            With DataGridView2.Rows(i)
                Select Case i Mod 3
                    Case 0
                        .DefaultCellStyle.Font = SettingsFont.Default.Grid2FontGruppensumme
                        .DefaultCellStyle.ForeColor = SettingsFont.Default.Grid2FontGruppensummeColor
                    Case 1
                        .DefaultCellStyle.Font = SettingsFont.Default.Grid2FontAnteilGruppensumme
                        .DefaultCellStyle.ForeColor = SettingsFont.Default.Grid2FontAnteilGruppensummeColor
                        ' Share rows are locked as a whole, while sum rows stay editable in
                        ' columns 12 to 23.
                        .ReadOnly = True
                    Case 2
                        .ReadOnly = True
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' Fonts and colours of the three total rows.
    ''' </summary>
    Public Sub RowFormatGrid3()
        ' Rows 0 to 2 are indexed directly, so RowsDataGridView3 must have run first; with fewer
        ' than three rows, Rows(2) throws an ArgumentOutOfRangeException.
        With DataGridView3
            .Rows(0).DefaultCellStyle.Font = SettingsFont.Default.Grid3FontGesamtsumme
            .Rows(0).DefaultCellStyle.ForeColor = SettingsFont.Default.Grid3FontGesamtsummeColor
            .Rows(1).DefaultCellStyle.Font = SettingsFont.Default.Grid3FontAnteilGesamtsumme
            .Rows(1).DefaultCellStyle.ForeColor = SettingsFont.Default.Grid3FontAnteilGesamtsummeColor
            .Rows(2).DefaultCellStyle.Font = SettingsFont.Default.Grid3FontGesamtsummeBrutto
            .Rows(2).DefaultCellStyle.ForeColor = SettingsFont.Default.Grid3FontGesamtsummeBruttoColor
        End With
    End Sub

    ''' <summary>
    ''' A row of Zelle cells that already hold the values when it is added, so that the events
    ''' raised by adding it (CellEnter of a new current cell) read filled cells.
    ''' </summary>
    Private Function NeueZeile(ByVal Grid As DataGridView, ByVal Werte() As String) As DataGridViewRow
        ' The row is filled before it joins a grid, and Rows.Add then takes it as it is. Callers
        ' pass 24 values, one per column, so value n lands in column n.
        Dim Zeile As New DataGridViewRow
        For Each Wert As String In Werte
            ' Each value becomes one Zelle cell, in array order.
            Zeile.Cells.Add(New Zelle With {.Value = Wert})
        Next
        Return Zeile
    End Function

End Class
