<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form_Rename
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Rename))
        Me.Tbx_panelname = New System.Windows.Forms.TextBox()
        Me.Btn_rename = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Tbx_panelname
        '
        resources.ApplyResources(Me.Tbx_panelname, "Tbx_panelname")
        Me.Tbx_panelname.Name = "Tbx_panelname"
        '
        'Btn_rename
        '
        resources.ApplyResources(Me.Btn_rename, "Btn_rename")
        Me.Btn_rename.Name = "Btn_rename"
        Me.Btn_rename.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Btn_cancel
        '
        resources.ApplyResources(Me.Btn_cancel, "Btn_cancel")
        Me.Btn_cancel.Name = "Btn_cancel"
        Me.Btn_cancel.UseVisualStyleBackColor = True
        '
        'Form_Rename
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_cancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Btn_rename)
        Me.Controls.Add(Me.Tbx_panelname)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form_Rename"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tbx_panelname As System.Windows.Forms.TextBox
    Friend WithEvents Btn_rename As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_cancel As System.Windows.Forms.Button
End Class
