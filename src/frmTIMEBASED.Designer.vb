<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTIMEBASED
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
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'frmTIMEBASED
		'
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Trial Version"
		Me.ClientSize = New System.Drawing.Size(441, 121)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ControlBox = False
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmTIMEBASED"
		'
		'Label1
		'
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.Text = "This is a Trial version of the program." & vbCrLf & "Keep using the Trial, register your license, or quit."
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Size = New System.Drawing.Size(417, 49)
		Me.Label1.Location = New System.Drawing.Point(12, 12)
		Me.Label1.TabIndex = 3
		Me.Label1.Name = "Label1"
		'
		'Command1
		'
		Me.Command1.Text = "Continue the Trial"
		Me.Command1.Size = New System.Drawing.Size(129, 25)
		Me.Command1.Location = New System.Drawing.Point(16, 80)
		Me.Command1.TabIndex = 0
		Me.Command1.Name = "Command1"
		'
		'Command2
		'
		Me.Command2.Text = "Register"
		Me.Command2.Size = New System.Drawing.Size(129, 25)
		Me.Command2.Location = New System.Drawing.Point(156, 80)
		Me.Command2.TabIndex = 1
		Me.Command2.Name = "Command2"
		'
		'Command3
		'
		Me.Command3.Text = "Quit"
		Me.Command3.Size = New System.Drawing.Size(129, 25)
		Me.Command3.Location = New System.Drawing.Point(296, 80)
		Me.Command3.TabIndex = 2
		Me.Command3.Name = "Command3"
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Label1)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
