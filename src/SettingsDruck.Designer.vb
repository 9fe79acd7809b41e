
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")>  _
Friend NotInheritable Class SettingsDruck
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As SettingsDruck = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsDruck()),SettingsDruck)
    
    Public Shared ReadOnly Property [Default]() As SettingsDruck
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IndividuelleAngebotsabgabe() As Boolean
        Get
            Return CType(Me("IndividuelleAngebotsabgabe"),Boolean)
        End Get
        Set
            Me("IndividuelleAngebotsabgabe") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("""""")>  _
    Public Property IndividuelleAngebotsabgabeStr() As String
        Get
            Return CType(Me("IndividuelleAngebotsabgabeStr"),String)
        End Get
        Set
            Me("IndividuelleAngebotsabgabeStr") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("""Angebotsabgabe:""")>  _
    Public Property AngebotsabgabeText() As String
        Get
            Return CType(Me("AngebotsabgabeText"),String)
        End Get
        Set
            Me("AngebotsabgabeText") = value
        End Set
    End Property
End Class
