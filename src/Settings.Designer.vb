Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")> _
Friend NotInheritable Class SettingsColor
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As SettingsColor = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsColor()), SettingsColor)

    Public Shared ReadOnly Property [Default]() As SettingsColor
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("DarkGray")> _
    Public Property Grid1GridColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1GridColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1GridColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("DarkGray")> _
    Public Property Grid2GridColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2GridColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2GridColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("DarkGray")> _
    Public Property Grid3GridColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid3GridColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid3GridColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("White")> _
    Public Property Grid1BackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1BackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1BackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("LightGray")> _
    Public Property Grid2BackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2BackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2BackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("LightGray")> _
    Public Property Grid3BackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid3BackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid3BackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")> _
    Public Property Form1MenuStripBackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Form1MenuStripBackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Form1MenuStripBackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")> _
    Public Property Form1BackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Form1BackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Form1BackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")> _
    Public Property Form1StatusStripColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Form1StatusStripColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Form1StatusStripColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Silver")> _
    Public Property Grid1HeaderColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1HeaderColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1HeaderColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Silver")> _
    Public Property Grid2HeaderColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2HeaderColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2HeaderColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Silver")> _
    Public Property Grid3HeaderColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid3HeaderColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid3HeaderColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property Grid2AnteilShow() As Boolean
        Get
            Return CType(Me("Grid2AnteilShow"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("Grid2AnteilShow") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("LightGray")> _
    Public Property GleicherPreis() As Global.System.Drawing.Color
        Get
            Return CType(Me("GleicherPreis"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("GleicherPreis") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 128")> _
    Public Property BasisBackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("BasisBackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("BasisBackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property ZwischenPositionen() As Global.System.Drawing.Color
        Get
            Return CType(Me("ZwischenPositionen"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ZwischenPositionen") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Form1FontMenueColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Form1FontMenueColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Form1FontMenueColor") = value
        End Set
    End Property
End Class

Friend NotInheritable Class Settings1
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")> _
Friend NotInheritable Class SettingsFont
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As SettingsFont = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsFont()), SettingsFont)

    Public Shared ReadOnly Property [Default]() As SettingsFont
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid1FontPRA1PRA2() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid1FontPRA1PRA2"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid1FontPRA1PRA2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt, style=Bold")> _
    Public Property Grid1FontEP() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid1FontEP"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid1FontEP") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid1FontPP() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid1FontPP"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid1FontPP") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid1FontAnteil() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid1FontAnteil"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid1FontAnteil") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid3FontGesamtsumme() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid3FontGesamtsumme"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid3FontGesamtsumme") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid3FontAnteilGesamtsumme() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid3FontAnteilGesamtsumme"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid3FontAnteilGesamtsumme") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid2FontGruppensumme() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid2FontGruppensumme"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid2FontGruppensumme") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid2FontAnteilGruppensumme() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid2FontAnteilGruppensumme"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid2FontAnteilGruppensumme") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid1ColumHeaderFontColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1ColumHeaderFontColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1ColumHeaderFontColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid1FontPRA1PRA2Color() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1FontPRA1PRA2Color"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1FontPRA1PRA2Color") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid1FontEPColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1FontEPColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1FontEPColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid1FontPPColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1FontPPColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1FontPPColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Green")> _
    Public Property Grid1FontAnteilColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid1FontAnteilColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid1FontAnteilColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid3FontGesamtsummeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid3FontGesamtsummeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid3FontGesamtsummeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Green")> _
    Public Property Grid3FontAnteilGesamtsummeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid3FontAnteilGesamtsummeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid3FontAnteilGesamtsummeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid2FontGruppensummeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2FontGruppensummeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2FontGruppensummeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Green")> _
    Public Property Grid2FontAnteilGruppensummeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2FontAnteilGruppensummeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2FontAnteilGruppensummeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid2ColumHeaderFontColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2ColumHeaderFontColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2ColumHeaderFontColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid3ColumHeaderFontColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid3ColumHeaderFontColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid3ColumHeaderFontColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Green")> _
    Public Property Grid2FontAnteilGesamtsummeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2FontAnteilGesamtsummeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2FontAnteilGesamtsummeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid2FontGesamtsummeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid2FontGesamtsummeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid2FontGesamtsummeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property Grid3FontGesamtsummeBruttoColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("Grid3FontGesamtsummeBruttoColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("Grid3FontGesamtsummeBruttoColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial, 8.25pt")> _
    Public Property Grid3FontGesamtsummeBrutto() As Global.System.Drawing.Font
        Get
            Return CType(Me("Grid3FontGesamtsummeBrutto"), Global.System.Drawing.Font)
        End Get
        Set(ByVal value As Global.System.Drawing.Font)
            Me("Grid3FontGesamtsummeBrutto") = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")> _
Friend NotInheritable Class SettingsSpaltenanzahl
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As SettingsSpaltenanzahl = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsSpaltenanzahl()), SettingsSpaltenanzahl)

    Public Shared ReadOnly Property [Default]() As SettingsSpaltenanzahl
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("12")> _
    Public Property Spaltenanzahl() As Integer
        Get
            Return CType(Me("Spaltenanzahl"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("Spaltenanzahl") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property AutoscrollOK() As Boolean
        Get
            Return CType(Me("AutoscrollOK"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("AutoscrollOK") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("5")> _
    Public Property AutoscrollIndex() As Integer
        Get
            Return CType(Me("AutoscrollIndex"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("AutoscrollIndex") = value
        End Set
    End Property
End Class
