Imports System.IO
Imports System.Globalization
Imports Messages = ST5520SampleApplication.My.Resources.Resources

''' <summary>One test a job, done from the window as a user does it.</summary>
Public Class JobTests

    ''' <summary>In the Restore dialog: browse for a file, restore it, close.</summary>
    Private ReadOnly restore As Action(Of Form) =
        Sub(dialog)
            ' Button1 opens a file dialog while the Restore dialog is still modal. The harness
            ' timer keeps ticking inside that nested dialog and answers it with the next answer in
            ' the list, so callers put ChooseFile right after this action. The Finally closes the
            ' Restore dialog even when a click throws. Otherwise the open modal dialog would keep
            ' the menu click that showed it from returning.
            Try
                CType(dialog, Form_Restore).Button1.PerformClick()
                CType(dialog, Form_Restore).Btn_restore.PerformClick()
            Finally
                CType(dialog, Form_Restore).Btn_close.PerformClick()
            End Try
        End Sub

    <Fact>
    Public Sub Start_ListsPortsAndAppliesSavedSpeedAndLanguage()
        Run(Sub()
                ' Fresh() passes an empty option list, not Nothing, so it starts a simulator that
                ' answers; only Fresh(Nothing) starts a silent line.
                Fresh()
                ' These settings are written after Fresh, whose Settings.Reset puts the defaults
                ' back, and before the window is dropped. The new window that the next use of Main
                ' builds is then the one expected to show speed index 2 and Japanese text.
                Settings.RS_speed = 2
                Settings.Language = "ja-JP"
                Global.ST5520SampleApplication.My.MyProject.Forms.Form_Main = Nothing
                Try
                    Main.Show()
                    ' COM7 is listed because the harness links its pseudo line as COM7 in the
                    ' working folder, and the port list comes from the COM* entries there.
                    Assert.Contains("Serial Port (COM7)", Main.Cbx_rs232c_port.Items.Cast(Of String)())
                    Assert.Equal(2, Main.Cbx_rs232c_speed.SelectedIndex)
                    ' The expected caption is read from Form_Main's own ja-JP resources, so the
                    ' test follows whatever the resource file holds instead of repeating the
                    ' Japanese text.
                    Dim japanese = New ComponentModel.ComponentResourceManager(GetType(Form_Main)).GetString("Btn_rs232c_open.Text", New CultureInfo("ja-JP"))
                    Assert.Equal(japanese, Main.Btn_rs232c_open.Text)
                Finally
                    ' Every test body runs on the same harness thread, so a language or culture
                    ' left set here would carry into later tests. The Finally puts back AUTO and
                    ' the invariant cultures even when an assertion fails.
                    Settings.Language = "AUTO"
                    Threading.Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
                    Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Connect_FillsEveryTabFromTheInstrument()
        Run(Sub()
                ' The simulator reports serial 42 and firmware V2.05. 2.05 lies inside its gate
                ' for settings flagged D (from 2.02 up to, not including, 9), where the default
                ' 1.00 would refuse them.
                Fresh("--serial", "42", "--version", "2.05")
                Connect()
                Assert.True(Main.Btn_rs232c_close.Enabled)
                Assert.Equal("ST5520", Main.Lbl_model.Text)
                Assert.Equal("42", Main.Lbl_serial.Text)
                Assert.Equal("V2.05", Main.Lbl_version.Text)
                ' 500 V and AUTO are the simulator's defaults. Panel 1 was never saved in a new
                ' simulator, whose :PANEL:NAME? on an empty panel sets ESR bit 16 and sends no
                ' reply, and the button is then expected to show only dashes.
                Assert.Equal(500D, Main.Nud_voltage.Value)
                Assert.Equal("AUTO", Main.Cbx_range.SelectedItem)
                Assert.Equal("01 ----------", Main.RBt_panel01.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Connect_ToAnotherModel_ShowsModelErrorAndReleasesThePort()
        Run(Sub()
                ' With another model in the *IDN? reply, exactly one message box is expected,
                ' answered OK by default. The port must be free again and the settings left
                ' disabled.
                Fresh("--model", "ST5510")
                Dim texts = Answering(AddressOf Connect)
                Assert.Equal({Messages.RS232CModelError}, texts)
                Assert.True(Main.Btn_rs232c_open.Enabled)
                Assert.False(Main.Gbx_set.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Connect_WithNoReply_ShowsConnectError()
        Run(Sub()
                ' Fresh(Nothing) links COM7 to a process that never answers, so every query runs
                ' into the 1 s read timeout. The message is matched only at its start because more
                ' text may follow ConnectErr1.
                Fresh(Nothing)
                Dim texts = Answering(AddressOf Connect)
                Assert.Single(texts)
                Assert.StartsWith(Messages.ConnectErr1, texts(0))
                Assert.True(Main.Btn_rs232c_open.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Disconnect_DisablesTheSettingsAndFreesThePortForANewConnection()
        Run(Sub()
                Fresh()
                Connect()
                Main.Btn_rs232c_close.PerformClick()
                Assert.True(Main.Btn_rs232c_open.Enabled)
                Assert.False(Main.Gbx_set.Enabled)
                ' Connecting again on the same COM7 works only if closing released the port.
                Connect()
                Assert.True(Main.Btn_rs232c_close.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub MeasurementSettings_AreSentAndReadBack()
        Run(Sub()
                ' --trace makes the simulator log every received line on standard error, which the
                ' harness collects in Received for the check at the end.
                Fresh("--trace")
                Connect()
                Dim texts = Answering(
                    Sub()
                        Main.Nud_voltage.Value = 250
                        Main.Cbx_range.SelectedItem = "20M"
                        Main.Cbx_speed.SelectedItem = "SLOW"
                        Main.Cbx_timer.SelectedItem = "ON"
                        Main.Nud_timer.Value = 2.5D
                        Main.Cbx_delay.SelectedItem = "MANUAL"
                        Main.Nud_delay.Value = 0.25D
                        Main.Cbx_compmode.SelectedItem = "PASS STOP"
                        Main.Cbx_compbeep.SelectedItem = "FAIL"
                    End Sub)
                ' No answers were given, so the empty list shows that none of these changes opened
                ' a dialog.
                Assert.Empty(texts)
                ' At 250 V the simulator's fifth range is 2000M (from 100 to 499 V; from 500 V it
                ' is 4000M), and the window's range list is expected to follow.
                Assert.Equal("2000M", Main.Cbx_range.Items(4))
                ' Ask turns the header on first, so each reply carries the long path: :VOLT?
                ' resolves through the simulator's prefix matching to :VOLTAGE.
                Assert.Equal(":VOLTAGE 250", Ask(":VOLT?"))
                Assert.Equal(":MOHM:RANGE 20M", Ask(":MOHM:RANG?"))
                Assert.Equal(":SPEED SLOW", Ask(":SPE?"))
                ' The simulator keeps times to three decimals, so 2.5 s reads back as 2.500 and
                ' 0.25 s as 0.250. PASS STOP in the list goes out as PASSSTOP.
                Assert.Equal(":TIMER 2.500", Ask(":TIM?"))
                Assert.Equal(":DELAY 0.250", Ask(":DEL?"))
                Assert.Equal(":COMPARATOR:MODE PASSSTOP", Ask(":COMP:MODE?"))
                Assert.Equal(":COMPARATOR:BEEPER FAIL", Ask(":COMP:BEEP?"))
                ' Firmware 1.00 gets the suffix 5 on every nonzero time, 10 s too.
                Assert.Empty(Answering(Sub() Main.Nud_timer.Value = 10D))
                ' Ask could not show the suffix, because the simulator truncates 10.0005 to three
                ' decimals and stores 10.000, so the raw line is looked for in the trace log. The
                ' logged line must match whole. That holds only while no ESR bit is set, since the
                ' log otherwise appends the ESR value.
                Assert.True(WaitFor(Function() Received.Contains("< :TIMER 10.0005")))
            End Sub)
    End Sub

    <Fact>
    Public Sub SystemSettings_AreSentAndResetRestoresTheDefaults()
        Run(Sub()
                Fresh()
                Connect()
                ' Some list entries differ from the words sent: LOCK goes out as ON, and MANUAL
                ' with 0.5 s reads back as :SHORTCHECK:TIME 0.500.
                Main.Cbx_contactcheck.SelectedItem = "ON"
                Main.Cbx_shortcheck.SelectedItem = "ON"
                Main.Cbx_shortchecktime.SelectedItem = "MANUAL"
                Main.Nud_shortchecktime.Value = 0.5D
                Main.Cbx_keyclick.SelectedItem = "OFF"
                Main.Cbx_doubleaction.SelectedItem = "ON"
                Main.Nud_contrast.Value = 70
                Main.Cbx_backlight.SelectedItem = "1"
                Main.Cbx_powerfreq.SelectedItem = "50"
                Main.Cbx_keylock.SelectedItem = "LOCK"
                Assert.Equal(":CONTACTCHECK ON", Ask(":CONT?"))
                Assert.Equal(":SHORTCHECK ON", Ask(":SHOR?"))
                Assert.Equal(":SHORTCHECK:TIME 0.500", Ask(":SHOR:TIME?"))
                Assert.Equal(":KEY:BEEPER OFF", Ask(":KEY:BEEP?"))
                Assert.Equal(":DOUBLEACTION ON", Ask(":DOUB?"))
                Assert.Equal(":DISPLAY:CONTRAST 70", Ask(":DISP:CONT?"))
                Assert.Equal(":DISPLAY:BACKLIGHT 1", Ask(":DISP:BACK?"))
                Assert.Equal(":SYSTEM:LFREQUENCY 50", Ask(":SYST:LFR?"))
                Assert.Equal(":SYSTEM:KLOCK ON", Ask(":SYST:KLOC?"))

                ' PerformClick clicks only a button that can be selected, which a control on a tab
                ' page not shown cannot be. The tab holding Reset is therefore shown first, and
                ' the same holds for TabPage3 in the panel tests.
                Main.Tab_set.SelectedTab = Main.TabPage2
                ' One confirmation is expected and answered OK. Afterwards both the window and the
                ' simulator must be back at the defaults, KLOCK OFF included.
                Dim texts = Answering(Sub() Main.Btn_reset.PerformClick(), Ok)
                Assert.Equal({Messages.InfoResetCheck}, texts)
                Assert.Equal("OFF", Main.Cbx_contactcheck.SelectedItem)
                Assert.Equal("UNLOCK", Main.Cbx_keylock.SelectedItem)
                Assert.Equal(":SYSTEM:KLOCK OFF", Ask(":SYST:KLOC?"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Panels_SaveLoadRenameAndClear()
        Run(Sub()
                Fresh()
                Connect()
                Main.Tab_set.SelectedTab = Main.TabPage3
                ' Saving asks once for confirmation, and an unnamed panel is expected to be
                ' labelled with its number and the name PANEL_03.
                Main.RBt_panel03.Checked = True
                Assert.Equal({Messages.InfoSaveCheck}, Answering(Sub() Main.Btn_panel_save.PerformClick(), Ok))
                Assert.Equal("03 PANEL_03", Main.RBt_panel03.Text)

                ' VOLTage is one of the simulator's panel settings, so loading panel 3, saved at
                ' the default 500 V, must undo this change to 300 V in both the instrument and the
                ' window.
                Main.Nud_voltage.Value = 300
                Assert.Equal({Messages.InfoLoadCheck}, Answering(Sub() Main.Btn_panel_load.PerformClick(), Ok))
                Assert.Equal(":VOLTAGE 500", Ask(":VOLT?"))
                Assert.Equal(500D, Main.Nud_voltage.Value)

                ' Each Btn_rename click with a refused name shows a message box from inside this
                ' action. The harness timer answers it with the next answer, Ok, and the action
                ' then goes on with a valid name. texts(0) is therefore the rename dialog's
                ' caption and texts(1) the error.
                Dim rename As Action(Of Form) =
                    Sub(dialog)
                        Dim form = CType(dialog, Form_Rename)
                        form.Tbx_panelname.Text = "NOT VALID"
                        form.Btn_rename.PerformClick()
                        form.Tbx_panelname.Text = "PUMP_A"
                        form.Btn_rename.PerformClick()
                    End Sub
                Dim texts = Answering(Sub() Main.Btn_panel_rename.PerformClick(), rename, Ok)
                Assert.Equal(Messages.ErrPanelName, texts(1))
                Assert.Equal("03 PUMP_A", Main.RBt_panel03.Text)
                ' With the header on, the simulator answers the name query as :PANEL:NAME, the
                ' panel number and the quoted name.
                Assert.Equal(":PANEL:NAME 3,""PUMP_A""", Ask(":PANEL:NAME? 3"))

                Assert.Equal({Messages.InfoClearCheck}, Answering(Sub() Main.Btn_panel_clear.PerformClick(), Ok))
                Assert.Equal("03 ----------", Main.RBt_panel03.Text)
                ' After clearing, loading must show only the no-panel error; a single text means
                ' no load confirmation comes before it.
                Assert.Equal({Messages.ErrNoPanelSave}, Answering(Sub() Main.Btn_panel_load.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExternalIo_SettingsAreSent()
        Run(Sub()
                Fresh()
                Connect()
                Main.Cbx_analogoutrange.SelectedItem = "EACH"
                Main.Cbx_extswitchmode.SelectedItem = "TRIGGER"
                Main.Cbx_extiotestpin.SelectedItem = "FAST"
                Main.Cbx_extiointerlock.SelectedItem = "ON"
                ' The queries use short forms, which the simulator expands to the long paths in
                ' its replies.
                Assert.Equal(":AOUT:RANGE EACH", Ask(":AOUT:RANG?"))
                Assert.Equal(":PROBE TRIGGER", Ask(":PROB?"))
                Assert.Equal(":IO:SIGNAL FAST", Ask(":IO:SIGN?"))
                Assert.Equal(":IO:ILOCK ON", Ask(":IO:ILOC?"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ComparatorLimits_AreSetAndALowerAboveTheUpperIsRefused()
        Run(Sub()
                Fresh()
                Connect()
                Main.Cbx_comp_upper.SelectedItem = "ON"
                ' The simulator stores each limit in megohms with four digits. 12.5 lies from 10
                ' to under 100, so two decimals give 12.50E+06, while 1.5, under 10, gets three
                ' decimals: 1.500E+06. The upper limit comes before the lower.
                Main.Nud_comp_upper.Value = 12.5D
                Main.Cbx_comp_lower.SelectedItem = "ON"
                Main.Nud_comp_lower.Value = 1.5D
                Assert.Empty(Answering(Sub() Main.Btn_comp_set.PerformClick()))
                Assert.Equal(":COMPARATOR:LIMIT 12.50E+06,1.500E+06", Ask(":COMP:LIM?"))

                ' A lower limit of 20, above the upper 12.5, must be refused with ErrSetComp. The
                ' instrument's limits stay as they were, and the lower box goes back to 1.5.
                Main.Nud_comp_lower.Value = 20
                Assert.Equal({Messages.ErrSetComp}, Answering(Sub() Main.Btn_comp_set.PerformClick()))
                Assert.Equal(":COMPARATOR:LIMIT 12.50E+06,1.500E+06", Ask(":COMP:LIM?"))
                Assert.Equal(1.5D, Main.Nud_comp_lower.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub Test_WithStartCheckAndTimer_EndsWithAResultRow()
        Run(Sub()
                Fresh("--resistance", "12.5")
                Connect()
                Main.Cbx_timer.SelectedItem = "ON"
                Main.Nud_timer.Value = 1
                Main.Cbx_comp_upper.SelectedItem = "ON"
                Main.Nud_comp_upper.Value = 20
                Main.Btn_comp_set.PerformClick()
                Dim sawMeasuring = False
                ' Starting asks one confirmation whose text is the start check and the
                ' high-voltage warning joined by a line break; Ok lets the test run.
                Dim texts = Answering(Sub() Main.Btn_start.PerformClick(), Ok)
                Assert.Equal({Messages.InfoStartCheck & vbCrLf & Messages.InfoHighVoltCheck}, texts)
                ' The condition runs on each pass of WaitFor, so sawMeasuring stays True once any
                ' pass has seen the measuring status with a nonzero output voltage. The wait
                ' itself ends when Start is enabled again after the 1 s timer.
                Assert.True(WaitFor(Function()
                                        sawMeasuring = sawMeasuring Or (Main.Lbl_status.Text = Messages.StatusMeasure And Main.Lbl_vmoni.Text <> "0")
                                        Return Main.Btn_start.Enabled
                                    End Function))
                Assert.True(sawMeasuring)
                Assert.Equal(1, Main.Pgb_status.Maximum)
                Assert.Equal(Messages.StatusStop, Main.Lbl_status.Text)
                Assert.Equal("1", Main.Dgv_measure.Item(0, 0).Value)
                Assert.Equal(Date.Now.ToString("yy/MM/dd"), Main.Dgv_measure.Item(1, 0).Value)
                ' Traced through the simulator: on AUTO, 12.5 MΩ exceeds only the 2M top, so the
                ' 20M range with two decimals gives 12.50E+06. Against an upper limit of 20.00E+06
                ' and no lower limit, the judgment is PASS.
                Assert.Equal("12.50E+06", Main.Dgv_measure.Item(3, 0).Value)
                Assert.Equal("PASS", Main.Dgv_measure.Item(4, 0).Value)
                Assert.Equal("PASS", Main.Lbl_judge.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Test_WithoutStartCheck_RunsUntilStop()
        Run(Sub()
                Fresh("--resistance", "800")
                Connect()
                ' StartCheck is turned off after connecting, so Start opens no dialog. With the
                ' timer OFF (0.000) and the CONTINUE mode, the simulator never ends the test by
                ' itself, so it runs until Stop.
                Settings.StartCheck = False
                Assert.Empty(Answering(Sub() Main.Btn_start.PerformClick()))
                ' A timer label starting with 1. shows that at least a second of measuring has
                ' passed.
                Assert.True(WaitFor(Function() Main.Lbl_timer.Text.StartsWith("1.")))
                Assert.False(Main.Btn_start.Enabled)
                Main.Btn_stop.PerformClick()
                Assert.True(WaitFor(Function() Main.Btn_start.Enabled))
                ' On AUTO, 800 MΩ exceeds the 2M, 20M and 200M tops, and at 500 V the fifth range
                ' is 4000M, so the reading gets no decimals: 800E+06. Both comparator limits are
                ' OFF, so the simulator judges OFF and the grid is expected to show dashes.
                Assert.Equal("800E+06", Main.Dgv_measure.Item(3, 0).Value)
                Assert.Equal("----", Main.Dgv_measure.Item(4, 0).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub Test_InIntervalMode_AddsARowEveryInterval()
        Run(Sub()
                Fresh()
                Connect()
                Settings.StartCheck = False
                ' With a 1 s interval, rows are added while the test runs; a second row with ID 2
                ' shows that the interval repeated at least once.
                Main.Cbx_interval.Checked = True
                Main.Nud_interval_time.Value = 1
                Main.Btn_start.PerformClick()
                Assert.True(WaitFor(Function() CStr(Main.Dgv_measure.Item(0, 1).Value) = "2"))
                Main.Btn_stop.PerformClick()
                Assert.True(WaitFor(Function() Main.Btn_start.Enabled))
                ' The default 12.5 MΩ gives 12.50E+06, as traced in the timer test.
                Assert.Equal("12.50E+06", Main.Dgv_measure.Item(3, 1).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub Test_WithOption9299_WaitsForTheExternalStartAndRearms()
        ' The simulator looks for this file only when a command arrives; on finding it, it deletes
        ' the file and starts a test.
        Dim trigger = Path.Combine(Folder, "start")
        Run(Sub()
                Fresh("--trigger", trigger)
                Connect()
                Settings.Option9299 = True
                Main.Cbx_timer.SelectedItem = "ON"
                Main.Nud_timer.Value = 0.5D
                ' Only the external-start notice is expected. After a second of waiting without
                ' the file, no row may have appeared.
                Assert.Equal({Messages.InfoExternalStart}, Answering(Sub() Main.Btn_start.PerformClick()))
                WaitFor(Function() False, 1)
                Assert.Null(Main.Dgv_measure.Item(0, 0).Value)
                For row = 0 To 1
                    ' Each write of the file starts one 0.5 s test. A row for each shows that the
                    ' program waits for the next start again without a click.
                    File.WriteAllText(trigger, "")
                    ' The copy gives the condition the row of this pass.
                    Dim current = row
                    Assert.True(WaitFor(Function() Main.Dgv_measure.Item(0, current).Value IsNot Nothing))
                Next
                Assert.False(Main.Btn_start.Enabled)
                ' Start is checked at once after Stop, with no WaitFor, so the click itself must
                ' enable it.
                Main.Btn_stop.PerformClick()
                Assert.True(Main.Btn_start.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Results_SaveWritesTheGridAsCsvAndClearEmptiesIt()
        Dim csv = Path.Combine(Folder, "results.csv")
        Run(Sub()
                Fresh()
                Connect()
                Settings.StartCheck = False
                Main.Cbx_timer.SelectedItem = "ON"
                Main.Nud_timer.Value = 0.5D
                Main.Btn_start.PerformClick()
                Assert.True(WaitFor(Function() Main.Btn_start.Enabled))
                ' ChooseFile types the path into the save dialog and presses Save.
                Answering(Sub() Main.Btn_save.PerformClick(), ChooseFile(csv))
                ' The file is read as Shift JIS, the encoding it is expected to be written in. Its
                ' first line must be the resource headers joined by commas.
                Dim lines = File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift_jis"))
                Assert.Equal(String.Join(",", Messages.DgvHeadID, Messages.DgvHeadDate, Messages.DgvHeadTime, Messages.DgvHeadMeas, Messages.DgvHeadComp), lines(0))
                ' The second line must hold the five cells of grid row 0 in order, and no further
                ' lines may follow.
                Assert.Equal(String.Join(",", Enumerable.Range(0, 5).Select(Function(i) Main.Dgv_measure.Item(i, 0).Value)), lines(1))
                Assert.Equal(2, lines.Length)

                ' Clearing asks once for confirmation and leaves the first row empty.
                Assert.Equal({Messages.InfoMeasClearCheck}, Answering(Sub() Main.Btn_measclear.PerformClick(), Ok))
                Assert.Null(Main.Dgv_measure.Item(0, 0).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub CommandTest_SendsCommandsAndLogsReplies()
        Run(Sub()
                Fresh()
                Connect()
                Dim logs As New List(Of String)
                Dim session As Action(Of Form) =
                    Sub(dialog)
                        Dim form = CType(dialog, Form_CommandTest)
                        form.Cbx_command.Text = ":VOLTAGE 300"
                        form.Btn_sendandrcv.PerformClick()
                        form.Cbx_command.Text = ":VOLT?"
                        form.Btn_sendandrcv.PerformClick()
                        form.Cbx_queryheader.Checked = False
                        form.Btn_sendandrcv.PerformClick()
                        logs.Add(String.Join("|", form.Tbx_log.Lines))
                        form.Btn_clear.PerformClick()
                        logs.Add(form.Tbx_log.Text)
                        form.Btn_close.PerformClick()
                    End Sub
                Answering(Sub() Main.CommandTestToolStripMenuItem.PerformClick(), session, Ok)
                ' The log holds each line sent and each reply. With the header option unchecked,
                ' the program sends :HEADER OFF before the query, so the reply is 300 alone. The
                ' final bar comes from the empty last line that follows the log's last line break.
                Assert.Equal(":VOLTAGE 300|:VOLT?|:VOLTAGE 300|:HEADER OFF|:VOLT?|300|", logs(0))
                ' Clear must empty the log entirely.
                Assert.Equal("", logs(1))
                ' The voltage set through the command test is expected in the main window after
                ' the dialog closes.
                Assert.Equal(300D, Main.Nud_voltage.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub BackupAndRestore_PutTheSavedSettingsBack()
        Dim backup = Path.Combine(Folder, "backup.bak")
        Run(Sub()
                Fresh()
                Connect()
                ' Settings from three different tabs are changed and panel 2 is saved, so the
                ' backup must carry measurement, system and I/O settings and the panel name.
                Main.Nud_voltage.Value = 750
                Main.Cbx_keylock.SelectedItem = "LOCK"
                Main.Cbx_extiotestpin.SelectedItem = "FAST"
                Main.Tab_set.SelectedTab = Main.TabPage3
                Main.RBt_panel02.Checked = True
                Answering(Sub() Main.Btn_panel_save.PerformClick(), Ok)
                Dim save As Action(Of Form) =
                    Sub(dialog)
                        CType(dialog, Form_Backup).Btn_backup.PerformClick()
                        CType(dialog, Form_Backup).Btn_close.PerformClick()
                    End Sub
                ' Btn_backup opens a save dialog answered with ChooseFile, and the final Ok
                ' answers the message that ends the backup.
                Dim texts = Answering(Sub() Main.BackupToolStripMenuItem.PerformClick(), save, ChooseFile(backup), Ok)
                Assert.Equal(Messages.InfoBackupEnd, texts.Last())
                Dim lines = File.ReadAllLines(backup, Text.Encoding.GetEncoding("shift_jis"))
                ' The backup starts with the simulator's default *IDN? reply behind a #.
                Assert.Equal("#BRILAVEL,ST5520,123456789,V1.00", lines(0))
                Assert.Contains(":VOLTAGE 750", lines)
                Assert.Contains(":PANEL:NAME 2,""PANEL_02""", lines)

                ' The port is closed and a new simulator started, so every setting and panel is
                ' back at its default before restoring.
                Main.Btn_rs232c_close.PerformClick()
                Fresh()
                Connect()
                ' Two dialogs after the file dialog are answered OK, and the last text must be the
                ' restore-end message.
                texts = Answering(Sub() Main.RestoreToolStripMenuItem.PerformClick(), restore, ChooseFile(backup), Ok, Ok)
                Assert.Equal(Messages.InfoRestoreEnd, texts.Last())
                Assert.Equal(750D, Main.Nud_voltage.Value)
                Assert.Equal("LOCK", Main.Cbx_keylock.SelectedItem)
                Assert.Equal("FAST", Main.Cbx_extiotestpin.SelectedItem)
                ' The new simulator had no panel 2, so its name can only have come from the
                ' backup.
                Assert.Equal("02 PANEL_02", Main.RBt_panel02.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Restore_RefusesAFileThatIsNotABackup()
        Dim other = Path.Combine(Folder, "other.bak")
        Dim nocomma = Path.Combine(Folder, "nocomma.bak")
        ' Both files carry a line for a restore to send. One starts with a wrong identity, and the
        ' other has no comma in its first line.
        File.WriteAllLines(other, {"#SOMEONE,ELSE", "#[MEAS]---", ":VOLTAGE 900"})
        File.WriteAllLines(nocomma, {"hello world", "#[MEAS]---", ":VOLTAGE 900"})
        Run(Sub()
                Fresh()
                Connect()
                For Each name In {other, nocomma}
                    Dim texts = Answering(Sub() Main.RestoreToolStripMenuItem.PerformClick(), restore, ChooseFile(name), Ok, Ok, Ok)
                    Assert.Contains(Messages.ErrBackupfile, texts)
                    ' The simulator's default 500 V must remain, which shows that the :VOLTAGE 900
                    ' line was not sent.
                    Assert.Equal(":VOLTAGE 500", Ask(":VOLT?"))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Options_AreSavedAndTheSettingLockLocksTheSettings()
        Run(Sub()
                Fresh()
                Connect()
                Dim choose As Action(Of Form) =
                    Sub(dialog)
                        Dim form = CType(dialog, Form_Option)
                        form.Cbx_start_check.Checked = False
                        form.Cbx_setting_lock.Checked = True
                        form.Cbx_setting_opt9299.Checked = True
                        form.Rbtn_Lang_en.Checked = True
                        form.Btn_Option_OK.PerformClick()
                    End Sub
                Try
                    ' texts(0) is the option dialog's caption and texts(1) the language-change
                    ' message. The Finally puts the cultures back as in the first test.
                    Dim texts = Answering(Sub() Main.OptionToolStripMenuItem1.PerformClick(), choose, Ok)
                    Assert.Equal(Messages.LangChange, texts(1))
                    Assert.False(Settings.StartCheck)
                    Assert.True(Settings.SettingLock)
                    Assert.True(Settings.Option9299)
                    Assert.Equal("en-US", Settings.Language)
                    ' With the setting lock on, the voltage box and panel save are expected to be
                    ' disabled.
                    Assert.False(Main.Nud_voltage.Enabled)
                    Assert.False(Main.Btn_panel_save.Enabled)
                Finally
                    Threading.Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
                    Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Version_ShowsTheProgramVersion()
        Run(Sub()
                ' No connection is needed; the dialog's label must show the assembly's version.
                Fresh()
                Dim shown As String = Nothing
                Dim look As Action(Of Form) =
                    Sub(dialog)
                        shown = CType(dialog, Form_Version).Lbl_Ver.Text
                        CType(dialog, Form_Version).Btn_OK.PerformClick()
                    End Sub
                Answering(Sub() Main.VersionToolStripMenuItem1.PerformClick(), look)
                Assert.Equal("Version " & GetType(Form_Main).Assembly.GetName().Version.ToString(), shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheMainWindow()
        Run(Sub()
                Fresh()
                ' The window is kept in a variable because Main builds a new window once the old
                ' one is disposed.
                Dim window = Main
                window.ExitToolStripMenuItem1.PerformClick()
                Assert.True(window.IsDisposed)
            End Sub)
    End Sub

End Class
