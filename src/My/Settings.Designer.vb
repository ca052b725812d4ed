Namespace My

    ''' <summary>
    ''' The user's settings (Settings.settings), kept between runs.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        ' Saves the settings when the program ends, if MyApplication asks for it.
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
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property UpdateRequired() As Boolean
            Get
                Return CType(Me("UpdateRequired"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UpdateRequired") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property COMPortNo() As Integer
            Get
                Return CType(Me("COMPortNo"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("COMPortNo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("700")> _
        Public Property FormWidth() As Integer
            Get
                Return CType(Me("FormWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("366")> _
        Public Property FormHeight() As Integer
            Get
                Return CType(Me("FormHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormHeight") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ST5540Mem.My.MySettings
            Get
                Return Global.ST5540Mem.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
