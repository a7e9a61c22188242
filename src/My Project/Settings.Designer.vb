Namespace My

    'The program's user settings: each is kept per user and starts from its default value.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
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

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("COM1")> _
        Public Property com_port() As String
            Get
                Return CType(Me("com_port"), String)
            End Get
            Set(ByVal value As String)
                Me("com_port") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4800")> _
        Public Property baud_rate() As Decimal
            Get
                Return CType(Me("baud_rate"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("baud_rate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property active_com_only_sync() As Boolean
            Get
                Return CType(Me("active_com_only_sync"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("active_com_only_sync") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property read_gps_time() As Decimal
            Get
                Return CType(Me("read_gps_time"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("read_gps_time") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property timeout_gps() As Decimal
            Get
                Return CType(Me("timeout_gps"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("timeout_gps") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property mode_auto_sync() As Integer
            Get
                Return CType(Me("mode_auto_sync"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("mode_auto_sync") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property every_hour_set() As Decimal
            Get
                Return CType(Me("every_hour_set"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("every_hour_set") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property spec_time_h_set() As Decimal
            Get
                Return CType(Me("spec_time_h_set"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("spec_time_h_set") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property timeCorrection() As Decimal
            Get
                Return CType(Me("timeCorrection"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("timeCorrection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property timeCorrectionPos() As Boolean
            Get
                Return CType(Me("timeCorrectionPos"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("timeCorrectionPos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property sync_at_startup() As Boolean
            Get
                Return CType(Me("sync_at_startup"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("sync_at_startup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property minimize_at_startup() As Boolean
            Get
                Return CType(Me("minimize_at_startup"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("minimize_at_startup") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.GPSTSYNC.My.MySettings
            Get
                Return Global.GPSTSYNC.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
