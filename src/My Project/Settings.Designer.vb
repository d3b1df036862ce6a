Namespace My

    ' The program's user settings, saved with My.Settings.Save and on exit.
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

        ' Mono writes a setting that still holds its default value as an empty value, which reads
        ' back as "" at the next start; assigning every value before a save writes each one out.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each setting As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(setting.Name) = Me(setting.Name)
            Next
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
        Public Property RS_speed() As Integer
            Get
                Return CType(Me("RS_speed"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RS_speed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SettingLock() As Boolean
            Get
                Return CType(Me("SettingLock"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingLock") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Option9299() As Boolean
            Get
                Return CType(Me("Option9299"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Option9299") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Interval_enable() As Boolean
            Get
                Return CType(Me("Interval_enable"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Interval_enable") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Interval_time() As Decimal
            Get
                Return CType(Me("Interval_time"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("Interval_time") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("AUTO")> _
        Public Property Language() As String
            Get
                Return CType(Me("Language"), String)
            End Get
            Set(ByVal value As String)
                Me("Language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property StartCheck() As Boolean
            Get
                Return CType(Me("StartCheck"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("StartCheck") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ST5520SampleApplication.My.MySettings
            Get
                Return Global.ST5520SampleApplication.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
