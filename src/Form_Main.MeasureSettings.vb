' Drives the settings panel of a measuring instrument over a serial port. Each setting has the
' same three parts. Set_ checks the control's value, builds a command string and sends it through
' SetandCheck or SetandCheck2. Get_ reads the value back through Getval and maps the reply onto a
' combo box index or a numeric value. The event handlers push changes to the device only while
' isOpen is set. Whether the comparator delay is used, and how a numeric command is suffixed,
' depend on Variable.version, so CheckVersion (called from InitCommand) must run before any of
' these.
Partial Public Class Form_Main
  Inherits System.Windows.Forms.Form

#Region "Controls"

  ''' <summary>
  ''' Switches the form between port-closed (enable False) and port-open (enable True) layouts; the
  ''' port selectors and the open button are the inverse of the close button and the settings
  ''' groups.
  ''' </summary>
  Private Sub BtnStatus(ByVal enable As Boolean)

    Btn_rs232c_open.Enabled = Not enable
    Cbx_rs232c_port.Enabled = Not enable
    Cbx_rs232c_speed.Enabled = Not enable
    Btn_rs232c_close.Enabled = enable

    Gbx_set.Enabled = enable

    ' The individual setting controls follow the saved lock flag, not the enable argument; while
    ' the port is closed they are still greyed out because their Gbx_set container is disabled.
    SettingStatus(Not My.Settings.SettingLock)

    Gbx_comp.Enabled = enable
    Gbx_test.Enabled = enable

    ' Forces an immediate repaint so the new enabled states show even if this runs inside a long
    ' serial exchange before the message loop resumes.
    Gbx_rs232c.Refresh()
    Gbx_comp.Refresh()
    Gbx_set.Refresh()
    Gbx_test.Refresh()
  End Sub

  ''' <summary>
  ''' Locks the connection, save and setting controls while a test runs (enable False) and releases
  ''' them afterwards; Gbx_test itself is left alone and only repainted.
  ''' </summary>
  Private Sub BtnTestStatus(ByVal enable As Boolean)
    Btn_rs232c_close.Enabled = enable
    Btn_start.Enabled = enable
    Btn_save.Enabled = enable
    Btn_measclear.Enabled = enable

    MenuStrip.Enabled = enable

    Gbx_set.Enabled = enable
    Gbx_comp.Enabled = enable

    Gbx_interval.Enabled = enable

    Gbx_rs232c.Refresh()
    Gbx_comp.Refresh()
    Gbx_interval.Refresh()
    Gbx_set.Refresh()
    Gbx_test.Refresh()
  End Sub


  ''' <summary>
  ''' Applies one enabled state to every setting control; each numeric box is enabled only when its
  ''' companion combo box currently selects the mode that uses it.
  ''' </summary>
  Private Sub SettingStatus(ByVal enable As Boolean)
    Nud_voltage.Enabled = enable
    Cbx_range.Enabled = enable
    Cbx_speed.Enabled = enable
    Cbx_timer.Enabled = enable
    ' Both the timer and delay values are meaningful only in ON / MANUAL mode; OFF / AUTO is sent
    ' to the device as 0.000.
    Nud_timer.Enabled = enable And (Cbx_timer.SelectedItem = "ON")
    Cbx_delay.Enabled = enable
    Nud_delay.Enabled = enable And (Cbx_delay.SelectedItem = "MANUAL")
    Cbx_compmode.Enabled = enable
    Cbx_compbeep.Enabled = enable
    ' The comparator delay controls are touched only for firmware versions that support them, so
    ' on other versions they keep whatever state they already had.
    If IsCompDelayEnable() Then
      Cbx_compdelay.Enabled = enable
      Nud_compdelay.Enabled = enable And Not Cbx_compdelay.SelectedItem = "OFF"
    End If
    Cbx_contactcheck.Enabled = enable
    Cbx_shortcheck.Enabled = enable
    Cbx_shortchecktime.Enabled = enable And (Cbx_shortcheck.SelectedItem = "ON")
    ' The short-check time value needs the short check ON and its time mode MANUAL; both
    ' conditions are tested.
    Nud_shortchecktime.Enabled = enable And (Cbx_shortcheck.SelectedItem = "ON") And (Cbx_shortchecktime.SelectedItem = "MANUAL")
    Cbx_keyclick.Enabled = enable
    Cbx_doubleaction.Enabled = enable
    Nud_contrast.Enabled = enable
    Cbx_backlight.Enabled = enable
    Cbx_powerfreq.Enabled = enable

    Btn_reset.Enabled = enable
    Cbx_keylock.Enabled = enable

    RBt_panel01.Enabled = enable
    RBt_panel02.Enabled = enable
    RBt_panel03.Enabled = enable
    RBt_panel04.Enabled = enable
    RBt_panel05.Enabled = enable
    RBt_panel06.Enabled = enable
    RBt_panel07.Enabled = enable
    RBt_panel08.Enabled = enable
    RBt_panel09.Enabled = enable
    RBt_panel10.Enabled = enable
    Btn_panel_load.Enabled = enable
    Btn_panel_save.Enabled = enable
    Btn_panel_rename.Enabled = enable
    Btn_panel_clear.Enabled = enable

    Cbx_analogoutrange.Enabled = enable
    Cbx_extswitchmode.Enabled = enable
    Cbx_extiotestpin.Enabled = enable
    Cbx_extiointerlock.Enabled = enable

    Cbx_comp_upper.Enabled = enable
    Nud_comp_upper.Enabled = enable And Cbx_comp_upper.SelectedItem = "ON"
    Cbx_comp_lower.Enabled = enable
    Nud_comp_lower.Enabled = enable And Cbx_comp_lower.SelectedItem = "ON"
    Btn_comp_set.Enabled = enable

  End Sub

#End Region

#Region "Initialization"

  ''' <summary>
  ''' Fills the port list with the serial devices found on this PC and disables the whole RS-232C
  ''' group when none exist.
  ''' </summary>
  Private Sub InitSerialPort()

    Dim comno() As String
    ' The one-element placeholder is replaced by the ByRef assignment in GetUseComNo, so the count
    ' below reflects only the devices found.
    ReDim comno(0)
    comno(0) = ""

    GetUseComNo(comno)

    If Not (comno.Count > 0) Then
      Gbx_rs232c.Enabled = False
    Else
      Gbx_rs232c.Enabled = True
      Cbx_rs232c_port.DataSource = comno
      Cbx_rs232c_port.SelectedIndex = 0

      ' Restores the last saved baud-rate index; setting SelectedIndex raises the speed handler
      ' below, which saves the same value again.
      Cbx_rs232c_speed.SelectedIndex = My.Settings.RS_speed
    End If

  End Sub


  ''' <summary>
  ''' Asks WMI on the local machine for Plug and Play entities in the ports device class whose name
  ''' contains "(COM", and returns their display names, such as "USB Serial Port (COM3)", as they
  ''' are.
  ''' </summary>
  Private Sub GetUseComNo(ByRef Rs_ary As String())

    Dim pnplist As New ArrayList    ' PnPデバイスリスト
    Dim Bserver As String           ' リモートPC
    Dim Objwmi                      ' 管理オブジェクト
    Dim Objwmis                     ' 管理オブジェクトコレクション
    Dim Objitem                     ' シリアルデバイスオブジェクト
    Dim Objname As String           ' シリアル番号別表示名


    Bserver = "."
    '管理オブジェクトにWMIサービスをバインド
    Objwmi = GetObject("winmgmts:\\" & Bserver & "\root\cimv2")
    '管理オブジェクトコレクション取得
    Objwmis = Objwmi.ExecQuery("Select * from Win32_PNPEntity Where " & _
                                "(ClassGuid = '{4D36E978-E325-11CE-BFC1-08002BE10318}') and " & _
                                  "(Name like '%(COM%)')")
    'シリアルデバイス毎にデバイス名称取得(FOR〜EACHで回す)
    For Each Objitem In Objwmis
      '管理オブジェクトから名称をセット
      Objname = Objitem.Name
      'PnPデバイスのコレクション列に追加
      pnplist.Add(Objname)
    Next

    ' Returns a zero-length array when the query matches nothing, which InitSerialPort treats as
    ' no usable port.
    Rs_ary = pnplist.ToArray(GetType(String))

  End Sub

  ''' <summary>
  ''' Persists the baud-rate choice immediately so the next InitSerialPort can restore it.
  ''' </summary>
  Private Sub Cbx_rs232c_speed_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbx_rs232c_speed.SelectedIndexChanged
    My.Settings.RS_speed = Cbx_rs232c_speed.SelectedIndex
    My.Settings.Save()
  End Sub

  ''' <summary>
  ''' Prepares the device after the port opens and returns True only if the event status register
  ''' reads back as "0".
  ''' </summary>
  Private Function InitCommand() As Boolean

    InitCommand = False
    ' Must run first: the version it stores gates IsCompDelayEnable, IsNewCPU and the other
    ' version checks used by every later setting call.
    CheckVersion()

    ' Header mode ON makes replies echo the command name, which SetandCheck and Getval rely on;
    ' data output is turned off and the status is cleared before checking.
    SendMsg(":HEADER ON")
    SendMsg(":SYSTEM:DATAOUT OFF")
    SendMsg("*CLS")

    SendQueryMsg("*ESR?")
    If GetMsgBuf() = "0" Then

      InitCommand = True

    Else
      MsgBox(My.Resources.ErrClearESR)

    End If

  End Function

  ''' <summary>
  ''' Takes the fourth comma-separated field of the *IDN? reply, drops its first character and keeps
  ''' the next four; for example a field "X9.10" gives "9.10", stored as 9.1.
  ''' </summary>
  Private Sub CheckVersion()
    Dim Version As String = ""

    SendQueryMsg("*IDN?")
    Version = GetMsgBuf().Split(",")(3)
    Version = Version.Substring(1, 4)
    Variable.version = Version.StringToDouble()
  End Sub

  ''' <summary>
  ''' True only for versions from 9.1 up to but not including 9.2; for example 9.1 and 9.15 qualify,
  ''' 9.2 does not.
  ''' </summary>
  Function IsCompDelayEnable()
    IsCompDelayEnable = False
    If Variable.version < 9.2 And Variable.version >= 9.1 Then
      IsCompDelayEnable = True
    End If
  End Function

  ''' <summary>
  ''' True for versions from 2.02 up to but not including 9.
  ''' </summary>
  Function IsRangeAutoClearSettingEnable()
    IsRangeAutoClearSettingEnable = False
    If Variable.version < 9 And Variable.version >= 2.02 Then
      IsRangeAutoClearSettingEnable = True
    End If
  End Function

  ''' <summary>
  ''' True for 2 ≤ version &lt; 9, and also for exactly 9.6 or 9.62; this is a plain Double
  ''' comparison, so any other 9.x value gives False.
  ''' </summary>
  Function IsNewCPU()
    IsNewCPU = False
    If Variable.version < 9 And Variable.version >= 2 Then
      IsNewCPU = True
    ElseIf Variable.version = 9.6 Or Variable.version = 9.62 Then
      IsNewCPU = True
    End If
  End Function

  '''<summary>
  '''コマンドの設定と確認をまとめて行い、正しく設定成功の場合にTrueを返す
  '''</summary>
  Private Function SetandCheck(ByVal command As String, ByVal query As String) As Boolean
    ' Succeeds only when the queried reply is the exact command text and no error was flagged; any
    ' mismatch, including different number formatting, returns False.
    SetandCheck = False
    ' Turns the header on so the query reply has the form ":VOLTAGE 500" and can be compared with
    ' the command string as a whole.
    SendMsg(":HEAD ON")

    ' 設定前の準備
    SendQueryMsg("*ESR?")

    ' 設定
    SendMsg(command)

    ' 確認
    SendQueryMsg(query)
    If command = GetMsgBuf() Then
      SendQueryMsg("*ESR?")

      If GetMsgBuf() = "0" Then
        SetandCheck = True
      End If
    End If
  End Function

  '''<summary>
  '''新CPU対応版のコマンドの設定と確認をまとめて行い、正しく設定成功の場合にTrueを返す
  '''</summary>
  Private Function SetandCheck2(ByVal command As String, ByVal query As String) As Boolean
    ' Same as SetandCheck, except that on devices where IsNewCPU is False the sent command gets a
    ' "5" appended unless it contains " 0.000" after its start; for example ":TIMER 1.234" is sent
    ' as ":TIMER 1.2345", while ":TIMER 0.000" is sent unchanged.
    SetandCheck2 = False
    SendMsg(":HEAD ON")

    ' 設定前の準備
    SendQueryMsg("*ESR?")

    ' 設定
    If IsNewCPU() Or command.IndexOf(" 0.000") > 0 Then
      SendMsg(command)
    Else
      SendMsg(command & "5")
    End If

    ' 確認
    SendQueryMsg(query)
    ' The reply is still compared with the command without the appended digit, so the device has
    ' to answer in the three-decimal form.
    If command = GetMsgBuf() Then

      SendQueryMsg("*ESR?")

      If GetMsgBuf() = "0" Then
        SetandCheck2 = True
      End If
    End If
  End Function

  ''' <summary>
  ''' Removes the echoed header from the reply by turning the query into its header text; for
  ''' example ":VOLTAGE?" becomes ":VOLTAGE ", and the reply ":VOLTAGE 500" gives "500".
  ''' </summary>
  Private Function Getval(ByVal query As String) As String
    Getval = ""
    Dim msg As String = ""
    SendQueryMsg(query)

    msg = query.Replace("?", " ")

    Getval = GetMsgBuf().Replace(msg, "")
  End Function

