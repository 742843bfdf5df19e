<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPTMainForm
	Inherits System.Windows.Forms.Form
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
	Public WithEvents _Command1_2 As System.Windows.Forms.Button
	Public WithEvents _Command1_1 As System.Windows.Forms.Button
	Public WithEvents _Command1_0 As System.Windows.Forms.Button
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents F1Book2 As AxVCF150.AxF1Book
	Public WithEvents _Label2_3 As System.Windows.Forms.Label
	Public WithEvents _Label2_2 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents DisplayF2book2 As AxVCF150.AxF1Book
	Public WithEvents DisplayF1Book As AxVCF150.AxF1Book
	Public WithEvents F1Book1 As AxVCF150.AxF1Book
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPTMainForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me._Command1_2 = New System.Windows.Forms.Button()
		Me._Command1_1 = New System.Windows.Forms.Button()
		Me._Command1_0 = New System.Windows.Forms.Button()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.F1Book2 = New AxVCF150.AxF1Book()
		Me._Label2_3 = New System.Windows.Forms.Label()
		Me._Label2_2 = New System.Windows.Forms.Label()
		Me._Label2_1 = New System.Windows.Forms.Label()
		Me._Label2_4 = New System.Windows.Forms.Label()
		Me.DisplayF2book2 = New AxVCF150.AxF1Book()
		Me.DisplayF1Book = New AxVCF150.AxF1Book()
		Me.F1Book1 = New AxVCF150.AxF1Book()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.ActiveResizerDotNet1 = New ActiveResizerDotNet.ActiveResizerDotNet()
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
		Me.Frame1.SuspendLayout()
		CType(Me.F1Book2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DisplayF2book2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DisplayF1Book, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.F1Book1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'_Command1_2
		'
		Me._Command1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_2, CType(2, Short))
		Me._Command1_2.Location = New System.Drawing.Point(32, 4)
		Me._Command1_2.Name = "_Command1_2"
		Me._Command1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_2.Size = New System.Drawing.Size(121, 21)
		Me._Command1_2.TabIndex = 12
		Me._Command1_2.Text = "Change name"
		Me._Command1_2.UseVisualStyleBackColor = False
		'
		'_Command1_1
		'
		Me._Command1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_1, CType(1, Short))
		Me._Command1_1.Location = New System.Drawing.Point(424, 4)
		Me._Command1_1.Name = "_Command1_1"
		Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_1.Size = New System.Drawing.Size(121, 21)
		Me._Command1_1.TabIndex = 11
		Me._Command1_1.Text = "Clone from"
		Me._Command1_1.UseVisualStyleBackColor = False
		'
		'_Command1_0
		'
		Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
		Me._Command1_0.Location = New System.Drawing.Point(568, 4)
		Me._Command1_0.Name = "_Command1_0"
		Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_0.Size = New System.Drawing.Size(121, 21)
		Me._Command1_0.TabIndex = 10
		Me._Command1_0.Text = "Remove this Child"
		Me._Command1_0.UseVisualStyleBackColor = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object(){"0-3", "4-6", "7-12", "13-15", "16-18"})
		Me.Combo1.Location = New System.Drawing.Point(296, 2)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(97, 23)
		Me.Combo1.TabIndex = 1
		Me.Combo1.Tag = "-1"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.F1Book2)
		Me.Frame1.Controls.Add(Me._Label2_3)
		Me.Frame1.Controls.Add(Me._Label2_2)
		Me.Frame1.Controls.Add(Me._Label2_1)
		Me.Frame1.Controls.Add(Me._Label2_4)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(56, 488)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(233, 98)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Legend - (double click to change)"
		'
		'F1Book2
		'
		Me.F1Book2.Location = New System.Drawing.Point(24, 24)
		Me.F1Book2.Name = "F1Book2"
		Me.F1Book2.OcxState = CType(resources.GetObject("F1Book2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.F1Book2.Size = New System.Drawing.Size(41, 70)
		Me.F1Book2.TabIndex = 13
		'
		'_Label2_3
		'
		Me._Label2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_3, CType(3, Short))
		Me._Label2_3.Location = New System.Drawing.Point(96, 61)
		Me._Label2_3.Name = "_Label2_3"
		Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_3.Size = New System.Drawing.Size(113, 17)
		Me._Label2_3.TabIndex = 9
		Me._Label2_3.Text = "Father's time"
		'
		'_Label2_2
		'
		Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_2, CType(2, Short))
		Me._Label2_2.Location = New System.Drawing.Point(96, 43)
		Me._Label2_2.Name = "_Label2_2"
		Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_2.Size = New System.Drawing.Size(126, 17)
		Me._Label2_2.TabIndex = 8
		Me._Label2_2.Text = "Daycare/School/lunch"
		'
		'_Label2_1
		'
		Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
		Me._Label2_1.Location = New System.Drawing.Point(96, 24)
		Me._Label2_1.Name = "_Label2_1"
		Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_1.Size = New System.Drawing.Size(113, 17)
		Me._Label2_1.TabIndex = 7
		Me._Label2_1.Text = "Sleeping"
		'
		'_Label2_4
		'
		Me._Label2_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_4, CType(4, Short))
		Me._Label2_4.Location = New System.Drawing.Point(96, 79)
		Me._Label2_4.Name = "_Label2_4"
		Me._Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_4.Size = New System.Drawing.Size(113, 17)
		Me._Label2_4.TabIndex = 6
		Me._Label2_4.Text = "Mother's time"
		'
		'DisplayF2book2
		'
		Me.DisplayF2book2.Location = New System.Drawing.Point(392, 488)
		Me.DisplayF2book2.Name = "DisplayF2book2"
		Me.DisplayF2book2.OcxState = CType(resources.GetObject("DisplayF2book2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.DisplayF2book2.Size = New System.Drawing.Size(321, 97)
		Me.DisplayF2book2.TabIndex = 4
		'
		'DisplayF1Book
		'
		Me.DisplayF1Book.Location = New System.Drawing.Point(8, 27)
		Me.DisplayF1Book.Name = "DisplayF1Book"
		Me.DisplayF1Book.OcxState = CType(resources.GetObject("DisplayF1Book.OcxState"), System.Windows.Forms.AxHost.State)
		Me.DisplayF1Book.Size = New System.Drawing.Size(705, 422)
		Me.DisplayF1Book.TabIndex = 3
		'
		'F1Book1
		'
		Me.F1Book1.Location = New System.Drawing.Point(200, 480)
		Me.F1Book1.Name = "F1Book1"
		Me.F1Book1.OcxState = CType(resources.GetObject("F1Book1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.F1Book1.Size = New System.Drawing.Size(201, 113)
		Me.F1Book1.TabIndex = 0
		Me.F1Book1.Visible = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(128, 5)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(161, 17)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Child's Age Bracket"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ActiveResizerDotNet1
		'
		Me.ActiveResizerDotNet1.BackgroundImage = CType(resources.GetObject("ActiveResizerDotNet1.BackgroundImage"), System.Drawing.Image)
		Me.ActiveResizerDotNet1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.ActiveResizerDotNet1.Location = New System.Drawing.Point(1, 561)
		Me.ActiveResizerDotNet1.Name = "ActiveResizerDotNet1"
		Me.ActiveResizerDotNet1.ScreenHeightDesignTime = 1440
		Me.ActiveResizerDotNet1.ScreenWidthDesignTime = 2560
		Me.ActiveResizerDotNet1.Size = New System.Drawing.Size(31, 20)
		Me.ActiveResizerDotNet1.TabIndex = 13
		Me.ActiveResizerDotNet1.Visible = False
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
		Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(218, 136)
		'
		'ToolStripMenuItem1
		'
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(217, 22)
		Me.ToolStripMenuItem1.Text = "Reverse(M=>F and F=> M)"
		'
		'ToolStripMenuItem2
		'
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Size = New System.Drawing.Size(217, 22)
		Me.ToolStripMenuItem2.Text = "All to Mom (Except D-S-L)"
		'
		'ToolStripMenuItem3
		'
		Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
		Me.ToolStripMenuItem3.Size = New System.Drawing.Size(217, 22)
		Me.ToolStripMenuItem3.Text = "All to Father (Except D-S-L)"
		'
		'ToolStripMenuItem4
		'
		Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
		Me.ToolStripMenuItem4.Size = New System.Drawing.Size(217, 22)
		Me.ToolStripMenuItem4.Text = "D-S-L to Mom"
		'
		'ToolStripMenuItem5
		'
		Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
		Me.ToolStripMenuItem5.Size = New System.Drawing.Size(217, 22)
		Me.ToolStripMenuItem5.Text = "D-S-L to Father"
		'
		'ToolStripMenuItem6
		'
		Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
		Me.ToolStripMenuItem6.Size = New System.Drawing.Size(217, 22)
		Me.ToolStripMenuItem6.Text = "to D-S-L"
		'
		'frmPTMainForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(719, 589)
		Me.Controls.Add(Me.ActiveResizerDotNet1)
		Me.Controls.Add(Me._Command1_2)
		Me.Controls.Add(Me._Command1_1)
		Me.Controls.Add(Me._Command1_0)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.DisplayF2book2)
		Me.Controls.Add(Me.DisplayF1Book)
		Me.Controls.Add(Me.F1Book1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(11, 11)
		Me.Name = "frmPTMainForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Alvotra Parenting Time Calculator®"
		Me.Frame1.ResumeLayout(False)
		CType(Me.F1Book2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DisplayF2book2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DisplayF1Book, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.F1Book1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ActiveResizerDotNet1 As ActiveResizerDotNet.ActiveResizerDotNet
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
#End Region
End Class
