<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
  Inherits System.Windows.Forms.Form

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.DataGridView1 = New System.Windows.Forms.DataGridView()
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
    Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.ProjektÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ProjektEntladenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SpeichernunterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ProjektAngebotsabgabeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ProjektDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.FüllenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.DurchrechnenDerAktiviertenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.PositionenAngleichenEINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.PositionenAngleichenEINKurztextEHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.Form7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.PositionenAngleichenAUSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AlleGesperrtenPositionenAufhebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.EtikettendruckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.DruckZusammenstellungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.NullwerteFarbigAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AnzeigeMINWerteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.BillistpreiseInBasisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.InhaltToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
    Me.PrüfeAufNeueVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel14 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
    Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel13 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.DataGridView2 = New System.Windows.Forms.DataGridView()
    Me.DataGridView3 = New System.Windows.Forms.DataGridView()
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
    Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.MenuStrip1.SuspendLayout()
    Me.StatusStrip1.SuspendLayout()
    CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    Me.SuspendLayout()
    '
    'DataGridView1
    '
    Me.DataGridView1.AllowUserToAddRows = False
    Me.DataGridView1.AllowUserToDeleteRows = False
    Me.DataGridView1.AllowUserToResizeColumns = False
    Me.DataGridView1.AllowUserToResizeRows = False
    Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle1.NullValue = Nothing
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
    DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.Format = "N2"
    DataGridViewCellStyle2.NullValue = "0,00"
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
    Me.DataGridView1.Location = New System.Drawing.Point(0, 115)
    Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
    Me.DataGridView1.MultiSelect = False
    Me.DataGridView1.Name = "DataGridView1"
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle3.BackColor = System.Drawing.Color.SkyBlue
    DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
    Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.DataGridView1.RowTemplate.Height = 24
    Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridView1.Size = New System.Drawing.Size(1843, 555)
    Me.DataGridView1.TabIndex = 0
    '
    'MenuStrip1
    '
    Me.MenuStrip1.AutoSize = False
    Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
    Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
    Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MenuStrip1.GripMargin = New System.Windows.Forms.Padding(0)
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExtrasToolStripMenuItem, Me.HilfeToolStripMenuItem})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(0)
    Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
    Me.MenuStrip1.Size = New System.Drawing.Size(1488, 30)
    Me.MenuStrip1.TabIndex = 4
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'DateiToolStripMenuItem
    '
    Me.DateiToolStripMenuItem.BackColor = System.Drawing.SystemColors.ActiveBorder
    Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.toolStripSeparator, Me.ProjektÖffnenToolStripMenuItem, Me.ProjektEntladenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.SpeichernunterToolStripMenuItem, Me.ProjektAngebotsabgabeToolStripMenuItem, Me.ProjektDruckenToolStripMenuItem, Me.toolStripSeparator2, Me.BeendenToolStripMenuItem})
    Me.DateiToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
    Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
    Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(51, 30)
    Me.DateiToolStripMenuItem.Text = "Projekt"
    '
    'NeuToolStripMenuItem
    '
    Me.NeuToolStripMenuItem.Image = CType(resources.GetObject("NeuToolStripMenuItem.Image"), System.Drawing.Image)
    Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
    Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.NeuToolStripMenuItem.Text = "&Basis Daten einlesen (B2063, A2063)"
    Me.NeuToolStripMenuItem.ToolTipText = "Einlesen der Basis aus einem Datenträger im Format" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ÖN B2063/1996 oder ÖN A2063/2009 mit oder ohne Preise. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Einheitspreise de" & _
        "r Basis können auch händisch eingegeben oder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "generiert werden."
    '
    'toolStripSeparator
    '
    Me.toolStripSeparator.Name = "toolStripSeparator"
    Me.toolStripSeparator.Size = New System.Drawing.Size(251, 6)
    '
    'ProjektÖffnenToolStripMenuItem
    '
    Me.ProjektÖffnenToolStripMenuItem.Image = CType(resources.GetObject("ProjektÖffnenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.ProjektÖffnenToolStripMenuItem.Name = "ProjektÖffnenToolStripMenuItem"
    Me.ProjektÖffnenToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ProjektÖffnenToolStripMenuItem.Text = "Projekt öffnen"
    Me.ProjektÖffnenToolStripMenuItem.ToolTipText = "Einlesen einer V-Dat ÖNORM Projektdatei (Endung *.VD). Es wird das" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Projekt mit allen individuell vorgegebenen Varian" & _
        "tennamen eingelesen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Basisformat wahlweise ÖN A2063 oder ÖN B2063. "
    '
    'ProjektEntladenToolStripMenuItem
    '
    Me.ProjektEntladenToolStripMenuItem.Image = CType(resources.GetObject("ProjektEntladenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.ProjektEntladenToolStripMenuItem.Name = "ProjektEntladenToolStripMenuItem"
    Me.ProjektEntladenToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ProjektEntladenToolStripMenuItem.Text = "Projekt entladen"
    Me.ProjektEntladenToolStripMenuItem.ToolTipText = "Das Entladen des Projektes erfolgt ohne das Projekt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zu löschen. Es wird nur aus dem Programm entladen."
    '
    'SpeichernToolStripMenuItem
    '
    Me.SpeichernToolStripMenuItem.Image = CType(resources.GetObject("SpeichernToolStripMenuItem.Image"), System.Drawing.Image)
    Me.SpeichernToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
    Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.SpeichernToolStripMenuItem.Text = "&Projekt Speichern"
    Me.SpeichernToolStripMenuItem.ToolTipText = "Wenn noch kein Projektname vorhanden ist, erfolgt die " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Abfrage ""Speichern unter"". Sollte ei" & _
        "n Projekt geladen worden sein," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erfolgt die Speicherung unter den aktuellen Namen."
    '
    'SpeichernunterToolStripMenuItem
    '
    Me.SpeichernunterToolStripMenuItem.Image = CType(resources.GetObject("SpeichernunterToolStripMenuItem.Image"), System.Drawing.Image)
    Me.SpeichernunterToolStripMenuItem.Name = "SpeichernunterToolStripMenuItem"
    Me.SpeichernunterToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.SpeichernunterToolStripMenuItem.Text = "Projekt Speichern &unter"
    Me.SpeichernunterToolStripMenuItem.ToolTipText = "Das Projekt kann jederzeit unter einen anderen Namen auf einen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anderen Ort der Festplatte gespei" & _
        "chert werden. Der Startordner kann" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unter Einstellungen gespeichert werden."
    '
    'ProjektAngebotsabgabeToolStripMenuItem
    '
    Me.ProjektAngebotsabgabeToolStripMenuItem.Image = CType(resources.GetObject("ProjektAngebotsabgabeToolStripMenuItem.Image"), System.Drawing.Image)
    Me.ProjektAngebotsabgabeToolStripMenuItem.Name = "ProjektAngebotsabgabeToolStripMenuItem"
    Me.ProjektAngebotsabgabeToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ProjektAngebotsabgabeToolStripMenuItem.Text = "Ausgabedatenvorgabe"
    Me.ProjektAngebotsabgabeToolStripMenuItem.ToolTipText = "Das Angebotsabgabedatum kann, wenn nicht am Datenträger der" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Basis vorhanden händisch eingegeben werden" & _
        "."
    '
    'ProjektDruckenToolStripMenuItem
    '
    Me.ProjektDruckenToolStripMenuItem.Image = CType(resources.GetObject("ProjektDruckenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.ProjektDruckenToolStripMenuItem.Name = "ProjektDruckenToolStripMenuItem"
    Me.ProjektDruckenToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.ProjektDruckenToolStripMenuItem.Text = "Projekt drucken"
    Me.ProjektDruckenToolStripMenuItem.ToolTipText = "Druck des Projektes im Format A4 (Querformat). "
    '
    'toolStripSeparator2
    '
    Me.toolStripSeparator2.Name = "toolStripSeparator2"
    Me.toolStripSeparator2.Size = New System.Drawing.Size(251, 6)
    '
    'BeendenToolStripMenuItem
    '
    Me.BeendenToolStripMenuItem.Image = CType(resources.GetObject("BeendenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
    Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
    Me.BeendenToolStripMenuItem.Text = "&Programm beenden"
    Me.BeendenToolStripMenuItem.ToolTipText = "Beenden des Programms. Sollte das Projekt noch nicht gespeichert sein," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erfolgt eine Sicherhei" & _
        "tsabfrage."
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FüllenToolStripMenuItem, Me.DurchrechnenDerAktiviertenToolStripMenuItem, Me.PositionenAngleichenEINToolStripMenuItem, Me.PositionenAngleichenEINKurztextEHToolStripMenuItem, Me.Form7ToolStripMenuItem, Me.PositionenAngleichenAUSToolStripMenuItem, Me.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem, Me.AlleGesperrtenPositionenAufhebenToolStripMenuItem, Me.EtikettendruckToolStripMenuItem, Me.DruckZusammenstellungToolStripMenuItem, Me.NullwerteFarbigAnzeigenToolStripMenuItem, Me.AnzeigeMINWerteToolStripMenuItem, Me.SuchenToolStripMenuItem, Me.BillistpreiseInBasisToolStripMenuItem})
    Me.ToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(71, 30)
    Me.ToolStripMenuItem1.Text = "Bearbeiten"
    '
    'FüllenToolStripMenuItem
    '
    Me.FüllenToolStripMenuItem.Image = CType(resources.GetObject("FüllenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.FüllenToolStripMenuItem.Name = "FüllenToolStripMenuItem"
    Me.FüllenToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.FüllenToolStripMenuItem.Text = "Löschen Spalte"
    Me.FüllenToolStripMenuItem.ToolTipText = "Löschen aller Positionen einer Variante in der" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "eine Zelle markiert sein muss."
    '
    'DurchrechnenDerAktiviertenToolStripMenuItem
    '
    Me.DurchrechnenDerAktiviertenToolStripMenuItem.Image = CType(resources.GetObject("DurchrechnenDerAktiviertenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.DurchrechnenDerAktiviertenToolStripMenuItem.Name = "DurchrechnenDerAktiviertenToolStripMenuItem"
    Me.DurchrechnenDerAktiviertenToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.DurchrechnenDerAktiviertenToolStripMenuItem.Text = "Durchrechnen Spalte "
    Me.DurchrechnenDerAktiviertenToolStripMenuItem.ToolTipText = "Manueller Start für das neu Durchrechnen einer Variante." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Normalerweise werden die Varianten bei Ände" & _
        "rung eines" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Preises immer automatisch durchgerechnet."
    '
    'PositionenAngleichenEINToolStripMenuItem
    '
    Me.PositionenAngleichenEINToolStripMenuItem.Image = CType(resources.GetObject("PositionenAngleichenEINToolStripMenuItem.Image"), System.Drawing.Image)
    Me.PositionenAngleichenEINToolStripMenuItem.Name = "PositionenAngleichenEINToolStripMenuItem"
    Me.PositionenAngleichenEINToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.PositionenAngleichenEINToolStripMenuItem.Text = "Positionen angleichen EIN-schalten (Pos Z Kurztext EH) Standard"
    Me.PositionenAngleichenEINToolStripMenuItem.ToolTipText = "Kennzeichnung aller Mehrfachpositionen mit den " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vergleichskriterium Pos Z Kurztext EH."
    '
    'PositionenAngleichenEINKurztextEHToolStripMenuItem
    '
    Me.PositionenAngleichenEINKurztextEHToolStripMenuItem.Image = CType(resources.GetObject("PositionenAngleichenEINKurztextEHToolStripMenuItem.Image"), System.Drawing.Image)
    Me.PositionenAngleichenEINKurztextEHToolStripMenuItem.Name = "PositionenAngleichenEINKurztextEHToolStripMenuItem"
    Me.PositionenAngleichenEINKurztextEHToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.PositionenAngleichenEINKurztextEHToolStripMenuItem.Text = "Positionen angleichen EIN-schalten (Kurztext EH)"
    Me.PositionenAngleichenEINKurztextEHToolStripMenuItem.ToolTipText = "Kennzeichnung aller Mehrfachpositionen mit den " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vergleichskriterium Kurztext EH."
    '
    'Form7ToolStripMenuItem
    '
    Me.Form7ToolStripMenuItem.Image = My.Resources.Resources.Test
    Me.Form7ToolStripMenuItem.Name = "Form7ToolStripMenuItem"
    Me.Form7ToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.Form7ToolStripMenuItem.Text = "Positionen angleichen EIN-schalten (mit zusätzlichen Spezialkriterien)"
    '
    'PositionenAngleichenAUSToolStripMenuItem
    '
    Me.PositionenAngleichenAUSToolStripMenuItem.Image = CType(resources.GetObject("PositionenAngleichenAUSToolStripMenuItem.Image"), System.Drawing.Image)
    Me.PositionenAngleichenAUSToolStripMenuItem.Name = "PositionenAngleichenAUSToolStripMenuItem"
    Me.PositionenAngleichenAUSToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.PositionenAngleichenAUSToolStripMenuItem.Text = "Positionen angleichen AUS-schalten (nur bedingt zu empfehlen)"
    Me.PositionenAngleichenAUSToolStripMenuItem.ToolTipText = "Das Ausschalten der Funktion Angleichen sollte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nur in Ausnahmefällen oder vor Fertigstellun" & _
        "g" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Variante für gezielte Änderung einzelner" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Positionen erfolgen."
    '
    'AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem
    '
    Me.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.Image = CType(resources.GetObject("AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.Name = "AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem"
    Me.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.Text = "Alle Pos mit Preise markieren und sperren"
    Me.AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem.ToolTipText = "Alle Preise der markierten Variante sperren. "
    '
    'AlleGesperrtenPositionenAufhebenToolStripMenuItem
    '
    Me.AlleGesperrtenPositionenAufhebenToolStripMenuItem.Image = CType(resources.GetObject("AlleGesperrtenPositionenAufhebenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.AlleGesperrtenPositionenAufhebenToolStripMenuItem.Name = "AlleGesperrtenPositionenAufhebenToolStripMenuItem"
    Me.AlleGesperrtenPositionenAufhebenToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.AlleGesperrtenPositionenAufhebenToolStripMenuItem.Text = "Alle gesperrten Positionen aufheben"
    Me.AlleGesperrtenPositionenAufhebenToolStripMenuItem.ToolTipText = "Alle gesperrten Positionen aufheben."
    '
    'EtikettendruckToolStripMenuItem
    '
    Me.EtikettendruckToolStripMenuItem.Image = CType(resources.GetObject("EtikettendruckToolStripMenuItem.Image"), System.Drawing.Image)
    Me.EtikettendruckToolStripMenuItem.Name = "EtikettendruckToolStripMenuItem"
    Me.EtikettendruckToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.EtikettendruckToolStripMenuItem.Text = "Druck Etiketten Zweckform Nr.3490 (3x8)"
    Me.EtikettendruckToolStripMenuItem.ToolTipText = "Ausdruck aller Varianten auf Etiketten (je 2 Stück)"
    '
    'DruckZusammenstellungToolStripMenuItem
    '
    Me.DruckZusammenstellungToolStripMenuItem.Image = CType(resources.GetObject("DruckZusammenstellungToolStripMenuItem.Image"), System.Drawing.Image)
    Me.DruckZusammenstellungToolStripMenuItem.Name = "DruckZusammenstellungToolStripMenuItem"
    Me.DruckZusammenstellungToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.DruckZusammenstellungToolStripMenuItem.Text = "Druck Zusammenstellung"
    Me.DruckZusammenstellungToolStripMenuItem.ToolTipText = "Ausdruck der Zusammenstellung (Reihung aller Varianten mit Basis)."
    '
    'NullwerteFarbigAnzeigenToolStripMenuItem
    '
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.AutoToolTip = True
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.Image = CType(resources.GetObject("NullwerteFarbigAnzeigenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.Name = "NullwerteFarbigAnzeigenToolStripMenuItem"
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.ShowShortcutKeys = False
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.Text = "Gleiche Preise (Hintergrundfarbe Kennzeichnung)"
    Me.NullwerteFarbigAnzeigenToolStripMenuItem.ToolTipText = "Bei Aktivierung werden alle Preise, welche bei den Varianten gleich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit jenen der Basis sind" & _
        ", mit hellgrauen Hintergrund dargestellt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Dient nur der" & _
        " Übersicht) "
    '
    'AnzeigeMINWerteToolStripMenuItem
    '
    Me.AnzeigeMINWerteToolStripMenuItem.Image = CType(resources.GetObject("AnzeigeMINWerteToolStripMenuItem.Image"), System.Drawing.Image)
    Me.AnzeigeMINWerteToolStripMenuItem.Name = "AnzeigeMINWerteToolStripMenuItem"
    Me.AnzeigeMINWerteToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.AnzeigeMINWerteToolStripMenuItem.Text = "Anzeige MIN Werte (Hintergrundfarbe gelb)"
    '
    'SuchenToolStripMenuItem
    '
    Me.SuchenToolStripMenuItem.Image = CType(resources.GetObject("SuchenToolStripMenuItem.Image"), System.Drawing.Image)
    Me.SuchenToolStripMenuItem.Name = "SuchenToolStripMenuItem"
    Me.SuchenToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.SuchenToolStripMenuItem.Text = "Suchen"
    '
    'BillistpreiseInBasisToolStripMenuItem
    '
    Me.BillistpreiseInBasisToolStripMenuItem.Image = CType(resources.GetObject("BillistpreiseInBasisToolStripMenuItem.Image"), System.Drawing.Image)
    Me.BillistpreiseInBasisToolStripMenuItem.Name = "BillistpreiseInBasisToolStripMenuItem"
    Me.BillistpreiseInBasisToolStripMenuItem.Size = New System.Drawing.Size(405, 22)
    Me.BillistpreiseInBasisToolStripMenuItem.Text = "Preisspiegel"
    '
    'ExtrasToolStripMenuItem
    '
    Me.ExtrasToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
    Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(82, 30)
    Me.ExtrasToolStripMenuItem.Text = "Einstellungen"
    '
    'HilfeToolStripMenuItem
    '
    Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InhaltToolStripMenuItem, Me.toolStripSeparator5, Me.PrüfeAufNeueVersionToolStripMenuItem, Me.InfoToolStripMenuItem})
    Me.HilfeToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
    Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
    Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(40, 30)
    Me.HilfeToolStripMenuItem.Text = "&Hilfe"
    '
    'InhaltToolStripMenuItem
    '
    Me.InhaltToolStripMenuItem.Image = CType(resources.GetObject("InhaltToolStripMenuItem.Image"), System.Drawing.Image)
    Me.InhaltToolStripMenuItem.Name = "InhaltToolStripMenuItem"
    Me.InhaltToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
    Me.InhaltToolStripMenuItem.Text = "Hilfedatei öffnen"
    Me.InhaltToolStripMenuItem.ToolTipText = "Öffnet die Hilfedatei"
    '
    'toolStripSeparator5
    '
    Me.toolStripSeparator5.Name = "toolStripSeparator5"
    Me.toolStripSeparator5.Size = New System.Drawing.Size(183, 6)
    '
    'PrüfeAufNeueVersionToolStripMenuItem
    '
    Me.PrüfeAufNeueVersionToolStripMenuItem.Image = My.Resources.Resources.Test
    Me.PrüfeAufNeueVersionToolStripMenuItem.Name = "PrüfeAufNeueVersionToolStripMenuItem"
    Me.PrüfeAufNeueVersionToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
    Me.PrüfeAufNeueVersionToolStripMenuItem.Text = "Prüfe auf neue Version"
    '
    'InfoToolStripMenuItem
    '
    Me.InfoToolStripMenuItem.Image = CType(resources.GetObject("InfoToolStripMenuItem.Image"), System.Drawing.Image)
    Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
    Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
    Me.InfoToolStripMenuItem.Text = "Info..."
    Me.InfoToolStripMenuItem.ToolTipText = "Programmversion ...."
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.StatusStrip1.AutoSize = False
    Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
    Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
    Me.StatusStrip1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.StatusStrip1.GripMargin = New System.Windows.Forms.Padding(0)
    Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(10, 10)
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.ToolStripStatusLabel8, Me.ToolStripStatusLabel9, Me.ToolStripStatusLabel10, Me.ToolStripStatusLabel14, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel11, Me.ToolStripStatusLabel13, Me.ToolStripStatusLabel12})
    Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
    Me.StatusStrip1.Location = New System.Drawing.Point(4, 1012)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
    Me.StatusStrip1.ShowItemToolTips = True
    Me.StatusStrip1.Size = New System.Drawing.Size(1832, 34)
    Me.StatusStrip1.SizingGrip = False
    Me.StatusStrip1.Stretch = False
    Me.StatusStrip1.TabIndex = 5
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'ToolStripStatusLabel1
    '
    Me.ToolStripStatusLabel1.AutoSize = False
    Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
    Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(40, 14)
    Me.ToolStripStatusLabel1.Text = "000"
    Me.ToolStripStatusLabel1.ToolTipText = "Aktuelle Position"
    '
    'ToolStripStatusLabel2
    '
    Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
    Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(22, 29)
    Me.ToolStripStatusLabel2.Text = "  /  "
    '
    'ToolStripStatusLabel3
    '
    Me.ToolStripStatusLabel3.AutoSize = False
    Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
    Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(40, 14)
    Me.ToolStripStatusLabel3.Text = "000"
    Me.ToolStripStatusLabel3.ToolTipText = "Anzahl der Positionen"
    '
    'ToolStripStatusLabel4
    '
    Me.ToolStripStatusLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
    Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(65, 29)
    Me.ToolStripStatusLabel4.Text = "   Positionen"
    '
    'ToolStripStatusLabel5
    '
    Me.ToolStripStatusLabel5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
    Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(37, 29)
    Me.ToolStripStatusLabel5.Text = "          "
    '
    'ToolStripStatusLabel6
    '
    Me.ToolStripStatusLabel6.AutoSize = False
    Me.ToolStripStatusLabel6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
    Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(99, 14)
    Me.ToolStripStatusLabel6.Text = "Spalte:"
    '
    'ToolStripStatusLabel7
    '
    Me.ToolStripStatusLabel7.AutoSize = False
    Me.ToolStripStatusLabel7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
    Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(35, 14)
    Me.ToolStripStatusLabel7.Text = "000"
    Me.ToolStripStatusLabel7.ToolTipText = "Spalte"
    '
    'ToolStripStatusLabel8
    '
    Me.ToolStripStatusLabel8.AutoSize = False
    Me.ToolStripStatusLabel8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
    Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(91, 14)
    Me.ToolStripStatusLabel8.Text = "Zeile:"
    '
    'ToolStripStatusLabel9
    '
    Me.ToolStripStatusLabel9.AutoSize = False
    Me.ToolStripStatusLabel9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
    Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(40, 14)
    Me.ToolStripStatusLabel9.Text = "00"
    Me.ToolStripStatusLabel9.ToolTipText = "Zeile"
    '
    'ToolStripStatusLabel10
    '
    Me.ToolStripStatusLabel10.AutoSize = False
    Me.ToolStripStatusLabel10.BackColor = System.Drawing.Color.Transparent
    Me.ToolStripStatusLabel10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
    Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(37, 14)
    Me.ToolStripStatusLabel10.Tag = "Label10"
    Me.ToolStripStatusLabel10.Text = "          "
    '
    'ToolStripStatusLabel14
    '
    Me.ToolStripStatusLabel14.AutoSize = False
    Me.ToolStripStatusLabel14.BackColor = System.Drawing.Color.Transparent
    Me.ToolStripStatusLabel14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel14.Name = "ToolStripStatusLabel14"
    Me.ToolStripStatusLabel14.Size = New System.Drawing.Size(100, 14)
    Me.ToolStripStatusLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ToolStripProgressBar1
    '
    Me.ToolStripProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.ToolStripProgressBar1.AutoSize = False
    Me.ToolStripProgressBar1.BackColor = System.Drawing.SystemColors.ActiveCaption
    Me.ToolStripProgressBar1.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
    Me.ToolStripProgressBar1.Margin = New System.Windows.Forms.Padding(370, 0, 0, 0)
    Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
    Me.ToolStripProgressBar1.Size = New System.Drawing.Size(188, 24)
    Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
    Me.ToolStripProgressBar1.Visible = False
    '
    'ToolStripStatusLabel11
    '
    Me.ToolStripStatusLabel11.BackColor = System.Drawing.Color.LightSteelBlue
    Me.ToolStripStatusLabel11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
    Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(0, 29)
    '
    'ToolStripStatusLabel13
    '
    Me.ToolStripStatusLabel13.BackColor = System.Drawing.Color.Transparent
    Me.ToolStripStatusLabel13.Name = "ToolStripStatusLabel13"
    Me.ToolStripStatusLabel13.Size = New System.Drawing.Size(94, 29)
    Me.ToolStripStatusLabel13.Text = "                             "
    '
    'ToolStripStatusLabel12
    '
    Me.ToolStripStatusLabel12.AutoSize = False
    Me.ToolStripStatusLabel12.BackColor = System.Drawing.Color.Transparent
    Me.ToolStripStatusLabel12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
    Me.ToolStripStatusLabel12.Size = New System.Drawing.Size(250, 14)
    Me.ToolStripStatusLabel12.Text = "                                   "
    '
    'DataGridView2
    '
    Me.DataGridView2.AllowUserToAddRows = False
    Me.DataGridView2.AllowUserToDeleteRows = False
    Me.DataGridView2.AllowUserToResizeColumns = False
    Me.DataGridView2.AllowUserToResizeRows = False
    Me.DataGridView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.DataGridView2.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
    Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
    DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle5.Format = "N2"
    DataGridViewCellStyle5.NullValue = "0,00"
    DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle5
    Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
    Me.DataGridView2.Margin = New System.Windows.Forms.Padding(0)
    Me.DataGridView2.MultiSelect = False
    Me.DataGridView2.Name = "DataGridView2"
    Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.DataGridView2.RowTemplate.Height = 24
    Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridView2.Size = New System.Drawing.Size(1843, 231)
    Me.DataGridView2.TabIndex = 6
    '
    'DataGridView3
    '
    Me.DataGridView3.AllowUserToAddRows = False
    Me.DataGridView3.AllowUserToDeleteRows = False
    Me.DataGridView3.AllowUserToResizeColumns = False
    Me.DataGridView3.AllowUserToResizeRows = False
    Me.DataGridView3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.DataGridView3.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DataGridView3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
    Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
    DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle7.Format = "N2"
    DataGridViewCellStyle7.NullValue = "0,00"
    DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle7
    Me.DataGridView3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.DataGridView3.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.DataGridView3.Location = New System.Drawing.Point(0, 1)
    Me.DataGridView3.Margin = New System.Windows.Forms.Padding(0)
    Me.DataGridView3.MultiSelect = False
    Me.DataGridView3.Name = "DataGridView3"
    Me.DataGridView3.ReadOnly = True
    DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
    DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
    Me.DataGridView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.DataGridView3.RowTemplate.Height = 24
    Me.DataGridView3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridView3.Size = New System.Drawing.Size(1843, 111)
    Me.DataGridView3.TabIndex = 8
    '
    'SplitContainer1
    '
    Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.SplitContainer1.Location = New System.Drawing.Point(4, 34)
    Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
    Me.SplitContainer1.Name = "SplitContainer1"
    Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
    '
    'SplitContainer1.Panel1
    '
    Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
    Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView3)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView2)
    Me.SplitContainer1.Size = New System.Drawing.Size(1848, 982)
    Me.SplitContainer1.SplitterDistance = 675
    Me.SplitContainer1.SplitterWidth = 6
    Me.SplitContainer1.TabIndex = 9
    Me.SplitContainer1.TabStop = False
    '
    'OpenFileDialog1
    '
    Me.OpenFileDialog1.FileName = "OpenFileDialog1"
    '
    'Label2
    '
    Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Location = New System.Drawing.Point(1578, 0)
    Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(258, 30)
    Me.Label2.TabIndex = 12
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Location = New System.Drawing.Point(750, 0)
    Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(435, 30)
    Me.Label1.TabIndex = 13
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(339, 0)
    Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(371, 30)
    Me.Label3.TabIndex = 14
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NotifyIcon1
    '
    Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
    Me.NotifyIcon1.Text = "V-Dat B2063"
    Me.NotifyIcon1.Visible = True
    '
    'Timer1
    '
    Me.Timer1.Enabled = True
    Me.Timer1.Interval = 120000
    '
    'PrintPreviewDialog1
    '
    Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
    Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
    Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(398, 297)
    Me.PrintPreviewDialog1.Enabled = True
    Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
    Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
    Me.PrintPreviewDialog1.Visible = False
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.ActiveBorder
    Me.ClientSize = New System.Drawing.Size(1851, 1048)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.SplitContainer1)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.MenuStrip1)
    Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "StartForm1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    Me.DoubleBuffered = True
    Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = My.MySettings.Default.StartForm1
    Me.MainMenuStrip = Me.MenuStrip1
    Me.Margin = New System.Windows.Forms.Padding(4)
    Me.MinimumSize = New System.Drawing.Size(746, 488)
    Me.Name = "Form1"
    Me.RightToLeftLayout = True
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = " V-Dat ÖNORM Ing. Tallezo Solmelix"
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProjektÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernunterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FüllenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PositionenAngleichenEINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllePosMitPreiseMarkierenUndSperrenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlleGesperrtenPositionenAufhebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InhaltToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel11 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
