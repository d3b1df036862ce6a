' Reads comparator, check, display, power-line, key-lock and external I/O settings from the
' instrument into the form's controls, and writes the user's changes back, one region per setting.
' Most regions follow one pattern: a Get_ method queries the device and selects the matching combo
' box index or numeric value; a Set_ method checks the control's value, maps it to a command
' string and passes the command with its query to SetandCheck (SetandCheck2 for the short-check
' time); and a change handler calls the Set_ method only while isOpen is True. A failed set shows
' a resource message and returns False. Controls are re-enabled only while My.Settings.SettingLock
' is False, so that setting acts as a shared lock across every region.
Partial Public Class Form_Main
    Inherits Form

#Region "Member Variables"

#End Region 'Member Variables

#Region "Constructors"

#End Region 'Constructors

#Region "Methods"


#Region "COMPDelayTime"
    ''' <summary>Get COMPareDelayTime from ST5520. 
    '''  But if DelayTime1 -- is not eqaul the number -- it will get 0.1 rather than real value</summary>
    Private Sub Get_compdelaytime()
        Dim val As String

        ' The numeric delay time is queried only when the delay is both enabled and not reported
        ' as OFF; in the other two cases the control falls back to 0.1.
        If IsCompDelayEnable() Then
            val = Getval(":COMPARATOR:DELAY?")
            If val <> "OFF" Then
                val = Getval(":COMPARATOR:DELAY:TIME?")
            Else
                val = CStr(0.1)
            End If
        Else
            val = CStr(0.1)
        End If

        ' Assigning Value raises Nud_compdelay_ValueChanged, so while isOpen is True this
        ' read-back is also sent to the device through Set_compdelaytime.
        Nud_compdelay.Value = StringToDouble(val, False)
        Update_compdelaytime()
    End Sub

    Private Sub Nud_compdelay_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_compdelay.ValueChanged
        ' Without this guard, filling the control from the device before a connection exists would
        ' try to send a command.
        If Not isOpen Then Exit Sub
        ' The control stays disabled while the value is being sent, which prevents further edits
        ' from starting overlapping sends; it is re-enabled only when SettingLock is False.
        Nud_compdelay.Enabled = False
        Set_compdelaytime()
        If My.Settings.SettingLock = False Then Nud_compdelay.Enabled = True
    End Sub

    Private Sub Nud_compdelay_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_compdelay.TextChanged
        ' When the user clears the text box, the current Value is written back, so the box never
        ' stays empty; the Decimal value is converted to text implicitly.
        If Nud_compdelay.Text = "" Then Nud_compdelay.Text = Nud_compdelay.Value
    End Sub
#End Region 'COMPDelayTime

