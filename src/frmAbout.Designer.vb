<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAbout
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
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.lblVersion = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'frmAbout
		'
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "About"
		Me.ClientSize = New System.Drawing.Size(369, 121)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmAbout"
		'
		'lblTitle
		'
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.Size = New System.Drawing.Size(345, 25)
		Me.lblTitle.Location = New System.Drawing.Point(12, 12)
		Me.lblTitle.TabIndex = 1
		Me.lblTitle.Name = "lblTitle"
		'
		'lblVersion
		'
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblVersion.Size = New System.Drawing.Size(345, 17)
		Me.lblVersion.Location = New System.Drawing.Point(12, 44)
		Me.lblVersion.TabIndex = 2
		Me.lblVersion.Name = "lblVersion"
		'
		'cmdOK
		'
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.Location = New System.Drawing.Point(144, 84)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Name = "cmdOK"
		Me.AcceptButton = Me.cmdOK
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.lblTitle)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
