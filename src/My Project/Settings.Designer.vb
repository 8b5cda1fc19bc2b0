Namespace My

    ''' <summary>
    ''' User settings: Info (trial start, in days since 1/1/2000), ActivationID, LengthUnits and
    ''' DoUpgrade. They are saved when the application shuts down.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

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
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Info() As Integer
            Get
                Return CType(Me("Info"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Info") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ActivationID() As String
            Get
                Return CType(Me("ActivationID"), String)
            End Get
            Set(ByVal value As String)
                Me("ActivationID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("in")> _
        Public Property LengthUnits() As String
            Get
                Return CType(Me("LengthUnits"), String)
            End Get
            Set(ByVal value As String)
                Me("LengthUnits") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DoUpgrade() As Boolean
            Get
                Return CType(Me("DoUpgrade"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DoUpgrade") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.LengthWise.My.MySettings
            Get
                Return Global.LengthWise.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