#Region "COMP"
    ''' <summary>
    ''' Picks the number of decimal places from the magnitude: 5.5 gives 3, 42 gives 2, 999.9 gives
    ''' 1, and 1000 or more gives 0. The parameter is an Object, so the comparisons are late bound
    ''' and expect a numeric value.
    ''' </summary>
    Private Function Get_comp_decimal(ByVal val As Object) As Integer
        Dim decimal_val As Integer

        'To make precise & comformable with U6441A's measurement
        If val < 10 Then decimal_val = 3 _
        Else If val < 100 Then decimal_val = 2 _
        Else If val < 1000 Then decimal_val = 1 _
        Else decimal_val = 0
        ' The result is always between 0 and 3, which keeps it a valid index into the format array
        ' in Convert_compval_to_str.
        Return decimal_val
    End Function

    Private Function Convert_compval_to_str(ByVal val As Double) As String
        Dim decimal_val As Integer
        Dim arrFormat As Array

        decimal_val = Get_comp_decimal(val)
        ' The format index equals the decimal count, so 42.5 uses "F2" and formats as "42.50".
        arrFormat = New String() {"F0", "F1", "F2", "F3"}

        Return ValueToString(val, arrFormat(decimal_val))
    End Function

    ''' <summary>
    ''' Builds a single limit command from both combo boxes and numeric boxes. Each side is either
    ''' OFF or a value with the "E+06" exponent appended. On any failure, the controls are reloaded
    ''' from the device.
    ''' </summary>
    Private Function Set_comp() As Boolean
        Dim cmd As String, qry As String
        Dim lower As Double, upper As Double
        Dim cmd_lower As String, cmd_upper As String
        Dim bRet As Boolean = False
        Dim comp_selected_lower As String, comp_selected_upper As String

        comp_selected_lower = Cbx_comp_lower.SelectedItem
        comp_selected_upper = Cbx_comp_upper.SelectedItem

        lower = Convert.ToDouble(Nud_comp_lower.Value)
        upper = Convert.ToDouble(Nud_comp_upper.Value)

        cmd_lower = ""
        cmd_upper = ""

        '      Note : After Set() should Get()
        If ((comp_selected_lower = "OFF") Or (comp_selected_lower = "ON")) And ((comp_selected_upper = "OFF") Or (comp_selected_upper = "ON")) Then
            ' Both numeric values must lie within 0 to 9999, even a side that is switched OFF.
            If ((lower >= 0) And (lower <= 9999) And (upper >= 0) And (upper <= 9999)) Then
                ' Lower must not exceed upper only when both limits are ON; if either side is OFF,
                ' the ordering check does not apply.
                If ((comp_selected_lower = "ON") And (comp_selected_upper = "ON") And (lower <= upper)) Or comp_selected_lower = "OFF" Or comp_selected_upper = "OFF" Then

                    If (comp_selected_lower = "OFF") Then
                        cmd_lower = "OFF"
                        Nud_comp_lower.Enabled = False
                    Else
                        ' For example, a lower value of 42.5 becomes "42.50E+06".
                        cmd_lower = Convert_compval_to_str(lower) & "E+06"
                        ' Applies the decimal places chosen for this magnitude, so the box shows
                        ' the same precision that was just sent.
                        Nud_comp_lower.DecimalPlaces = Get_comp_decimal(lower)
                        If My.Settings.SettingLock = False Then Nud_comp_lower.Enabled = True
                    End If

                    If (comp_selected_upper = "OFF") Then
                        cmd_upper = "OFF"
                        Nud_comp_upper.Enabled = False
                    Else
                        cmd_upper = Convert_compval_to_str(upper) & "E+06"
                        Nud_comp_upper.DecimalPlaces = Get_comp_decimal(upper)
                        If My.Settings.SettingLock = False Then Nud_comp_upper.Enabled = True
                    End If

                    ' The upper limit comes first in the command; Get_comp reads the reply in the
                    ' same order.
                    cmd = ":COMPARATOR:LIMIT " & cmd_upper & "," & cmd_lower
                    qry = ":COMPARATOR:LIMIT?"

                    If SetandCheck(cmd, qry) Then
                        bRet = True
                    End If
                End If
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetComp)
            ' Resyncs the limit controls with the device, so that a rejected or invalid entry does
            ' not stay on screen.
            Get_comp()
        End If
        Return bRet
    End Function

    Private Sub Get_comp()
        Dim str_lower As String = ""
        Dim str_upper As String = ""
        Dim val As Array

        Dim qry As String
        Dim Query_Cmd As String
        qry = ":COMPARATOR:LIMIT?"
        Query_Cmd = ""
        SendQueryMsg(qry)
        ' The query with its "?" replaced by a space is stripped from the reply buffer, leaving
        ' only the comma-separated values. The code expects at least two fields: upper first, then
        ' lower.
        Query_Cmd = qry.Replace("?", " ")
        val = GetMsgBuf().Replace(Query_Cmd, "").Split(",")
        str_lower = val(1)
        str_upper = val(0)

        If (str_lower = "OFF") Then
            Cbx_comp_lower.SelectedIndex = 0
            Nud_comp_lower.Enabled = False
        Else
            Cbx_comp_lower.SelectedIndex = 1

            ' A zero limit is reported as "0.000E+06"; it is mapped to "0" before the exponent is
            ' removed.
            If str_lower = "0.000E+06" Then str_lower = "0"
            str_lower = str_lower.Replace("E+06", "")
            Nud_comp_lower.Value = StringToDouble(str_lower, False)
            ' The decimal places are recomputed from the parsed value, so a reply of "42.50E+06"
            ' shows 42.50 with 2 decimals.
            Nud_comp_lower.DecimalPlaces = Get_comp_decimal(Nud_comp_lower.Value)
            If My.Settings.SettingLock = False Then Nud_comp_lower.Enabled = True
        End If

        If (str_upper = "OFF") Then
            Cbx_comp_upper.SelectedIndex = 0
            Nud_comp_upper.Enabled = False
        Else
            Cbx_comp_upper.SelectedIndex = 1

            If str_upper = "0.000E+06" Then str_upper = "0"
            str_upper = str_upper.Replace("E+06", "")
            Nud_comp_upper.Value = StringToDouble(str_upper, False)
            Nud_comp_upper.DecimalPlaces = Get_comp_decimal(Nud_comp_upper.Value)
            If My.Settings.SettingLock = False Then Nud_comp_upper.Enabled = True
        End If
    End Sub

    Private Sub Cbx_comp_upper_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_comp_upper.SelectedIndexChanged
        ' This only changes whether the value can be edited; nothing is sent until Btn_comp_set is
        ' clicked.
        If Cbx_comp_upper.SelectedItem = "OFF" Then
            Nud_comp_upper.Enabled = False
        Else
            If My.Settings.SettingLock = False Then Nud_comp_upper.Enabled = True
        End If
    End Sub

    Private Sub Cbx_comp_lower_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_comp_lower.SelectedIndexChanged
        If Cbx_comp_lower.SelectedItem = "OFF" Then
            Nud_comp_lower.Enabled = False
        Else
            If My.Settings.SettingLock = False Then Nud_comp_lower.Enabled = True
        End If
    End Sub

    Private Sub Btn_comp_set_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_comp_set.Click
        If Not isOpen Then Exit Sub
        ' The limits are sent only by this button. Changing a combo box or numeric box alone does
        ' not send anything.
        Set_comp()
    End Sub
