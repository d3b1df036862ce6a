' Restores instrument settings from a Shift-JIS backup (.bak) file by sending its command lines to
' the instrument through Form_Main.SendMsg. Choosing a file scans it for the section headers
' #[PANEL], #[MEAS], #[SYS] and #[IO], and turns on one checkbox for each header found. The
' restore button is enabled only while at least one enabled checkbox is checked. After
' confirmation, Restore replays the checked sections and then writes back the measurement set it
' saved first, unless the MEAS section was replayed.
Imports System.IO
Public Class Form_Restore
    ''' <summary>
    ''' Filled by Form_Backup.InitMeasset on load, refilled with the live values by GetValues at the
    ''' start of each Restore, and handed to SetValues at the end of Restore.
    ''' </summary>
    Dim m_Measset As New Dictionary(Of String, String)
#Region "バックアップファイル"

    ''' <summary>
    ''' The restore button stays off until a file is chosen and CheckOption checks at least one
    ''' section box.
    ''' </summary>
    Private Sub Form_Restore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 各設定の保存
        Form_Backup.InitMeasset(m_Measset)
        ' 実行ボタンを Disable
        Btn_restore.Enabled = False
    End Sub
    Private Sub Btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_close.Click
        Me.Close()
    End Sub

    Private Sub Btn_restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_restore.Click
        Dim result As DialogResult
        ' Button2 (Cancel) is the default, so pressing Enter does not start a restore.
        result = MessageBox.Show(My.Resources.Resources.InfoRestoreCheck, My.Resources.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If result = Windows.Forms.DialogResult.OK Then
            ' The completion message appears only when Restore returns True, which needs a valid
            ' header line; a rejected file shows its own error instead.
            If Restore() Then MsgBox(My.Resources.Resources.InfoRestoreEnd)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim data As String = ""

        OpenFileDialog.Filter = "Backup (*.bak)|*.bak"
        OpenFileDialog.Title = My.Resources.Resources.Restore

        If OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Tbx_filename.Text = OpenFileDialog.FileName

            ' CheckOption changes the checkboxes, and their CheckedChanged handlers call CheckCbx,
            ' which enables or disables the restore button.
            CheckOption()

        End If

    End Sub

    ''' <summary>
    ''' Only lines starting with ":" are sent, and only while the current "#" section is selected.
    ''' The first line must be "#BRILAVEL" followed by ST5520 or ST5520-01, else it returns False.
    ''' </summary>
    Private Function Restore() As Boolean
        Restore = False
        Dim data As String = ""
        Dim Command() As String
        Dim sr As StreamReader
        Dim Enable As Boolean = False

        ' This is sent before the header line is checked, so it also goes out for a file that is
        ' later rejected.
        Form_Main.SendMsg(":HEAD ON")

        ' 実行前の測定セットを保存
        Form_Backup.GetValues(m_Measset)

        sr = New StreamReader(Tbx_filename.Text, System.Text.Encoding.GetEncoding("shift_jis"))
        data = sr.ReadLine()

        Command = data.Split(CChar(","))

        If Command(0) = "#BRILAVEL" AndAlso (Command(1) = "ST5520" Or Command(1) = "ST5520-01") Then
            Restore = True

            While (sr.Peek() > -1)
                data = sr.ReadLine()


                ' Any line that contains "#" anywhere is taken as a header. A header for an
                ' unchecked or unknown section sets Enable to False, so the ":" lines after it are
                ' skipped until a checked section's header appears.
                If data.IndexOf("#") >= 0 Then
                    If data.IndexOf("#[PANEL]") >= 0 And Cbx_panel.Checked Then

                        ' 自動レンジオート設定のON
                        If Form_Main.IsRangeAutoClearSettingEnable Then
                            ' For PANEL and MEAS, these fixed commands go out when the header is
                            ' read, before any of that section's own lines.
                            Form_Main.SendMsg(":MOHM:AUTO:DCL ON") 'レンジオートクリア設定常時ON/>=60msec
                        End If
                        ' コンパレータ アウトディレイをオフ                         
                        If Form_Main.IsCompDelayEnable Then
                            Form_Main.SendMsg(":COMP:DEL OFF")
                            Form_Main.SendMsg(":COMP:DEL:TIME 0.1")
                        End If
                        Enable = True

                    ElseIf data.IndexOf("#[MEAS]") >= 0 And Cbx_meas.Checked Then
                        ' A 500 ms pause comes before the measurement section's commands.
                        Threading.Thread.Sleep(500)

                        ' 自動レンジオート設定のON
                        If Form_Main.IsRangeAutoClearSettingEnable Then
                            Form_Main.SendMsg(":MOHM:AUTO:DCL ON") 'レンジオートクリア設定常時ON/>=60msec
                        End If
                        ' コンパレータ アウトディレイをオフ                         
                        If Form_Main.IsCompDelayEnable Then
                            Form_Main.SendMsg(":COMP:DEL OFF")
                            Form_Main.SendMsg(":COMP:DEL:TIME 0.1")
                        End If
                        Enable = True
                    ElseIf data.IndexOf("#[SYS]") >= 0 And Cbx_sys.Checked Then
                        Enable = True
                    ElseIf data.IndexOf("#[IO]") >= 0 And Cbx_io.Checked Then
                        Enable = True
                    Else
                        Enable = False
                    End If
                Else
                    If Enable Then
                        If data.IndexOf(":") = 0 Then
                            ' The file's own DCLEAR and COMPARATOR:DELAY lines are forwarded only
                            ' when the matching Form_Main flag is on. For example,
                            ' ":COMPARATOR:DELAY ON" is dropped when IsCompDelayEnable is False.
                            ' All other ":" lines are sent as they are.
                            If data.IndexOf(":MOHM:AUTO:DCLEAR") = 0 Then
                                ' 自動レンジオート設定のON
                                If Form_Main.IsRangeAutoClearSettingEnable Then
                                    Form_Main.SendMsg(data) 'レンジオートクリア設定常時ON/>=60msec
                                End If
                            ElseIf data.IndexOf(":COMPARATOR:DELAY") = 0 Then
                                If Form_Main.IsCompDelayEnable Then
                                    Form_Main.SendMsg(data)
                                End If
                            Else
                                Form_Main.SendMsg(data)
                            End If
                        End If
                    End If
                End If
            End While
        Else
            MsgBox(My.Resources.Resources.ErrBackupfile)
        End If
        sr.Close()

        ' This runs when MEAS was not replayed, either because it was unchecked or because it was
        ' disabled since the file has no #[MEAS]. It also runs after a rejected header. It waits
        ' 500 ms, then puts back the measurement set saved at the start.
        If Not Cbx_meas.Enabled Or Not Cbx_meas.Checked Then
            ' 測定時以外は測定画面に戻して null読み込みなし 2011.10.06
            Threading.Thread.Sleep(500)
            Form_Backup.SetValues(m_Measset)
        End If

    End Function

    ''' <summary>
    ''' Reopens the chosen file and rebuilds the section choices from scratch, so boxes from a
    ''' previously chosen file do not carry over.
    ''' </summary>
    Private Sub CheckOption()
        Dim data As String = ""
        Dim sr As StreamReader

        sr = New StreamReader(Tbx_filename.Text, System.Text.Encoding.GetEncoding("shift_jis"))

        ' Every box is first disabled and unchecked. A file with no headers therefore leaves the
        ' restore button off.
        Cbx_panel.Enabled = False
        Cbx_meas.Enabled = False
        Cbx_sys.Enabled = False
        Cbx_io.Enabled = False

        Cbx_panel.Checked = False
        Cbx_meas.Checked = False
        Cbx_sys.Checked = False
        Cbx_io.Checked = False

        While (sr.Peek() > -1)
            data = sr.ReadLine()
            ' Only the first matching header on a line counts, and a section that appears more
            ' than once simply re-checks its box.
            If data.IndexOf("#[PANEL]") >= 0 Then
                Cbx_panel.Enabled = True
                Cbx_panel.Checked = True
            ElseIf data.IndexOf("#[MEAS]") >= 0 Then
                Cbx_meas.Enabled = True
                Cbx_meas.Checked = True
            ElseIf data.IndexOf("#[SYS]") >= 0 Then
                Cbx_sys.Enabled = True
                Cbx_sys.Checked = True
            ElseIf data.IndexOf("#[IO]") >= 0 Then
                Cbx_io.Enabled = True
                Cbx_io.Checked = True
            End If
        End While
        sr.Close()
    End Sub

    Private Sub Cbx_meas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_meas.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_sys_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_sys.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_panel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_panel.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_io_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_io.CheckedChanged
        CheckCbx()
    End Sub

    Private Sub Cbx_keylock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckCbx()
    End Sub

    Private Sub CheckCbx()
        ' A box counts only when it is both checked and enabled. For example, with a file that
        ' holds only #[SYS], unchecking SYS turns the restore button off.
        Btn_restore.Enabled = (Cbx_meas.Checked And Cbx_meas.Enabled) Or (Cbx_sys.Checked And Cbx_sys.Enabled) Or (Cbx_io.Checked And Cbx_io.Enabled) Or (Cbx_panel.Checked And Cbx_panel.Enabled)
    End Sub

#End Region
End Class
