' Sets up the main form on load: language and thread culture first, then serial port, panel,
' measurement data and data grid, with all buttons starting disabled. Serial controls are disabled
' when no port is listed, and a helper shows or hides the compdelay controls as one group.
Imports System.IO          ' For file I/O.
Imports System.Threading   ' For Thread.Sleep().

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs first so any culture-dependent work in the later initializers uses the chosen
        ' language.
        LanguageSet()           ' Languageの設定
        InitSerialPort()        ' 通信ポート関連初期化.
        Init_Panel()            ' パネル初期化
        InitMeasData()          ' 測定データの初期化
        InitDataGrid()          ' データグリッド初期化.
        BtnStatus(False)        ' ボタンステータス初期化（全ボタンを無効にする）

        ' シリアル使用しない場合コントロールを無効にする
        If Cbx_rs232c_port.Items.Count = 0 Then
            Btn_rs232c_open.Enabled = False
            Cbx_rs232c_speed.Enabled = False
        End If

    End Sub

    '***********************************************
    '* Language設定.
    '***********************************************
    Private Sub LanguageSet()

        ' "AUTO" defers to Variable.defaultlang; any other setting is used directly as a culture
        ' name.
        If My.Settings.Language = "AUTO" Then
            Variable.aplilang = Variable.defaultlang
        Else
            Variable.aplilang = My.Settings.Language
        End If

        ' CreateSpecificCulture turns a neutral name such as "en" into a specific culture such as
        ' "en-US".
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture(Variable.aplilang)
        System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture


    End Sub


    '***********************************************
    '* Local Subprogram.
    '***********************************************
    Private Sub InitButtonEnable()

        ' The four controls are always shown and enabled together, or hidden and disabled
        ' together.
        If IsCompDelayEnable() Then
            Lbl_compdelay.Visible = True
            Lbl_compdelay2.Visible = True
            Cbx_compdelay.Visible = True
            Nud_compdelay.Visible = True
            Lbl_compdelay.Enabled = True
            Lbl_compdelay2.Enabled = True
            Cbx_compdelay.Enabled = True
            Nud_compdelay.Enabled = True
        Else
            Lbl_compdelay.Visible = False
            Lbl_compdelay2.Visible = False
            Cbx_compdelay.Visible = False
            Nud_compdelay.Visible = False
            Lbl_compdelay.Enabled = False
            Lbl_compdelay2.Enabled = False
            Cbx_compdelay.Enabled = False
            Nud_compdelay.Enabled = False
        End If
    End Sub

End Class