#End Region 'COMP

#Region "CONTACTCHECK"
    Private Function Set_contactcheck() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_contactcheck.SelectedItem
        ' Values other than "OFF" or "ON", including no selection, skip the send and show the
        ' error message.
        If comp_selected = "OFF" Or comp_selected = "ON" Then
            cmd = ":CONTACTCHECK " & comp_selected
            qry = ":CONTACTCHECK?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetContactcheck)
        End If
        Return bRet
    End Function

    Private Sub Get_contactcheck()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":CONTACTCHECK?")
        ' Any reply other than "OFF" selects index 1, so the combo box items are expected in OFF,
        ' ON order. Setting SelectedIndex raises the change handler whenever the index actually
        ' changes.
        If comp = "OFF" Then
            index = 0
        Else
            index = 1
        End If
        Cbx_contactcheck.SelectedIndex = index
    End Sub

    Private Sub Cbx_contactcheck_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_contactcheck.SelectedIndexChanged
        ' While connected, this handler also runs when Get_contactcheck changes the index, which
        ' writes the read-back value to the device again.
        If Not isOpen Then Exit Sub
        Set_contactcheck()
    End Sub
#End Region 'CONTACTCHECK

#Region "SHORTCHECK"

    ''' <summary>
    ''' Derives which controls can be edited from the two combo boxes: with the check OFF, both time
    ''' controls are disabled; with AUTO, only the numeric time is disabled. SettingLock can keep
    ''' any of them disabled.
    ''' </summary>
    Private Sub Update_shortchecktime()
        If Cbx_shortcheck.SelectedItem = "OFF" Then
            Cbx_shortchecktime.Enabled = False
            Nud_shortchecktime.Enabled = False
        Else
            If My.Settings.SettingLock = False Then Cbx_shortchecktime.Enabled = True
            If Cbx_shortchecktime.SelectedItem = "AUTO" Then
                Nud_shortchecktime.Enabled = False
            Else
                If My.Settings.SettingLock = False Then Nud_shortchecktime.Enabled = True
            End If
        End If
    End Sub

    Private Function Set_shortcheck() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_shortcheck.SelectedItem
        If comp_selected = "OFF" Or comp_selected = "ON" Then
            cmd = ":SHORTCHECK " & comp_selected
            qry = ":SHORTCHECK?"

            If SetandCheck(cmd, qry) Then
                ' The time controls are updated only after a confirmed set, so a failed set leaves
                ' them as they were.
                Update_shortchecktime()
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetShortcheck)
        End If
        Return bRet
    End Function

    Private Sub Get_shortcheck()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":SHORTCHECK?")
        If comp = "OFF" Then
            index = 0
        Else
            index = 1
        End If
        Cbx_shortcheck.SelectedIndex = index
        ' Called after setting the index because the enabled state depends on the new selection.
        Update_shortchecktime()
    End Sub

    Private Sub Cbx_shortcheck_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_shortcheck.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_shortcheck()
    End Sub
#End Region 'SHORTCHECK

#Region "SHORTCHECKTIME"
    Private Function Set_shortchecktime() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_shortchecktime.SelectedItem
        ' AUTO is encoded on the device as a time of 0.000; MANUAL sends the numeric value with
        ' three decimals, for example 0.25 becomes "0.250".
        If comp_selected = "AUTO" Or comp_selected = "MANUAL" Then
            If comp_selected = "AUTO" Then
                comp_selected = "0.000"
            Else
                comp_selected = ValueToString(Nud_shortchecktime.Value, "F3")
            End If

            cmd = ":SHORTCHECK:TIME " & comp_selected
            qry = ":SHORTCHECK:TIME?"

            ' This setting uses SetandCheck2, whereas every other setting in this file uses
            ' SetandCheck.
            If SetandCheck2(cmd, qry) Then
                Update_shortchecktime()
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetShortchecktime)
        End If
        Return bRet
    End Function

    Private Sub Get_shortchecktime()
        Dim index As Integer, comp As String

        comp = Getval(":SHORTCHECK:TIME?")
        ' Only the exact reply "0.000" means AUTO. Any other reply is parsed as a manual time, and
        ' the value is assigned before the index so that it is already in place when the combo box
        ' handler runs.
        If comp = "0.000" Then
            index = 0
        Else
            index = 1
            Nud_shortchecktime.Value = StringToDouble(comp, False)
        End If
        Cbx_shortchecktime.SelectedIndex = index
        Update_shortchecktime()
    End Sub

    Private Sub Cbx_shortchecktime_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_shortchecktime.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_shortchecktime()
    End Sub

    Private Sub Nud_shortchecktime_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_shortchecktime.ValueChanged
        If Not isOpen Then Exit Sub
        ' While the send is in progress the control is disabled; it is re-enabled only when
        ' SettingLock is False, which is why the reset handler disables this box again after
        ' assigning a value.
        Nud_shortchecktime.Enabled = False
        Set_shortchecktime()
        If My.Settings.SettingLock = False Then Nud_shortchecktime.Enabled = True
    End Sub

    Private Sub Nud_shortchecktime_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_shortchecktime.TextChanged
        If Nud_shortchecktime.Text = "" Then Nud_shortchecktime.Text = Nud_shortchecktime.Value
    End Sub
#End Region 'SHORTCHECKTIME

#Region "KEYCLICK"
    Private Function Set_keyclick() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_keyclick.SelectedItem
        If comp_selected = "OFF" Or comp_selected = "ON" Then
            ' The key-click setting is sent as the beeper command.
            cmd = ":KEY:BEEPER " & comp_selected
            qry = ":KEY:BEEPER?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetKeyclick)
        End If
        Return bRet
    End Function

    Private Sub Get_keyclick()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":KEY:BEEPER?")
        If comp = "OFF" Then
            index = 0
        Else
            index = 1
        End If
        Cbx_keyclick.SelectedIndex = index
    End Sub

    Private Sub Cbx_keyclick_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_keyclick.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_keyclick()
    End Sub
#End Region 'KEYCLICK

#Region "DOUBLEACTION"
    Private Function Set_doubleaction() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_doubleaction.SelectedItem
        If comp_selected = "OFF" Or comp_selected = "ON" Then
            ' The double-action setting follows the same OFF/ON pattern as contact check.
            cmd = ":DOUBLEACTION " & comp_selected
            qry = ":DOUBLEACTION?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetDoubleaction)
        End If
        Return bRet
    End Function

    Private Sub Get_doubleaction()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":DOUBLEACTION?")
        If comp = "OFF" Then
            index = 0
        Else
            index = 1
        End If
        Cbx_doubleaction.SelectedIndex = index
    End Sub

    Private Sub Cbx_doubleaction_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_doubleaction.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_doubleaction()
    End Sub
#End Region 'DOUBLEACTION

#Region "DisplayContrast"
    Private Function Set_contrast() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim val As Decimal = Nud_contrast.Value

        ' Only values from 0 through 100 are sent; the "G" format sends the value without trailing
        ' zeros.
        If (val >= 0) And (val <= 100) Then
            cmd = ":DISPLAY:CONTRAST " & ValueToString(val, "G")
            qry = ":DISPLAY:CONTRAST?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetContrast)
        End If
        Return bRet
    End Function

    Private Sub Get_contrast()
        Dim comp As String

        comp = Getval(":DISPLAY:CONTRAST?")
        Nud_contrast.Value = StringToDecimal(comp, False)
    End Sub

    Private Sub Nud_contrast_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_contrast.ValueChanged
        If Not isOpen Then Exit Sub
        Nud_contrast.Enabled = False

        ' Rounds the value down to a multiple of 5: 47 has remainder 7 and becomes 45, 43 becomes
        ' 40, and 45 or 50 is left unchanged.
        Dim intval As Integer = Convert.ToInt32(Nud_contrast.Value)
        Dim sub_val As Integer = intval Mod 10

        If (sub_val > 0) And (sub_val < 5) Then
            intval = intval - sub_val
        ElseIf (sub_val > 5) And (sub_val < 10) Then
            intval = intval - (sub_val - 5)
        End If
        ' If rounding changed the value, assigning it raises this handler again, and that nested
        ' call sends the rounded value; this avoids sending the unrounded value first.
        If intval <> Nud_contrast.Value Then
            Nud_contrast.Value = intval
        Else
            Set_contrast()
        End If

        If My.Settings.SettingLock = False Then Nud_contrast.Enabled = True
    End Sub

    Private Sub Nud_contrast_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_contrast.TextChanged
        If Nud_contrast.Text = "" Then Nud_contrast.Text = Nud_contrast.Value
    End Sub
#End Region 'DisplayContrast

#Region "DisplayBacklight"
    Private Function Set_backlight() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_backlight.SelectedItem
        ' OFF is sent as 0, so the device receives a level from 0 to 3.
        If comp_selected = "OFF" Or comp_selected = "1" Or comp_selected = "2" Or comp_selected = "3" Then
            If comp_selected = "OFF" Then comp_selected = "0"

            cmd = ":DISPLAY:BACKLIGHT " & comp_selected
            qry = ":DISPLAY:BACKLIGHT?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetBacklight)
        End If
        Return bRet
    End Function

    Private Sub Get_backlight()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":DISPLAY:BACKLIGHT?")
        ' The numeric reply is used directly as the combo box index, so the items must be ordered
        ' OFF, 1, 2, 3. Int32.Parse throws if the reply is not an integer.
        index = Int32.Parse(comp)
        Cbx_backlight.SelectedIndex = index
    End Sub

    Private Sub Cbx_backlight_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_backlight.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_backlight()
    End Sub
#End Region 'DisplayBacklight

#Region "PowerFreq"
    Private Function Set_powerfreq() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_powerfreq.SelectedItem
        If comp_selected = "AUTO" Or comp_selected = "50" Or comp_selected = "60" Then
            cmd = ":SYSTEM:LFREQUENCY " & comp_selected
            qry = ":SYSTEM:LFREQUENCY?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetPowerfreq)
        End If
        Return bRet
    End Function
    Private Sub Get_powerfreq()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":SYSTEM:LFREQUENCY?")
        ' "AUTO" maps to index 0 and "50" to index 1; every other reply, not only "60", selects
        ' index 2.
        If comp = "AUTO" Then
            index = 0
        ElseIf comp = "50" Then
            index = 1
        Else
            index = 2
        End If
        Cbx_powerfreq.SelectedIndex = index
    End Sub

    Private Sub Cbx_powerfreq_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_powerfreq.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_powerfreq()
    End Sub
#End Region 'PowerFreq

#Region "Keylock"
    Private Function Set_keylock() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_keylock.SelectedItem
        If comp_selected = "LOCK" Or comp_selected = "UNLOCK" Then
            ' The combo box shows LOCK and UNLOCK, but the device takes ON and OFF, so LOCK maps
            ' to ON.
            If comp_selected = "LOCK" Then
                comp_selected = "ON"
            Else
                comp_selected = "OFF"
            End If

            cmd = ":SYSTEM:KLOCK " & comp_selected
            qry = ":SYSTEM:KLOCK?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetkeylock)
        End If
        Return bRet
    End Function

    Private Sub Get_keylock()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":SYSTEM:KLOCK?")
        ' Unlike the OFF/ON settings, ON is index 0 here because LOCK is listed first.
        If comp = "ON" Then
            index = 0
        Else
            index = 1
        End If
        Cbx_keylock.SelectedIndex = index
    End Sub

    Private Sub Cbx_keylock_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_keylock.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_keylock()
    End Sub
#End Region 'Keylock

#Region "ResetAll"
    Private Sub Btn_reset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_reset.Click
        ' MessageBoxDefaultButton.Button2 makes Cancel the default, so pressing Enter does not
        ' reset the instrument.
        Dim ret As DialogResult = MessageBox.Show(My.Resources.InfoResetCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If ret = DialogResult.OK Then
            ' Both group boxes are disabled during the reset, so the user cannot change settings
            ' while they are reloaded.
            Gbx_set.Enabled = False
            Gbx_comp.Enabled = False

            ' Sends the *RST reset, then re-initialises the device and reads every setting back
            ' before the defaults below are applied.
            SendMsg("*RST")
            InitCommand()
            GetAllSetting()

            Cbx_range.SelectedItem = "AUTO"
            ' These fixed values and disabled states are applied after reading back, so they
            ' override what GetAllSetting put in these controls.
            Nud_timer.Value = 0.045D
            Nud_timer.Enabled = False
            Nud_delay.Value = 0.005D
            Nud_delay.Enabled = False
            ' Assigning this value raises Nud_shortchecktime_ValueChanged, which can re-enable the
            ' box; the next line disables it again.
            Nud_shortchecktime.Value = 0.1D
            Nud_shortchecktime.Enabled = False

            Nud_comp_lower.Value = 0
            ' Both limits are shown as 0 with one decimal place, regardless of the precision rule
            ' in Get_comp_decimal.
            Nud_comp_lower.DecimalPlaces = 1
            Nud_comp_upper.Value = 0
            Nud_comp_upper.DecimalPlaces = 1

            Tab_set.SelectedIndex = 0

            Gbx_set.Enabled = True
            Gbx_comp.Enabled = True

            ' Refresh redraws the group boxes immediately rather than waiting for the next paint.
            Gbx_set.Refresh()
            Gbx_comp.Refresh()
        End If
    End Sub
#End Region 'ResetAll

#Region "AnalogOutRange"
    Private Function Set_analogoutrange() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_analogoutrange.SelectedItem
        ' Only "FULL" and "EACH" are sent; any other selection shows the error message.
        If comp_selected = "FULL" Or comp_selected = "EACH" Then
            cmd = ":AOUT:RANGE " & comp_selected
            qry = ":AOUT:RANGE?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetAnalogOutRange)
        End If
        Return bRet
    End Function
    Private Sub Get_analogoutrange()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":AOUT:RANGE?")

        Select Case comp
            Case "FULL"
                index = 0
            Case "EACH"
                index = 1
            ' An unrecognised reply falls back to index 0 rather than leaving the previous
            ' selection.
            Case Else
                index = 0
        End Select
        Cbx_analogoutrange.SelectedIndex = index
    End Sub

    Private Sub Cbx_analogoutrange_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_analogoutrange.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_analogoutrange()
    End Sub
#End Region 'AnalogOutRange

#Region "ExtSwitchMode"
    Private Function Set_extswitchmode() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_extswitchmode.SelectedItem
        If comp_selected = "CONTINUE" Or comp_selected = "TRIGGER" Then
            ' The external switch mode is sent through the probe command, with CONTINUE or TRIGGER
            ' as its value.
            cmd = ":PROBE " & comp_selected
            qry = ":PROBE?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetExtSwitchMode)
        End If
        Return bRet
    End Function
    Private Sub Get_extswitchmode()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":PROBE?")

        Select Case comp
            Case "CONTINUE"
                index = 0
            Case "TRIGGER"
                index = 1
            ' An unrecognised reply selects CONTINUE at index 0.
            Case Else
                index = 0
        End Select
        Cbx_extswitchmode.SelectedIndex = index
    End Sub

    Private Sub Cbx_extswitchmode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_extswitchmode.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_extswitchmode()
    End Sub
#End Region 'ExtSwitchMode

#Region "ExtIOTestPin"
    Private Function Set_extiotestpin() As Boolean
        Dim cmd As String, qry As String
        Dim bRet As Boolean = False
        Dim comp_selected As String

        comp_selected = Cbx_extiotestpin.SelectedItem
        If comp_selected = "SLOW" Or comp_selected = "FAST" Then
            ' The test-pin setting is sent as the I/O signal command, with SLOW or FAST as its
            ' value.
            cmd = ":IO:SIGNAL " & comp_selected
            qry = ":IO:SIGNAL?"

            If SetandCheck(cmd, qry) Then
                bRet = True
            End If
        End If

        If bRet = False Then
            MsgBox(My.Resources.ErrSetExtIoTestpin)
        End If
        Return bRet
    End Function
    Private Sub Get_extiotestpin()
        Dim comp As String
        Dim index As Integer

        comp = Getval(":IO:SIGNAL?")

        Select Case comp
            Case "SLOW"
                index = 0
            Case "FAST"
                index = 1
            ' An unrecognised reply selects SLOW at index 0.
            Case Else
                index = 0
        End Select
        Cbx_extiotestpin.SelectedIndex = index
    End Sub

    Private Sub Cbx_extiotestpin_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbx_extiotestpin.SelectedIndexChanged
        If Not isOpen Then Exit Sub
        Set_extiotestpin()
    End Sub
#End Region 'ExtIOTestPin

#End Region 'Methods

#Region "Enum"
#End Region 'Enum

#Region "Structs"
#End Region 'Structs

End Class
