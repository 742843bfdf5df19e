<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabels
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
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _lblParent_0 As System.Windows.Forms.Label
	Public WithEvents txtMOMLABEL As System.Windows.Forms.TextBox
	Public WithEvents txtMOMNAME As System.Windows.Forms.TextBox
	Public WithEvents _lblParent_1 As System.Windows.Forms.Label
	Public WithEvents txtDADLABEL As System.Windows.Forms.TextBox
	Public WithEvents txtDADNAME As System.Windows.Forms.TextBox
	Public WithEvents _lblParent_2 As System.Windows.Forms.Label
	Public WithEvents txtOTHERLABEL As System.Windows.Forms.TextBox
	Public WithEvents txtOTHERNAME As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents chkUseOther As System.Windows.Forms.CheckBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents optReplaceMom As System.Windows.Forms.RadioButton
	Public WithEvents optReplaceDad As System.Windows.Forms.RadioButton
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me._lblParent_0 = New System.Windows.Forms.Label()
		Me.txtMOMLABEL = New System.Windows.Forms.TextBox()
		Me.txtMOMNAME = New System.Windows.Forms.TextBox()
		Me._lblParent_1 = New System.Windows.Forms.Label()
		Me.txtDADLABEL = New System.Windows.Forms.TextBox()
		Me.txtDADNAME = New System.Windows.Forms.TextBox()
		Me._lblParent_2 = New System.Windows.Forms.Label()
		Me.txtOTHERLABEL = New System.Windows.Forms.TextBox()
		Me.txtOTHERNAME = New System.Windows.Forms.TextBox()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.chkUseOther = New System.Windows.Forms.CheckBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.optReplaceMom = New System.Windows.Forms.RadioButton()
		Me.optReplaceDad = New System.Windows.Forms.RadioButton()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Labels"
		Me.ClientSize = New System.Drawing.Size(361, 273)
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
		Me.Name = "frmLabels"
		Me.Frame1.Text = "Labels and names"
		Me.Frame1.Size = New System.Drawing.Size(345, 125)
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.TabIndex = 0
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.Enabled = True
		Me.Frame1.Visible = True
		Me.Frame1.Name = "Frame1"
		Me.Label1.Text = "Label"
		Me.Label1.Size = New System.Drawing.Size(41, 17)
		Me.Label1.Location = New System.Drawing.Point(112, 18)
		Me.Label1.TabIndex = 30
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
		Me.Label2.Text = "Name"
		Me.Label2.Size = New System.Drawing.Size(173, 17)
		Me.Label2.Location = New System.Drawing.Point(160, 18)
		Me.Label2.TabIndex = 31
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
		Me._lblParent_0.Text = "Mother:"
		Me._lblParent_0.Size = New System.Drawing.Size(100, 17)
		Me._lblParent_0.Location = New System.Drawing.Point(8, 42)
		Me._lblParent_0.TabIndex = 20
		Me._lblParent_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblParent_0.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblParent_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblParent_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblParent_0.UseMnemonic = True
		Me._lblParent_0.AutoSize = False
		Me._lblParent_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblParent_0.Enabled = True
		Me._lblParent_0.Visible = True
		Me._lblParent_0.Name = "_lblParent_0"
		Me.txtMOMLABEL.Text = ""
		Me.txtMOMLABEL.Size = New System.Drawing.Size(41, 20)
		Me.txtMOMLABEL.Location = New System.Drawing.Point(112, 40)
		Me.txtMOMLABEL.TabIndex = 0
		Me.txtMOMLABEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMOMLABEL.AcceptsReturn = True
		Me.txtMOMLABEL.BackColor = System.Drawing.SystemColors.Window
		Me.txtMOMLABEL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMOMLABEL.MaxLength = 1
		Me.txtMOMLABEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtMOMLABEL.Enabled = True
		Me.txtMOMLABEL.Visible = True
		Me.txtMOMLABEL.Name = "txtMOMLABEL"
		Me.txtMOMNAME.Text = ""
		Me.txtMOMNAME.Size = New System.Drawing.Size(173, 20)
		Me.txtMOMNAME.Location = New System.Drawing.Point(160, 40)
		Me.txtMOMNAME.TabIndex = 1
		Me.txtMOMNAME.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMOMNAME.AcceptsReturn = True
		Me.txtMOMNAME.BackColor = System.Drawing.SystemColors.Window
		Me.txtMOMNAME.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMOMNAME.MaxLength = 30
		Me.txtMOMNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtMOMNAME.Enabled = True
		Me.txtMOMNAME.Visible = True
		Me.txtMOMNAME.Name = "txtMOMNAME"
		Me._lblParent_1.Text = "Father:"
		Me._lblParent_1.Size = New System.Drawing.Size(100, 17)
		Me._lblParent_1.Location = New System.Drawing.Point(8, 68)
		Me._lblParent_1.TabIndex = 21
		Me._lblParent_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblParent_1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblParent_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblParent_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblParent_1.UseMnemonic = True
		Me._lblParent_1.AutoSize = False
		Me._lblParent_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblParent_1.Enabled = True
		Me._lblParent_1.Visible = True
		Me._lblParent_1.Name = "_lblParent_1"
		Me.txtDADLABEL.Text = ""
		Me.txtDADLABEL.Size = New System.Drawing.Size(41, 20)
		Me.txtDADLABEL.Location = New System.Drawing.Point(112, 66)
		Me.txtDADLABEL.TabIndex = 2
		Me.txtDADLABEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDADLABEL.AcceptsReturn = True
		Me.txtDADLABEL.BackColor = System.Drawing.SystemColors.Window
		Me.txtDADLABEL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDADLABEL.MaxLength = 1
		Me.txtDADLABEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtDADLABEL.Enabled = True
		Me.txtDADLABEL.Visible = True
		Me.txtDADLABEL.Name = "txtDADLABEL"
		Me.txtDADNAME.Text = ""
		Me.txtDADNAME.Size = New System.Drawing.Size(173, 20)
		Me.txtDADNAME.Location = New System.Drawing.Point(160, 66)
		Me.txtDADNAME.TabIndex = 3
		Me.txtDADNAME.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDADNAME.AcceptsReturn = True
		Me.txtDADNAME.BackColor = System.Drawing.SystemColors.Window
		Me.txtDADNAME.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDADNAME.MaxLength = 30
		Me.txtDADNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtDADNAME.Enabled = True
		Me.txtDADNAME.Visible = True
		Me.txtDADNAME.Name = "txtDADNAME"
		Me._lblParent_2.Text = "Third party:"
		Me._lblParent_2.Size = New System.Drawing.Size(100, 17)
		Me._lblParent_2.Location = New System.Drawing.Point(8, 94)
		Me._lblParent_2.TabIndex = 22
		Me._lblParent_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblParent_2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblParent_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblParent_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblParent_2.UseMnemonic = True
		Me._lblParent_2.AutoSize = False
		Me._lblParent_2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblParent_2.Enabled = True
		Me._lblParent_2.Visible = True
		Me._lblParent_2.Name = "_lblParent_2"
		Me.txtOTHERLABEL.Text = ""
		Me.txtOTHERLABEL.Size = New System.Drawing.Size(41, 20)
		Me.txtOTHERLABEL.Location = New System.Drawing.Point(112, 92)
		Me.txtOTHERLABEL.TabIndex = 4
		Me.txtOTHERLABEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOTHERLABEL.AcceptsReturn = True
		Me.txtOTHERLABEL.BackColor = System.Drawing.SystemColors.Window
		Me.txtOTHERLABEL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOTHERLABEL.MaxLength = 1
		Me.txtOTHERLABEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtOTHERLABEL.Enabled = True
		Me.txtOTHERLABEL.Visible = True
		Me.txtOTHERLABEL.Name = "txtOTHERLABEL"
		Me.txtOTHERNAME.Text = ""
		Me.txtOTHERNAME.Size = New System.Drawing.Size(173, 20)
		Me.txtOTHERNAME.Location = New System.Drawing.Point(160, 92)
		Me.txtOTHERNAME.TabIndex = 5
		Me.txtOTHERNAME.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOTHERNAME.AcceptsReturn = True
		Me.txtOTHERNAME.BackColor = System.Drawing.SystemColors.Window
		Me.txtOTHERNAME.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOTHERNAME.MaxLength = 30
		Me.txtOTHERNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtOTHERNAME.Enabled = True
		Me.txtOTHERNAME.Visible = True
		Me.txtOTHERNAME.Name = "txtOTHERNAME"
		Me.Frame2.Text = "Third party"
		Me.Frame2.Size = New System.Drawing.Size(345, 89)
		Me.Frame2.Location = New System.Drawing.Point(8, 140)
		Me.Frame2.TabIndex = 1
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.Enabled = True
		Me.Frame2.Visible = True
		Me.Frame2.Name = "Frame2"
		Me.chkUseOther.Text = "Use the third party label"
		Me.chkUseOther.Size = New System.Drawing.Size(321, 17)
		Me.chkUseOther.Location = New System.Drawing.Point(12, 20)
		Me.chkUseOther.TabIndex = 0
		Me.chkUseOther.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUseOther.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.chkUseOther.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseOther.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseOther.Appearance = System.Windows.Forms.Appearance.Normal
		Me.chkUseOther.TabStop = True
		Me.chkUseOther.Enabled = True
		Me.chkUseOther.Visible = True
		Me.chkUseOther.Name = "chkUseOther"
		Me.Label3.Text = "When it is not used, its days go to:"
		Me.Label3.Size = New System.Drawing.Size(321, 17)
		Me.Label3.Location = New System.Drawing.Point(12, 42)
		Me.Label3.TabIndex = 3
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
		Me.optReplaceMom.Text = "Mother"
		Me.optReplaceMom.Size = New System.Drawing.Size(100, 17)
		Me.optReplaceMom.Location = New System.Drawing.Point(28, 62)
		Me.optReplaceMom.TabIndex = 1
		Me.optReplaceMom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceMom.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.optReplaceMom.BackColor = System.Drawing.SystemColors.Control
		Me.optReplaceMom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplaceMom.Appearance = System.Windows.Forms.Appearance.Normal
		Me.optReplaceMom.TabStop = True
		Me.optReplaceMom.Checked = True
		Me.optReplaceMom.Enabled = True
		Me.optReplaceMom.Visible = True
		Me.optReplaceMom.Name = "optReplaceMom"
		Me.optReplaceDad.Text = "Father"
		Me.optReplaceDad.Size = New System.Drawing.Size(100, 17)
		Me.optReplaceDad.Location = New System.Drawing.Point(140, 62)
		Me.optReplaceDad.TabIndex = 2
		Me.optReplaceDad.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceDad.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.optReplaceDad.BackColor = System.Drawing.SystemColors.Control
		Me.optReplaceDad.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplaceDad.Appearance = System.Windows.Forms.Appearance.Normal
		Me.optReplaceDad.TabStop = True
		Me.optReplaceDad.Enabled = True
		Me.optReplaceDad.Visible = True
		Me.optReplaceDad.Name = "optReplaceDad"
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Size = New System.Drawing.Size(77, 25)
		Me.cmdOK.Location = New System.Drawing.Point(192, 238)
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
		Me.cmdCancel.Location = New System.Drawing.Point(276, 238)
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
		Me.Controls.Add(Frame1)
		Me.Frame1.Controls.Add(Label1)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(_lblParent_0)
		Me.Frame1.Controls.Add(txtMOMLABEL)
		Me.Frame1.Controls.Add(txtMOMNAME)
		Me.Frame1.Controls.Add(_lblParent_1)
		Me.Frame1.Controls.Add(txtDADLABEL)
		Me.Frame1.Controls.Add(txtDADNAME)
		Me.Frame1.Controls.Add(_lblParent_2)
		Me.Frame1.Controls.Add(txtOTHERLABEL)
		Me.Frame1.Controls.Add(txtOTHERNAME)
		Me.Controls.Add(Frame2)
		Me.Frame2.Controls.Add(chkUseOther)
		Me.Frame2.Controls.Add(Label3)
		Me.Frame2.Controls.Add(optReplaceMom)
		Me.Frame2.Controls.Add(optReplaceDad)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Frame1.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
