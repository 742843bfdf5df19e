<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCloneFrom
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
	Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
	Public WithEvents cmbclonefrom As System.Windows.Forms.ListBox
	Public WithEvents _Command1_1 As System.Windows.Forms.Button
	Public WithEvents _Command1_0 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents Check1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCloneFrom))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._Check1_1 = New System.Windows.Forms.CheckBox()
		Me._Check1_0 = New System.Windows.Forms.CheckBox()
		Me.cmbclonefrom = New System.Windows.Forms.ListBox()
		Me._Command1_1 = New System.Windows.Forms.Button()
		Me._Command1_0 = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Text = "Clone From:"
		Me.ClientSize = New System.Drawing.Size(303, 190)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.ControlBox = False
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmCloneFrom"
		Me._Check1_1.Text = "Clone Daily Notes"
		Me._Check1_1.Size = New System.Drawing.Size(213, 21)
		Me._Check1_1.Location = New System.Drawing.Point(32, 128)
		Me._Check1_1.TabIndex = 5
		Me._Check1_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Check1_1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me._Check1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_1.CausesValidation = True
		Me._Check1_1.Enabled = True
		Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_1.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Check1_1.TabStop = True
		Me._Check1_1.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me._Check1_1.Visible = True
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_0.Text = "Clone Exchange Times"
		Me._Check1_0.Size = New System.Drawing.Size(213, 21)
		Me._Check1_0.Location = New System.Drawing.Point(32, 108)
		Me._Check1_0.TabIndex = 4
		Me._Check1_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Check1_0.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me._Check1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_0.CausesValidation = True
		Me._Check1_0.Enabled = True
		Me._Check1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_0.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Check1_0.TabStop = True
		Me._Check1_0.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me._Check1_0.Visible = True
		Me._Check1_0.Name = "_Check1_0"
		Me.cmbclonefrom.Size = New System.Drawing.Size(225, 72)
		Me.cmbclonefrom.Location = New System.Drawing.Point(32, 32)
		Me.cmbclonefrom.TabIndex = 3
		Me.cmbclonefrom.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbclonefrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.cmbclonefrom.BackColor = System.Drawing.SystemColors.Window
		Me.cmbclonefrom.CausesValidation = True
		Me.cmbclonefrom.Enabled = True
		Me.cmbclonefrom.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbclonefrom.IntegralHeight = True
		Me.cmbclonefrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbclonefrom.SelectionMode = System.Windows.Forms.SelectionMode.One
		Me.cmbclonefrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbclonefrom.Sorted = False
		Me.cmbclonefrom.TabStop = True
		Me.cmbclonefrom.Visible = True
		Me.cmbclonefrom.MultiColumn = False
		Me.cmbclonefrom.Name = "cmbclonefrom"
		Me._Command1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._Command1_1.Text = "Cancel"
		Me._Command1_1.Size = New System.Drawing.Size(89, 25)
		Me._Command1_1.Location = New System.Drawing.Point(168, 160)
		Me._Command1_1.TabIndex = 1
		Me._Command1_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_1.CausesValidation = True
		Me._Command1_1.Enabled = True
		Me._Command1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_1.TabStop = True
		Me._Command1_1.Name = "_Command1_1"
		Me._Command1_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._Command1_0.Text = "OK"
		Me._Command1_0.Size = New System.Drawing.Size(89, 25)
		Me._Command1_0.Location = New System.Drawing.Point(32, 160)
		Me._Command1_0.TabIndex = 0
		Me._Command1_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_0.CausesValidation = True
		Me._Command1_0.Enabled = True
		Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_0.TabStop = True
		Me._Command1_0.Name = "_Command1_0"
		Me.Label1.Text = "Select Child to clone from:"
		Me.Label1.Size = New System.Drawing.Size(297, 17)
		Me.Label1.Location = New System.Drawing.Point(24, 8)
		Me.Label1.TabIndex = 2
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(_Check1_1)
		Me.Controls.Add(_Check1_0)
		Me.Controls.Add(cmbclonefrom)
		Me.Controls.Add(_Command1_1)
		Me.Controls.Add(_Command1_0)
		Me.Controls.Add(Label1)
		Me.Check1.SetIndex(_Check1_1, CType(1, Short))
		Me.Check1.SetIndex(_Check1_0, CType(0, Short))
		Me.Command1.SetIndex(_Command1_1, CType(1, Short))
		Me.Command1.SetIndex(_Command1_0, CType(0, Short))
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
