<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirstTime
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
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents txtAtrnyName As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtFirm As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtAtrnyName = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtFirm = New System.Windows.Forms.TextBox()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Welcome"
		Me.ClientSize = New System.Drawing.Size(401, 177)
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
		Me.Name = "frmFirstTime"
		Me.Label1.Text = "Enter the attorney name and the firm name to print on the cover page of your schedules. You can change them later under View > Options."
		Me.Label1.Size = New System.Drawing.Size(377, 45)
		Me.Label1.Location = New System.Drawing.Point(12, 12)
		Me.Label1.TabIndex = 3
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
		Me.Label2.Text = "Attorney name:"
		Me.Label2.Size = New System.Drawing.Size(100, 17)
		Me.Label2.Location = New System.Drawing.Point(12, 72)
		Me.Label2.TabIndex = 4
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.UseMnemonic = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Enabled = True
		Me.Label2.Visible = True
		Me.Label2.Name = "Label2"
		Me.txtAtrnyName.Text = ""
		Me.txtAtrnyName.Size = New System.Drawing.Size(269, 20)
		Me.txtAtrnyName.Location = New System.Drawing.Point(120, 70)
		Me.txtAtrnyName.TabIndex = 0
		Me.txtAtrnyName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAtrnyName.AcceptsReturn = True
		Me.txtAtrnyName.BackColor = System.Drawing.SystemColors.Window
		Me.txtAtrnyName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAtrnyName.MaxLength = 0
		Me.txtAtrnyName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtAtrnyName.Enabled = True
		Me.txtAtrnyName.Visible = True
		Me.txtAtrnyName.Name = "txtAtrnyName"
		Me.Label3.Text = "Firm name:"
		Me.Label3.Size = New System.Drawing.Size(100, 17)
		Me.Label3.Location = New System.Drawing.Point(12, 102)
		Me.Label3.TabIndex = 5
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.UseMnemonic = True
		Me.Label3.AutoSize = False
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label3.Enabled = True
		Me.Label3.Visible = True
		Me.Label3.Name = "Label3"
		Me.txtFirm.Text = ""
		Me.txtFirm.Size = New System.Drawing.Size(269, 20)
		Me.txtFirm.Location = New System.Drawing.Point(120, 100)
		Me.txtFirm.TabIndex = 1
		Me.txtFirm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFirm.AcceptsReturn = True
		Me.txtFirm.BackColor = System.Drawing.SystemColors.Window
		Me.txtFirm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirm.MaxLength = 0
		Me.txtFirm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtFirm.Enabled = True
		Me.txtFirm.Visible = True
		Me.txtFirm.Name = "txtFirm"
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Size = New System.Drawing.Size(77, 25)
		Me.cmdOK.Location = New System.Drawing.Point(312, 140)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.TabStop = True
		Me.cmdOK.Enabled = True
		Me.cmdOK.Visible = True
		Me.cmdOK.Name = "cmdOK"
		Me.AcceptButton = Me.cmdOK
		Me.Controls.Add(Label1)
		Me.Controls.Add(Label2)
		Me.Controls.Add(txtAtrnyName)
		Me.Controls.Add(Label3)
		Me.Controls.Add(txtFirm)
		Me.Controls.Add(cmdOK)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
