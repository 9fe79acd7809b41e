Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PositionenAngleichenAUSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents EtikettendruckToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintDocument2 As Printing.PrintDocument
    Friend WithEvents DruckZusammenstellungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NullwerteFarbigAnzeigenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProjektAngebotsabgabeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label3 As Label
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents ProjektEntladenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PositionenAngleichenEINKurztextEHToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DurchrechnenDerAktiviertenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ProjektDruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents Form7ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SuchenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnzeigeMINWerteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrüfeAufNeueVersionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BillistpreiseInBasisToolStripMenuItem As ToolStripMenuItem
End Class
