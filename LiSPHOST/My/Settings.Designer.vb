Option Strict On
Option Explicit On


Namespace My

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property language() As Integer
            Get
                Return CType(Me("language"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ForceEnableAllFunction() As Boolean
            Get
                Return CType(Me("ForceEnableAllFunction"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ForceEnableAllFunction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoLang() As Boolean
            Get
                Return CType(Me("AutoLang"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoLang") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoSave() As Boolean
            Get
                Return CType(Me("AutoSave"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoSave") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SavePath() As String
            Get
                Return CType(Me("SavePath"), String)
            End Get
            Set(ByVal value As String)
                Me("SavePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RecordFilePath() As String
            Get
                Return CType(Me("RecordFilePath"), String)
            End Get
            Set(ByVal value As String)
                Me("RecordFilePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> _
        Public Property PbSimPort() As Integer
            Get
                Return CType(Me("PbSimPort"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PbSimPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartUpBehaviour() As Integer
            Get
                Return CType(Me("StartUpBehaviour"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("StartUpBehaviour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property HARTCom() As String
            Get
                Return CType(Me("HARTCom"), String)
            End Get
            Set(ByVal value As String)
                Me("HARTCom") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.LiSPHOST.My.MySettings
            Get
                Return Global.LiSPHOST.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