#End Region

#Region "Voltage"
  Private Function Set_voltage() As Boolean

    Set_voltage = False

    Dim voltage As Decimal = Nud_voltage.Value
    ' Values outside 25 to 1000 are not sent and fall through to the error message.
    If (voltage >= 25 And voltage <= 1000) Then

      ' "G" formatting gives the shortest form, such as "500", which must match the device's echo
      ' for SetandCheck to pass.
      Dim command As String = ":VOLTAGE " & voltage.ValueToString("G")
      Dim query As String = ":VOLTAGE?"
      If SetandCheck(command, query) Then
        Set_voltage = True
      End If
    End If

    If Not Set_voltage Then
      MsgBox(My.Resources.ErrSetVoltage)
    End If

  End Function

  Private Sub Get_voltage()
    Dim msg As String = Getval(":VOLTAGE?")
    Nud_voltage.Value = msg.StringToDecimal
  End Sub

  Private Sub Nud_voltage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_voltage.ValueChanged
    If isOpen Then
      ' The box is disabled during the serial exchange so further value changes cannot start
      ' overlapping commands.
      Nud_voltage.Enabled = False

      Set_voltage()
      ' The range list depends on the voltage, so it is rebuilt and reread after every voltage
      ' change.
      Get_range()

      If Not My.Settings.SettingLock Then Nud_voltage.Enabled = True
    End If
  End Sub

  Private Sub Nud_voltage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_voltage.TextChanged
    ' Stops the box from being left empty by writing the current value back as text.
    If Nud_voltage.Text = "" Then
      Nud_voltage.Text = Nud_voltage.Value
    End If
  End Sub

