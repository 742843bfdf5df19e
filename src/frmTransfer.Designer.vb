<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransfer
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
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents FrameRegCodeentry As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTransfer))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.FrameRegCodeentry = New System.Windows.Forms.GroupBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.FrameRegCodeentry.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.CausesValidation = True
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Enabled = True
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(48, 100)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(113, 25)
        Me.Command3.TabIndex = 6
        Me.Command3.TabStop = True
        Me.Command3.Text = "Instructions"
        Me.Command3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.CausesValidation = True
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Enabled = True
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(248, 100)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 25)
        Me.Command1.TabIndex = 4
        Me.Command1.TabStop = True
        Me.Command1.Text = "OK"
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.CausesValidation = True
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Enabled = True
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(352, 100)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(81, 25)
        Me.Command2.TabIndex = 5
        Me.Command2.TabStop = True
        Me.Command2.Text = "Cancel"
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrameRegCodeentry
        '
        Me.FrameRegCodeentry.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRegCodeentry.Controls.Add(Me.Text6)
        Me.FrameRegCodeentry.Controls.Add(Me.Text7)
        Me.FrameRegCodeentry.Controls.Add(Me.Text8)
        Me.FrameRegCodeentry.Enabled = True
        Me.FrameRegCodeentry.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRegCodeentry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRegCodeentry.Location = New System.Drawing.Point(48, 48)
        Me.FrameRegCodeentry.Name = "FrameRegCodeentry"
        Me.FrameRegCodeentry.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameRegCodeentry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameRegCodeentry.Size = New System.Drawing.Size(385, 41)
        Me.FrameRegCodeentry.TabIndex = 0
        Me.FrameRegCodeentry.Tag = "2040"
        Me.FrameRegCodeentry.Text = "LicenseCode (Get From TARGET machine)"
        Me.FrameRegCodeentry.Visible = True
        '
        'Text6
        '
        Me.Text6.AcceptsReturn = True
        Me.Text6.AutoSize = False
        Me.Text6.BackColor = System.Drawing.SystemColors.Window
        Me.Text6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text6.CausesValidation = True
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.Enabled = True
        Me.Text6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.HideSelection = True
        Me.Text6.Location = New System.Drawing.Point(24, 16)
        Me.Text6.MaxLength = 0
        Me.Text6.Multiline = False
        Me.Text6.Name = "Text6"
        Me.Text6.ReadOnly = False
        Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text6.Size = New System.Drawing.Size(41, 19)
        Me.Text6.TabIndex = 1
        Me.Text6.TabStop = True
        Me.Text6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text6.Visible = True
        '
        'Text7
        '
        Me.Text7.AcceptsReturn = True
        Me.Text7.AutoSize = False
        Me.Text7.BackColor = System.Drawing.SystemColors.Window
        Me.Text7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text7.CausesValidation = True
        Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text7.Enabled = True
        Me.Text7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.HideSelection = True
        Me.Text7.Location = New System.Drawing.Point(96, 16)
        Me.Text7.MaxLength = 0
        Me.Text7.Multiline = False
        Me.Text7.Name = "Text7"
        Me.Text7.ReadOnly = False
        Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text7.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text7.Size = New System.Drawing.Size(185, 19)
        Me.Text7.TabIndex = 2
        Me.Text7.TabStop = True
        Me.Text7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text7.Visible = True
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.AutoSize = False
        Me.Text8.BackColor = System.Drawing.SystemColors.Window
        Me.Text8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text8.CausesValidation = True
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Enabled = True
        Me.Text8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.HideSelection = True
        Me.Text8.Location = New System.Drawing.Point(312, 16)
        Me.Text8.MaxLength = 0
        Me.Text8.Multiline = False
        Me.Text8.Name = "Text8"
        Me.Text8.ReadOnly = False
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text8.Size = New System.Drawing.Size(41, 19)
        Me.Text8.TabIndex = 3
        Me.Text8.TabStop = True
        Me.Text8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text8.Visible = True
        '
        'Label1
        '
        Me.Label1.AutoSize = False
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Enabled = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(56, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(345, 89)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Type in the license code from the TARGET machine (ie...the one you are moving the" &
    " license to.)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Enabled = True
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(8, 8)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.Image1.Visible = True
        '
        'frmTransfer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = False
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.FrameRegCodeentry)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = False
        Me.Icon = CType(resources.GetObject("frmTransfer.Icon"), System.Drawing.Icon)
        Me.KeyPreview = False
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransfer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer a License"
        Me.ClientSize = New System.Drawing.Size(441, 127)
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.FrameRegCodeentry.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
