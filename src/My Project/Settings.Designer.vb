Namespace My

    ''' <summary>
    ''' The user's settings that Form1 loads at the start and sets when it closes.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        ' Saves the settings when the application framework shuts down, if SaveMySettingsOnExit is set.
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

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ASCPfad() As String
            Get
                Return CType(Me("ASCPfad"), String)
            End Get
            Set(ByVal value As String)
                Me("ASCPfad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property DatPfad() As String
            Get
                Return CType(Me("DatPfad"), String)
            End Get
            Set(ByVal value As String)
                Me("DatPfad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Uebertragen() As Boolean
            Get
                Return CType(Me("Uebertragen"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Uebertragen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DatLoeschen() As Boolean
            Get
                Return CType(Me("DatLoeschen"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DatLoeschen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AlleBlitzerInEineDatei() As Boolean
            Get
                Return CType(Me("AlleBlitzerInEineDatei"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AlleBlitzerInEineDatei") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ASC_to_Desti.My.MySettings
            Get
                Return Global.ASC_to_Desti.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
