<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddChild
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
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents txtChildName As System.Windows.Forms.TextBox
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents dtChildAge As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._Label1_0 = New System.Windows.Forms.Label()
		Me.txtChildName = New System.Windows.Forms.TextBox()
		Me._Label1_1 = New System.Windows.Forms.Label()
		Me.dtChildAge = New System.Windows.Forms.TextBox()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Add a Child"
		Me.ClientSize = New System.Drawing.Size(321, 121)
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
		Me.Name = "frmAddChild"
		Me._Label1_0.Text = "Child's name:"
		Me._Label1_0.Size = New System.Drawing.Size(97, 17)
		Me._Label1_0.Location = New System.Drawing.Point(12, 16)
		Me._Label1_0.TabIndex = 4
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_0.UseMnemonic = True
		Me._Label1_0.AutoSize = False
		Me._Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._Label1_0.Enabled = True
		Me._Label1_0.Visible = True
		Me._Label1_0.Name = "_Label1_0"
		Me.txtChildName.Text = ""
		Me.txtChildName.Size = New System.Drawing.Size(197, 20)
		Me.txtChildName.Location = New System.Drawing.Point(112, 14)
		Me.txtChildName.TabIndex = 0
		Me.txtChildName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtChildName.AcceptsReturn = True
		Me.txtChildName.BackColor = System.Drawing.SystemColors.Window
		Me.txtChildName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtChildName.MaxLength = 0
		Me.txtChildName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtChildName.Enabled = True
		Me.txtChildName.Visible = True
		Me.txtChildName.Name = "txtChildName"
		Me._Label1_1.Text = "Birthdate (M/D/YYYY):"
		Me._Label1_1.Size = New System.Drawing.Size(97, 30)
		Me._Label1_1.Location = New System.Drawing.Point(12, 46)
		Me._Label1_1.TabIndex = 5
		Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_1.UseMnemonic = True
		Me._Label1_1.AutoSize = False
		Me._Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._Label1_1.Enabled = True
		Me._Label1_1.Visible = True
		Me._Label1_1.Name = "_Label1_1"
		Me.dtChildAge.Text = ""
		Me.dtChildAge.Size = New System.Drawing.Size(97, 20)
		Me.dtChildAge.Location = New System.Drawing.Point(112, 44)
		Me.dtChildAge.TabIndex = 1
		Me.dtChildAge.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtChildAge.AcceptsReturn = True
		Me.dtChildAge.BackColor = System.Drawing.SystemColors.Window
		Me.dtChildAge.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dtChildAge.MaxLength = 10
		Me.dtChildAge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.dtChildAge.Enabled = True
		Me.dtChildAge.Visible = True
		Me.dtChildAge.Name = "dtChildAge"
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Size = New System.Drawing.Size(77, 25)
		Me.cmdOK.Location = New System.Drawing.Point(148, 84)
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
		Me.cmdCancel.Location = New System.Drawing.Point(232, 84)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.TabStop = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.Visible = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.Controls.Add(_Label1_0)
		Me.Controls.Add(txtChildName)
		Me.Controls.Add(_Label1_1)
		Me.Controls.Add(dtChildAge)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Label1.SetIndex(_Label1_1, CType(1, Short))
		Me.Label1.SetIndex(_Label1_0, CType(0, Short))
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