#End Region

#Region "Range"

  Private Function Set_range() As Boolean
    Set_range = False

    Dim range As String = Cbx_range.SelectedItem
    ' Only the six known range names are sent; anything else, including no selection, shows the
    ' error.
    If range = "AUTO" Or range = "2M" Or range = "20M" Or range = "200M" Or range = "2000M" Or range = "4000M" Then
      Dim command As String = ":MOHM:RANGE " & range
      Dim query As String = ":MOHM:RANGE?"
      If SetandCheck(command, query) Then
        Set_range = True
      End If
    End If

    If Not Set_range Then
      MsgBox(My.Resources.ErrSetRange)
    End If

  End Function

  Private Sub Get_range()

    ' Adjusts the fifth list entry to the current voltage before mapping, so index 4 exists
    ' whenever the device can report the top range.
    Update_range_source()

    Dim index As Integer
    Dim msg As String = Getval(":MOHM:RANGE?")

    Select Case msg
      Case "AUTO"
        index = 0
      Case "2M"
        index = 1
      Case "20M"
        index = 2
      Case "200M"
        index = 3
      Case "2000M"
        index = 4
      Case "4000M"
        ' Both top ranges map to index 4, because that slot holds whichever of them
        ' Update_range_source put there.
        index = 4
      Case Else
        index = 0
    End Select

    ' Changing the index raises Cbx_range_SelectedIndexChanged, which sends the range back to the
    ' device while the port is open.
    Cbx_range.SelectedIndex = index
  End Sub

  ''' <summary>
  ''' Keeps four or five range entries depending on voltage: below 100 only four; from 100 up to 500
  ''' the fifth is "2000M"; from 500 up the fifth is "4000M". For example 250 V yields "2000M" as
  ''' entry 4.
  ''' </summary>
  Private Sub Update_range_source()
    If Nud_voltage.Value < 100 Then
      ' The selection is moved down before the fifth entry is removed, so it never points past the
      ' end of the list.
      If Cbx_range.SelectedIndex = 4 Then
        Cbx_range.SelectedIndex = 3
      End If
      If Cbx_range.Items.Count = 5 Then
        Cbx_range.Items.RemoveAt(4)
      End If
    ElseIf Nud_voltage.Value < 500 Then
      If Cbx_range.Items.Count = 4 Then
        Cbx_range.Items.Add("2000M")
      ElseIf Cbx_range.Items.Count = 5 Then
        Cbx_range.Items(4) = "2000M"
      End If
    Else
      If Cbx_range.Items.Count = 4 Then
        Cbx_range.Items.Add("4000M")
      ElseIf Cbx_range.Items.Count = 5 Then
        Cbx_range.Items(4) = "4000M"
      End If

    End If
  End Sub

  Private Sub Cbx_range_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_range.SelectedIndexChanged
    If isOpen Then
      Set_range()
    End If
  End Sub

#End Region

#Region "Speed"

  Private Function Set_speed() As Boolean
    Set_speed = False


    Dim speed As String = Cbx_speed.SelectedItem
    ' Any value other than FAST or SLOW is not sent and shows the error.
    If speed = "FAST" Or speed = "SLOW" Then
      Dim command As String = ":SPEED " & speed
      Dim query As String = ":SPEED?"
      If SetandCheck(command, query) Then
        Set_speed = True
      End If
    End If

    If Not Set_speed Then
      MsgBox(My.Resources.ErrSetSpeed)
    End If

  End Function

  Private Sub Get_speed()

    Dim index As Integer
    Dim msg As String = Getval(":SPEED?")

    ' Unknown replies fall back to index 0 (FAST).
    Select Case msg
      Case "FAST"
        index = 0
      Case "SLOW"
        index = 1
      Case Else
        index = 0
    End Select

    Cbx_speed.SelectedIndex = index

  End Sub

  Private Sub Cbx_speed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_speed.SelectedIndexChanged
    If isOpen Then
      Set_speed()
    End If
  End Sub

#End Region

#Region "Timer"
  Private Function Set_timer() As Boolean
    Set_timer = False

    Dim timer As String = Cbx_timer.SelectedItem
    Dim unit As Decimal = Nud_timer.Value

    ' The numeric range is checked even in OFF mode, before the value is replaced by 0.
    If (timer = "OFF" Or timer = "ON") AndAlso
     (unit >= 0.045 And unit <= 999.999) Then
      If timer = "OFF" Then
        ' OFF is sent as ":TIMER 0.000", which SetandCheck2 passes on without the appended digit.
        unit = 0
        Nud_timer.Enabled = False
      Else
        If Not My.Settings.SettingLock Then Nud_timer.Enabled = True
      End If
      ' Three decimals are required because SetandCheck2 compares the device echo with this exact
      ' string.
      Dim command As String = ":TIMER " & unit.ValueToString("F3")
      Dim query As String = ":TIMER?"

      If SetandCheck2(command, query) Then
        Set_timer = True
      End If

    End If

    If Not Set_timer Then
      MsgBox(My.Resources.ErrSetTimer)
    End If

  End Function

  Private Sub Get_timer()

    Dim msg As String = Getval(":TIMER?")
    ' A zero timer means OFF; any other reply selects ON and loads the value.
    If msg = "0.000" Then
      Cbx_timer.SelectedIndex = 0
      Nud_timer.Enabled = False
    Else
      Cbx_timer.SelectedIndex = 1
      Nud_timer.Value = msg.StringToDecimal
      If Not My.Settings.SettingLock Then Nud_timer.Enabled = True
    End If

  End Sub


  Private Sub Cbx_timer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_timer.SelectedIndexChanged
    If isOpen Then
      Set_timer()
    End If
  End Sub

  ''' <summary>
  ''' Disables the box during the exchange, then re-enables it only when settings are not locked.
  ''' </summary>
  Private Sub Nud_timer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_timer.ValueChanged
    If isOpen Then
      Nud_timer.Enabled = False

      Set_timer()

      If Not My.Settings.SettingLock Then Nud_timer.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Stops the box from being left empty by writing the current value back as text.
  ''' </summary>
  Private Sub Nud_timer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_timer.TextChanged
    If Nud_timer.Text = "" Then
      Nud_timer.Text = Nud_timer.Value
    End If
  End Sub

#End Region

#Region "Delay"

  Private Function Set_delay() As Boolean
    Set_delay = False

    Dim delay As String = Cbx_delay.SelectedItem
    Dim unit As Double = Nud_delay.Value

    ' Allowed delay values are 0.005 to 999.999; AUTO is then sent as ":DELAY 0.000".
    If (delay = "AUTO" Or delay = "MANUAL") AndAlso
       (unit >= 0.005 And unit <= 999.999) Then

      If delay = "AUTO" Then
        unit = 0
        Nud_delay.Enabled = False
      Else
        If Not My.Settings.SettingLock Then Nud_delay.Enabled = True
      End If
      Dim command As String = ":DELAY " & unit.ValueToString("F3")
      Dim query As String = ":DELAY?"

      If SetandCheck2(command, query) Then
        Set_delay = True
      End If

    End If

    If Not Set_delay Then
      MsgBox(My.Resources.ErrSetDelay)
    End If

  End Function

  Private Sub Get_delay()

    Dim msg As String = Getval(":DELAY?")

    ' A zero delay is read back as AUTO; any other reply selects MANUAL and loads the value.
    If msg = "0.000" Then
      Cbx_delay.SelectedIndex = 0
      Nud_delay.Enabled = False
    Else
      Cbx_delay.SelectedIndex = 1
      Nud_delay.Value = msg.StringToDecimal
      If Not My.Settings.SettingLock Then Nud_delay.Enabled = True
    End If

  End Sub

  Private Sub Cbx_delay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_delay.SelectedIndexChanged
    If isOpen Then
      Set_delay()
    End If
  End Sub

  ''' <summary>
  ''' Disables the box during the exchange, then re-enables it only when settings are not locked.
  ''' </summary>
  Private Sub Nud_delay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_delay.ValueChanged
    If isOpen Then
      Nud_delay.Enabled = False

      Set_delay()

      If Not My.Settings.SettingLock Then Nud_delay.Enabled = True
    End If
  End Sub

  Private Sub Nud_delay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_delay.TextChanged
    If Nud_delay.Text = "" Then
      Nud_delay.Text = Nud_delay.Value
    End If
  End Sub

