''' <summary>
''' Backs up instrument settings into a Shift-JIS .bak text file by sending query commands through
''' Form_Main and writing each reply as a line. Each of the five dictionaries maps query commands to
''' their latest reply. Load adds the keys. GetValues fills the values, and WriteValues writes them
''' in the dictionary's enumeration order. Backup writes the identification reply first, then the
''' panel, measurement, system and I/O sections chosen by checkboxes. Panel backup loads each stored
''' panel on the instrument, so the current measurement settings are read beforehand and sent back
''' afterward with SetValues. The backup button is enabled only while at least one section checkbox
''' is checked.
''' </summary>
Public Class Form_Backup
    Private m_Idn As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private m_Measset As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private m_MeassetPanel As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private m_Sysset As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private m_Iosset As Dictionary(Of String, String) = New Dictionary(Of String, String)

    Private Sub Form_Backup_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        '初期化
        InitIdn(m_Idn)
        ' Both measurement dictionaries get the same keys, so reading panel settings into
        ' m_MeassetPanel leaves the current settings held in m_Measset untouched.
        InitMeasset(m_Measset)
        InitMeasset(m_MeassetPanel)
        InitSysset(m_Sysset)
        InitIoset(m_Iosset)

        ' Header mode is turned on here and again before each backup, because SetValues later
        ' sends stored replies back as commands.
        Form_Main.SendMsg(":HEAD ON")

    End Sub
    '保存
    Private Sub Btn_backup_Click(sender As System.Object, e As System.EventArgs) Handles Btn_backup.Click
        'ヘッダ情報をOnにする
        Form_Main.SendMsg(":HEAD ON")

        ' 初期ディレクトリ名とファイル名は適当に
        Dim initDir As String = ""
        Dim initFile As String = ""

        'Idn値を取得
        GetValues(m_Idn)

        'SaveFileDialogのファイル名を作成
        '--- FileName: Idn_yyyy-MM-dd.bak

        initFile = m_Idn.Item("*IDN?").Replace(",", "_")
        Dim now As Date = Date.Now
        Dim fnow As String = now.ToString("yyyy-MM-dd")
        SaveFileDialog.Filter = "Backup (*.bak)|*.bak"

        SaveFileDialog.Title = My.Resources.Resources.Saveas
        SaveFileDialog.FileName = initFile + "_" + fnow

        'ダイアログを表示して，OKボタンがクリックされたら保存する
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            initDir = SaveFileDialog.FileName
            'バックアップ処理
            Backup(initDir)
            'メッセージ表示
            MsgBox(My.Resources.Resources.InfoBackupEnd)
        End If
    End Sub
    'Save画面をクローズ
    Private Sub Btn_close_Click(sender As System.Object, e As System.EventArgs) Handles Btn_close.Click
        Me.Close()
    End Sub
    'Idn格納Dictionaryオブジェクト初期化
    Private Sub InitIdn(ByRef dic As Dictionary(Of String, String))
        dic.Add("*IDN?", "")
    End Sub
    'Measset格納Dictionaryオブジェクト初期化
    Public Sub InitMeasset(ByRef dic As Dictionary(Of String, String))
        dic.Add(":VOLT?", "")
        dic.Add(":MOHM:RANG?", "")
        ' These Form_Main flags are read once, when the dictionary is filled, so the optional
        ' queries are fixed for the life of the form.
        If Form_Main.IsRangeAutoClearSettingEnable Then
            dic.Add(":MOHM:AUTO:DCL?", "")
        End If
        dic.Add(":SPE?", "")
        dic.Add(":TIM?", "")
        dic.Add(":DEL?", "")
        dic.Add(":COMP:MODE?", "")
        dic.Add(":COMP:BEEP?", "")
        If Form_Main.IsCompDelayEnable Then
            dic.Add(":COMP:DEL?", "")
            dic.Add(":COMP:DEL:TIME?", "")
        End If
        dic.Add(":COMP:LIMit?", "")

    End Sub
    'Sysset格納Dictionaryオブジェクト初期化
    Private Sub InitSysset(ByRef dic As Dictionary(Of String, String))
        dic.Add(":CONT?", "")
        dic.Add(":SHOR?", "")
        dic.Add(":SHOR:TIME?", "")
        dic.Add(":KEY:BEEP?", "")
        dic.Add(":DOUB?", "")
        dic.Add(":DISP:CONT?", "")
        dic.Add(":DISP:BACK?", "")
        dic.Add(":SYST:LFR?", "")
        dic.Add(":SYST:KLOC?", "")

    End Sub
    'Iosset格納Dictionaryオブジェクト初期化
    Private Sub InitIoset(ByRef dic As Dictionary(Of String, String))
        dic.Add(":AOUT:RANG?", "")
        dic.Add(":PROB?", "")
        dic.Add(":IO:SIGN?", "")
        dic.Add(":IO:ILOC?", "")
    End Sub
    'Setメソッド (コマンド送信)
    Public Sub SetValues(ByRef dic As Dictionary(Of String, String))
        Dim cmds() As String
        cmds = dic.Values.ToArray
        ' The counter runs from 1 and indexes with i - 1. An empty dictionary sends nothing.
        For i As Integer = 1 To cmds.Length
            Form_Main.SendMsg(cmds(i - 1))
        Next
    End Sub
    'Getメソッド (コマンド送信して応答を取得)
    Public Sub GetValues(ByRef dic As Dictionary(Of String, String))
        Dim Keys() As String
        Keys = dic.Keys.ToArray
        For i As Integer = 1 To Keys.Length
            ' Each query is followed directly by reading the reply buffer, so the reply stored
            ' under a key belongs to that key's query.
            Form_Main.SendQueryMsg(Keys(i - 1))
            dic(Keys(i - 1)) = Form_Main.GetMsgBuf()
        Next
    End Sub
    'ファイルデータ書き込みメソッド
    Private Sub WriteValues(ByRef dic As Dictionary(Of String, String), ByVal fp As System.IO.StreamWriter)
        Dim cmds() As String
        cmds = dic.Values.ToArray
        For i As Integer = 1 To cmds.Length
            fp.Write(cmds(i - 1) & vbCrLf)
        Next
    End Sub
    'バックアップ処理
    Private Sub Backup(ByVal filename As String)

        'ファイルオープン
        Dim fp As System.IO.StreamWriter
        ' Passing False overwrites any existing file at the chosen path instead of appending.
        fp = New System.IO.StreamWriter(filename, False, System.Text.Encoding.GetEncoding("shift_jis"))

        'データ書き込み
        fp.Write("#")
        ' The identification values were filled by the button handler before this call, so the
        ' file's first line is # followed by that reply.
        WriteValues(m_Idn, fp)

        'Measset
        GetValues(m_Measset)

        'Panel
        If Cbx_panel.Checked Then
            For PanelNo As Integer = 1 To 10
                Form_Main.SendQueryMsg(":PAN:SAVE?" & PanelNo.ToString("0"))
                ' Only panel slots whose query answers exactly "1" are backed up. Any other reply
                ' skips that slot.
                If Form_Main.GetMsgBuf = "1" Then
                    '値を取得する
                    Form_Main.SendMsg(":PAN:LOAD " & PanelNo.ToString("0"))
                    ' The marker pads the number to two digits (panel 3 gives [PANEL]03), while
                    ' the commands use the unpadded form (3).
                    fp.Write("#[PANEL]" & PanelNo.ToString("00") & "----------------------------------------" & vbCrLf)

                    GetValues(m_MeassetPanel)
                    WriteValues(m_MeassetPanel, fp)
                    ' After a panel's settings, the file gets a command that stores them into the
                    ' same panel number, followed by the panel's name reply on the next line.
                    fp.Write(":PANEL:SAVE " & PanelNo.ToString("0") & vbCrLf)
                    'パネル名称を取得する
                    Form_Main.SendQueryMsg(":PAN:NAME?" & PanelNo.ToString("0") & vbCrLf)
                    fp.Write(Form_Main.GetMsgBuf() & vbCrLf)
                End If

            Next
        End If

        'Measset
        SetValues(m_Measset)
        If Cbx_meas.Checked Then
            fp.Write("#[MEAS]----------------------------------------" & vbCrLf)
            WriteValues(m_Measset, fp)
        End If
        'Sysset
        If Cbx_sys.Checked Then
            fp.Write("#[SYS]----------------------------------------" & vbCrLf)
            GetValues(m_Sysset)
            WriteValues(m_Sysset, fp)
        End If

        'Iosset
        If Cbx_io.Checked Then
            fp.Write("#[IO]----------------------------------------" & vbCrLf)
            GetValues(m_Iosset)
            WriteValues(m_Iosset, fp)
        End If

        'ファイルをクローズ
        fp.Close()
    End Sub
    '各項目のCheckBox処理
    Private Sub Cbx_meas_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Cbx_meas.CheckedChanged
        CheckCbx()
    End Sub
    Private Sub Cbx_sys_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Cbx_sys.CheckedChanged
        CheckCbx()
    End Sub
    Private Sub Cbx_panel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Cbx_panel.CheckedChanged
        CheckCbx()
    End Sub
    Private Sub Cbx_io_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Cbx_io.CheckedChanged
        CheckCbx()
    End Sub
    Private Sub Cbx_keylock_CheckedChanged(sender As System.Object, e As System.EventArgs)
        CheckCbx()
    End Sub
    'どれかがチェックされていればSaveボタンをEnableにする
    Private Sub CheckCbx()
        ' If every section is unchecked, the button is disabled, so Backup cannot write a file
        ' that holds only the identification line.
        Btn_backup.Enabled = Cbx_meas.Checked Or Cbx_sys.Checked Or Cbx_io.Checked Or Cbx_panel.Checked
    End Sub
End Class
