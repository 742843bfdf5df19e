<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClear
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents optDay As System.Windows.Forms.RadioButton
	Public WithEvents optAll As System.Windows.Forms.RadioButton
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label1 = New System.Windows.Forms.Label()
		Me.optDay = New System.Windows.Forms.RadioButton()
		Me.optAll = New System.Windows.Forms.RadioButton()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Clear"
		Me.ClientSize = New System.Drawing.Size(361, 125)
		Me.Location = New System.Drawing.Point(3, 23)
		Me.ControlBox = False
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmClear"
		Me.Label1.Text = "Clear the daily notes and exchange times of this child:"
		Me.Label1.Size = New System.Drawing.Size(337, 17)
		Me.Label1.Location = New System.Drawing.Point(12, 12)
		Me.Label1.TabIndex = 4
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.UseMnemonic = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Enabled = True
		Me.Label1.Visible = True
		Me.Label1.Name = "Label1"
		Me.optDay.Text = "of the selected day"
		Me.optDay.Size = New System.Drawing.Size(325, 17)
		Me.optDay.Location = New System.Drawing.Point(24, 36)
		Me.optDay.TabIndex = 0
		Me.optDay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDay.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.optDay.BackColor = System.Drawing.SystemColors.Control
		Me.optDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDay.Appearance = System.Windows.Forms.Appearance.Normal
		Me.optDay.TabStop = True
		Me.optDay.Checked = True
		Me.optDay.Enabled = True
		Me.optDay.Visible = True
		Me.optDay.Name = "optDay"
		Me.optAll.Text = "of every day of the year"
		Me.optAll.Size = New System.Drawing.Size(325, 17)
		Me.optAll.Location = New System.Drawing.Point(24, 58)
		Me.optAll.TabIndex = 1
		Me.optAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAll.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.optAll.BackColor = System.Drawing.SystemColors.Control
		Me.optAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAll.Appearance = System.Windows.Forms.Appearance.Normal
		Me.optAll.TabStop = True
		Me.optAll.Enabled = True
		Me.optAll.Visible = True
		Me.optAll.Name = "optAll"
		Me.cmdOK.Text = "Clear"
		Me.cmdOK.Size = New System.Drawing.Size(77, 25)
		Me.cmdOK.Location = New System.Drawing.Point(188, 88)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.TabStop = True
		Me.cmdOK.Enabled = True
		Me.cmdOK.Visible = True
		Me.cmdOK.Name = "cmdOK"
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Size = New System.Drawing.Size(77, 25)
		Me.cmdCancel.Location = New System.Drawing.Point(272, 88)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.TabStop = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.Visible = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.CancelButton = Me.cmdCancel
		Me.Controls.Add(Label1)
		Me.Controls.Add(optDay)
		Me.Controls.Add(optAll)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
