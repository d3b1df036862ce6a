<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form_Option
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Option))
        Me.Gbx_Language = New System.Windows.Forms.GroupBox()
        Me.Rbtn_Lang_auto = New System.Windows.Forms.RadioButton()
        Me.Rbtn_Lang_ja = New System.Windows.Forms.RadioButton()
        Me.Rbtn_Lang_en = New System.Windows.Forms.RadioButton()
        Me.Btn_Option_OK = New System.Windows.Forms.Button()
        Me.Btn_Option_Cancel = New System.Windows.Forms.Button()
        Me.Gbx_setting = New System.Windows.Forms.GroupBox()
        Me.Cbx_setting_opt9299 = New System.Windows.Forms.CheckBox()
        Me.Cbx_setting_lock = New System.Windows.Forms.CheckBox()
        Me.Cbx_start_check = New System.Windows.Forms.CheckBox()
        Me.Gbx_Language.SuspendLayout()
        Me.Gbx_setting.SuspendLayout()
        Me.SuspendLayout()
        '
        'Gbx_Language
        '
        Me.Gbx_Language.Controls.Add(Me.Rbtn_Lang_auto)
        Me.Gbx_Language.Controls.Add(Me.Rbtn_Lang_ja)
        Me.Gbx_Language.Controls.Add(Me.Rbtn_Lang_en)
        resources.ApplyResources(Me.Gbx_Language, "Gbx_Language")
        Me.Gbx_Language.Name = "Gbx_Language"
        Me.Gbx_Language.TabStop = False
        '
        'Rbtn_Lang_auto
        '
        resources.ApplyResources(Me.Rbtn_Lang_auto, "Rbtn_Lang_auto")
        Me.Rbtn_Lang_auto.Name = "Rbtn_Lang_auto"
        Me.Rbtn_Lang_auto.TabStop = True
        Me.Rbtn_Lang_auto.UseVisualStyleBackColor = True
        '
        'Rbtn_Lang_ja
        '
        resources.ApplyResources(Me.Rbtn_Lang_ja, "Rbtn_Lang_ja")
        Me.Rbtn_Lang_ja.Name = "Rbtn_Lang_ja"
        Me.Rbtn_Lang_ja.TabStop = True
        Me.Rbtn_Lang_ja.UseVisualStyleBackColor = True
        '
        'Rbtn_Lang_en
        '
        resources.ApplyResources(Me.Rbtn_Lang_en, "Rbtn_Lang_en")
        Me.Rbtn_Lang_en.Name = "Rbtn_Lang_en"
        Me.Rbtn_Lang_en.TabStop = True
        Me.Rbtn_Lang_en.UseVisualStyleBackColor = True
        '
        'Btn_Option_OK
        '
        resources.ApplyResources(Me.Btn_Option_OK, "Btn_Option_OK")
        Me.Btn_Option_OK.Name = "Btn_Option_OK"
        Me.Btn_Option_OK.UseVisualStyleBackColor = True
        '
        'Btn_Option_Cancel
        '
        resources.ApplyResources(Me.Btn_Option_Cancel, "Btn_Option_Cancel")
        Me.Btn_Option_Cancel.Name = "Btn_Option_Cancel"
        Me.Btn_Option_Cancel.UseVisualStyleBackColor = True
        '
        'Gbx_setting
        '
        Me.Gbx_setting.Controls.Add(Me.Cbx_setting_opt9299)
        Me.Gbx_setting.Controls.Add(Me.Cbx_setting_lock)
        Me.Gbx_setting.Controls.Add(Me.Cbx_start_check)
        resources.ApplyResources(Me.Gbx_setting, "Gbx_setting")
        Me.Gbx_setting.Name = "Gbx_setting"
        Me.Gbx_setting.TabStop = False
        '
        'Cbx_setting_opt9299
        '
        resources.ApplyResources(Me.Cbx_setting_opt9299, "Cbx_setting_opt9299")
        Me.Cbx_setting_opt9299.Checked = My.MySettings.Default.Option9299
        Me.Cbx_setting_opt9299.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Option9299", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Cbx_setting_opt9299.Name = "Cbx_setting_opt9299"
        Me.Cbx_setting_opt9299.UseVisualStyleBackColor = True
        '
        'Cbx_setting_lock
        '
        resources.ApplyResources(Me.Cbx_setting_lock, "Cbx_setting_lock")
        Me.Cbx_setting_lock.Name = "Cbx_setting_lock"
        Me.Cbx_setting_lock.UseVisualStyleBackColor = True
        '
        'Cbx_start_check
        '
        resources.ApplyResources(Me.Cbx_start_check, "Cbx_start_check")
        Me.Cbx_start_check.Name = "Cbx_start_check"
        Me.Cbx_start_check.UseVisualStyleBackColor = True
        '
        'Form_Option
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Gbx_setting)
        Me.Controls.Add(Me.Gbx_Language)
        Me.Controls.Add(Me.Btn_Option_OK)
        Me.Controls.Add(Me.Btn_Option_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form_Option"
        Me.Gbx_Language.ResumeLayout(False)
        Me.Gbx_Language.PerformLayout()
        Me.Gbx_setting.ResumeLayout(False)
        Me.Gbx_setting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Gbx_Language As System.Windows.Forms.GroupBox
    Friend WithEvents Rbtn_Lang_auto As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_Lang_ja As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_Lang_en As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_Option_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Option_Cancel As System.Windows.Forms.Button
    Friend WithEvents Gbx_setting As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_setting_lock As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_start_check As System.Windows.Forms.CheckBox
    Friend WithEvents Cbx_setting_opt9299 As System.Windows.Forms.CheckBox
End Class
