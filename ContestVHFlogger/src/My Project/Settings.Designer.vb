Namespace My

    ' The user settings of the program, kept between runs.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                ' Mono saves a setting that still holds its default value as empty: set each first.
                For Each nastavenie As Global.System.Configuration.SettingsProperty In My.Settings.Properties
                    My.Settings(nastavenie.Name) = My.Settings(nastavenie.Name)
                Next
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        ' Full path of the open log.
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Filename() As String
            Get
                Return CType(Me("Filename"), String)
            End Get
            Set(ByVal value As String)
                Me("Filename") = value
            End Set
        End Property

        ' File name of the open log.
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property File() As String
            Get
                Return CType(Me("File"), String)
            End Get
            Set(ByVal value As String)
                Me("File") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Vzdialenost")> _
        Public Property Points() As String
            Get
                Return CType(Me("Points"), String)
            End Get
            Set(ByVal value As String)
                Me("Points") = value
            End Set
        End Property

        ' Shows the F1 to F12 labels above the macro buttons.
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Key_F1_F12() As Boolean
            Get
                Return CType(Me("Key_F1_F12"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Key_F1_F12") = value
            End Set
        End Property

        ' CW speed in words a minute.
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("20")> _
        Public Property Paris_speed() As Integer
            Get
                Return CType(Me("Paris_speed"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Paris_speed") = value
            End Set
        End Property

        ' Name of the CI-V serial port.
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("COM1")> _
        Public Property Port_CIV() As String
            Get
                Return CType(Me("Port_CIV"), String)
            End Get
            Set(ByVal value As String)
                Me("Port_CIV") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Contest_VHF_logger.My.MySettings
            Get
                Return Global.Contest_VHF_logger.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
