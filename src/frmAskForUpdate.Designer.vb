<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAskForUpdate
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
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'frmAskForUpdate
		'
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Program Update"
		Me.ClientSize = New System.Drawing.Size(469, 164)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmAskForUpdate"
		'
		'Command2
		'
		Me.Command2.Text = "Not right now, thanks"
		Me.Command2.Size = New System.Drawing.Size(129, 25)
		Me.Command2.Location = New System.Drawing.Point(304, 128)
		Me.Command2.TabIndex = 2
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.Name = "Command2"
		'
		'Check1
		'
		Me.Check1.Text = "Don't ask me again"
		Me.Check1.Size = New System.Drawing.Size(233, 17)
		Me.Check1.Location = New System.Drawing.Point(16, 136)
		Me.Check1.TabIndex = 1
		Me.Check1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me.Check1.Name = "Check1"
		'
		'Command1
		'
		Me.Command1.Text = "Yes, I want to install the latest update of the program"
		Me.Command1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.Size = New System.Drawing.Size(401, 41)
		Me.Command1.Location = New System.Drawing.Point(32, 72)
		Me.Command1.TabIndex = 0
		Me.Command1.Name = "Command1"
		'
		'Label2
		'
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.Text = "Do you wish to download and install it now?"
		Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Size = New System.Drawing.Size(465, 33)
		Me.Label2.Location = New System.Drawing.Point(8, 40)
		Me.Label2.TabIndex = 4
		Me.Label2.Name = "Label2"
		'
		'Label1
		'
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.Text = "An update of this program is available!"
		Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Size = New System.Drawing.Size(465, 25)
		Me.Label1.Location = New System.Drawing.Point(0, 8)
		Me.Label1.TabIndex = 3
		Me.Label1.Name = "Label1"
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
