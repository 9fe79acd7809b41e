<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")>  _
Friend NotInheritable Class SettingsKriterien
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As SettingsKriterien = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New SettingsKriterien()),SettingsKriterien)
    
    Public Shared ReadOnly Property [Default]() As SettingsKriterien
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK1LG() As String
        Get
            Return CType(Me("SK1LG"),String)
        End Get
        Set
            Me("SK1LG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK2LG() As String
        Get
            Return CType(Me("SK2LG"),String)
        End Get
        Set
            Me("SK2LG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK3LG() As String
        Get
            Return CType(Me("SK3LG"),String)
        End Get
        Set
            Me("SK3LG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK4LG() As String
        Get
            Return CType(Me("SK4LG"),String)
        End Get
        Set
            Me("SK4LG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK5LG() As String
        Get
            Return CType(Me("SK5LG"),String)
        End Get
        Set
            Me("SK5LG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK6LG() As String
        Get
            Return CType(Me("SK6LG"),String)
        End Get
        Set
            Me("SK6LG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK1Krit() As String
        Get
            Return CType(Me("SK1Krit"),String)
        End Get
        Set
            Me("SK1Krit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK2Krit() As String
        Get
            Return CType(Me("SK2Krit"),String)
        End Get
        Set
            Me("SK2Krit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK3Krit() As String
        Get
            Return CType(Me("SK3Krit"),String)
        End Get
        Set
            Me("SK3Krit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK4Krit() As String
        Get
            Return CType(Me("SK4Krit"),String)
        End Get
        Set
            Me("SK4Krit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK5Krit() As String
        Get
            Return CType(Me("SK5Krit"),String)
        End Get
        Set
            Me("SK5Krit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK6Krit() As String
        Get
            Return CType(Me("SK6Krit"),String)
        End Get
        Set
            Me("SK6Krit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK1EH() As String
        Get
            Return CType(Me("SK1EH"),String)
        End Get
        Set
            Me("SK1EH") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK2EH() As String
        Get
            Return CType(Me("SK2EH"),String)
        End Get
        Set
            Me("SK2EH") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK3EH() As String
        Get
            Return CType(Me("SK3EH"),String)
        End Get
        Set
            Me("SK3EH") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK4EH() As String
        Get
            Return CType(Me("SK4EH"),String)
        End Get
        Set
            Me("SK4EH") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK5EH() As String
        Get
            Return CType(Me("SK5EH"),String)
        End Get
        Set
            Me("SK5EH") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property SK6EH() As String
        Get
            Return CType(Me("SK6EH"),String)
        End Get
        Set
            Me("SK6EH") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
    Public Property LocationForm7() As Global.System.Drawing.Point
        Get
            Return CType(Me("LocationForm7"),Global.System.Drawing.Point)
        End Get
        Set
            Me("LocationForm7") = value
        End Set
    End Property
End Class
