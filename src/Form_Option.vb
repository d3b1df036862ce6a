''' <summary>
''' Shows the start check option, the settings lock and the language choice from My.Settings, and
''' writes them back when OK is clicked. The language is stored as "AUTO", "ja-JP" or "en-US". Any
''' other stored value shows as automatic. Cancel closes the form without changing the settings.
''' </summary>
Public Class Form_Option

    Private Sub Form_Option_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cbx_start_check.Text = My.Resources.OptionStartCheck
        Me.Cbx_setting_lock.Text = My.Resources.OptionSettingLock
        Me.Cbx_setting_opt9299.Text = My.Resources.Option9299
        Me.Cbx_start_check.Checked = My.Settings.StartCheck
        Me.Cbx_setting_lock.Checked = My.Settings.SettingLock
        If My.Settings.Language = "AUTO" Then
            Me.Rbtn_Lang_auto.Checked = True
        ElseIf My.Settings.Language = "ja-JP" Then
            Me.Rbtn_Lang_ja.Checked = True
        ElseIf My.Settings.Language = "en-US" Then
            Me.Rbtn_Lang_en.Checked = True
        Else
            ' An unknown stored language falls back to automatic.
            Me.Rbtn_Lang_auto.Checked = True
        End If
    End Sub

    Private Sub Btn_Option_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Option_OK.Click
        Dim buf As String
        My.Settings.StartCheck = Me.Cbx_start_check.Checked
        My.Settings.SettingLock = Me.Cbx_setting_lock.Checked
        If Me.Rbtn_Lang_auto.Checked Then
            buf = "AUTO"
        ElseIf Me.Rbtn_Lang_ja.Checked Then
            buf = "ja-JP"
        ElseIf Me.Rbtn_Lang_en.Checked Then
            buf = "en-US"
        Else
            buf = "AUTO"
        End If
        ' The notice appears only when the language really differs from the stored one.
        If buf <> My.Settings.Language Then
            MsgBox(My.Resources.LangChange)
            My.Settings.Language = buf
        End If
        ' Save keeps the values for later runs. Without it the change would last only for this
        ' session.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub Btn_Option_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Option_Cancel.Click
        Me.Close()
    End Sub

End Class
