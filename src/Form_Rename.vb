''' <summary>
''' Reads and changes the name of the panel selected on Form_Main. It sends a query or command
''' string through Form_Main and reads the reply buffer. The panel number is one-based, equal to the
''' selected index plus 1.
''' </summary>
Public Class Form_Rename

    Private Sub Form_Rename_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim idx As Integer
        Dim buf As String
        idx = Form_Main.GetSelectedPanelNo + 1
        buf = ""
        Form_Main.SendQueryMsg(":PANEL:NAME? " + idx.ToString("0"))
        buf = Form_Main.GetMsgBuf
        ' Takes the text after the first quote and drops the last character, which is taken to be
        ' the closing quote. For example, in 1,"ABC" (length 7) the quote is at 2, so the start is
        ' 3 and the length is 7-2-2=3, giving ABC.
        buf = buf.Substring(buf.IndexOf(ControlChars.Quote) + 1, buf.Length - buf.IndexOf(ControlChars.Quote) - 2)
        Me.Tbx_panelname.Text = buf
    End Sub

    Private Sub Btn_rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_rename.Click
        Dim idx As Integer
        Dim buf As String
        idx = Form_Main.GetSelectedPanelNo + 1
        buf = Me.Tbx_panelname.Text
        If CheckPanelName(buf) = True Then
            Form_Main.SendMsg(":PANEL:NAME " + idx.ToString("0") + ",""" + Tbx_panelname.Text + """")
            ' The caption uses a two-digit number, so panel 3 named PUMP becomes "03 PUMP".
            Form_Main.Rbt_panel(idx - 1).Text = idx.ToString("00") + " " + buf
            Me.Close()
        Else
            MsgBox(My.Resources.ErrPanelName)
        End If
    End Sub

    Private Sub Btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts 1 to 10 characters, each an ASCII letter, digit or underscore. An empty name fails
    ''' because the pattern needs at least one character.
    ''' </summary>
    Private Function CheckPanelName(ByVal panelname As String) As Boolean
        Dim result As Boolean = False
        If panelname.Length <= 10 Then
            Dim regex As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9_]+$")
            If regex.IsMatch(panelname) Then
                result = True
            End If
        End If
        Return result
    End Function

End Class
