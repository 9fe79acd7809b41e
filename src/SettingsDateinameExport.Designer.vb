
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")>  _
Friend NotInheritable Class SettingsDateinameExport
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As SettingsDateinameExport = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsDateinameExport()),SettingsDateinameExport)
    
    Public Shared ReadOnly Property [Default]() As SettingsDateinameExport
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property VARName() As Boolean
        Get
            Return CType(Me("VARName"),Boolean)
        End Get
        Set
            Me("VARName") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DatumAngebotsabgabe() As Boolean
        Get
            Return CType(Me("DatumAngebotsabgabe"),Boolean)
        End Get
        Set
            Me("DatumAngebotsabgabe") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property NameBauvorhaben() As Boolean
        Get
            Return CType(Me("NameBauvorhaben"),Boolean)
        End Get
        Set
            Me("NameBauvorhaben") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Freitext() As Boolean
        Get
            Return CType(Me("Freitext"),Boolean)
        End Get
        Set
            Me("Freitext") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property StrFreitext() As String
        Get
            Return CType(Me("StrFreitext"),String)
        End Get
        Set
            Me("StrFreitext") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("_")>  _
    Public Property Bieterlücke() As String
        Get
            Return CType(Me("Bieterlücke"),String)
        End Get
        Set
            Me("Bieterlücke") = value
        End Set
    End Property
End Class
