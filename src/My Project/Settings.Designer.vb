Imports System.Configuration

Namespace My

    'The program's user settings: the NPC folder, the save folder and whether the intro sound plays.
    Partial Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        Public Shared ReadOnly [Default] As MySettings = Synchronized(New MySettings())

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property NPCDIR() As String
            Get
                Return Me("NPCDIR")
            End Get
            Set(value As String)
                Me("NPCDIR") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>
        Public Property SAVDIR() As String
            Get
                Return Me("SAVDIR")
            End Get
            Set(value As String)
                Me("SAVDIR") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>
        Public Property intro() As Boolean
            Get
                Return Me("intro")
            End Get
            Set(value As Boolean)
                Me("intro") = value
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
