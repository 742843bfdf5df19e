<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnHourlyCopy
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
	Public WithEvents cmbCopyFrom As System.Windows.Forms.ComboBox
	Public WithEvents lstCopyTo As System.Windows.Forms.ListBox
	Public WithEvents _Command1_0 As System.Windows.Forms.Button
	Public WithEvents _Command1_1 As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmbCopyFrom = New System.Windows.Forms.ComboBox()
        Me.lstCopyTo = New System.Windows.Forms.ListBox()
        Me._Command1_0 = New System.Windows.Forms.Button()
        Me._Command1_1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbCopyFrom
        '
        Me.cmbCopyFrom.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCopyFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCopyFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCopyFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCopyFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCopyFrom.Items.AddRange(New Object() {"week 1 - 2", "week 3 - 4", "week 5 - 6", "week 7 - 8", "week 9 - 10", "week 11 - 12", "week 13 - 14", "week 15 - 16", "week 17 - 18", "week 19 - 20", "week 21 - 22", "week 23 - 24", "week 25 - 26", "week 27 - 28", "week 29 - 30", "week 31 - 32", "week 33 - 34", "week 35 - 36", "week 37 - 38", "week 39 - 40", "week 41 - 42", "week 43 - 44", "week 45 - 46", "week 47 - 48", "week 49 - 50", "week 51 - 52"})
        Me.cmbCopyFrom.Location = New System.Drawing.Point(24, 48)
        Me.cmbCopyFrom.Name = "cmbCopyFrom"
        Me.cmbCopyFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCopyFrom.Size = New System.Drawing.Size(153, 22)
        Me.cmbCopyFrom.TabIndex = 4
        '
        'lstCopyTo
        '
        Me.lstCopyTo.BackColor = System.Drawing.SystemColors.Window
        Me.lstCopyTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCopyTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCopyTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCopyTo.ItemHeight = 14
        Me.lstCopyTo.Items.AddRange(New Object() {"week 1 - 2", "week 3 - 4", "week 5 - 6", "week 7 - 8", "week 9 - 10", "week 11 - 12", "week 13 - 14", "week 15 - 16", "week 17 - 18", "week 19 - 20", "week 21 - 22", "week 23 - 24", "week 25 - 26", "week 27 - 28", "week 29 - 30", "week 31 - 32", "week 33 - 34", "week 35 - 36", "week 37 - 38", "week 39 - 40", "week 41 - 42", "week 43 - 44", "week 45 - 46", "week 47 - 48", "week 49 - 50", "week 51 - 52"})
        Me.lstCopyTo.Location = New System.Drawing.Point(216, 24)
        Me.lstCopyTo.Name = "lstCopyTo"
        Me.lstCopyTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCopyTo.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCopyTo.Size = New System.Drawing.Size(97, 396)
        Me.lstCopyTo.TabIndex = 2
        '
        '_Command1_0
        '
        Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
        Me._Command1_0.Location = New System.Drawing.Point(72, 440)
        Me._Command1_0.Name = "_Command1_0"
        Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_0.Size = New System.Drawing.Size(89, 25)
        Me._Command1_0.TabIndex = 1
        Me._Command1_0.Text = "OK"
        Me._Command1_0.UseVisualStyleBackColor = False
        '
        '_Command1_1
        '
        Me._Command1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_1, CType(1, Short))
        Me._Command1_1.Location = New System.Drawing.Point(208, 440)
        Me._Command1_1.Name = "_Command1_1"
        Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_1.Size = New System.Drawing.Size(89, 25)
        Me._Command1_1.TabIndex = 0
        Me._Command1_1.Text = "Cancel"
        Me._Command1_1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(161, 105)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "NOTE: You can multi-select in the Copy-TO list in order to copy the above select" &
    "ed in the Copy FROM to multiple fortnights. Use the <CTL> and <SHIFT> keys to nu" &
    "lti-select."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Copy FROM"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(216, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Copy TO"
        '
        'frmAnHourlyCopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbCopyFrom)
        Me.Controls.Add(Me.lstCopyTo)
        Me.Controls.Add(Me._Command1_0)
        Me.Controls.Add(Me._Command1_1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAnHourlyCopy"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy a 2-Week Schedule"
        Me.ClientSize = New System.Drawing.Size(336, 469)
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
