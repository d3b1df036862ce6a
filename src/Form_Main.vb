' Declares the designer-side half of the main window: the controls the layout code creates,
' private fields for serial communication and measurement state, the constructor and the disposal
' override. The controls are Friend WithEvents fields, so handler methods elsewhere in the partial
' class can bind to them with Handles clauses. The constructor applies the language before the
' controls are built, and Dispose releases the component container before the base form cleans up.
Imports System
Imports System.IO.Ports
Imports System.Text.encoding

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to any of these WithEvents fields detaches every Handles-bound
    ''' handler from the old control and attaches it to the new one, so replacing a field at run
    ''' time carries its event wiring with it.
    ''' </summary>
    Friend WithEvents Cbx_powerfreq As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_reset As System.Windows.Forms.Button
    Friend WithEvents Cbx_contactcheck As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_shortcheck As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Nud_shortchecktime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Cbx_shortchecktime As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Cbx_analogoutrange As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_extswitchmode As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_extiotestpin As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_extiointerlock As System.Windows.Forms.ComboBox
    Friend WithEvents Pgb_status As System.Windows.Forms.ProgressBar
    Friend WithEvents RBt_panel01 As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_panel_rename As System.Windows.Forms.Button
    Friend WithEvents Btn_panel_clear As System.Windows.Forms.Button
    Friend WithEvents Btn_panel_save As System.Windows.Forms.Button
    Friend WithEvents Btn_panel_load As System.Windows.Forms.Button
    Friend WithEvents RBt_panel10 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel09 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel08 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel07 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel06 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel05 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel04 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel03 As System.Windows.Forms.RadioButton
    Friend WithEvents RBt_panel02 As System.Windows.Forms.RadioButton
    Friend WithEvents CommandTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Gbx_test As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_stop As System.Windows.Forms.Button
    Friend WithEvents Btn_start As System.Windows.Forms.Button
    Friend WithEvents Dgv_measure As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_measclear As System.Windows.Forms.Button
    ''' <summary>
    ''' Timer1 and Timer2 are Windows Forms timers, so their Tick events run on the UI thread and
    ''' may update these labels, grid and progress bar directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Lbl_status As System.Windows.Forms.Label
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_judge As System.Windows.Forms.Label
    Friend WithEvents Gbx_timer As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Lbl_timer As System.Windows.Forms.Label
    Friend WithEvents Gbx_vmoni As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Lbl_vmoni As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_meas As System.Windows.Forms.Label
    Friend WithEvents Btn_save As System.Windows.Forms.Button
    Friend WithEvents Cbx_keylock As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Lbl_compdelay2 As System.Windows.Forms.Label
    Friend WithEvents Nud_compdelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Cbx_compdelay As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_compdelay As System.Windows.Forms.Label
    Friend WithEvents Gbx_interval As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Cbx_interval As System.Windows.Forms.CheckBox
    Friend WithEvents Nud_interval_time As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

#Region "Member"
    ''' <summary>
    ''' Dim inside a class declares Private fields; rs starts as Nothing, so any member call on it
    ''' before it is assigned raises a NullReferenceException.
    ''' </summary>
    Dim rs As RS_232C
    Dim isOpen As Boolean = False
    ''' <summary>
    ''' Public, unlike the other members here, and created as an empty list during construction
    ''' before LanguageSet and InitializeComponent run, because field initializers execute at the
    ''' start of New.
    ''' </summary>
    Public Rbt_panel As New List(Of RadioButton)
    ''' <summary>
    ''' count_meas and meas_count are two separate Integer fields that both start at 0; despite the
    ''' similar names, changing one never changes the other.
    ''' </summary>
    Dim count_meas As Integer
    ''' <summary>
    ''' Both flags start False for every new form instance.
    ''' </summary>
    Dim flag_timer1 As Boolean = False
    Dim flag_sampling As Boolean = False
    ''' <summary>
    ''' Declared without a size, so Measdata is Nothing until an array is assigned; reading
    ''' Measdata.Length or an element before that throws.
    ''' </summary>
    Dim Measdata() As String
    Dim meas_count As Integer
#End Region

    Public Sub New()
        ' The saved language is set before the controls take their captions from the resources.
        LanguageSet()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the container throws, so the form's
        ' own window resources are still released.
        Try
            ' disposing is True only for an explicit Dispose call, not for finalization, so
            ' managed components are released only then; AndAlso skips the call entirely when
            ' components is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
