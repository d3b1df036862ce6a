Namespace My.Resources

    ' Strongly typed access to Resources.resx: the program's messages (Resources.ja-JP.resx holds
    ' them in Japanese) and its art.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ST5520SampleApplication.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property icon() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("icon", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property brilavel_logo1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brilavel_logo1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ConnectErr1() As String
            Get
                Return ResourceManager.GetString("ConnectErr1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectErr2() As String
            Get
                Return ResourceManager.GetString("ConnectErr2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectErr3() As String
            Get
                Return ResourceManager.GetString("ConnectErr3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectErrRs() As String
            Get
                Return ResourceManager.GetString("ConnectErrRs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DgvHeadComp() As String
            Get
                Return ResourceManager.GetString("DgvHeadComp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DgvHeadDate() As String
            Get
                Return ResourceManager.GetString("DgvHeadDate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DgvHeadID() As String
            Get
                Return ResourceManager.GetString("DgvHeadID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DgvHeadMeas() As String
            Get
                Return ResourceManager.GetString("DgvHeadMeas", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DgvHeadTime() As String
            Get
                Return ResourceManager.GetString("DgvHeadTime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrBackupfile() As String
            Get
                Return ResourceManager.GetString("ErrBackupfile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrClearESR() As String
            Get
                Return ResourceManager.GetString("ErrClearESR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrMeasstart() As String
            Get
                Return ResourceManager.GetString("ErrMeasstart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrNoPanelSave() As String
            Get
                Return ResourceManager.GetString("ErrNoPanelSave", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrNotOpen() As String
            Get
                Return ResourceManager.GetString("ErrNotOpen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrPanelName() As String
            Get
                Return ResourceManager.GetString("ErrPanelName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetAnalogOutRange() As String
            Get
                Return ResourceManager.GetString("ErrSetAnalogOutRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetBacklight() As String
            Get
                Return ResourceManager.GetString("ErrSetBacklight", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetComp() As String
            Get
                Return ResourceManager.GetString("ErrSetComp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetCompDelay() As String
            Get
                Return ResourceManager.GetString("ErrSetCompDelay", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetCompDelayTime() As String
            Get
                Return ResourceManager.GetString("ErrSetCompDelayTime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetCompbeep() As String
            Get
                Return ResourceManager.GetString("ErrSetCompbeep", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetCompmode() As String
            Get
                Return ResourceManager.GetString("ErrSetCompmode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetContactcheck() As String
            Get
                Return ResourceManager.GetString("ErrSetContactcheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetContrast() As String
            Get
                Return ResourceManager.GetString("ErrSetContrast", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetDelay() As String
            Get
                Return ResourceManager.GetString("ErrSetDelay", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetDoubleaction() As String
            Get
                Return ResourceManager.GetString("ErrSetDoubleaction", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetExtIoTestpin() As String
            Get
                Return ResourceManager.GetString("ErrSetExtIoTestpin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetExtSwitchMode() As String
            Get
                Return ResourceManager.GetString("ErrSetExtSwitchMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetKeyclick() As String
            Get
                Return ResourceManager.GetString("ErrSetKeyclick", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetPowerfreq() As String
            Get
                Return ResourceManager.GetString("ErrSetPowerfreq", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetRange() As String
            Get
                Return ResourceManager.GetString("ErrSetRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetShortcheck() As String
            Get
                Return ResourceManager.GetString("ErrSetShortcheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetShortchecktime() As String
            Get
                Return ResourceManager.GetString("ErrSetShortchecktime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetSpeed() As String
            Get
                Return ResourceManager.GetString("ErrSetSpeed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetTimer() As String
            Get
                Return ResourceManager.GetString("ErrSetTimer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetVoltage() As String
            Get
                Return ResourceManager.GetString("ErrSetVoltage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetextIoInterlock() As String
            Get
                Return ResourceManager.GetString("ErrSetextIoInterlock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSetkeylock() As String
            Get
                Return ResourceManager.GetString("ErrSetkeylock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoBackupEnd() As String
            Get
                Return ResourceManager.GetString("InfoBackupEnd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoClearCheck() As String
            Get
                Return ResourceManager.GetString("InfoClearCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoExternalStart() As String
            Get
                Return ResourceManager.GetString("InfoExternalStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoHighVoltCheck() As String
            Get
                Return ResourceManager.GetString("InfoHighVoltCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoLoadCheck() As String
            Get
                Return ResourceManager.GetString("InfoLoadCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoLogClearCheck() As String
            Get
                Return ResourceManager.GetString("InfoLogClearCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoMeasClearCheck() As String
            Get
                Return ResourceManager.GetString("InfoMeasClearCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoOverwriteCheck() As String
            Get
                Return ResourceManager.GetString("InfoOverwriteCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoResetCheck() As String
            Get
                Return ResourceManager.GetString("InfoResetCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoRestoreCheck() As String
            Get
                Return ResourceManager.GetString("InfoRestoreCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoRestoreEnd() As String
            Get
                Return ResourceManager.GetString("InfoRestoreEnd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoSaveCheck() As String
            Get
                Return ResourceManager.GetString("InfoSaveCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoStartCheck() As String
            Get
                Return ResourceManager.GetString("InfoStartCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LangChange() As String
            Get
                Return ResourceManager.GetString("LangChange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Option9299() As String
            Get
                Return ResourceManager.GetString("Option9299", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OptionSettingLock() As String
            Get
                Return ResourceManager.GetString("OptionSettingLock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OptionStartCheck() As String
            Get
                Return ResourceManager.GetString("OptionStartCheck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RS232CModelError() As String
            Get
                Return ResourceManager.GetString("RS232CModelError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Restore() As String
            Get
                Return ResourceManager.GetString("Restore", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Saveas() As String
            Get
                Return ResourceManager.GetString("Saveas", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StatusDischarge() As String
            Get
                Return ResourceManager.GetString("StatusDischarge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StatusMeasure() As String
            Get
                Return ResourceManager.GetString("StatusMeasure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StatusStop() As String
            Get
                Return ResourceManager.GetString("StatusStop", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StrCheck() As String
            Get
                Return ResourceManager.GetString("StrCheck", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
