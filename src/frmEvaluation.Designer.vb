<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmEvaluation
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblSalutation As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblGreeting As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.lblSalutation = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblGreeting = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'frmEvaluation
		'
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Vendor Software"
		Me.ClientSize = New System.Drawing.Size(417, 209)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmEvaluation"
		'
		'lblGreeting
		'
		Me.lblGreeting.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblGreeting.Text = "Thank you for trying the Trial version of this program."
		Me.lblGreeting.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGreeting.Size = New System.Drawing.Size(393, 33)
		Me.lblGreeting.Location = New System.Drawing.Point(12, 12)
		Me.lblGreeting.TabIndex = 1
		Me.lblGreeting.Name = "lblGreeting"
		'
		'Label1
		'
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.Text = "Vendor Software" & vbCrLf & "www.vendorsoftware.example" & vbCrLf & "support@vendorsoftware.example"
		Me.Label1.Size = New System.Drawing.Size(393, 49)
		Me.Label1.Location = New System.Drawing.Point(12, 52)
		Me.Label1.TabIndex = 2
		Me.Label1.Name = "Label1"
		'
		'lblSalutation
		'
		Me.lblSalutation.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblSalutation.Text = "Thank you for trying this program." & vbCrLf & "To keep using it, purchase a license: click on HELP > To Purchase a License."
		Me.lblSalutation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSalutation.Size = New System.Drawing.Size(393, 49)
		Me.lblSalutation.Location = New System.Drawing.Point(12, 108)
		Me.lblSalutation.TabIndex = 3
		Me.lblSalutation.Visible = False
		Me.lblSalutation.Name = "lblSalutation"
		'
		'cmdOK
		'
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.Location = New System.Drawing.Point(168, 172)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Name = "cmdOK"
		Me.AcceptButton = Me.cmdOK
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblSalutation)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblGreeting)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
