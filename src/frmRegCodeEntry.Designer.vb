<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRegCodeEntry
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtKeyCode As System.Windows.Forms.TextBox
	Public WithEvents txtOrderNumber As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.txtKeyCode = New System.Windows.Forms.TextBox()
		Me.txtOrderNumber = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'frmRegCodeEntry
		'
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Registration"
		Me.ClientSize = New System.Drawing.Size(369, 145)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ControlBox = False
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmRegCodeEntry"
		'
		'Label1
		'
		Me.Label1.Text = "Enter the Order Number and the Key Code of your license."
		Me.Label1.Size = New System.Drawing.Size(345, 17)
		Me.Label1.Location = New System.Drawing.Point(12, 8)
		Me.Label1.TabIndex = 6
		Me.Label1.Name = "Label1"
		'
		'Label2
		'
		Me.Label2.Text = "Order Number:"
		Me.Label2.Size = New System.Drawing.Size(97, 17)
		Me.Label2.Location = New System.Drawing.Point(12, 39)
		Me.Label2.TabIndex = 4
		Me.Label2.Name = "Label2"
		'
		'txtOrderNumber
		'
		Me.txtOrderNumber.Size = New System.Drawing.Size(233, 20)
		Me.txtOrderNumber.Location = New System.Drawing.Point(120, 36)
		Me.txtOrderNumber.TabIndex = 0
		Me.txtOrderNumber.Name = "txtOrderNumber"
		'
		'Label3
		'
		Me.Label3.Text = "Key Code:"
		Me.Label3.Size = New System.Drawing.Size(97, 17)
		Me.Label3.Location = New System.Drawing.Point(12, 71)
		Me.Label3.TabIndex = 5
		Me.Label3.Name = "Label3"
		'
		'txtKeyCode
		'
		Me.txtKeyCode.Size = New System.Drawing.Size(233, 20)
		Me.txtKeyCode.Location = New System.Drawing.Point(120, 68)
		Me.txtKeyCode.TabIndex = 1
		Me.txtKeyCode.Name = "txtKeyCode"
		'
		'cmdOK
		'
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.Location = New System.Drawing.Point(184, 108)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Name = "cmdOK"
		'
		'cmdCancel
		'
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.Location = New System.Drawing.Point(272, 108)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Name = "cmdCancel"
		Me.AcceptButton = Me.cmdOK
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.txtKeyCode)
		Me.Controls.Add(Me.txtOrderNumber)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
