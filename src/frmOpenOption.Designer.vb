<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenOption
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
	Public WithEvents cmdOpen As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cmdOpen = New System.Windows.Forms.Button()
		Me.cmdNew = New System.Windows.Forms.Button()
		Me.cmdImport = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Start"
		Me.ClientSize = New System.Drawing.Size(321, 197)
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
		Me.Name = "frmOpenOption"
		Me.Label1.Text = "What would you like to do?"
		Me.Label1.Size = New System.Drawing.Size(297, 17)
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
		Me.cmdOpen.Text = "&Open a Family Schedule"
		Me.cmdOpen.Size = New System.Drawing.Size(225, 27)
		Me.cmdOpen.Location = New System.Drawing.Point(48, 40)
		Me.cmdOpen.TabIndex = 0
		Me.cmdOpen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOpen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOpen.TabStop = True
		Me.cmdOpen.Enabled = True
		Me.cmdOpen.Visible = True
		Me.cmdOpen.Name = "cmdOpen"
		Me.cmdNew.Text = "&New Family Schedule"
		Me.cmdNew.Size = New System.Drawing.Size(225, 27)
		Me.cmdNew.Location = New System.Drawing.Point(48, 76)
		Me.cmdNew.TabIndex = 1
		Me.cmdNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew.TabStop = True
		Me.cmdNew.Enabled = True
		Me.cmdNew.Visible = True
		Me.cmdNew.Name = "cmdNew"
		Me.cmdImport.Text = "&Import From Child Support File"
		Me.cmdImport.Size = New System.Drawing.Size(225, 27)
		Me.cmdImport.Location = New System.Drawing.Point(48, 112)
		Me.cmdImport.TabIndex = 2
		Me.cmdImport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImport.TabStop = True
		Me.cmdImport.Enabled = True
		Me.cmdImport.Visible = True
		Me.cmdImport.Name = "cmdImport"
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Size = New System.Drawing.Size(225, 27)
		Me.cmdCancel.Location = New System.Drawing.Point(48, 156)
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
		Me.Controls.Add(cmdOpen)
		Me.Controls.Add(cmdNew)
		Me.Controls.Add(cmdImport)
		Me.Controls.Add(cmdCancel)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
