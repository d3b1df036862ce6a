' Drives a connected instrument over RS-232C from the main form: opening the port, reading every
' setting and the ten stored panels into the controls, and running a polled measurement. Most
' reads follow one pattern: a query goes out through SendQueryMsg and the reply is then read back
' with GetMsgBuf, so each reply must be read before the next query. Measurement hands control to
' Timer1, which polls status, monitor voltage, timer and result every 200 ms. When interval
' logging is on, Timer2 adds a grid row each interval and restarts Timer1. The isOpen,
' flag_timer1, flag_sampling and count_meas fields carry this state between the handlers.
Imports ST5520SampleApplication.StringExtensions

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "測定設定"

    ''' <summary>
    ''' Writes the external I/O interlock setting and confirms it through SetandCheck. Only "OFF"
    ''' and "ON" are sent; any other selection, or a failed read-back, shows the error message and
    ''' returns False.
    ''' </summary>
    Private Function Set_extiointerlock() As Boolean
        Dim ret_set As Boolean = False
        Dim Get_val As String
        Dim com_val As String
        Dim sel_val As String = CStr(Cbx_extiointerlock.SelectedItem)
        Select Case sel_val
            Case "OFF", "ON"
                com_val = ":IO:ILOCK " & sel_val
                Get_val = ":IO:ILOCK?"
                If SetandCheck(com_val, Get_val) Then
                    ret_set = True
                End If
        End Select
        If ret_set = False Then MsgBox(My.Resources.ErrSetextIoInterlock)
        Set_extiointerlock = ret_set
    End Function

    Private Sub Get_extiointerlock()
        Dim Input_set_buf As String
        Dim Input_set As Integer

        ' The reply is mapped to a combo index, OFF→0 and ON→1. Any other reply, such as an error
        ' or an empty buffer, falls back to index 0.
        Input_set_buf = GetVal(":IO:ILOCK?")
        Select Case Input_set_buf
            Case "OFF"
                Input_set = 0
            Case "ON"
                Input_set = 1
            Case Else
                Input_set = 0
        End Select
        Cbx_extiointerlock.SelectedIndex = Input_set
    End Sub

    Private Sub Cbx_extiointerlock_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_extiointerlock.SelectedIndexChanged
        ' During the first load in Btn_rs232c_open_Click, isOpen is still False. Filling the combo
        ' from the instrument therefore does not send the value straight back.
        If isOpen Then
            Set_extiointerlock()
        End If
    End Sub


    ''' <summary>
    ''' Reads every setting into the form and then refreshes the panel list. The progress bar has
    ''' two steps, one before and one after the reads, and is reset to 0 once the panels are loaded.
    ''' </summary>
    Private Sub GetAllSetting()
        Pgb_status.Value = 0
        Pgb_status.Maximum = 2
        Pgb_status.Value += 1
        ' The status registers are cleared first so that errors from earlier commands do not carry
        ' into this batch of reads.
        SendMsg("*CLS")
        Get_voltage()
        Get_range()
        Get_speed()
        Get_timer()
        Get_delay()
        Get_compmode()
        Get_compbeep()
        Get_compdelay()
        Get_compdelaytime()
        Get_contactcheck()
        Get_shortcheck()
        Get_shortchecktime()
        Get_keyclick()
        Get_doubleaction()
        Get_contrast()
        Get_backlight()
        Get_powerfreq()
        Get_keylock()
        Get_analogoutrange()
        Get_extswitchmode()
        Get_extiotestpin()
        Get_extiointerlock()
        Get_comp()
        Get_info()
        Pgb_status.Value += 1
        Pgb_status.Refresh()
        Get_Panel()
        Pgb_status.Value = 0
    End Sub

    Private Sub Get_info()
        Dim Get_val As String
        Dim Get_val_div As Array

        Get_val = GetVal("*IDN?")
        ' The *IDN? reply is split on commas. Field 1 is the model, field 2 the serial and field 3
        ' the version. A reply with fewer than four fields throws when it is indexed.
        Get_val_div = Get_val.Split(",")

        Lbl_model.Text = Get_val_div(1)
        Lbl_version.Text = Get_val_div(3)
        Lbl_serial.Text = Get_val_div(2)
    End Sub

    Private Sub Btn_rs232c_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_rs232c_open.Click
        Dim ret As Boolean
        Cbx_rs232c_port.Enabled = False
        Cbx_rs232c_speed.Enabled = False

        ' Only a working port is queried. The reply must contain the model string somewhere after
        ' its first character, and InitCommand must succeed, before the form is initialised and
        ' enabled.
        ret = SerialOpen()
        If ret Then
            ret = SendQueryMsg("*IDN?")
            If ret Then
                If GetMsgBuf.IndexOf("ST5520") > 0 Then
                    If InitCommand() Then
                        Tab_set.SelectedIndex = 0
                        'Initialize
                        InitMeasData()
                        InitButtonEnable()
                        GetAllSetting()
                        BtnStatus(True)
                        Enableinterval()
                        ret = True
                    Else
                        ret = False
                    End If
                Else
                    MsgBox(My.Resources.RS232CModelError)
                    ret = False
                End If
            Else
                MsgBox(My.Resources.ConnectErr1 & vbCrLf & My.Resources.ConnectErr2 & vbCrLf & My.Resources.ConnectErr3 & vbCrLf & My.Resources.ConnectErrRs)
            End If
        End If
        ' Any failure runs the close handler, which releases the port, unlocks the port and speed
        ' choices and disables the buttons. isOpen is set last so nothing reacts to the connection
        ' until setup is complete.
        If ret = False Then Btn_rs232c_close_Click(sender, e)
        isOpen = ret
    End Sub

    Private Sub Btn_rs232c_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_rs232c_close.Click
        SerialClose()
        Cbx_rs232c_port.Enabled = True
        Cbx_rs232c_speed.Enabled = True
        Call BtnStatus(False)
        isOpen = False
    End Sub

    Private Function SerialOpen() As Boolean
        Dim port_num As String

        Dim start As Integer
        Dim last As Integer

        Dim speed As Integer

        ' The port name is cut from between "(" and the closing ")". For "USB Serial (COM3)",
        ' start is 11 and last is 16, so Substring(12, 4) yields "COM3". Text without "(COM" or a
        ' non-numeric speed throws here.
        start = Cbx_rs232c_port.Text.IndexOf("(COM")
        last = Cbx_rs232c_port.Text.LastIndexOf(")")
        port_num = Cbx_rs232c_port.Text.Substring(start + 1, last - start - 1)
        speed = Integer.Parse(Cbx_rs232c_speed.Text)
        ' A new RS_232C object replaces the previous one on each open. SendMsg, SendQueryMsg and
        ' GetMsgBuf all go through this shared field.
        rs = New RS_232C(port_num, speed)

        SerialOpen = rs.Open
    End Function

    Private Function SerialClose() As Boolean
        SerialClose = rs.Close()
    End Function

    Public Function SendMsg(ByVal strMsg As String)
        Return rs.SendMsg(strMsg)
    End Function

    Public Function SendQueryMsg(ByVal strMsg As String)
        Return rs.SendQueryMsg(strMsg)
    End Function


    Public Function GetMsgBuf() As String
        Return rs.GetMsgBuf()
    End Function
#End Region

#Region "その他機能メニュー"

    Private Sub OptionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionToolStripMenuItem1.Click
        ' Disposing the default form instance after ShowDialog makes the next access create a
        ' fresh dialog. The language and setting lock are then reapplied, because the options may
        ' have changed them.
        Form_Option.StartPosition = FormStartPosition.CenterParent
        Form_Option.ShowDialog()
        Form_Option.Dispose()
        LanguageSet()
        SettingStatus(Not My.Settings.SettingLock)
        Me.Refresh()
    End Sub

    Private Sub CommandTestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandTestToolStripMenuItem.Click
        If isOpen Then
            Form_CommandTest.StartPosition = FormStartPosition.CenterParent
            Form_CommandTest.ShowDialog()
            Form_CommandTest.Dispose()
            ' Commands typed in the test dialog may change instrument settings, so everything is
            ' read back afterwards.
            GetAllSetting()
            SettingStatus(Not My.Settings.SettingLock)
            Me.Refresh()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If
    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        If isOpen Then
            Form_Backup.StartPosition = FormStartPosition.CenterParent
            Form_Backup.ShowDialog()
            Form_Backup.Dispose()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If
    End Sub

    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreToolStripMenuItem.Click
        If isOpen Then
            Form_Restore.StartPosition = FormStartPosition.CenterParent
            Form_Restore.ShowDialog()
            Form_Restore.Dispose()
            ' A restore replaces the instrument settings, so the form reloads them all.
            GetAllSetting()
        Else
            MsgBox(My.Resources.ErrNotOpen)
        End If
    End Sub
    Private Sub VersionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionToolStripMenuItem1.Click
        Form_Version.StartPosition = FormStartPosition.CenterParent
        Form_Version.ShowDialog()
        Form_Version.Dispose()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

#End Region

#Region "パネルロード/セーブ"

    ''' <summary>
    ''' Slot n is stored at list index n-1. Every panel handler relies on this order, so the list
    ''' must be filled before Get_Panel runs.
    ''' </summary>
    Private Sub Init_Panel()
        Rbt_panel.Add(RBt_panel01)
        Rbt_panel.Add(RBt_panel02)
        Rbt_panel.Add(RBt_panel03)
        Rbt_panel.Add(RBt_panel04)
        Rbt_panel.Add(RBt_panel05)
        Rbt_panel.Add(RBt_panel06)
        Rbt_panel.Add(RBt_panel07)
        Rbt_panel.Add(RBt_panel08)
        Rbt_panel.Add(RBt_panel09)
        Rbt_panel.Add(RBt_panel10)
    End Sub

    Private Sub Get_Panel()
        Dim save As String = ""
        Dim name As String = ""

        ' Headers are turned off for these queries so each reply can be compared with the bare
        ' "1". They are turned back on afterwards; the load, save, rename and clear handlers use
        ' the same bracket.
        SendMsg(":HEADER OFF")
        For i As Integer = 1 To 10
            SendQueryMsg(":PANEL:SAVE? " & ValueToString(i, "0"))
            save = GetMsgBuf()
            If save = "1" Then
                SendQueryMsg(":PANEL:NAME? " & ValueToString(i, "0"))
                name = GetMsgBuf()
                ' Takes the text between the first double quote and the last character. For the
                ' reply "AB" with quotes (length 4, quote at 0), Substring(1, 2) gives AB. The
                ' label then reads "01 AB".
                name = name.Substring(name.IndexOf("""") + 1, name.Length - name.IndexOf("""") - 2)
                name = ValueToString(i, "00") & " " & name
                Rbt_panel.Item(i - 1).Text = name
            Else
                Rbt_panel.Item(i - 1).Text = ValueToString(i, "00") & " ----------"
            End If
        Next
        SendMsg(":HEADER ON")
        ' Selecting the first button makes slot 1 the current choice after each refresh.
        RBt_panel01.Select()

    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the checked slot, or 0 if none is checked. Callers add 1 to
    ''' get the slot number used in commands.
    ''' </summary>
    Public Function GetSelectedPanelNo() As Integer
        Dim res As Integer = 0

        For i As Integer = 1 To 10
            If Rbt_panel.Item(i - 1).Checked = True Then
                res = i - 1
                Exit For
            End If
        Next
        GetSelectedPanelNo = res
    End Function

    Private Sub Btn_panel_load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_panel_load.Click
        Dim Save As String = ""
        Dim ret As DialogResult
        SendMsg(":HEADER OFF")
        SendQueryMsg(":PANEL:SAVE? " & ValueToString(GetSelectedPanelNo() + 1, "0"))
        Save = GetMsgBuf()
        SendMsg(":HEADER ON")
        ' Only a slot reported as saved can be loaded. The confirmation defaults to Cancel, and
        ' after a load every setting is read again because the panel replaced them.
        If Save = "1" Then
            ret = MessageBox.Show(My.Resources.InfoLoadCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

            If ret = Windows.Forms.DialogResult.OK Then
                SendMsg(":PANEL:LOAD " & ValueToString(GetSelectedPanelNo() + 1, "0"))
                GetAllSetting()
            End If
        Else
            MsgBox(My.Resources.ErrNoPanelSave)
        End If
    End Sub

    Private Sub Btn_panel_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_panel_save.Click
        Dim Msg As String = ""  'メッセージボックス表示メッセージ
        Dim Save As String = "" '現在の保存状態
        Dim Name As String = "" '保存パネル名称
        Dim paneltarget As Integer
        Dim ret As DialogResult

        paneltarget = GetSelectedPanelNo() + 1

        SendMsg(":HEADER OFF")
        SendQueryMsg(":PANEL:SAVE? " & ValueToString(paneltarget, "0"))
        Save = GetMsgBuf()
        SendMsg(":HEADER ON")
        If Save = "1" Then
            Msg = My.Resources.InfoOverwriteCheck
        Else
            Msg = My.Resources.InfoSaveCheck
        End If

        ret = MessageBox.Show(Msg, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        ' The dialog defaults to Cancel, so pressing Enter writes nothing.
        If ret = Windows.Forms.DialogResult.Cancel Then Exit Sub

        SendMsg(":PANEL:SAVE " & ValueToString(paneltarget, "0"))
        ' A name is set only when the slot was empty before, as "PANEL_nn". Overwriting keeps the
        ' existing name, which goes out in double quotes.
        If Save <> "1" Then
            ' For slot 3 this sends :PANEL:NAME 3,"PANEL_03" and labels the button "03 PANEL_03".
            Name = "PANEL_" & ValueToString(paneltarget, "00")
            SendMsg(":PANEL:NAME " & ValueToString(paneltarget, "0") & "," & ControlChars.Quote & Name & ControlChars.Quote)
            Rbt_panel.Item(paneltarget - 1).Text = ValueToString(paneltarget, "00") & " " & Name
        End If
    End Sub

    Private Sub Btn_panel_rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_panel_rename.Click
        Dim Save As String = ""
        Dim paneltarget As Integer
        paneltarget = GetSelectedPanelNo() + 1

        SendMsg(":HEADER OFF")
        SendQueryMsg(":PANEL:SAVE? " & ValueToString(paneltarget, "0"))
        Save = GetMsgBuf()
        SendMsg(":HEADER ON")
        ' Renaming is offered only for a saved slot. The rename dialog is expected to find the
        ' target through GetSelectedPanelNo.
        If Save = "1" Then
            Form_Rename.StartPosition = FormStartPosition.CenterParent
            Form_Rename.ShowDialog()
            Form_Rename.Dispose()
        Else
            MsgBox(My.Resources.ErrNoPanelSave)
        End If
    End Sub

    Private Sub Btn_panel_clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_panel_clear.Click
        Dim Save As String = ""
        Dim ret As DialogResult
        Dim paneltarget As Integer
        paneltarget = GetSelectedPanelNo() + 1

        SendMsg(":HEADER OFF")
        SendQueryMsg(":PANEL:SAVE? " & ValueToString(paneltarget, "0"))
        Save = GetMsgBuf()
        SendMsg(":HEADER ON")

        If Save = "1" Then
            ret = MessageBox.Show(My.Resources.InfoClearCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If ret = Windows.Forms.DialogResult.OK Then
                SendMsg(":PANEL:CLEAR " & ValueToString(paneltarget, "0"))
                ' The label goes back to the same dashed text Get_Panel uses for an empty slot, so
                ' no re-read is needed.
                Rbt_panel.Item(paneltarget - 1).Text = ValueToString(paneltarget, "00") & " ----------"
            End If
        Else
            MsgBox(My.Resources.ErrNoPanelSave)
        End If
    End Sub
#End Region

#Region "測定画面"

    Private Sub Btn_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_start.Click
        Dim flag As Boolean = False
        Dim Msg_Text As String
        Dim ret As DialogResult

        ' With the StartCheck setting on, the 9299 option only informs the user and cannot be
        ' cancelled. Without the option, a high-voltage confirmation that defaults to Cancel must
        ' be accepted. With StartCheck off, the test starts at once.
        If My.Settings.StartCheck Then
            If My.Settings.Option9299 Then
                MsgBox(My.Resources.InfoExternalStart)
                flag = True
            Else
                Msg_Text = My.Resources.InfoStartCheck & vbCrLf & My.Resources.InfoHighVoltCheck
                ret = MessageBox.Show(Msg_Text, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If ret = Windows.Forms.DialogResult.OK Then
                    flag = True
                End If
            End If
        Else
            flag = True
        End If
        If flag Then
            ' The previous result is cleared on the instrument before a new run, so the first poll
            ' does not show stale data.
            SendMsg(":MEAS:CLE")
            Measurement()
        End If
    End Sub

    Private Sub Btn_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_stop.Click
        SendMsg(":STOP")

        ' In 9299 mode the run is ended here without adding a grid row. Otherwise Timer1 sees the
        ' stopped status on its next tick and ends the run, adding a row if interval logging is
        ' off.
        If My.Settings.Option9299 Then
            MeasEnd(False)
            BtnTestStatus(True)
            Btn_start.Focus()
        End If
    End Sub

    Private Sub InitMeasData()
        ClearMeasData()
    End Sub

    Private Sub ClearMeasData()
        Lbl_meas.Text = "0.000"
        Lbl_judge.Text = "----"
        Lbl_judge.ForeColor = Drawing.Color.Gray
        Lbl_vmoni.Text = "0"
        Lbl_timer.Text = "0"
        Lbl_status.Text = My.Resources.StatusStop
    End Sub

    Private Sub Measurement()
        BtnTestStatus(False)
        Pgb_status.Value = 0
        ' With the timer on, the bar's maximum is the timer setting, and UpdateTimer counts it
        ' down. Without the timer, it counts elapsed time up to 1000.
        If Cbx_timer.SelectedItem = "ON" Then
            Pgb_status.Maximum = Convert.ToInt32(Nud_timer.Value)
        Else
            Pgb_status.Maximum = 1000
        End If
        ' *ESR? is read once to clear the event status register. The second read after START then
        ' reflects only that command, and "0" means no error event was recorded.
        SendQueryMsg("*ESR?")
        If My.Settings.Option9299 = False Then
            SendMsg("START")
        End If
        SendQueryMsg("*ESR?")

        If GetMsgBuf() = "0" Then
            Timer1.Interval = 200
            If Cbx_interval.Checked Then
                Timer2.Interval = Convert.ToInt32(Nud_interval_time.Value * 1000)
                ' count_meas is the number of 200 ms polls per interval minus one. For a 2 s
                ' interval, 2000 / 200 − 1 = 9, so Timer1 stops after about ten ticks and waits
                ' for Timer2.
                count_meas = Convert.ToInt32((Nud_interval_time.Value * 1000 / 200) - 1)
                Timer2.Start()
            End If
            Timer1.Start()
        Else
            MsgBox(My.Resources.ErrMeasstart)
            BtnTestStatus(True)
            Btn_start.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Input_status As Integer
        ' Guards against overlapping ticks while the serial queries of the previous tick are still
        ' running. Every exit path must clear flag_timer1, or polling stops for good.
        If flag_timer1 Then Exit Sub
        flag_timer1 = True
        Input_status = UpdateStatus()
        If Input_status = 0 Or Input_status = -1 Then
            ' In 9299 mode a stopped status ends the run only after a measuring or discharging
            ' status has been seen (flag_sampling). Measurement is then re-armed for the next
            ' external start. Without the option, the first stopped status ends the run.
            If My.Settings.Option9299 = False Or flag_sampling = True Then
                flag_sampling = False
                MeasEnd(True)
                If My.Settings.Option9299 Then
                    Measurement()
                Else
                    BtnTestStatus(True)
                    Btn_start.Focus()
                End If
            End If
            ' On a communication error the remaining queries are skipped for this tick.
            If Input_status = -1 Then
                flag_timer1 = False
                Exit Sub
            End If
        Else
            flag_sampling = True
        End If

        ' Interval logging pauses polling after the counted ticks; Timer2_Tick resets the count
        ' and restarts Timer1.
        If Cbx_interval.Checked And count_meas <= 0 Then
            Timer1.Stop()
        End If

        UpdateVmoni()
        UpdateTimer()
        If Input_status = 0 Then
            Pgb_status.Value = 0
            Pgb_status.Refresh()
        End If
        GetMeasresult()
        UpdateMeas()
        UpdateComp()
        count_meas -= 1
        flag_timer1 = False
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        GetandAddMeasData(Date.Now)
        ' Resets the poll count with the same formula as Measurement, so each interval gets the
        ' same number of polls.
        count_meas = Convert.ToInt32((Nud_interval_time.Value * 1000 / 200) - 1)
        Timer1.Start()
    End Sub
#Region "測定画面内関数"

    ''' <summary>
    ''' Returns -1 for a failed query, 0 stopped, 1 measuring and 2 discharging, and colours the
    ''' status label to match. An unrecognised reply returns 0 with an empty label.
    ''' </summary>
    Private Function UpdateStatus() As Integer
        Dim res As Integer = 0
        Dim ret As Boolean = False
        Dim Get_val As String = ""
        Dim res_msg As String = ""
        Dim res_forecolor As Drawing.Color = Drawing.Color.Black
        Dim res_backcolor As Drawing.Color = Drawing.Color.Gainsboro

        ret = SendQueryMsg(":STAT?")
        If Not ret Then
            Get_val = "-1"
        Else
            Get_val = GetMsgBuf()
        End If
        Select Case Get_val
            Case "-1" '通信エラー
                res_msg = My.Resources.StatusStop
                res = -1
            Case "0"  '停止中
                res_msg = My.Resources.StatusStop
                res = 0
            Case "1" '測定中
                res_msg = My.Resources.StatusMeasure
                res_forecolor = Drawing.Color.White
                res_backcolor = Drawing.Color.Red
                res = 1
            Case "2" '放電中
                res_msg = My.Resources.StatusDischarge
                res = 2
        End Select
        Lbl_status.ForeColor = res_forecolor
        Lbl_status.BackColor = res_backcolor
        Lbl_status.Text = res_msg
        UpdateStatus = res
    End Function

    Private Sub GetMeasresult()
        SendQueryMsg(":MEAS:RES?")
        ' Measdata holds the comma-separated result. GetMeasData reads field 0 and GetCompData
        ' field 1, so this call must come before either of them.
        Measdata = GetMsgBuf.Split(",")
    End Sub

    Private Sub UpdateMeas()
        ' The "E+06" suffix is removed for display, so "12.34E+06" shows as "12.34".
        Lbl_meas.Text = GetMeasData().Replace("E+06", "")
    End Sub

    Private Function GetMeasData() As String
        Dim Input_measdata As String
        Dim Input_contactdata As String
        Dim Input_shortdata As String

        Input_measdata = Measdata(0)
        SendQueryMsg(":CONT:RES?")
        Input_contactdata = GetMsgBuf()
        SendQueryMsg(":SHOR:RES?")
        Input_shortdata = GetMsgBuf()
        GetMeasData = ConvMeasData(Input_measdata, Input_contactdata, Input_shortdata)
    End Function

    ''' <summary>
    ''' Fixed result strings become display words. For "0000E+10", the contact check (HFAIL, LFAIL,
    ''' HLFAIL) takes precedence over the short check. If neither failed, the text is empty. Any
    ''' other value passes through unchanged.
    ''' </summary>
    Private Function ConvMeasData(ByVal measdata As String, ByVal ccheck As String, ByVal scheck As String) As String
        Dim res As String = ""
        Select Case measdata
            Case "9999E+06"
                res = "Over.F"
            Case "0000E+06"
                res = "Under.F"
            Case "0000E+10"
                If ccheck = "HFAIL" Then
                    res = "ContHi"
                ElseIf ccheck = "LFAIL" Then
                    res = "ContLo"
                ElseIf ccheck = "HLFAIL" Then
                    res = "ContHL"
                ElseIf scheck = "FAIL" Then
                    res = "Short"
                Else
                    res = ""
                End If
            Case Else
                res = measdata
        End Select
        ConvMeasData = res
    End Function

    Private Sub UpdateComp()
        Dim get_comp As String
        get_comp = GetCompData()
        Lbl_judge.Text = ConvCompData(get_comp)
        Lbl_judge.ForeColor = GetCompColor(get_comp)
    End Sub

    Private Function GetCompData() As String
        GetCompData = Measdata(1)
    End Function

    ''' <summary>
    ''' Unknown comparator replies show as "----", the same as OFF.
    ''' </summary>
    Private Function ConvCompData(ByVal comp As String) As String
        Dim res As String = ""
        Select Case comp
            Case "OFF"
                res = "----"
            Case "PASS"
                res = "PASS"
            Case "NOCOMP"
                res = "NOCOMP"
            Case "UFAIL"
                res = "U.FAIL"
            Case "LFAIL"
                res = "L.FAIL"
            Case "ULFAIL"
                res = "UL.FAIL"
            Case Else
                res = "----"
        End Select
        ConvCompData = res
    End Function

    Private Function GetCompColor(ByVal comp As String) As Drawing.Color
        Dim res As Drawing.Color
        Select Case comp
            Case "OFF"
                res = Drawing.Color.Gray
            Case "PASS"
                res = Drawing.Color.Green
            Case "NOCOMP"
                res = Drawing.Color.Gray
            Case "UFAIL", "LFAIL", "ULFAIL"
                res = Drawing.Color.Red
            Case Else
                res = Drawing.Color.Gray
        End Select
        GetCompColor = res
    End Function

    Private Sub GetandAddMeasData(ByVal meas_time As Date)
        Dim meas_res As String = ""
        Dim meas_comp As String = ""
        GetMeasresult()
        meas_res = GetMeasData()
        meas_comp = GetCompData()
        meas_comp = ConvCompData(meas_comp)
        ' The ID stops counting at 99999, so later rows repeat that number.
        If meas_count < 99999 Then meas_count += 1
        AddDataGrid(meas_count, meas_time, meas_res, meas_comp)
    End Sub

    Private Sub MeasEnd(ByVal flag_getmeas As Object)
        Timer1.Stop()
        Timer2.Stop()
        ' flag_getmeas is an Object that is tested as a Boolean. A row is added at the end only
        ' when interval logging is off, because Timer2 already adds rows in interval mode.
        If Cbx_interval.Checked = False And flag_getmeas Then
            'MeasEnd時、Intervalオフの場合データを取得してグリッドへ追加
            GetandAddMeasData(Date.Now)
        End If
        Pgb_status.Value = 0
        Pgb_status.Refresh()
    End Sub
    Private Sub UpdateVmoni()
        SendQueryMsg(":MEAS:MONI?")
        Lbl_vmoni.Text = GetMsgBuf()
    End Sub

    Private Sub UpdateTimer()
        Dim Input_time As String
        SendQueryMsg(":TIM:MONI?")
        Input_time = GetMsgBuf()
        ' Values of 0.1 or more are cut, not rounded, to one decimal place. For example, "12.345"
        ' has its point at index 2, so Substring(0, 4) gives "12.3".
        If Input_time.StringToDouble >= 0.1 Then
            Input_time = Input_time.Substring(0, Input_time.IndexOf(".") + 2)
        End If
        Lbl_timer.Text = Input_time
        If Cbx_timer.SelectedItem = "ON" Then
            ' With the timer on, the bar shows the remaining time, maximum minus elapsed, updated
            ' only once the elapsed time is above zero. For a maximum of 60 and an elapsed 12.3,
            ' the value becomes 47.7, which converts to 48.
            If Pgb_status.Maximum - Input_time.StringToDouble < Pgb_status.Maximum Then
                Pgb_status.Value = Pgb_status.Maximum - Input_time.StringToDouble
            End If
        Else
            If Input_time.StringToDouble < Pgb_status.Maximum Then
                Pgb_status.Value = Input_time.StringToDouble
            End If
        End If
    End Sub

#End Region

#End Region

#Region "データグリッド処理"
    Private Sub InitDataGrid()
        ' Column order is fixed: ID, date, time, result, judgement. Headers come from resources,
        ' so they follow the language setting.
        Me.Dgv_measure.Columns(0).HeaderCell.Value = My.Resources.DgvHeadID
        Me.Dgv_measure.Columns(1).HeaderCell.Value = My.Resources.DgvHeadDate
        Me.Dgv_measure.Columns(2).HeaderCell.Value = My.Resources.DgvHeadTime
        Me.Dgv_measure.Columns(3).HeaderCell.Value = My.Resources.DgvHeadMeas
        Me.Dgv_measure.Columns(4).HeaderCell.Value = My.Resources.DgvHeadComp
        Me.ClearDataGrid()

        ' Sorting is disabled so rows stay in the order they were added, which matches the running
        ' ID.
        For Each dgc As DataGridViewColumn In Me.Dgv_measure.Columns
            dgc.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
#End Region

End Class
