''' <summary>
''' A command console for a connected device: the user types a command, it is sent through
''' Form_Main, and the sent text and any reply go into a log box. Commands with a "?" after the
''' first character go out as queries through Form_Main.SendQueryMsg, and the reply is read with
''' GetMsgBuf. Other commands go out through SendMsg and get no reply. The form turns header mode on
''' when it loads and again when the close button is used, and the query-header checkbox switches it
''' on or off. Each log checkbox decides whether sent or received text is written.
''' </summary>
Public Class Form_CommandTest

    Private Sub Form_CommandTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This runs before the log is cleared, so even if send logging is on, this startup command
        ' never stays in the log.
        SendAndReceive(":HEADER ON")

        Tbx_log.Clear()

        '------------------------------------------------------------------------------------------
        'インタラクティブ画面 Command
        '------------------------------------------------------------------------------------------
        Cbx_command.Text = "*IDN?"

    End Sub


    Private Sub Btn_sendandrcv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_sendandrcv.Click

        Dim dialog_result As DialogResult
        If Cbx_command.Text = "" Then
            Return
        End If

        ' The match ignores case and can fall anywhere in the text, so ":START" and "*star" both
        ' ask for confirmation. Cancel is the default button, so pressing Enter does not send.
        If Cbx_command.Text.IndexOf("STAR", StringComparison.OrdinalIgnoreCase) >= 0 Then
            dialog_result = MessageBox.Show(My.Resources.InfoStartCheck + vbCrLf + My.Resources.InfoHighVoltCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If dialog_result = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If

        SendAndReceive(Cbx_command.Text)

    End Sub

    Private Sub Btn_clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_clear.Click
        '-----------------------------------------------------------------------------------
        'Logクリア
        '----------------------------------------------------------------------------------- 

        Dim dialog_result As DialogResult

        ' Cancel is the default button here too, so the log is only cleared by an explicit OK.
        dialog_result = MessageBox.Show(My.Resources.InfoLogClearCheck, My.Resources.StrCheck, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If dialog_result = Windows.Forms.DialogResult.OK Then
            Tbx_log.Clear()
        End If

    End Sub

    Private Sub Btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_close.Click
        '----------------------------------------------------------------------------------- 
        '終了
        '----------------------------------------------------------------------------------- 

        SendAndReceive(":HEADER ON")

        ' Header mode is only restored when this button is used; closing the window another way
        ' skips that step.
        Me.Close()
    End Sub

    Private Sub SendAndReceive(ByVal command As String)
        Dim rcvdata As String
        Dim r As Boolean
        rcvdata = ""
        r = False

        '-----------------------------------------------------------------------------------
        'コマンド送受信
        '-----------------------------------------------------------------------------------
        If command = "" Then Return
        If Cbx_log_send.Checked Then Tbx_log.AppendText(command + vbCrLf)
        ' The test is "> 0", so a "?" at index 0 does not count as a query. "*IDN?" has "?" at
        ' index 4 and is sent as a query, while a lone "?" goes through SendMsg.
        If (command.IndexOf("?") > 0) Then
            r = Form_Main.SendQueryMsg(command)
            ' If the query fails, no reply is read and nothing is written to the log for it.
            If (r = True) Then
                rcvdata = Form_Main.GetMsgBuf
                If Cbx_log_receive.Checked Then Tbx_log.AppendText(rcvdata + vbCrLf)
            End If

        Else
            Form_Main.SendMsg(command)
        End If
    End Sub

    Private Sub Cbx_queryheader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_queryheader.CheckedChanged
        '------------------------------------------------------------------------------------------
        'インタラクティブ画面 クエリヘッダコマンドチェック
        '------------------------------------------------------------------------------------------
        If Cbx_queryheader.Checked Then
            SendAndReceive(":HEADER ON")
        Else
            SendAndReceive(":HEADER OFF")
        End If
    End Sub

End Class
