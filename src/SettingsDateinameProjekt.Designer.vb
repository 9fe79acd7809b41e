
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")>  _
Friend NotInheritable Class SettingsDateinameProjekt
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As SettingsDateinameProjekt = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsDateinameProjekt()),SettingsDateinameProjekt)
    
    Public Shared ReadOnly Property [Default]() As SettingsDateinameProjekt
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property FreitextVor() As Boolean
        Get
            Return CType(Me("FreitextVor"),Boolean)
        End Get
        Set
            Me("FreitextVor") = value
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
    Public Property FreitextNach() As Boolean
        Get
            Return CType(Me("FreitextNach"),Boolean)
        End Get
        Set
            Me("FreitextNach") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property StrFreitextVor() As String
        Get
            Return CType(Me("StrFreitextVor"),String)
        End Get
        Set
            Me("StrFreitextVor") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property StrFreitextNach() As String
        Get
            Return CType(Me("StrFreitextNach"),String)
        End Get
        Set
            Me("StrFreitextNach") = value
        End Set
    End Property
End Class