#End Region

#Region "Comparator"

  Private Function Set_compmode() As Boolean
    Set_compmode = False

    Dim compmode As String = Cbx_compmode.SelectedItem
    If compmode = "CONTINUE" Or compmode = "PASS STOP" Or compmode = "FAIL STOP" Or compmode = "SEQUENCE" Then
      ' The device expects the mode without its space; for example "PASS STOP" is sent as
      ' ":COMPARATOR:MODE PASSSTOP".
      Dim command As String = ":COMPARATOR:MODE " & compmode.Replace(" ", "")
      Dim query As String = ":COMPARATOR:MODE?"
      If SetandCheck(command, query) Then
        Set_compmode = True
      End If
    End If

    If Not Set_compmode Then
      MsgBox(My.Resources.ErrSetCompmode)
    End If

  End Function

  Private Sub Get_compmode()

    Dim index As Integer
    Dim msg As String = Getval(":COMPARATOR:MODE?")

    ' Replies use the joined names, so "PASSSTOP" and "FAILSTOP" map back to the spaced list
    ' entries.
    Select Case msg
      Case "CONTINUE"
        index = 0
      Case "PASSSTOP"
        index = 1
      Case "FAILSTOP"
        index = 2
      Case "SEQUENCE"
        index = 3
      Case Else
        index = 0
    End Select

    Cbx_compmode.SelectedIndex = index

  End Sub

  Private Sub Cbx_compmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_compmode.SelectedIndexChanged
    If isOpen Then
      Set_compmode()
    End If
  End Sub

  Private Function Set_compbeep() As Boolean
    Set_compbeep = False

    Dim compbeep As String = Cbx_compbeep.SelectedItem
    ' Only the four known beeper modes are sent; anything else shows the error.
    If compbeep = "OFF" Or compbeep = "PASS" Or compbeep = "FAIL" Or compbeep = "END" Then
      Dim command As String = ":COMPARATOR:BEEPER " & compbeep
      Dim query As String = ":COMPARATOR:BEEPER?"
      If SetandCheck(command, query) Then
        Set_compbeep = True
      End If
    End If

    If Not Set_compbeep Then
      MsgBox(My.Resources.ErrSetCompbeep)
    End If

  End Function

  Private Sub Get_compbeep()

    Dim index As Integer
    Dim msg As String = Getval(":COMPARATOR:BEEPER?")

    Select Case msg
      Case "OFF"
        index = 0
      Case "PASS"
        index = 1
      Case "FAIL"
        index = 2
      Case "END"
        index = 3
      Case Else
        index = 0
    End Select

    Cbx_compbeep.SelectedIndex = index

  End Sub

  Private Sub Cbx_compbeep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_compbeep.SelectedIndexChanged
    If isOpen Then
      Set_compbeep()
    End If
  End Sub

  Private Function Set_compdelay() As Boolean
    Set_compdelay = False

    Dim compdelay As String = Cbx_compdelay.SelectedItem

    ' On firmware without comparator delay nothing is sent and the call counts as a success, so no
    ' error is shown.
    If IsCompDelayEnable() Then

      If compdelay = "OFF" Or compdelay = "PASS" Or compdelay = "U.FAIL" Or compdelay = "L.FAIL" Then
        ' Dots are removed for the device; for example "U.FAIL" becomes ":COMPARATOR:DELAY UFAIL".
        Dim command As String = ":COMPARATOR:DELAY " & compdelay.Replace(".", "")
        Dim query As String = ":COMPARATOR:DELAY?"
        If SetandCheck(command, query) Then
          Update_compdelaytime()

          Set_compdelay = True
        End If
      End If

    Else
      Set_compdelay = True
    End If
    If Not Set_compdelay Then
      MsgBox(My.Resources.ErrSetCompDelay)
    End If

  End Function

  Private Sub Get_compdelay()

    Dim index As Integer

    Dim msg As String
    ' On versions without the feature the value is treated as OFF, so the list shows index 0 and
    ' the time box is disabled.
    If IsCompDelayEnable() Then
      msg = Getval(":COMPARATOR:DELAY?")
    Else
      msg = "OFF"
    End If
    Select Case msg
      Case "OFF"
        index = 0
      Case "PASS"
        index = 1
      Case "UFAIL"
        index = 2
      Case "LFAIL"
        index = 3
      Case Else
        index = 0
    End Select

    Cbx_compdelay.SelectedIndex = index
    Update_compdelaytime()
  End Sub

  Private Sub Cbx_compdelay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_compdelay.SelectedIndexChanged
    If isOpen Then
      Set_compdelay()
    End If
  End Sub

  ''' <summary>
  ''' Enables the delay time box from the device's current delay mode rather than from the combo
  ''' box, so the box follows what the device accepted.
  ''' </summary>
  Private Sub Update_compdelaytime()
    Dim msg As String
    If IsCompDelayEnable() Then
      msg = Getval(":COMPARATOR:DELAY?")
    Else
      msg = "OFF"
    End If


    If msg = "OFF" Then
      Nud_compdelay.Enabled = False
    Else
      If Not My.Settings.SettingLock Then Nud_compdelay.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Sends the delay time only when the device's delay mode is not OFF; with OFF, or on versions
  ''' without the feature, it returns True without sending.
  ''' </summary>
  Private Function Set_compdelaytime() As Boolean
    Set_compdelaytime = False

    If IsCompDelayEnable() Then
      Dim msg As String = Getval(":COMPARATOR:DELAY?")
      Set_compdelaytime = True
      If msg <> "OFF" Then
        ' One decimal is used, and the echo must match this exact text in SetandCheck2.
        Dim command As String = ":COMPARATOR:DELAY:TIME " & Nud_compdelay.Value.ValueToString("F1")
        Dim query As String = ":COMPARATOR:DELAY:TIME?"

        ' 新CPU対応版
        Set_compdelaytime = SetandCheck2(command, query)
      End If
      Update_compdelaytime()
    Else
      Set_compdelaytime = True
    End If

    If Not Set_compdelaytime Then
      MsgBox(My.Resources.ErrSetCompDelayTime)
    End If

  End Function

#End Region

End Class
