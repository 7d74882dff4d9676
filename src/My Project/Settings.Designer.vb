Imports System.Configuration

Namespace My

    ' The user's settings that MainForm restores on Load and saves on closing.
    Partial Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        Public Shared ReadOnly Property [Default]() As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <UserScopedSetting(), DefaultSettingValue("0")>
        Public Property Rate() As Integer
            Get
                Return CType(Me("Rate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Rate") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("100")>
        Public Property Volume() As Integer
            Get
                Return CType(Me("Volume"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Volume") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>
        Public Property AutoDetectSSML() As Boolean
            Get
                Return CType(Me("AutoDetectSSML"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoDetectSSML") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>
        Public Property SpeakSynchronously() As Boolean
            Get
                Return CType(Me("SpeakSynchronously"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SpeakSynchronously") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>
        Public Property TextIsSSML() As Boolean
            Get
                Return CType(Me("TextIsSSML"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TextIsSSML") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property VisemeEnabled() As Boolean
            Get
                Return CType(Me("VisemeEnabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VisemeEnabled") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property LastOpenFolder() As String
            Get
                Return CType(Me("LastOpenFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("LastOpenFolder") = value
            End Set
        End Property

    End Class

    <HideModuleName()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property

    End Module

End Namespace
