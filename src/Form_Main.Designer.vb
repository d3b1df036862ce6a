Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Gbx_rs232c = New System.Windows.Forms.GroupBox()
        Me.Btn_rs232c_close = New System.Windows.Forms.Button()
        Me.Btn_rs232c_open = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cbx_rs232c_speed = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cbx_rs232c_port = New System.Windows.Forms.ComboBox()
        Me.Gbx_set = New System.Windows.Forms.GroupBox()
        Me.Tab_set = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Lbl_compdelay2 = New System.Windows.Forms.Label()
        Me.Nud_compdelay = New System.Windows.Forms.NumericUpDown()
        Me.Cbx_compdelay = New System.Windows.Forms.ComboBox()
        Me.Lbl_compdelay = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Cbx_compbeep = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Cbx_compmode = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Nud_delay = New System.Windows.Forms.NumericUpDown()
        Me.Cbx_delay = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Nud_timer = New System.Windows.Forms.NumericUpDown()
        Me.Cbx_timer = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cbx_speed = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Cbx_range = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Nud_voltage = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Cbx_keylock = New System.Windows.Forms.ComboBox()
        Me.Btn_reset = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Cbx_shortcheck = New System.Windows.Forms.ComboBox()
        Me.Nud_shortchecktime = New System.Windows.Forms.NumericUpDown()
        Me.Cbx_contactcheck = New System.Windows.Forms.ComboBox()
        Me.Cbx_shortchecktime = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Cbx_powerfreq = New System.Windows.Forms.ComboBox()
        Me.Cbx_keyclick = New System.Windows.Forms.ComboBox()
        Me.Cbx_doubleaction = New System.Windows.Forms.ComboBox()
        Me.Nud_contrast = New System.Windows.Forms.NumericUpDown()
        Me.Cbx_backlight = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Btn_panel_rename = New System.Windows.Forms.Button()
        Me.Btn_panel_clear = New System.Windows.Forms.Button()
        Me.Btn_panel_save = New System.Windows.Forms.Button()
        Me.Btn_panel_load = New System.Windows.Forms.Button()
        Me.RBt_panel10 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel09 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel08 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel07 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel06 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel05 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel04 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel03 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel02 = New System.Windows.Forms.RadioButton()
        Me.RBt_panel01 = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Cbx_extiointerlock = New System.Windows.Forms.ComboBox()
        Me.Cbx_extiotestpin = New System.Windows.Forms.ComboBox()
        Me.Cbx_extswitchmode = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Cbx_analogoutrange = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Lbl_serial = New System.Windows.Forms.Label()
        Me.Lbl_version = New System.Windows.Forms.Label()
        Me.Lbl_model = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommandTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Gbx_comp = New System.Windows.Forms.GroupBox()
        Me.Btn_comp_set = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Nud_comp_lower = New System.Windows.Forms.NumericUpDown()
        Me.Nud_comp_upper = New System.Windows.Forms.NumericUpDown()
        Me.Cbx_comp_lower = New System.Windows.Forms.ComboBox()
        Me.Cbx_comp_upper = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Pgb_status = New System.Windows.Forms.ProgressBar()
        Me.Gbx_test = New System.Windows.Forms.GroupBox()
        Me.Gbx_interval = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Cbx_interval = New System.Windows.Forms.CheckBox()
        Me.Nud_interval_time = New System.Windows.Forms.NumericUpDown()
        Me.Btn_save = New System.Windows.Forms.Button()
        Me.Lbl_judge = New System.Windows.Forms.Label()
        Me.Lbl_status = New System.Windows.Forms.Label()
        Me.Gbx_timer = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Lbl_timer = New System.Windows.Forms.Label()
        Me.Gbx_vmoni = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Lbl_vmoni = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Lbl_meas = New System.Windows.Forms.Label()
        Me.Btn_measclear = New System.Windows.Forms.Button()
        Me.Dgv_measure = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_stop = New System.Windows.Forms.Button()
        Me.Btn_start = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Gbx_rs232c.SuspendLayout()
        Me.Gbx_set.SuspendLayout()
        Me.Tab_set.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Nud_compdelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_delay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_voltage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Nud_shortchecktime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_contrast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.Gbx_comp.SuspendLayout()
        CType(Me.Nud_comp_lower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_comp_upper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gbx_test.SuspendLayout()
        Me.Gbx_interval.SuspendLayout()
        CType(Me.Nud_interval_time, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gbx_timer.SuspendLayout()
        Me.Gbx_vmoni.SuspendLayout()
        CType(Me.Dgv_measure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Gbx_rs232c
        '
        Me.Gbx_rs232c.Controls.Add(Me.Btn_rs232c_close)
        Me.Gbx_rs232c.Controls.Add(Me.Btn_rs232c_open)
        Me.Gbx_rs232c.Controls.Add(Me.Label2)
        Me.Gbx_rs232c.Controls.Add(Me.Cbx_rs232c_speed)
        Me.Gbx_rs232c.Controls.Add(Me.Label1)
        Me.Gbx_rs232c.Controls.Add(Me.Cbx_rs232c_port)
        resources.ApplyResources(Me.Gbx_rs232c, "Gbx_rs232c")
        Me.Gbx_rs232c.Name = "Gbx_rs232c"
        Me.Gbx_rs232c.TabStop = False
        '
        'Btn_rs232c_close
        '
        resources.ApplyResources(Me.Btn_rs232c_close, "Btn_rs232c_close")
        Me.Btn_rs232c_close.Name = "Btn_rs232c_close"
        Me.Btn_rs232c_close.UseVisualStyleBackColor = True
        '
        'Btn_rs232c_open
        '
        resources.ApplyResources(Me.Btn_rs232c_open, "Btn_rs232c_open")
        Me.Btn_rs232c_open.Name = "Btn_rs232c_open"
        Me.Btn_rs232c_open.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Cbx_rs232c_speed
        '
        Me.Cbx_rs232c_speed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_rs232c_speed.FormattingEnabled = True
        Me.Cbx_rs232c_speed.Items.AddRange(New Object() {resources.GetString("Cbx_rs232c_speed.Items"), resources.GetString("Cbx_rs232c_speed.Items1"), resources.GetString("Cbx_rs232c_speed.Items2")})
        resources.ApplyResources(Me.Cbx_rs232c_speed, "Cbx_rs232c_speed")
        Me.Cbx_rs232c_speed.Name = "Cbx_rs232c_speed"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Cbx_rs232c_port
        '
        Me.Cbx_rs232c_port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_rs232c_port.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_rs232c_port, "Cbx_rs232c_port")
        Me.Cbx_rs232c_port.Name = "Cbx_rs232c_port"
        '
        'Gbx_set
        '
        Me.Gbx_set.Controls.Add(Me.Tab_set)
        resources.ApplyResources(Me.Gbx_set, "Gbx_set")
        Me.Gbx_set.Name = "Gbx_set"
        Me.Gbx_set.TabStop = False
        '
        'Tab_set
        '
        Me.Tab_set.Controls.Add(Me.TabPage1)
        Me.Tab_set.Controls.Add(Me.TabPage2)
        Me.Tab_set.Controls.Add(Me.TabPage3)
        Me.Tab_set.Controls.Add(Me.TabPage4)
        Me.Tab_set.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.Tab_set, "Tab_set")
        Me.Tab_set.Name = "Tab_set"
        Me.Tab_set.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Lbl_compdelay2)
        Me.TabPage1.Controls.Add(Me.Nud_compdelay)
        Me.TabPage1.Controls.Add(Me.Cbx_compdelay)
        Me.TabPage1.Controls.Add(Me.Lbl_compdelay)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Cbx_compbeep)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Cbx_compmode)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Nud_delay)
        Me.TabPage1.Controls.Add(Me.Cbx_delay)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Nud_timer)
        Me.TabPage1.Controls.Add(Me.Cbx_timer)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Cbx_speed)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Cbx_range)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Nud_voltage)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Lbl_compdelay2
        '
        resources.ApplyResources(Me.Lbl_compdelay2, "Lbl_compdelay2")
        Me.Lbl_compdelay2.Name = "Lbl_compdelay2"
        '
        'Nud_compdelay
        '
        Me.Nud_compdelay.DecimalPlaces = 1
        Me.Nud_compdelay.InterceptArrowKeys = False
        resources.ApplyResources(Me.Nud_compdelay, "Nud_compdelay")
        Me.Nud_compdelay.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.Nud_compdelay.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Nud_compdelay.Name = "Nud_compdelay"
        Me.Nud_compdelay.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Cbx_compdelay
        '
        Me.Cbx_compdelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_compdelay.FormattingEnabled = True
        Me.Cbx_compdelay.Items.AddRange(New Object() {resources.GetString("Cbx_compdelay.Items"), resources.GetString("Cbx_compdelay.Items1"), resources.GetString("Cbx_compdelay.Items2"), resources.GetString("Cbx_compdelay.Items3")})
        resources.ApplyResources(Me.Cbx_compdelay, "Cbx_compdelay")
        Me.Cbx_compdelay.Name = "Cbx_compdelay"
        '
        'Lbl_compdelay
        '
        resources.ApplyResources(Me.Lbl_compdelay, "Lbl_compdelay")
        Me.Lbl_compdelay.Name = "Lbl_compdelay"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Cbx_compbeep
        '
        Me.Cbx_compbeep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_compbeep.FormattingEnabled = True
        Me.Cbx_compbeep.Items.AddRange(New Object() {resources.GetString("Cbx_compbeep.Items"), resources.GetString("Cbx_compbeep.Items1"), resources.GetString("Cbx_compbeep.Items2"), resources.GetString("Cbx_compbeep.Items3")})
        resources.ApplyResources(Me.Cbx_compbeep, "Cbx_compbeep")
        Me.Cbx_compbeep.Name = "Cbx_compbeep"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Cbx_compmode
        '
        Me.Cbx_compmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_compmode.FormattingEnabled = True
        Me.Cbx_compmode.Items.AddRange(New Object() {resources.GetString("Cbx_compmode.Items"), resources.GetString("Cbx_compmode.Items1"), resources.GetString("Cbx_compmode.Items2"), resources.GetString("Cbx_compmode.Items3")})
        resources.ApplyResources(Me.Cbx_compmode, "Cbx_compmode")
        Me.Cbx_compmode.Name = "Cbx_compmode"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Nud_delay
        '
        Me.Nud_delay.DecimalPlaces = 3
        Me.Nud_delay.InterceptArrowKeys = False
        resources.ApplyResources(Me.Nud_delay, "Nud_delay")
        Me.Nud_delay.Maximum = New Decimal(New Integer() {999999, 0, 0, 196608})
        Me.Nud_delay.Minimum = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.Nud_delay.Name = "Nud_delay"
        Me.Nud_delay.Value = New Decimal(New Integer() {5, 0, 0, 196608})
        '
        'Cbx_delay
        '
        Me.Cbx_delay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_delay.FormattingEnabled = True
        Me.Cbx_delay.Items.AddRange(New Object() {resources.GetString("Cbx_delay.Items"), resources.GetString("Cbx_delay.Items1")})
        resources.ApplyResources(Me.Cbx_delay, "Cbx_delay")
        Me.Cbx_delay.Name = "Cbx_delay"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Nud_timer
        '
        Me.Nud_timer.DecimalPlaces = 3
        Me.Nud_timer.InterceptArrowKeys = False
        resources.ApplyResources(Me.Nud_timer, "Nud_timer")
        Me.Nud_timer.Maximum = New Decimal(New Integer() {999999, 0, 0, 196608})
        Me.Nud_timer.Minimum = New Decimal(New Integer() {45, 0, 0, 196608})
        Me.Nud_timer.Name = "Nud_timer"
        Me.Nud_timer.Value = New Decimal(New Integer() {45, 0, 0, 196608})
        '
        'Cbx_timer
        '
        Me.Cbx_timer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_timer.FormattingEnabled = True
        Me.Cbx_timer.Items.AddRange(New Object() {resources.GetString("Cbx_timer.Items"), resources.GetString("Cbx_timer.Items1")})
        resources.ApplyResources(Me.Cbx_timer, "Cbx_timer")
        Me.Cbx_timer.Name = "Cbx_timer"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Cbx_speed
        '
        Me.Cbx_speed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_speed.FormattingEnabled = True
        Me.Cbx_speed.Items.AddRange(New Object() {resources.GetString("Cbx_speed.Items"), resources.GetString("Cbx_speed.Items1")})
        resources.ApplyResources(Me.Cbx_speed, "Cbx_speed")
        Me.Cbx_speed.Name = "Cbx_speed"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Cbx_range
        '
        Me.Cbx_range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_range.FormattingEnabled = True
        Me.Cbx_range.Items.AddRange(New Object() {resources.GetString("Cbx_range.Items"), resources.GetString("Cbx_range.Items1"), resources.GetString("Cbx_range.Items2"), resources.GetString("Cbx_range.Items3"), resources.GetString("Cbx_range.Items4")})
        resources.ApplyResources(Me.Cbx_range, "Cbx_range")
        Me.Cbx_range.Name = "Cbx_range"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Nud_voltage
        '
        Me.Nud_voltage.InterceptArrowKeys = False
        resources.ApplyResources(Me.Nud_voltage, "Nud_voltage")
        Me.Nud_voltage.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Nud_voltage.Minimum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.Nud_voltage.Name = "Nud_voltage"
        Me.Nud_voltage.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Cbx_keylock)
        Me.TabPage2.Controls.Add(Me.Btn_reset)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Cbx_shortcheck)
        Me.TabPage2.Controls.Add(Me.Nud_shortchecktime)
        Me.TabPage2.Controls.Add(Me.Cbx_contactcheck)
        Me.TabPage2.Controls.Add(Me.Cbx_shortchecktime)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Cbx_powerfreq)
        Me.TabPage2.Controls.Add(Me.Cbx_keyclick)
        Me.TabPage2.Controls.Add(Me.Cbx_doubleaction)
        Me.TabPage2.Controls.Add(Me.Nud_contrast)
        Me.TabPage2.Controls.Add(Me.Cbx_backlight)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Cbx_keylock
        '
        Me.Cbx_keylock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_keylock.FormattingEnabled = True
        Me.Cbx_keylock.Items.AddRange(New Object() {resources.GetString("Cbx_keylock.Items"), resources.GetString("Cbx_keylock.Items1")})
        resources.ApplyResources(Me.Cbx_keylock, "Cbx_keylock")
        Me.Cbx_keylock.Name = "Cbx_keylock"
        '
        'Btn_reset
        '
        resources.ApplyResources(Me.Btn_reset, "Btn_reset")
        Me.Btn_reset.Name = "Btn_reset"
        Me.Btn_reset.UseVisualStyleBackColor = True
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Cbx_shortcheck
        '
        Me.Cbx_shortcheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_shortcheck.FormattingEnabled = True
        Me.Cbx_shortcheck.Items.AddRange(New Object() {resources.GetString("Cbx_shortcheck.Items"), resources.GetString("Cbx_shortcheck.Items1")})
        resources.ApplyResources(Me.Cbx_shortcheck, "Cbx_shortcheck")
        Me.Cbx_shortcheck.Name = "Cbx_shortcheck"
        '
        'Nud_shortchecktime
        '
        Me.Nud_shortchecktime.DecimalPlaces = 3
        Me.Nud_shortchecktime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Nud_shortchecktime.InterceptArrowKeys = False
        resources.ApplyResources(Me.Nud_shortchecktime, "Nud_shortchecktime")
        Me.Nud_shortchecktime.Maximum = New Decimal(New Integer() {1000, 0, 0, 196608})
        Me.Nud_shortchecktime.Minimum = New Decimal(New Integer() {10, 0, 0, 196608})
        Me.Nud_shortchecktime.Name = "Nud_shortchecktime"
        Me.Nud_shortchecktime.Value = New Decimal(New Integer() {100, 0, 0, 196608})
        '
        'Cbx_contactcheck
        '
        Me.Cbx_contactcheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_contactcheck.FormattingEnabled = True
        Me.Cbx_contactcheck.Items.AddRange(New Object() {resources.GetString("Cbx_contactcheck.Items"), resources.GetString("Cbx_contactcheck.Items1")})
        resources.ApplyResources(Me.Cbx_contactcheck, "Cbx_contactcheck")
        Me.Cbx_contactcheck.Name = "Cbx_contactcheck"
        '
        'Cbx_shortchecktime
        '
        Me.Cbx_shortchecktime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_shortchecktime.FormattingEnabled = True
        Me.Cbx_shortchecktime.Items.AddRange(New Object() {resources.GetString("Cbx_shortchecktime.Items"), resources.GetString("Cbx_shortchecktime.Items1")})
        resources.ApplyResources(Me.Cbx_shortchecktime, "Cbx_shortchecktime")
        Me.Cbx_shortchecktime.Name = "Cbx_shortchecktime"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Cbx_powerfreq
        '
        Me.Cbx_powerfreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_powerfreq.FormattingEnabled = True
        Me.Cbx_powerfreq.Items.AddRange(New Object() {resources.GetString("Cbx_powerfreq.Items"), resources.GetString("Cbx_powerfreq.Items1"), resources.GetString("Cbx_powerfreq.Items2")})
        resources.ApplyResources(Me.Cbx_powerfreq, "Cbx_powerfreq")
        Me.Cbx_powerfreq.Name = "Cbx_powerfreq"
        '
        'Cbx_keyclick
        '
        Me.Cbx_keyclick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_keyclick.FormattingEnabled = True
        Me.Cbx_keyclick.Items.AddRange(New Object() {resources.GetString("Cbx_keyclick.Items"), resources.GetString("Cbx_keyclick.Items1")})
        resources.ApplyResources(Me.Cbx_keyclick, "Cbx_keyclick")
        Me.Cbx_keyclick.Name = "Cbx_keyclick"
        '
        'Cbx_doubleaction
        '
        Me.Cbx_doubleaction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_doubleaction.FormattingEnabled = True
        Me.Cbx_doubleaction.Items.AddRange(New Object() {resources.GetString("Cbx_doubleaction.Items"), resources.GetString("Cbx_doubleaction.Items1")})
        resources.ApplyResources(Me.Cbx_doubleaction, "Cbx_doubleaction")
        Me.Cbx_doubleaction.Name = "Cbx_doubleaction"
        '
        'Nud_contrast
        '
        Me.Nud_contrast.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nud_contrast.InterceptArrowKeys = False
        resources.ApplyResources(Me.Nud_contrast, "Nud_contrast")
        Me.Nud_contrast.Name = "Nud_contrast"
        Me.Nud_contrast.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Cbx_backlight
        '
        Me.Cbx_backlight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_backlight.FormattingEnabled = True
        Me.Cbx_backlight.Items.AddRange(New Object() {resources.GetString("Cbx_backlight.Items"), resources.GetString("Cbx_backlight.Items1"), resources.GetString("Cbx_backlight.Items2"), resources.GetString("Cbx_backlight.Items3")})
        resources.ApplyResources(Me.Cbx_backlight, "Cbx_backlight")
        Me.Cbx_backlight.Name = "Cbx_backlight"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Btn_panel_rename)
        Me.TabPage3.Controls.Add(Me.Btn_panel_clear)
        Me.TabPage3.Controls.Add(Me.Btn_panel_save)
        Me.TabPage3.Controls.Add(Me.Btn_panel_load)
        Me.TabPage3.Controls.Add(Me.RBt_panel10)
        Me.TabPage3.Controls.Add(Me.RBt_panel09)
        Me.TabPage3.Controls.Add(Me.RBt_panel08)
        Me.TabPage3.Controls.Add(Me.RBt_panel07)
        Me.TabPage3.Controls.Add(Me.RBt_panel06)
        Me.TabPage3.Controls.Add(Me.RBt_panel05)
        Me.TabPage3.Controls.Add(Me.RBt_panel04)
        Me.TabPage3.Controls.Add(Me.RBt_panel03)
        Me.TabPage3.Controls.Add(Me.RBt_panel02)
        Me.TabPage3.Controls.Add(Me.RBt_panel01)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Btn_panel_rename
        '
        resources.ApplyResources(Me.Btn_panel_rename, "Btn_panel_rename")
        Me.Btn_panel_rename.Name = "Btn_panel_rename"
        Me.Btn_panel_rename.UseVisualStyleBackColor = True
        '
        'Btn_panel_clear
        '
        resources.ApplyResources(Me.Btn_panel_clear, "Btn_panel_clear")
        Me.Btn_panel_clear.Name = "Btn_panel_clear"
        Me.Btn_panel_clear.UseVisualStyleBackColor = True
        '
        'Btn_panel_save
        '
        resources.ApplyResources(Me.Btn_panel_save, "Btn_panel_save")
        Me.Btn_panel_save.Name = "Btn_panel_save"
        Me.Btn_panel_save.UseVisualStyleBackColor = True
        '
        'Btn_panel_load
        '
        resources.ApplyResources(Me.Btn_panel_load, "Btn_panel_load")
        Me.Btn_panel_load.Name = "Btn_panel_load"
        Me.Btn_panel_load.UseVisualStyleBackColor = True
        '
        'RBt_panel10
        '
        resources.ApplyResources(Me.RBt_panel10, "RBt_panel10")
        Me.RBt_panel10.Name = "RBt_panel10"
        Me.RBt_panel10.TabStop = True
        Me.RBt_panel10.UseVisualStyleBackColor = True
        '
        'RBt_panel09
        '
        resources.ApplyResources(Me.RBt_panel09, "RBt_panel09")
        Me.RBt_panel09.Name = "RBt_panel09"
        Me.RBt_panel09.TabStop = True
        Me.RBt_panel09.UseVisualStyleBackColor = True
        '
        'RBt_panel08
        '
        resources.ApplyResources(Me.RBt_panel08, "RBt_panel08")
        Me.RBt_panel08.Name = "RBt_panel08"
        Me.RBt_panel08.TabStop = True
        Me.RBt_panel08.UseVisualStyleBackColor = True
        '
        'RBt_panel07
        '
        resources.ApplyResources(Me.RBt_panel07, "RBt_panel07")
        Me.RBt_panel07.Name = "RBt_panel07"
        Me.RBt_panel07.TabStop = True
        Me.RBt_panel07.UseVisualStyleBackColor = True
        '
        'RBt_panel06
        '
        resources.ApplyResources(Me.RBt_panel06, "RBt_panel06")
        Me.RBt_panel06.Name = "RBt_panel06"
        Me.RBt_panel06.TabStop = True
        Me.RBt_panel06.UseVisualStyleBackColor = True
        '
        'RBt_panel05
        '
        resources.ApplyResources(Me.RBt_panel05, "RBt_panel05")
        Me.RBt_panel05.Name = "RBt_panel05"
        Me.RBt_panel05.TabStop = True
        Me.RBt_panel05.UseVisualStyleBackColor = True
        '
        'RBt_panel04
        '
        resources.ApplyResources(Me.RBt_panel04, "RBt_panel04")
        Me.RBt_panel04.Name = "RBt_panel04"
        Me.RBt_panel04.TabStop = True
        Me.RBt_panel04.UseVisualStyleBackColor = True
        '
        'RBt_panel03
        '
        resources.ApplyResources(Me.RBt_panel03, "RBt_panel03")
        Me.RBt_panel03.Name = "RBt_panel03"
        Me.RBt_panel03.TabStop = True
        Me.RBt_panel03.UseVisualStyleBackColor = True
        '
        'RBt_panel02
        '
        resources.ApplyResources(Me.RBt_panel02, "RBt_panel02")
        Me.RBt_panel02.Name = "RBt_panel02"
        Me.RBt_panel02.TabStop = True
        Me.RBt_panel02.UseVisualStyleBackColor = True
        '
        'RBt_panel01
        '
        resources.ApplyResources(Me.RBt_panel01, "RBt_panel01")
        Me.RBt_panel01.Name = "RBt_panel01"
        Me.RBt_panel01.TabStop = True
        Me.RBt_panel01.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Cbx_extiointerlock)
        Me.TabPage4.Controls.Add(Me.Cbx_extiotestpin)
        Me.TabPage4.Controls.Add(Me.Cbx_extswitchmode)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Cbx_analogoutrange)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Cbx_extiointerlock
        '
        Me.Cbx_extiointerlock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_extiointerlock.FormattingEnabled = True
        Me.Cbx_extiointerlock.Items.AddRange(New Object() {resources.GetString("Cbx_extiointerlock.Items"), resources.GetString("Cbx_extiointerlock.Items1")})
        resources.ApplyResources(Me.Cbx_extiointerlock, "Cbx_extiointerlock")
        Me.Cbx_extiointerlock.Name = "Cbx_extiointerlock"
        '
        'Cbx_extiotestpin
        '
        Me.Cbx_extiotestpin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_extiotestpin.FormattingEnabled = True
        Me.Cbx_extiotestpin.Items.AddRange(New Object() {resources.GetString("Cbx_extiotestpin.Items"), resources.GetString("Cbx_extiotestpin.Items1")})
        resources.ApplyResources(Me.Cbx_extiotestpin, "Cbx_extiotestpin")
        Me.Cbx_extiotestpin.Name = "Cbx_extiotestpin"
        '
        'Cbx_extswitchmode
        '
        Me.Cbx_extswitchmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_extswitchmode.FormattingEnabled = True
        Me.Cbx_extswitchmode.Items.AddRange(New Object() {resources.GetString("Cbx_extswitchmode.Items"), resources.GetString("Cbx_extswitchmode.Items1")})
        resources.ApplyResources(Me.Cbx_extswitchmode, "Cbx_extswitchmode")
        Me.Cbx_extswitchmode.Name = "Cbx_extswitchmode"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Cbx_analogoutrange
        '
        Me.Cbx_analogoutrange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_analogoutrange.FormattingEnabled = True
        Me.Cbx_analogoutrange.Items.AddRange(New Object() {resources.GetString("Cbx_analogoutrange.Items"), resources.GetString("Cbx_analogoutrange.Items1")})
        resources.ApplyResources(Me.Cbx_analogoutrange, "Cbx_analogoutrange")
        Me.Cbx_analogoutrange.Name = "Cbx_analogoutrange"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Lbl_serial)
        Me.TabPage5.Controls.Add(Me.Lbl_version)
        Me.TabPage5.Controls.Add(Me.Lbl_model)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Lbl_serial
        '
        resources.ApplyResources(Me.Lbl_serial, "Lbl_serial")
        Me.Lbl_serial.Name = "Lbl_serial"
        '
        'Lbl_version
        '
        resources.ApplyResources(Me.Lbl_version, "Lbl_version")
        Me.Lbl_version.Name = "Lbl_version"
        '
        'Lbl_model
        '
        resources.ApplyResources(Me.Lbl_model, "Lbl_model")
        Me.Lbl_model.Name = "Lbl_model"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolToolStripMenuItem1, Me.HelpToolStripMenuItem1})
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.Name = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        resources.ApplyResources(Me.ExitToolStripMenuItem1, "ExitToolStripMenuItem1")
        '
        'ToolToolStripMenuItem1
        '
        Me.ToolToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandTestToolStripMenuItem, Me.BackupToolStripMenuItem, Me.RestoreToolStripMenuItem, Me.OptionToolStripMenuItem1})
        Me.ToolToolStripMenuItem1.Name = "ToolToolStripMenuItem1"
        resources.ApplyResources(Me.ToolToolStripMenuItem1, "ToolToolStripMenuItem1")
        '
        'CommandTestToolStripMenuItem
        '
        Me.CommandTestToolStripMenuItem.Name = "CommandTestToolStripMenuItem"
        resources.ApplyResources(Me.CommandTestToolStripMenuItem, "CommandTestToolStripMenuItem")
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        resources.ApplyResources(Me.BackupToolStripMenuItem, "BackupToolStripMenuItem")
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        resources.ApplyResources(Me.RestoreToolStripMenuItem, "RestoreToolStripMenuItem")
        '
        'OptionToolStripMenuItem1
        '
        Me.OptionToolStripMenuItem1.Name = "OptionToolStripMenuItem1"
        resources.ApplyResources(Me.OptionToolStripMenuItem1, "OptionToolStripMenuItem1")
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionToolStripMenuItem1})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        resources.ApplyResources(Me.HelpToolStripMenuItem1, "HelpToolStripMenuItem1")
        '
        'VersionToolStripMenuItem1
        '
        Me.VersionToolStripMenuItem1.Name = "VersionToolStripMenuItem1"
        resources.ApplyResources(Me.VersionToolStripMenuItem1, "VersionToolStripMenuItem1")
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        resources.ApplyResources(Me.ファイルToolStripMenuItem, "ファイルToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ToolToolStripMenuItem
        '
        Me.ToolToolStripMenuItem.Name = "ToolToolStripMenuItem"
        resources.ApplyResources(Me.ToolToolStripMenuItem, "ToolToolStripMenuItem")
        '
        'OptionToolStripMenuItem
        '
        Me.OptionToolStripMenuItem.Name = "OptionToolStripMenuItem"
        resources.ApplyResources(Me.OptionToolStripMenuItem, "OptionToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'VersionToolStripMenuItem
        '
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        resources.ApplyResources(Me.VersionToolStripMenuItem, "VersionToolStripMenuItem")
        '
        'Gbx_comp
        '
        Me.Gbx_comp.Controls.Add(Me.Btn_comp_set)
        Me.Gbx_comp.Controls.Add(Me.Label20)
        Me.Gbx_comp.Controls.Add(Me.Label18)
        Me.Gbx_comp.Controls.Add(Me.Nud_comp_lower)
        Me.Gbx_comp.Controls.Add(Me.Nud_comp_upper)
        Me.Gbx_comp.Controls.Add(Me.Cbx_comp_lower)
        Me.Gbx_comp.Controls.Add(Me.Cbx_comp_upper)
        Me.Gbx_comp.Controls.Add(Me.Label17)
        Me.Gbx_comp.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.Gbx_comp, "Gbx_comp")
        Me.Gbx_comp.Name = "Gbx_comp"
        Me.Gbx_comp.TabStop = False
        '
        'Btn_comp_set
        '
        resources.ApplyResources(Me.Btn_comp_set, "Btn_comp_set")
        Me.Btn_comp_set.Name = "Btn_comp_set"
        Me.Btn_comp_set.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Nud_comp_lower
        '
        Me.Nud_comp_lower.DecimalPlaces = 1
        resources.ApplyResources(Me.Nud_comp_lower, "Nud_comp_lower")
        Me.Nud_comp_lower.InterceptArrowKeys = False
        Me.Nud_comp_lower.Maximum = New Decimal(New Integer() {9990, 0, 0, 0})
        Me.Nud_comp_lower.Name = "Nud_comp_lower"
        '
        'Nud_comp_upper
        '
        Me.Nud_comp_upper.DecimalPlaces = 1
        resources.ApplyResources(Me.Nud_comp_upper, "Nud_comp_upper")
        Me.Nud_comp_upper.InterceptArrowKeys = False
        Me.Nud_comp_upper.Maximum = New Decimal(New Integer() {9990, 0, 0, 0})
        Me.Nud_comp_upper.Name = "Nud_comp_upper"
        '
        'Cbx_comp_lower
        '
        Me.Cbx_comp_lower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_comp_lower.FormattingEnabled = True
        Me.Cbx_comp_lower.Items.AddRange(New Object() {resources.GetString("Cbx_comp_lower.Items"), resources.GetString("Cbx_comp_lower.Items1")})
        resources.ApplyResources(Me.Cbx_comp_lower, "Cbx_comp_lower")
        Me.Cbx_comp_lower.Name = "Cbx_comp_lower"
        '
        'Cbx_comp_upper
        '
        Me.Cbx_comp_upper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_comp_upper.FormattingEnabled = True
        Me.Cbx_comp_upper.Items.AddRange(New Object() {resources.GetString("Cbx_comp_upper.Items"), resources.GetString("Cbx_comp_upper.Items1")})
        resources.ApplyResources(Me.Cbx_comp_upper, "Cbx_comp_upper")
        Me.Cbx_comp_upper.Name = "Cbx_comp_upper"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Pgb_status
        '
        resources.ApplyResources(Me.Pgb_status, "Pgb_status")
        Me.Pgb_status.Name = "Pgb_status"
        '
        'Gbx_test
        '
        Me.Gbx_test.Controls.Add(Me.Gbx_interval)
        Me.Gbx_test.Controls.Add(Me.Btn_save)
        Me.Gbx_test.Controls.Add(Me.Lbl_judge)
        Me.Gbx_test.Controls.Add(Me.Lbl_status)
        Me.Gbx_test.Controls.Add(Me.Gbx_timer)
        Me.Gbx_test.Controls.Add(Me.Gbx_vmoni)
        Me.Gbx_test.Controls.Add(Me.Label31)
        Me.Gbx_test.Controls.Add(Me.Lbl_meas)
        Me.Gbx_test.Controls.Add(Me.Btn_measclear)
        Me.Gbx_test.Controls.Add(Me.Dgv_measure)
        Me.Gbx_test.Controls.Add(Me.Btn_stop)
        Me.Gbx_test.Controls.Add(Me.Btn_start)
        resources.ApplyResources(Me.Gbx_test, "Gbx_test")
        Me.Gbx_test.Name = "Gbx_test"
        Me.Gbx_test.TabStop = False
        '
        'Gbx_interval
        '
        Me.Gbx_interval.Controls.Add(Me.Label41)
        Me.Gbx_interval.Controls.Add(Me.Label40)
        Me.Gbx_interval.Controls.Add(Me.Label39)
        Me.Gbx_interval.Controls.Add(Me.Cbx_interval)
        Me.Gbx_interval.Controls.Add(Me.Nud_interval_time)
        resources.ApplyResources(Me.Gbx_interval, "Gbx_interval")
        Me.Gbx_interval.Name = "Gbx_interval"
        Me.Gbx_interval.TabStop = False
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Cbx_interval
        '
        resources.ApplyResources(Me.Cbx_interval, "Cbx_interval")
        Me.Cbx_interval.Checked = My.MySettings.Default.Interval_enable
        Me.Cbx_interval.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Interval_enable", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Cbx_interval.Name = "Cbx_interval"
        Me.Cbx_interval.UseVisualStyleBackColor = True
        '
        'Nud_interval_time
        '
        Me.Nud_interval_time.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Interval_time", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.Nud_interval_time, "Nud_interval_time")
        Me.Nud_interval_time.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Nud_interval_time.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_interval_time.Name = "Nud_interval_time"
        Me.Nud_interval_time.Value = My.MySettings.Default.Interval_time
        '
        'Btn_save
        '
        resources.ApplyResources(Me.Btn_save, "Btn_save")
        Me.Btn_save.Name = "Btn_save"
        Me.Btn_save.UseVisualStyleBackColor = True
        '
        'Lbl_judge
        '
        resources.ApplyResources(Me.Lbl_judge, "Lbl_judge")
        Me.Lbl_judge.Name = "Lbl_judge"
        '
        'Lbl_status
        '
        resources.ApplyResources(Me.Lbl_status, "Lbl_status")
        Me.Lbl_status.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_status.Name = "Lbl_status"
        '
        'Gbx_timer
        '
        Me.Gbx_timer.Controls.Add(Me.Label37)
        Me.Gbx_timer.Controls.Add(Me.Lbl_timer)
        resources.ApplyResources(Me.Gbx_timer, "Gbx_timer")
        Me.Gbx_timer.Name = "Gbx_timer"
        Me.Gbx_timer.TabStop = False
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Lbl_timer
        '
        resources.ApplyResources(Me.Lbl_timer, "Lbl_timer")
        Me.Lbl_timer.Name = "Lbl_timer"
        '
        'Gbx_vmoni
        '
        Me.Gbx_vmoni.Controls.Add(Me.Label36)
        Me.Gbx_vmoni.Controls.Add(Me.Lbl_vmoni)
        resources.ApplyResources(Me.Gbx_vmoni, "Gbx_vmoni")
        Me.Gbx_vmoni.Name = "Gbx_vmoni"
        Me.Gbx_vmoni.TabStop = False
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Lbl_vmoni
        '
        resources.ApplyResources(Me.Lbl_vmoni, "Lbl_vmoni")
        Me.Lbl_vmoni.Name = "Lbl_vmoni"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Lbl_meas
        '
        resources.ApplyResources(Me.Lbl_meas, "Lbl_meas")
        Me.Lbl_meas.Name = "Lbl_meas"
        '
        'Btn_measclear
        '
        resources.ApplyResources(Me.Btn_measclear, "Btn_measclear")
        Me.Btn_measclear.Name = "Btn_measclear"
        Me.Btn_measclear.UseVisualStyleBackColor = True
        '
        'Dgv_measure
        '
        Me.Dgv_measure.AllowUserToAddRows = False
        Me.Dgv_measure.AllowUserToDeleteRows = False
        Me.Dgv_measure.AllowUserToResizeColumns = False
        Me.Dgv_measure.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_measure.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv_measure.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_measure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_measure.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Dgv_measure, "Dgv_measure")
        Me.Dgv_measure.Name = "Dgv_measure"
        Me.Dgv_measure.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_measure.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Dgv_measure.RowHeadersVisible = False
        Me.Dgv_measure.RowTemplate.Height = 21
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column2
        '
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column3
        '
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column4
        '
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column5
        '
        resources.ApplyResources(Me.Column5, "Column5")
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Btn_stop
        '
        Me.Btn_stop.BackColor = System.Drawing.Color.LightCoral
        resources.ApplyResources(Me.Btn_stop, "Btn_stop")
        Me.Btn_stop.Name = "Btn_stop"
        Me.Btn_stop.UseVisualStyleBackColor = False
        '
        'Btn_start
        '
        Me.Btn_start.BackColor = System.Drawing.Color.Aquamarine
        resources.ApplyResources(Me.Btn_start, "Btn_start")
        Me.Btn_start.Name = "Btn_start"
        Me.Btn_start.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Form_Main
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Gbx_test)
        Me.Controls.Add(Me.Pgb_status)
        Me.Controls.Add(Me.Gbx_comp)
        Me.Controls.Add(Me.Gbx_set)
        Me.Controls.Add(Me.Gbx_rs232c)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_Main"
        Me.Gbx_rs232c.ResumeLayout(False)
        Me.Gbx_rs232c.PerformLayout()
        Me.Gbx_set.ResumeLayout(False)
        Me.Tab_set.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Nud_compdelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_delay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_voltage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Nud_shortchecktime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_contrast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.Gbx_comp.ResumeLayout(False)
        Me.Gbx_comp.PerformLayout()
        CType(Me.Nud_comp_lower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_comp_upper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gbx_test.ResumeLayout(False)
        Me.Gbx_test.PerformLayout()
        Me.Gbx_interval.ResumeLayout(False)
        Me.Gbx_interval.PerformLayout()
        CType(Me.Nud_interval_time, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gbx_timer.ResumeLayout(False)
        Me.Gbx_timer.PerformLayout()
        Me.Gbx_vmoni.ResumeLayout(False)
        Me.Gbx_vmoni.PerformLayout()
        CType(Me.Dgv_measure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
