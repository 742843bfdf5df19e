<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleType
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
    Public WithEvents _Command1_1 As System.Windows.Forms.Button
    Public WithEvents _Command1_0 As System.Windows.Forms.Button
    Public WithEvents _Option2_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Option2_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option2_1 As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Option2 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmScheduleType))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me._Command1_1 = New System.Windows.Forms.Button()
        Me._Command1_0 = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._Option2_2 = New System.Windows.Forms.RadioButton()
        Me._Option2_0 = New System.Windows.Forms.RadioButton()
        Me._Option2_1 = New System.Windows.Forms.RadioButton()
        Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
        Me.Option2 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Text = "Select a Schedule type"
        Me.ClientSize = New System.Drawing.Size(323, 162)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Icon = CType(resources.GetObject("frmScheduleType.Icon"), System.Drawing.Icon)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmScheduleType"
        Me._Command1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._Command1_1.Text = "Cancel"
        Me._Command1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_1.Size = New System.Drawing.Size(65, 25)
        Me._Command1_1.Location = New System.Drawing.Point(176, 128)
        Me._Command1_1.TabIndex = 5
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
        Me._Command1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_0.Size = New System.Drawing.Size(65, 25)
        Me._Command1_0.Location = New System.Drawing.Point(88, 128)
        Me._Command1_0.TabIndex = 4
        Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_0.CausesValidation = True
        Me._Command1_0.Enabled = True
        Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_0.TabStop = True
        Me._Command1_0.Name = "_Command1_0"
        Me.Frame2.Text = "Schedule type"
        Me.Frame2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Size = New System.Drawing.Size(305, 97)
        Me.Frame2.Location = New System.Drawing.Point(8, 16)
        Me.Frame2.TabIndex = 0
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Enabled = True
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Visible = True
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Name = "Frame2"
        Me._Option2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Option2_2.Text = "Hourly - 52 weeks (Required in Kansas)"
        Me._Option2_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option2_2.Size = New System.Drawing.Size(281, 17)
        Me._Option2_2.Location = New System.Drawing.Point(16, 72)
        Me._Option2_2.TabIndex = 3
        Me._Option2_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Option2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_2.CausesValidation = True
        Me._Option2_2.Enabled = True
        Me._Option2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_2.Appearance = System.Windows.Forms.Appearance.Normal
        Me._Option2_2.TabStop = True
        Me._Option2_2.Checked = False
        Me._Option2_2.Visible = True
        Me._Option2_2.Name = "_Option2_2"
        Me._Option2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Option2_0.Text = "Hourly - Two Weeks (Required in Kansas)"
        Me._Option2_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option2_0.Size = New System.Drawing.Size(281, 17)
        Me._Option2_0.Location = New System.Drawing.Point(16, 48)
        Me._Option2_0.TabIndex = 2
        Me._Option2_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Option2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_0.CausesValidation = True
        Me._Option2_0.Enabled = True
        Me._Option2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_0.Appearance = System.Windows.Forms.Appearance.Normal
        Me._Option2_0.TabStop = True
        Me._Option2_0.Checked = False
        Me._Option2_0.Visible = True
        Me._Option2_0.Name = "_Option2_0"
        Me._Option2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Option2_1.Text = "Overnights"
        Me._Option2_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option2_1.Size = New System.Drawing.Size(161, 17)
        Me._Option2_1.Location = New System.Drawing.Point(16, 24)
        Me._Option2_1.TabIndex = 1
        Me._Option2_1.Checked = True
        Me._Option2_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Option2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_1.CausesValidation = True
        Me._Option2_1.Enabled = True
        Me._Option2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option2_1.Appearance = System.Windows.Forms.Appearance.Normal
        Me._Option2_1.TabStop = True
        Me._Option2_1.Visible = True
        Me._Option2_1.Name = "_Option2_1"
        Me.Controls.Add(_Command1_1)
        Me.Controls.Add(_Command1_0)
        Me.Controls.Add(Frame2)
        Me.Frame2.Controls.Add(_Option2_2)
        Me.Frame2.Controls.Add(_Option2_0)
        Me.Frame2.Controls.Add(_Option2_1)
        Me.Command1.SetIndex(_Command1_1, CType(1, Short))
        Me.Command1.SetIndex(_Command1_0, CType(0, Short))
        Me.Option2.SetIndex(_Option2_2, CType(2, Short))
        Me.Option2.SetIndex(_Option2_0, CType(0, Short))
        Me.Option2.SetIndex(_Option2_1, CType(1, Short))
        CType(Me.Option2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
