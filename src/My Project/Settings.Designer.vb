Option Strict On
Option Explicit On


Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.3.0")> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AB2063() As String
            Get
                Return CType(Me("AB2063"), String)
            End Get
            Set(ByVal value As String)
                Me("AB2063") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2024-01-01")> _
        Public Property Angebotsabgabe() As Date
            Get
                Return CType(Me("Angebotsabgabe"), Date)
            End Get
            Set(ByVal value As Date)
                Me("Angebotsabgabe") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AnzeigeMIN() As Boolean
            Get
                Return CType(Me("AnzeigeMIN"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AnzeigeMIN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AnzeigeNullwerte() As Boolean
            Get
                Return CType(Me("AnzeigeNullwerte"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AnzeigeNullwerte") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Auftraggeber() As String
            Get
                Return CType(Me("Auftraggeber"), String)
            End Get
            Set(ByVal value As String)
                Me("Auftraggeber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Ausschreiber() As String
            Get
                Return CType(Me("Ausschreiber"), String)
            End Get
            Set(ByVal value As String)
                Me("Ausschreiber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AusschreiberOriginalname() As String
            Get
                Return CType(Me("AusschreiberOriginalname"), String)
            End Get
            Set(ByVal value As String)
                Me("AusschreiberOriginalname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property AutomSpeicherintervall() As Integer
            Get
                Return CType(Me("AutomSpeicherintervall"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("AutomSpeicherintervall") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutomatischesSpeichern() As Boolean
            Get
                Return CType(Me("AutomatischesSpeichern"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutomatischesSpeichern") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutomatischesSpeichernEin() As Boolean
            Get
                Return CType(Me("AutomatischesSpeichernEin"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutomatischesSpeichernEin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100, 100")> _
        Public Property DruckPos() As Global.System.Drawing.Point
            Get
                Return CType(Me("DruckPos"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("DruckPos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Druckerauswahl() As String
            Get
                Return CType(Me("Druckerauswahl"), String)
            End Get
            Set(ByVal value As String)
                Me("Druckerauswahl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property EndungExport() As String
            Get
                Return CType(Me("EndungExport"), String)
            End Get
            Set(ByVal value As String)
                Me("EndungExport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property GrenzwertJaNein() As Boolean
            Get
                Return CType(Me("GrenzwertJaNein"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("GrenzwertJaNein") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("250")> _
        Public Property GrenzwertPRA1Max() As Integer
            Get
                Return CType(Me("GrenzwertPRA1Max"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GrenzwertPRA1Max") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property GrenzwertPRA1Min() As Integer
            Get
                Return CType(Me("GrenzwertPRA1Min"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GrenzwertPRA1Min") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("250")> _
        Public Property GrenzwertPRA2Max() As Integer
            Get
                Return CType(Me("GrenzwertPRA2Max"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GrenzwertPRA2Max") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("80")> _
        Public Property GrenzwertPRA2Min() As Integer
            Get
                Return CType(Me("GrenzwertPRA2Min"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GrenzwertPRA2Min") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property GrenzwertVorgabe() As Integer
            Get
                Return CType(Me("GrenzwertVorgabe"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GrenzwertVorgabe") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property HzwischenPositionen() As Integer
            Get
                Return CType(Me("HzwischenPositionen"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HzwischenPositionen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("150")> _
        Public Property PRA1Max() As Integer
            Get
                Return CType(Me("PRA1Max"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PRA1Max") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property PRA1Min() As Integer
            Get
                Return CType(Me("PRA1Min"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PRA1Min") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("120")> _
        Public Property PRA2Max() As Integer
            Get
                Return CType(Me("PRA2Max"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PRA2Max") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property PRA2Min() As Integer
            Get
                Return CType(Me("PRA2Min"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PRA2Min") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Projektname() As String
            Get
                Return CType(Me("Projektname"), String)
            End Get
            Set(ByVal value As String)
                Me("Projektname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProjektnameOriginalname() As String
            Get
                Return CType(Me("ProjektnameOriginalname"), String)
            End Get
            Set(ByVal value As String)
                Me("ProjektnameOriginalname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Schemaprüfung() As String
            Get
                Return CType(Me("Schemaprüfung"), String)
            End Get
            Set(ByVal value As String)
                Me("Schemaprüfung") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SpeicherPfad() As String
            Get
                Return CType(Me("SpeicherPfad"), String)
            End Get
            Set(ByVal value As String)
                Me("SpeicherPfad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property StartForm1() As Global.System.Drawing.Point
            Get
                Return CType(Me("StartForm1"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("StartForm1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property StartordnerExportB2063() As String
            Get
                Return CType(Me("StartordnerExportB2063"), String)
            End Get
            Set(ByVal value As String)
                Me("StartordnerExportB2063") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property StartordnerImportB2063() As String
            Get
                Return CType(Me("StartordnerImportB2063"), String)
            End Get
            Set(ByVal value As String)
                Me("StartordnerImportB2063") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property StartordnerProjekteVD() As String
            Get
                Return CType(Me("StartordnerProjekteVD"), String)
            End Get
            Set(ByVal value As String)
                Me("StartordnerProjekteVD") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("800, 600")> _
        Public Property WindowsGroesseSuche() As Global.System.Drawing.Size
            Get
                Return CType(Me("WindowsGroesseSuche"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("WindowsGroesseSuche") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property WindowsLocationForm1() As Global.System.Drawing.Point
            Get
                Return CType(Me("WindowsLocationForm1"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("WindowsLocationForm1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100, 100")> _
        Public Property WindowsLocationMain() As Global.System.Drawing.Point
            Get
                Return CType(Me("WindowsLocationMain"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("WindowsLocationMain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100, 100")> _
        Public Property WindowsLocationSuche() As Global.System.Drawing.Point
            Get
                Return CType(Me("WindowsLocationSuche"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("WindowsLocationSuche") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1867, 1087")> _
        Public Property WindowsSizeForm1() As Global.System.Drawing.Size
            Get
                Return CType(Me("WindowsSizeForm1"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("WindowsSizeForm1") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Kalk001.My.MySettings
            Get
                Return Global.Kalk001.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
