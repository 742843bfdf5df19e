Partial Class frmHrlyAnnual
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHrlyAnnual))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.sftmStDate = New AxSftMaskLib70.AxSftMask
		Me._Check1_26 = New System.Windows.Forms.CheckBox
		Me._Check1_25 = New System.Windows.Forms.CheckBox
		Me._Check1_24 = New System.Windows.Forms.CheckBox
		Me._Check1_23 = New System.Windows.Forms.CheckBox
		Me._Check1_22 = New System.Windows.Forms.CheckBox
		Me._Check1_21 = New System.Windows.Forms.CheckBox
		Me._Check1_20 = New System.Windows.Forms.CheckBox
		Me._Check1_19 = New System.Windows.Forms.CheckBox
		Me._Check1_18 = New System.Windows.Forms.CheckBox
		Me._Check1_17 = New System.Windows.Forms.CheckBox
		Me._Check1_16 = New System.Windows.Forms.CheckBox
		Me._Check1_15 = New System.Windows.Forms.CheckBox
		Me._Check1_14 = New System.Windows.Forms.CheckBox
		Me._Check1_13 = New System.Windows.Forms.CheckBox
		Me._Check1_12 = New System.Windows.Forms.CheckBox
		Me._Check1_11 = New System.Windows.Forms.CheckBox
		Me._Check1_10 = New System.Windows.Forms.CheckBox
		Me._Check1_9 = New System.Windows.Forms.CheckBox
		Me._Check1_8 = New System.Windows.Forms.CheckBox
		Me._Check1_7 = New System.Windows.Forms.CheckBox
		Me._Check1_6 = New System.Windows.Forms.CheckBox
		Me._Check1_5 = New System.Windows.Forms.CheckBox
		Me._Check1_4 = New System.Windows.Forms.CheckBox
		Me._Check1_3 = New System.Windows.Forms.CheckBox
		Me._Check1_2 = New System.Windows.Forms.CheckBox
		Me._Check1_1 = New System.Windows.Forms.CheckBox
		Me._Command1_3 = New System.Windows.Forms.Button
		Me._Command1_0 = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me._Command2_26 = New System.Windows.Forms.Button
		Me._Command2_25 = New System.Windows.Forms.Button
		Me._Command2_24 = New System.Windows.Forms.Button
		Me._Command2_23 = New System.Windows.Forms.Button
		Me._Command2_22 = New System.Windows.Forms.Button
		Me._Command2_21 = New System.Windows.Forms.Button
		Me._Command2_20 = New System.Windows.Forms.Button
		Me._Command2_19 = New System.Windows.Forms.Button
		Me._Command2_18 = New System.Windows.Forms.Button
		Me._Command2_17 = New System.Windows.Forms.Button
		Me._Command2_16 = New System.Windows.Forms.Button
		Me._Command2_15 = New System.Windows.Forms.Button
		Me._Command2_14 = New System.Windows.Forms.Button
		Me._Command2_13 = New System.Windows.Forms.Button
		Me._Command2_12 = New System.Windows.Forms.Button
		Me._Command2_11 = New System.Windows.Forms.Button
		Me._Command2_10 = New System.Windows.Forms.Button
		Me._Command2_9 = New System.Windows.Forms.Button
		Me._Command2_8 = New System.Windows.Forms.Button
		Me._Command2_7 = New System.Windows.Forms.Button
		Me._Command2_6 = New System.Windows.Forms.Button
		Me._Command2_5 = New System.Windows.Forms.Button
		Me._Command2_4 = New System.Windows.Forms.Button
		Me._Command2_3 = New System.Windows.Forms.Button
		Me._Command2_2 = New System.Windows.Forms.Button
		Me._Command2_1 = New System.Windows.Forms.Button
		Me._Command1_2 = New System.Windows.Forms.Button
		Me._Command1_1 = New System.Windows.Forms.Button
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.F1Book2 = New AxVCF150.AxF1Book
		Me._Label2_3 = New System.Windows.Forms.Label
		Me._Label2_2 = New System.Windows.Forms.Label
		Me._Label2_1 = New System.Windows.Forms.Label
		Me._Label2_4 = New System.Windows.Forms.Label
		Me.DisplayF2book2 = New AxVCF150.AxF1Book
		Me.DisplayF1Book = New AxVCF150.AxF1Book
		Me.F1Book1 = New AxVCF150.AxF1Book
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me._lblDate_1 = New System.Windows.Forms.Label
		Me._lblDate_2 = New System.Windows.Forms.Label
		Me._lblDate_3 = New System.Windows.Forms.Label
		Me._lblDate_4 = New System.Windows.Forms.Label
		Me._lblDate_5 = New System.Windows.Forms.Label
		Me._lblDate_6 = New System.Windows.Forms.Label
		Me._lblDate_7 = New System.Windows.Forms.Label
		Me._lblDate_8 = New System.Windows.Forms.Label
		Me._lblDate_9 = New System.Windows.Forms.Label
		Me._lblDate_10 = New System.Windows.Forms.Label
		Me._lblDate_11 = New System.Windows.Forms.Label
		Me._lblDate_12 = New System.Windows.Forms.Label
		Me._lblDate_13 = New System.Windows.Forms.Label
		Me._lblDate_14 = New System.Windows.Forms.Label
		Me._lblDate_15 = New System.Windows.Forms.Label
		Me._lblDate_16 = New System.Windows.Forms.Label
		Me._lblDate_17 = New System.Windows.Forms.Label
		Me._lblDate_18 = New System.Windows.Forms.Label
		Me._lblDate_19 = New System.Windows.Forms.Label
		Me._lblDate_20 = New System.Windows.Forms.Label
		Me._lblDate_21 = New System.Windows.Forms.Label
		Me._lblDate_22 = New System.Windows.Forms.Label
		Me._lblDate_23 = New System.Windows.Forms.Label
		Me._lblDate_24 = New System.Windows.Forms.Label
		Me._lblDate_25 = New System.Windows.Forms.Label
		Me._lblDate_26 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me._lblDSLhrs_26 = New System.Windows.Forms.Label
		Me._lblDSLhrs_25 = New System.Windows.Forms.Label
		Me._lblDSLhrs_24 = New System.Windows.Forms.Label
		Me._lblDSLhrs_23 = New System.Windows.Forms.Label
		Me._lblDSLhrs_22 = New System.Windows.Forms.Label
		Me._lblDSLhrs_21 = New System.Windows.Forms.Label
		Me._lblDSLhrs_20 = New System.Windows.Forms.Label
		Me._lblDSLhrs_19 = New System.Windows.Forms.Label
		Me._lblDSLhrs_18 = New System.Windows.Forms.Label
		Me._lblDSLhrs_17 = New System.Windows.Forms.Label
		Me._lblDSLhrs_16 = New System.Windows.Forms.Label
		Me._lblDSLhrs_15 = New System.Windows.Forms.Label
		Me._lblDSLhrs_14 = New System.Windows.Forms.Label
		Me._lblDSLhrs_13 = New System.Windows.Forms.Label
		Me._lblDSLhrs_12 = New System.Windows.Forms.Label
		Me._lblDSLhrs_11 = New System.Windows.Forms.Label
		Me._lblDSLhrs_10 = New System.Windows.Forms.Label
		Me._lblDSLhrs_9 = New System.Windows.Forms.Label
		Me._lblDSLhrs_8 = New System.Windows.Forms.Label
		Me._lblDSLhrs_7 = New System.Windows.Forms.Label
		Me._lblDSLhrs_6 = New System.Windows.Forms.Label
		Me._lblDSLhrs_5 = New System.Windows.Forms.Label
		Me._lblDSLhrs_4 = New System.Windows.Forms.Label
		Me._lblDSLhrs_3 = New System.Windows.Forms.Label
		Me._lblDSLhrs_2 = New System.Windows.Forms.Label
		Me._lblDSLhrs_1 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me._lblFhrs_26 = New System.Windows.Forms.Label
		Me._lblMhrs_26 = New System.Windows.Forms.Label
		Me._lblFhrs_25 = New System.Windows.Forms.Label
		Me._lblMhrs_25 = New System.Windows.Forms.Label
		Me._lblFhrs_24 = New System.Windows.Forms.Label
		Me._lblMhrs_24 = New System.Windows.Forms.Label
		Me._lblFhrs_23 = New System.Windows.Forms.Label
		Me._lblMhrs_23 = New System.Windows.Forms.Label
		Me._lblFhrs_22 = New System.Windows.Forms.Label
		Me._lblMhrs_22 = New System.Windows.Forms.Label
		Me._lblFhrs_21 = New System.Windows.Forms.Label
		Me._lblMhrs_21 = New System.Windows.Forms.Label
		Me._lblFhrs_20 = New System.Windows.Forms.Label
		Me._lblMhrs_20 = New System.Windows.Forms.Label
		Me._lblFhrs_19 = New System.Windows.Forms.Label
		Me._lblMhrs_19 = New System.Windows.Forms.Label
		Me._lblFhrs_18 = New System.Windows.Forms.Label
		Me._lblMhrs_18 = New System.Windows.Forms.Label
		Me._lblFhrs_17 = New System.Windows.Forms.Label
		Me._lblMhrs_17 = New System.Windows.Forms.Label
		Me._lblFhrs_16 = New System.Windows.Forms.Label
		Me._lblMhrs_16 = New System.Windows.Forms.Label
		Me._lblFhrs_15 = New System.Windows.Forms.Label
		Me._lblMhrs_15 = New System.Windows.Forms.Label
		Me._lblFhrs_14 = New System.Windows.Forms.Label
		Me._lblMhrs_14 = New System.Windows.Forms.Label
		Me._lblFhrs_13 = New System.Windows.Forms.Label
		Me._lblMhrs_13 = New System.Windows.Forms.Label
		Me._lblFhrs_12 = New System.Windows.Forms.Label
		Me._lblMhrs_12 = New System.Windows.Forms.Label
		Me._lblFhrs_11 = New System.Windows.Forms.Label
		Me._lblMhrs_11 = New System.Windows.Forms.Label
		Me._lblFhrs_10 = New System.Windows.Forms.Label
		Me._lblMhrs_10 = New System.Windows.Forms.Label
		Me._lblFhrs_9 = New System.Windows.Forms.Label
		Me._lblMhrs_9 = New System.Windows.Forms.Label
		Me._lblFhrs_8 = New System.Windows.Forms.Label
		Me._lblMhrs_8 = New System.Windows.Forms.Label
		Me._lblFhrs_7 = New System.Windows.Forms.Label
		Me._lblMhrs_7 = New System.Windows.Forms.Label
		Me._lblFhrs_6 = New System.Windows.Forms.Label
		Me._lblMhrs_6 = New System.Windows.Forms.Label
		Me._lblFhrs_5 = New System.Windows.Forms.Label
		Me._lblMhrs_5 = New System.Windows.Forms.Label
		Me._lblFhrs_4 = New System.Windows.Forms.Label
		Me._lblMhrs_4 = New System.Windows.Forms.Label
		Me._lblFhrs_3 = New System.Windows.Forms.Label
		Me._lblMhrs_3 = New System.Windows.Forms.Label
		Me._lblFhrs_2 = New System.Windows.Forms.Label
		Me._lblMhrs_2 = New System.Windows.Forms.Label
		Me._lblFhrs_1 = New System.Windows.Forms.Label
		Me._lblMhrs_1 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Command2 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblDSLhrs = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblDate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblFhrs = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblMhrs = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.ActiveResizerDotNet1 = New ActiveResizerDotNet.ActiveResizerDotNet
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sftmStDate, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		CType(Me.F1Book2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DisplayF2book2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DisplayF1Book, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.F1Book1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Command2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblDSLhrs, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFhrs, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblMhrs, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Image1
		'
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Help
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(8, 680)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(24, 24)
		Me.Image1.TabIndex = 186
		Me.Image1.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Image1, "Click for Help and How-To's")
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(1106, 717)
		Me.ShapeContainer1.TabIndex = 190
		Me.ShapeContainer1.TabStop = False
		'
		'Line1
		'
		Me.Line1.BorderColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Name = "Line1"
		Me.Line1.Visible = False
		Me.Line1.X1 = 120
		Me.Line1.X2 = 384
		Me.Line1.Y1 = 664
		Me.Line1.Y2 = 664
		'
		'sftmStDate
		'
		Me.sftmStDate.DataSource = Nothing
		Me.sftmStDate.Location = New System.Drawing.Point(416, 26)
		Me.sftmStDate.Name = "sftmStDate"
		Me.sftmStDate.OcxState = CType(resources.GetObject("sftmStDate.OcxState"), System.Windows.Forms.AxHost.State)
		Me.sftmStDate.Size = New System.Drawing.Size(129, 21)
		Me.sftmStDate.TabIndex = 0
		'
		'_Check1_26
		'
		Me._Check1_26.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_26, CType(26, Short))
		Me._Check1_26.Location = New System.Drawing.Point(16, 640)
		Me._Check1_26.Name = "_Check1_26"
		Me._Check1_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_26.Size = New System.Drawing.Size(17, 17)
		Me._Check1_26.TabIndex = 185
		Me._Check1_26.UseVisualStyleBackColor = False
		'
		'_Check1_25
		'
		Me._Check1_25.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_25, CType(25, Short))
		Me._Check1_25.Location = New System.Drawing.Point(16, 616)
		Me._Check1_25.Name = "_Check1_25"
		Me._Check1_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_25.Size = New System.Drawing.Size(17, 17)
		Me._Check1_25.TabIndex = 184
		Me._Check1_25.UseVisualStyleBackColor = False
		'
		'_Check1_24
		'
		Me._Check1_24.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_24, CType(24, Short))
		Me._Check1_24.Location = New System.Drawing.Point(16, 592)
		Me._Check1_24.Name = "_Check1_24"
		Me._Check1_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_24.Size = New System.Drawing.Size(17, 17)
		Me._Check1_24.TabIndex = 183
		Me._Check1_24.UseVisualStyleBackColor = False
		'
		'_Check1_23
		'
		Me._Check1_23.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_23, CType(23, Short))
		Me._Check1_23.Location = New System.Drawing.Point(16, 568)
		Me._Check1_23.Name = "_Check1_23"
		Me._Check1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_23.Size = New System.Drawing.Size(17, 17)
		Me._Check1_23.TabIndex = 182
		Me._Check1_23.UseVisualStyleBackColor = False
		'
		'_Check1_22
		'
		Me._Check1_22.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_22, CType(22, Short))
		Me._Check1_22.Location = New System.Drawing.Point(16, 544)
		Me._Check1_22.Name = "_Check1_22"
		Me._Check1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_22.Size = New System.Drawing.Size(17, 17)
		Me._Check1_22.TabIndex = 181
		Me._Check1_22.UseVisualStyleBackColor = False
		'
		'_Check1_21
		'
		Me._Check1_21.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_21, CType(21, Short))
		Me._Check1_21.Location = New System.Drawing.Point(16, 520)
		Me._Check1_21.Name = "_Check1_21"
		Me._Check1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_21.Size = New System.Drawing.Size(17, 17)
		Me._Check1_21.TabIndex = 180
		Me._Check1_21.UseVisualStyleBackColor = False
		'
		'_Check1_20
		'
		Me._Check1_20.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_20, CType(20, Short))
		Me._Check1_20.Location = New System.Drawing.Point(16, 496)
		Me._Check1_20.Name = "_Check1_20"
		Me._Check1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_20.Size = New System.Drawing.Size(17, 17)
		Me._Check1_20.TabIndex = 179
		Me._Check1_20.UseVisualStyleBackColor = False
		'
		'_Check1_19
		'
		Me._Check1_19.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_19, CType(19, Short))
		Me._Check1_19.Location = New System.Drawing.Point(16, 472)
		Me._Check1_19.Name = "_Check1_19"
		Me._Check1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_19.Size = New System.Drawing.Size(17, 17)
		Me._Check1_19.TabIndex = 178
		Me._Check1_19.UseVisualStyleBackColor = False
		'
		'_Check1_18
		'
		Me._Check1_18.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_18, CType(18, Short))
		Me._Check1_18.Location = New System.Drawing.Point(16, 448)
		Me._Check1_18.Name = "_Check1_18"
		Me._Check1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_18.Size = New System.Drawing.Size(17, 17)
		Me._Check1_18.TabIndex = 177
		Me._Check1_18.UseVisualStyleBackColor = False
		'
		'_Check1_17
		'
		Me._Check1_17.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_17, CType(17, Short))
		Me._Check1_17.Location = New System.Drawing.Point(16, 424)
		Me._Check1_17.Name = "_Check1_17"
		Me._Check1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_17.Size = New System.Drawing.Size(17, 17)
		Me._Check1_17.TabIndex = 176
		Me._Check1_17.UseVisualStyleBackColor = False
		'
		'_Check1_16
		'
		Me._Check1_16.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_16, CType(16, Short))
		Me._Check1_16.Location = New System.Drawing.Point(16, 400)
		Me._Check1_16.Name = "_Check1_16"
		Me._Check1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_16.Size = New System.Drawing.Size(17, 17)
		Me._Check1_16.TabIndex = 175
		Me._Check1_16.UseVisualStyleBackColor = False
		'
		'_Check1_15
		'
		Me._Check1_15.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_15, CType(15, Short))
		Me._Check1_15.Location = New System.Drawing.Point(16, 376)
		Me._Check1_15.Name = "_Check1_15"
		Me._Check1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_15.Size = New System.Drawing.Size(17, 17)
		Me._Check1_15.TabIndex = 174
		Me._Check1_15.UseVisualStyleBackColor = False
		'
		'_Check1_14
		'
		Me._Check1_14.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_14, CType(14, Short))
		Me._Check1_14.Location = New System.Drawing.Point(16, 352)
		Me._Check1_14.Name = "_Check1_14"
		Me._Check1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_14.Size = New System.Drawing.Size(17, 17)
		Me._Check1_14.TabIndex = 173
		Me._Check1_14.UseVisualStyleBackColor = False
		'
		'_Check1_13
		'
		Me._Check1_13.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_13, CType(13, Short))
		Me._Check1_13.Location = New System.Drawing.Point(16, 328)
		Me._Check1_13.Name = "_Check1_13"
		Me._Check1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_13.Size = New System.Drawing.Size(17, 17)
		Me._Check1_13.TabIndex = 172
		Me._Check1_13.UseVisualStyleBackColor = False
		'
		'_Check1_12
		'
		Me._Check1_12.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_12, CType(12, Short))
		Me._Check1_12.Location = New System.Drawing.Point(16, 304)
		Me._Check1_12.Name = "_Check1_12"
		Me._Check1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_12.Size = New System.Drawing.Size(17, 17)
		Me._Check1_12.TabIndex = 171
		Me._Check1_12.UseVisualStyleBackColor = False
		'
		'_Check1_11
		'
		Me._Check1_11.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_11, CType(11, Short))
		Me._Check1_11.Location = New System.Drawing.Point(16, 280)
		Me._Check1_11.Name = "_Check1_11"
		Me._Check1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_11.Size = New System.Drawing.Size(17, 17)
		Me._Check1_11.TabIndex = 170
		Me._Check1_11.UseVisualStyleBackColor = False
		'
		'_Check1_10
		'
		Me._Check1_10.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_10, CType(10, Short))
		Me._Check1_10.Location = New System.Drawing.Point(16, 256)
		Me._Check1_10.Name = "_Check1_10"
		Me._Check1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_10.Size = New System.Drawing.Size(17, 17)
		Me._Check1_10.TabIndex = 169
		Me._Check1_10.UseVisualStyleBackColor = False
		'
		'_Check1_9
		'
		Me._Check1_9.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_9, CType(9, Short))
		Me._Check1_9.Location = New System.Drawing.Point(16, 232)
		Me._Check1_9.Name = "_Check1_9"
		Me._Check1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_9.Size = New System.Drawing.Size(17, 17)
		Me._Check1_9.TabIndex = 168
		Me._Check1_9.UseVisualStyleBackColor = False
		'
		'_Check1_8
		'
		Me._Check1_8.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_8, CType(8, Short))
		Me._Check1_8.Location = New System.Drawing.Point(16, 208)
		Me._Check1_8.Name = "_Check1_8"
		Me._Check1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_8.Size = New System.Drawing.Size(17, 17)
		Me._Check1_8.TabIndex = 167
		Me._Check1_8.UseVisualStyleBackColor = False
		'
		'_Check1_7
		'
		Me._Check1_7.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_7, CType(7, Short))
		Me._Check1_7.Location = New System.Drawing.Point(16, 184)
		Me._Check1_7.Name = "_Check1_7"
		Me._Check1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_7.Size = New System.Drawing.Size(17, 17)
		Me._Check1_7.TabIndex = 166
		Me._Check1_7.UseVisualStyleBackColor = False
		'
		'_Check1_6
		'
		Me._Check1_6.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_6, CType(6, Short))
		Me._Check1_6.Location = New System.Drawing.Point(16, 160)
		Me._Check1_6.Name = "_Check1_6"
		Me._Check1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_6.Size = New System.Drawing.Size(17, 17)
		Me._Check1_6.TabIndex = 165
		Me._Check1_6.UseVisualStyleBackColor = False
		'
		'_Check1_5
		'
		Me._Check1_5.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_5, CType(5, Short))
		Me._Check1_5.Location = New System.Drawing.Point(16, 136)
		Me._Check1_5.Name = "_Check1_5"
		Me._Check1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_5.Size = New System.Drawing.Size(17, 17)
		Me._Check1_5.TabIndex = 164
		Me._Check1_5.UseVisualStyleBackColor = False
		'
		'_Check1_4
		'
		Me._Check1_4.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
		Me._Check1_4.Location = New System.Drawing.Point(16, 112)
		Me._Check1_4.Name = "_Check1_4"
		Me._Check1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_4.Size = New System.Drawing.Size(17, 17)
		Me._Check1_4.TabIndex = 163
		Me._Check1_4.UseVisualStyleBackColor = False
		'
		'_Check1_3
		'
		Me._Check1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
		Me._Check1_3.Location = New System.Drawing.Point(16, 88)
		Me._Check1_3.Name = "_Check1_3"
		Me._Check1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_3.Size = New System.Drawing.Size(17, 17)
		Me._Check1_3.TabIndex = 162
		Me._Check1_3.UseVisualStyleBackColor = False
		'
		'_Check1_2
		'
		Me._Check1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
		Me._Check1_2.Location = New System.Drawing.Point(16, 64)
		Me._Check1_2.Name = "_Check1_2"
		Me._Check1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_2.Size = New System.Drawing.Size(17, 17)
		Me._Check1_2.TabIndex = 161
		Me._Check1_2.UseVisualStyleBackColor = False
		'
		'_Check1_1
		'
		Me._Check1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
		Me._Check1_1.Location = New System.Drawing.Point(16, 40)
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_1.Size = New System.Drawing.Size(17, 17)
		Me._Check1_1.TabIndex = 160
		Me._Check1_1.UseVisualStyleBackColor = False
		'
		'_Command1_3
		'
		Me._Command1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_3, CType(3, Short))
		Me._Command1_3.Location = New System.Drawing.Point(688, 8)
		Me._Command1_3.Name = "_Command1_3"
		Me._Command1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_3.Size = New System.Drawing.Size(121, 21)
		Me._Command1_3.TabIndex = 158
		Me._Command1_3.Text = "Remove Child"
		Me._Command1_3.UseVisualStyleBackColor = False
		'
		'_Command1_0
		'
		Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
		Me._Command1_0.Location = New System.Drawing.Point(944, 8)
		Me._Command1_0.Name = "_Command1_0"
		Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_0.Size = New System.Drawing.Size(145, 21)
		Me._Command1_0.TabIndex = 157
		Me._Command1_0.Text = "Clone from other child"
		Me._Command1_0.UseVisualStyleBackColor = False
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(392, 0)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(25, 20)
		Me.Text1.TabIndex = 99
		Me.Text1.Text = "1"
		Me.Text1.Visible = False
		'
		'_Command2_26
		'
		Me._Command2_26.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_26, CType(26, Short))
		Me._Command2_26.Location = New System.Drawing.Point(128, 640)
		Me._Command2_26.Name = "_Command2_26"
		Me._Command2_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_26.Size = New System.Drawing.Size(97, 20)
		Me._Command2_26.TabIndex = 40
		Me._Command2_26.Text = "Week 51 - 52"
		Me._Command2_26.UseVisualStyleBackColor = False
		'
		'_Command2_25
		'
		Me._Command2_25.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_25, CType(25, Short))
		Me._Command2_25.Location = New System.Drawing.Point(128, 616)
		Me._Command2_25.Name = "_Command2_25"
		Me._Command2_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_25.Size = New System.Drawing.Size(97, 20)
		Me._Command2_25.TabIndex = 39
		Me._Command2_25.Text = "Week 49 - 50"
		Me._Command2_25.UseVisualStyleBackColor = False
		'
		'_Command2_24
		'
		Me._Command2_24.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_24, CType(24, Short))
		Me._Command2_24.Location = New System.Drawing.Point(128, 592)
		Me._Command2_24.Name = "_Command2_24"
		Me._Command2_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_24.Size = New System.Drawing.Size(97, 20)
		Me._Command2_24.TabIndex = 38
		Me._Command2_24.Text = "Week 47 - 48"
		Me._Command2_24.UseVisualStyleBackColor = False
		'
		'_Command2_23
		'
		Me._Command2_23.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_23, CType(23, Short))
		Me._Command2_23.Location = New System.Drawing.Point(128, 568)
		Me._Command2_23.Name = "_Command2_23"
		Me._Command2_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_23.Size = New System.Drawing.Size(97, 20)
		Me._Command2_23.TabIndex = 37
		Me._Command2_23.Text = "Week 45 - 46"
		Me._Command2_23.UseVisualStyleBackColor = False
		'
		'_Command2_22
		'
		Me._Command2_22.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_22, CType(22, Short))
		Me._Command2_22.Location = New System.Drawing.Point(128, 544)
		Me._Command2_22.Name = "_Command2_22"
		Me._Command2_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_22.Size = New System.Drawing.Size(97, 20)
		Me._Command2_22.TabIndex = 36
		Me._Command2_22.Text = "Week 43 - 44"
		Me._Command2_22.UseVisualStyleBackColor = False
		'
		'_Command2_21
		'
		Me._Command2_21.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_21, CType(21, Short))
		Me._Command2_21.Location = New System.Drawing.Point(128, 520)
		Me._Command2_21.Name = "_Command2_21"
		Me._Command2_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_21.Size = New System.Drawing.Size(97, 20)
		Me._Command2_21.TabIndex = 35
		Me._Command2_21.Text = "Week 41 - 42"
		Me._Command2_21.UseVisualStyleBackColor = False
		'
		'_Command2_20
		'
		Me._Command2_20.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_20, CType(20, Short))
		Me._Command2_20.Location = New System.Drawing.Point(128, 496)
		Me._Command2_20.Name = "_Command2_20"
		Me._Command2_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_20.Size = New System.Drawing.Size(97, 20)
		Me._Command2_20.TabIndex = 34
		Me._Command2_20.Text = "Week 39 - 40"
		Me._Command2_20.UseVisualStyleBackColor = False
		'
		'_Command2_19
		'
		Me._Command2_19.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_19, CType(19, Short))
		Me._Command2_19.Location = New System.Drawing.Point(128, 472)
		Me._Command2_19.Name = "_Command2_19"
		Me._Command2_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_19.Size = New System.Drawing.Size(97, 20)
		Me._Command2_19.TabIndex = 33
		Me._Command2_19.Text = "Week 37 - 38"
		Me._Command2_19.UseVisualStyleBackColor = False
		'
		'_Command2_18
		'
		Me._Command2_18.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_18, CType(18, Short))
		Me._Command2_18.Location = New System.Drawing.Point(128, 448)
		Me._Command2_18.Name = "_Command2_18"
		Me._Command2_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_18.Size = New System.Drawing.Size(97, 20)
		Me._Command2_18.TabIndex = 32
		Me._Command2_18.Text = "Week 35 - 36"
		Me._Command2_18.UseVisualStyleBackColor = False
		'
		'_Command2_17
		'
		Me._Command2_17.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_17, CType(17, Short))
		Me._Command2_17.Location = New System.Drawing.Point(128, 424)
		Me._Command2_17.Name = "_Command2_17"
		Me._Command2_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_17.Size = New System.Drawing.Size(97, 20)
		Me._Command2_17.TabIndex = 31
		Me._Command2_17.Text = "Week 33 - 34"
		Me._Command2_17.UseVisualStyleBackColor = False
		'
		'_Command2_16
		'
		Me._Command2_16.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_16, CType(16, Short))
		Me._Command2_16.Location = New System.Drawing.Point(128, 400)
		Me._Command2_16.Name = "_Command2_16"
		Me._Command2_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_16.Size = New System.Drawing.Size(97, 20)
		Me._Command2_16.TabIndex = 30
		Me._Command2_16.Text = "Week 31 - 32"
		Me._Command2_16.UseVisualStyleBackColor = False
		'
		'_Command2_15
		'
		Me._Command2_15.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_15, CType(15, Short))
		Me._Command2_15.Location = New System.Drawing.Point(128, 376)
		Me._Command2_15.Name = "_Command2_15"
		Me._Command2_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_15.Size = New System.Drawing.Size(97, 20)
		Me._Command2_15.TabIndex = 29
		Me._Command2_15.Text = "Week 29 - 30"
		Me._Command2_15.UseVisualStyleBackColor = False
		'
		'_Command2_14
		'
		Me._Command2_14.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_14, CType(14, Short))
		Me._Command2_14.Location = New System.Drawing.Point(128, 352)
		Me._Command2_14.Name = "_Command2_14"
		Me._Command2_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_14.Size = New System.Drawing.Size(97, 20)
		Me._Command2_14.TabIndex = 28
		Me._Command2_14.Text = "Week 27 - 28"
		Me._Command2_14.UseVisualStyleBackColor = False
		'
		'_Command2_13
		'
		Me._Command2_13.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_13, CType(13, Short))
		Me._Command2_13.Location = New System.Drawing.Point(128, 328)
		Me._Command2_13.Name = "_Command2_13"
		Me._Command2_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_13.Size = New System.Drawing.Size(97, 20)
		Me._Command2_13.TabIndex = 27
		Me._Command2_13.Text = "Week 25 - 26"
		Me._Command2_13.UseVisualStyleBackColor = False
		'
		'_Command2_12
		'
		Me._Command2_12.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_12, CType(12, Short))
		Me._Command2_12.Location = New System.Drawing.Point(128, 304)
		Me._Command2_12.Name = "_Command2_12"
		Me._Command2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_12.Size = New System.Drawing.Size(97, 20)
		Me._Command2_12.TabIndex = 26
		Me._Command2_12.Text = "Week 23 - 24"
		Me._Command2_12.UseVisualStyleBackColor = False
		'
		'_Command2_11
		'
		Me._Command2_11.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_11, CType(11, Short))
		Me._Command2_11.Location = New System.Drawing.Point(128, 280)
		Me._Command2_11.Name = "_Command2_11"
		Me._Command2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_11.Size = New System.Drawing.Size(97, 20)
		Me._Command2_11.TabIndex = 25
		Me._Command2_11.Text = "Week 21 - 22"
		Me._Command2_11.UseVisualStyleBackColor = False
		'
		'_Command2_10
		'
		Me._Command2_10.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_10, CType(10, Short))
		Me._Command2_10.Location = New System.Drawing.Point(128, 256)
		Me._Command2_10.Name = "_Command2_10"
		Me._Command2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_10.Size = New System.Drawing.Size(97, 20)
		Me._Command2_10.TabIndex = 24
		Me._Command2_10.Text = "Week 19 - 20"
		Me._Command2_10.UseVisualStyleBackColor = False
		'
		'_Command2_9
		'
		Me._Command2_9.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_9, CType(9, Short))
		Me._Command2_9.Location = New System.Drawing.Point(128, 232)
		Me._Command2_9.Name = "_Command2_9"
		Me._Command2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_9.Size = New System.Drawing.Size(97, 20)
		Me._Command2_9.TabIndex = 23
		Me._Command2_9.Text = "Week 17 - 18"
		Me._Command2_9.UseVisualStyleBackColor = False
		'
		'_Command2_8
		'
		Me._Command2_8.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_8, CType(8, Short))
		Me._Command2_8.Location = New System.Drawing.Point(128, 208)
		Me._Command2_8.Name = "_Command2_8"
		Me._Command2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_8.Size = New System.Drawing.Size(97, 20)
		Me._Command2_8.TabIndex = 22
		Me._Command2_8.Text = "Week 15 - 16"
		Me._Command2_8.UseVisualStyleBackColor = False
		'
		'_Command2_7
		'
		Me._Command2_7.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_7, CType(7, Short))
		Me._Command2_7.Location = New System.Drawing.Point(128, 184)
		Me._Command2_7.Name = "_Command2_7"
		Me._Command2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_7.Size = New System.Drawing.Size(97, 20)
		Me._Command2_7.TabIndex = 21
		Me._Command2_7.Text = "Week 13 - 14"
		Me._Command2_7.UseVisualStyleBackColor = False
		'
		'_Command2_6
		'
		Me._Command2_6.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_6, CType(6, Short))
		Me._Command2_6.Location = New System.Drawing.Point(128, 160)
		Me._Command2_6.Name = "_Command2_6"
		Me._Command2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_6.Size = New System.Drawing.Size(97, 20)
		Me._Command2_6.TabIndex = 20
		Me._Command2_6.Text = "Week 11 - 12"
		Me._Command2_6.UseVisualStyleBackColor = False
		'
		'_Command2_5
		'
		Me._Command2_5.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_5, CType(5, Short))
		Me._Command2_5.Location = New System.Drawing.Point(128, 136)
		Me._Command2_5.Name = "_Command2_5"
		Me._Command2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_5.Size = New System.Drawing.Size(97, 20)
		Me._Command2_5.TabIndex = 19
		Me._Command2_5.Text = "Week 9 - 10"
		Me._Command2_5.UseVisualStyleBackColor = False
		'
		'_Command2_4
		'
		Me._Command2_4.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_4, CType(4, Short))
		Me._Command2_4.Location = New System.Drawing.Point(128, 112)
		Me._Command2_4.Name = "_Command2_4"
		Me._Command2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_4.Size = New System.Drawing.Size(97, 20)
		Me._Command2_4.TabIndex = 18
		Me._Command2_4.Text = "Week 7 - 8"
		Me._Command2_4.UseVisualStyleBackColor = False
		'
		'_Command2_3
		'
		Me._Command2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_3, CType(3, Short))
		Me._Command2_3.Location = New System.Drawing.Point(128, 88)
		Me._Command2_3.Name = "_Command2_3"
		Me._Command2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_3.Size = New System.Drawing.Size(97, 20)
		Me._Command2_3.TabIndex = 17
		Me._Command2_3.Text = "Week 5 - 6"
		Me._Command2_3.UseVisualStyleBackColor = False
		'
		'_Command2_2
		'
		Me._Command2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_2, CType(2, Short))
		Me._Command2_2.Location = New System.Drawing.Point(128, 64)
		Me._Command2_2.Name = "_Command2_2"
		Me._Command2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_2.Size = New System.Drawing.Size(97, 20)
		Me._Command2_2.TabIndex = 16
		Me._Command2_2.Text = "Week 3 - 4"
		Me._Command2_2.UseVisualStyleBackColor = False
		'
		'_Command2_1
		'
		Me._Command2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Command2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_1, CType(1, Short))
		Me._Command2_1.Location = New System.Drawing.Point(128, 40)
		Me._Command2_1.Name = "_Command2_1"
		Me._Command2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_1.Size = New System.Drawing.Size(97, 20)
		Me._Command2_1.TabIndex = 15
		Me._Command2_1.Text = "Week 1 - 2"
		Me._Command2_1.UseVisualStyleBackColor = False
		'
		'_Command1_2
		'
		Me._Command1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Command1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_2, CType(2, Short))
		Me._Command1_2.Location = New System.Drawing.Point(568, 8)
		Me._Command1_2.Name = "_Command1_2"
		Me._Command1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_2.Size = New System.Drawing.Size(105, 21)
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
		Me._Command1_1.Location = New System.Drawing.Point(944, 40)
		Me._Command1_1.Name = "_Command1_1"
		Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_1.Size = New System.Drawing.Size(145, 21)
		Me._Command1_1.TabIndex = 11
		Me._Command1_1.Text = "Copy to / from"
		Me._Command1_1.UseVisualStyleBackColor = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object() {"0-3", "4-6", "7-12", "13-15", "16-18"})
		Me.Combo1.Location = New System.Drawing.Point(841, 23)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(97, 23)
		Me.Combo1.TabIndex = 2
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
		Me.Frame1.Location = New System.Drawing.Point(392, 592)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(233, 105)
		Me.Frame1.TabIndex = 6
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
		Me._Label2_3.TabIndex = 10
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
		Me._Label2_2.TabIndex = 9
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
		Me._Label2_1.TabIndex = 8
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
		Me._Label2_4.TabIndex = 7
		Me._Label2_4.Text = "Mother's time"
		'
		'DisplayF2book2
		'
		Me.DisplayF2book2.Location = New System.Drawing.Point(768, 600)
		Me.DisplayF2book2.Name = "DisplayF2book2"
		Me.DisplayF2book2.OcxState = CType(resources.GetObject("DisplayF2book2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.DisplayF2book2.Size = New System.Drawing.Size(321, 97)
		Me.DisplayF2book2.TabIndex = 5
		'
		'DisplayF1Book
		'
		Me.DisplayF1Book.Location = New System.Drawing.Point(392, 67)
		Me.DisplayF1Book.Name = "DisplayF1Book"
		Me.DisplayF1Book.OcxState = CType(resources.GetObject("DisplayF1Book.OcxState"), System.Windows.Forms.AxHost.State)
		Me.DisplayF1Book.Size = New System.Drawing.Size(705, 521)
		Me.DisplayF1Book.TabIndex = 4
		'
		'F1Book1
		'
		Me.F1Book1.Location = New System.Drawing.Point(600, 592)
		Me.F1Book1.Name = "F1Book1"
		Me.F1Book1.OcxState = CType(resources.GetObject("F1Book1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.F1Book1.Size = New System.Drawing.Size(201, 113)
		Me.F1Book1.TabIndex = 1
		Me.F1Book1.Visible = False
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label18.Location = New System.Drawing.Point(600, 48)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(217, 17)
		Me.Label18.TabIndex = 189
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Red
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.Color.White
		Me.Label17.Location = New System.Drawing.Point(384, 48)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(201, 17)
		Me.Label17.TabIndex = 188
		Me.Label17.Text = "INVALID DATES BEING DISPLAYED"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label17.Visible = False
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(0, 0)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(73, 17)
		Me.Label16.TabIndex = 187
		Me.Label16.Text = "(Click For All)"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(0, 16)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(57, 17)
		Me.Label15.TabIndex = 186
		Me.Label15.Text = "Print?"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(416, 8)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(129, 17)
		Me.Label14.TabIndex = 159
		Me.Label14.Text = "Sunday Start Date"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_1
		'
		Me._lblDate_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_1, CType(1, Short))
		Me._lblDate_1.Location = New System.Drawing.Point(48, 40)
		Me._lblDate_1.Name = "_lblDate_1"
		Me._lblDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_1.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_1.TabIndex = 156
		Me._lblDate_1.Text = "lblDate"
		Me._lblDate_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_2
		'
		Me._lblDate_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_2, CType(2, Short))
		Me._lblDate_2.Location = New System.Drawing.Point(48, 64)
		Me._lblDate_2.Name = "_lblDate_2"
		Me._lblDate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_2.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_2.TabIndex = 155
		Me._lblDate_2.Text = "lblDate"
		Me._lblDate_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_3
		'
		Me._lblDate_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_3, CType(3, Short))
		Me._lblDate_3.Location = New System.Drawing.Point(48, 88)
		Me._lblDate_3.Name = "_lblDate_3"
		Me._lblDate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_3.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_3.TabIndex = 154
		Me._lblDate_3.Text = "lblDate"
		Me._lblDate_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_4
		'
		Me._lblDate_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_4, CType(4, Short))
		Me._lblDate_4.Location = New System.Drawing.Point(48, 112)
		Me._lblDate_4.Name = "_lblDate_4"
		Me._lblDate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_4.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_4.TabIndex = 153
		Me._lblDate_4.Text = "lblDate"
		Me._lblDate_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_5
		'
		Me._lblDate_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_5, CType(5, Short))
		Me._lblDate_5.Location = New System.Drawing.Point(48, 136)
		Me._lblDate_5.Name = "_lblDate_5"
		Me._lblDate_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_5.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_5.TabIndex = 152
		Me._lblDate_5.Text = "lblDate"
		Me._lblDate_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_6
		'
		Me._lblDate_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_6, CType(6, Short))
		Me._lblDate_6.Location = New System.Drawing.Point(48, 160)
		Me._lblDate_6.Name = "_lblDate_6"
		Me._lblDate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_6.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_6.TabIndex = 151
		Me._lblDate_6.Text = "lblDate"
		Me._lblDate_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_7
		'
		Me._lblDate_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_7, CType(7, Short))
		Me._lblDate_7.Location = New System.Drawing.Point(48, 184)
		Me._lblDate_7.Name = "_lblDate_7"
		Me._lblDate_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_7.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_7.TabIndex = 150
		Me._lblDate_7.Text = "lblDate"
		Me._lblDate_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_8
		'
		Me._lblDate_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_8, CType(8, Short))
		Me._lblDate_8.Location = New System.Drawing.Point(48, 208)
		Me._lblDate_8.Name = "_lblDate_8"
		Me._lblDate_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_8.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_8.TabIndex = 149
		Me._lblDate_8.Text = "lblDate"
		Me._lblDate_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_9
		'
		Me._lblDate_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_9, CType(9, Short))
		Me._lblDate_9.Location = New System.Drawing.Point(48, 232)
		Me._lblDate_9.Name = "_lblDate_9"
		Me._lblDate_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_9.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_9.TabIndex = 148
		Me._lblDate_9.Text = "lblDate"
		Me._lblDate_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_10
		'
		Me._lblDate_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_10, CType(10, Short))
		Me._lblDate_10.Location = New System.Drawing.Point(48, 256)
		Me._lblDate_10.Name = "_lblDate_10"
		Me._lblDate_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_10.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_10.TabIndex = 147
		Me._lblDate_10.Text = "lblDate"
		Me._lblDate_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_11
		'
		Me._lblDate_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_11, CType(11, Short))
		Me._lblDate_11.Location = New System.Drawing.Point(48, 280)
		Me._lblDate_11.Name = "_lblDate_11"
		Me._lblDate_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_11.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_11.TabIndex = 146
		Me._lblDate_11.Text = "lblDate"
		Me._lblDate_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_12
		'
		Me._lblDate_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_12, CType(12, Short))
		Me._lblDate_12.Location = New System.Drawing.Point(48, 304)
		Me._lblDate_12.Name = "_lblDate_12"
		Me._lblDate_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_12.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_12.TabIndex = 145
		Me._lblDate_12.Text = "lblDate"
		Me._lblDate_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_13
		'
		Me._lblDate_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_13, CType(13, Short))
		Me._lblDate_13.Location = New System.Drawing.Point(48, 328)
		Me._lblDate_13.Name = "_lblDate_13"
		Me._lblDate_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_13.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_13.TabIndex = 144
		Me._lblDate_13.Text = "lblDate"
		Me._lblDate_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_14
		'
		Me._lblDate_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_14, CType(14, Short))
		Me._lblDate_14.Location = New System.Drawing.Point(48, 352)
		Me._lblDate_14.Name = "_lblDate_14"
		Me._lblDate_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_14.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_14.TabIndex = 143
		Me._lblDate_14.Text = "lblDate"
		Me._lblDate_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_15
		'
		Me._lblDate_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_15, CType(15, Short))
		Me._lblDate_15.Location = New System.Drawing.Point(48, 376)
		Me._lblDate_15.Name = "_lblDate_15"
		Me._lblDate_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_15.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_15.TabIndex = 142
		Me._lblDate_15.Text = "lblDate"
		Me._lblDate_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_16
		'
		Me._lblDate_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_16, CType(16, Short))
		Me._lblDate_16.Location = New System.Drawing.Point(48, 400)
		Me._lblDate_16.Name = "_lblDate_16"
		Me._lblDate_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_16.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_16.TabIndex = 141
		Me._lblDate_16.Text = "lblDate"
		Me._lblDate_16.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_17
		'
		Me._lblDate_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_17, CType(17, Short))
		Me._lblDate_17.Location = New System.Drawing.Point(48, 424)
		Me._lblDate_17.Name = "_lblDate_17"
		Me._lblDate_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_17.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_17.TabIndex = 140
		Me._lblDate_17.Text = "lblDate"
		Me._lblDate_17.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_18
		'
		Me._lblDate_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_18, CType(18, Short))
		Me._lblDate_18.Location = New System.Drawing.Point(48, 448)
		Me._lblDate_18.Name = "_lblDate_18"
		Me._lblDate_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_18.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_18.TabIndex = 139
		Me._lblDate_18.Text = "lblDate"
		Me._lblDate_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_19
		'
		Me._lblDate_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_19, CType(19, Short))
		Me._lblDate_19.Location = New System.Drawing.Point(48, 472)
		Me._lblDate_19.Name = "_lblDate_19"
		Me._lblDate_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_19.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_19.TabIndex = 138
		Me._lblDate_19.Text = "lblDate"
		Me._lblDate_19.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_20
		'
		Me._lblDate_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_20, CType(20, Short))
		Me._lblDate_20.Location = New System.Drawing.Point(48, 496)
		Me._lblDate_20.Name = "_lblDate_20"
		Me._lblDate_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_20.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_20.TabIndex = 137
		Me._lblDate_20.Text = "lblDate"
		Me._lblDate_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_21
		'
		Me._lblDate_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_21, CType(21, Short))
		Me._lblDate_21.Location = New System.Drawing.Point(48, 520)
		Me._lblDate_21.Name = "_lblDate_21"
		Me._lblDate_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_21.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_21.TabIndex = 136
		Me._lblDate_21.Text = "lblDate"
		Me._lblDate_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_22
		'
		Me._lblDate_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_22, CType(22, Short))
		Me._lblDate_22.Location = New System.Drawing.Point(48, 544)
		Me._lblDate_22.Name = "_lblDate_22"
		Me._lblDate_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_22.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_22.TabIndex = 135
		Me._lblDate_22.Text = "lblDate"
		Me._lblDate_22.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_23
		'
		Me._lblDate_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_23, CType(23, Short))
		Me._lblDate_23.Location = New System.Drawing.Point(48, 568)
		Me._lblDate_23.Name = "_lblDate_23"
		Me._lblDate_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_23.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_23.TabIndex = 134
		Me._lblDate_23.Text = "lblDate"
		Me._lblDate_23.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_24
		'
		Me._lblDate_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_24, CType(24, Short))
		Me._lblDate_24.Location = New System.Drawing.Point(48, 592)
		Me._lblDate_24.Name = "_lblDate_24"
		Me._lblDate_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_24.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_24.TabIndex = 133
		Me._lblDate_24.Text = "lblDate"
		Me._lblDate_24.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_25
		'
		Me._lblDate_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_25, CType(25, Short))
		Me._lblDate_25.Location = New System.Drawing.Point(48, 616)
		Me._lblDate_25.Name = "_lblDate_25"
		Me._lblDate_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_25.Size = New System.Drawing.Size(66, 17)
		Me._lblDate_25.TabIndex = 132
		Me._lblDate_25.Text = "lblDate"
		Me._lblDate_25.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDate_26
		'
		Me._lblDate_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblDate_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDate_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDate_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.SetIndex(Me._lblDate_26, CType(26, Short))
		Me._lblDate_26.Location = New System.Drawing.Point(48, 640)
		Me._lblDate_26.Name = "_lblDate_26"
		Me._lblDate_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDate_26.Size = New System.Drawing.Size(65, 17)
		Me._lblDate_26.TabIndex = 131
		Me._lblDate_26.Text = "lblDate"
		Me._lblDate_26.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(56, 16)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(65, 17)
		Me.Label13.TabIndex = 130
		Me.Label13.Text = "Start Date"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblDSLhrs_26
		'
		Me._lblDSLhrs_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_26, CType(26, Short))
		Me._lblDSLhrs_26.Location = New System.Drawing.Point(336, 640)
		Me._lblDSLhrs_26.Name = "_lblDSLhrs_26"
		Me._lblDSLhrs_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_26.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_26.TabIndex = 129
		Me._lblDSLhrs_26.Text = "lblDSLhrs"
		Me._lblDSLhrs_26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_25
		'
		Me._lblDSLhrs_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_25, CType(25, Short))
		Me._lblDSLhrs_25.Location = New System.Drawing.Point(336, 616)
		Me._lblDSLhrs_25.Name = "_lblDSLhrs_25"
		Me._lblDSLhrs_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_25.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_25.TabIndex = 128
		Me._lblDSLhrs_25.Text = "lblDSLhrs"
		Me._lblDSLhrs_25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_24
		'
		Me._lblDSLhrs_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_24, CType(24, Short))
		Me._lblDSLhrs_24.Location = New System.Drawing.Point(336, 592)
		Me._lblDSLhrs_24.Name = "_lblDSLhrs_24"
		Me._lblDSLhrs_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_24.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_24.TabIndex = 127
		Me._lblDSLhrs_24.Text = "lblDSLhrs"
		Me._lblDSLhrs_24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_23
		'
		Me._lblDSLhrs_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_23, CType(23, Short))
		Me._lblDSLhrs_23.Location = New System.Drawing.Point(336, 568)
		Me._lblDSLhrs_23.Name = "_lblDSLhrs_23"
		Me._lblDSLhrs_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_23.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_23.TabIndex = 126
		Me._lblDSLhrs_23.Text = "lblDSLhrs"
		Me._lblDSLhrs_23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_22
		'
		Me._lblDSLhrs_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_22, CType(22, Short))
		Me._lblDSLhrs_22.Location = New System.Drawing.Point(336, 544)
		Me._lblDSLhrs_22.Name = "_lblDSLhrs_22"
		Me._lblDSLhrs_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_22.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_22.TabIndex = 125
		Me._lblDSLhrs_22.Text = "lblDSLhrs"
		Me._lblDSLhrs_22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_21
		'
		Me._lblDSLhrs_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_21, CType(21, Short))
		Me._lblDSLhrs_21.Location = New System.Drawing.Point(336, 520)
		Me._lblDSLhrs_21.Name = "_lblDSLhrs_21"
		Me._lblDSLhrs_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_21.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_21.TabIndex = 124
		Me._lblDSLhrs_21.Text = "lblDSLhrs"
		Me._lblDSLhrs_21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_20
		'
		Me._lblDSLhrs_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_20, CType(20, Short))
		Me._lblDSLhrs_20.Location = New System.Drawing.Point(336, 496)
		Me._lblDSLhrs_20.Name = "_lblDSLhrs_20"
		Me._lblDSLhrs_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_20.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_20.TabIndex = 123
		Me._lblDSLhrs_20.Text = "lblDSLhrs"
		Me._lblDSLhrs_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_19
		'
		Me._lblDSLhrs_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_19, CType(19, Short))
		Me._lblDSLhrs_19.Location = New System.Drawing.Point(336, 472)
		Me._lblDSLhrs_19.Name = "_lblDSLhrs_19"
		Me._lblDSLhrs_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_19.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_19.TabIndex = 122
		Me._lblDSLhrs_19.Text = "lblDSLhrs"
		Me._lblDSLhrs_19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_18
		'
		Me._lblDSLhrs_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_18, CType(18, Short))
		Me._lblDSLhrs_18.Location = New System.Drawing.Point(336, 448)
		Me._lblDSLhrs_18.Name = "_lblDSLhrs_18"
		Me._lblDSLhrs_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_18.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_18.TabIndex = 121
		Me._lblDSLhrs_18.Text = "lblDSLhrs"
		Me._lblDSLhrs_18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_17
		'
		Me._lblDSLhrs_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_17, CType(17, Short))
		Me._lblDSLhrs_17.Location = New System.Drawing.Point(336, 424)
		Me._lblDSLhrs_17.Name = "_lblDSLhrs_17"
		Me._lblDSLhrs_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_17.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_17.TabIndex = 120
		Me._lblDSLhrs_17.Text = "lblDSLhrs"
		Me._lblDSLhrs_17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_16
		'
		Me._lblDSLhrs_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_16, CType(16, Short))
		Me._lblDSLhrs_16.Location = New System.Drawing.Point(336, 400)
		Me._lblDSLhrs_16.Name = "_lblDSLhrs_16"
		Me._lblDSLhrs_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_16.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_16.TabIndex = 119
		Me._lblDSLhrs_16.Text = "lblDSLhrs"
		Me._lblDSLhrs_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_15
		'
		Me._lblDSLhrs_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_15, CType(15, Short))
		Me._lblDSLhrs_15.Location = New System.Drawing.Point(336, 376)
		Me._lblDSLhrs_15.Name = "_lblDSLhrs_15"
		Me._lblDSLhrs_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_15.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_15.TabIndex = 118
		Me._lblDSLhrs_15.Text = "lblDSLhrs"
		Me._lblDSLhrs_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_14
		'
		Me._lblDSLhrs_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_14, CType(14, Short))
		Me._lblDSLhrs_14.Location = New System.Drawing.Point(336, 352)
		Me._lblDSLhrs_14.Name = "_lblDSLhrs_14"
		Me._lblDSLhrs_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_14.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_14.TabIndex = 117
		Me._lblDSLhrs_14.Text = "lblDSLhrs"
		Me._lblDSLhrs_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_13
		'
		Me._lblDSLhrs_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_13, CType(13, Short))
		Me._lblDSLhrs_13.Location = New System.Drawing.Point(336, 328)
		Me._lblDSLhrs_13.Name = "_lblDSLhrs_13"
		Me._lblDSLhrs_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_13.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_13.TabIndex = 116
		Me._lblDSLhrs_13.Text = "lblDSLhrs"
		Me._lblDSLhrs_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_12
		'
		Me._lblDSLhrs_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_12, CType(12, Short))
		Me._lblDSLhrs_12.Location = New System.Drawing.Point(336, 304)
		Me._lblDSLhrs_12.Name = "_lblDSLhrs_12"
		Me._lblDSLhrs_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_12.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_12.TabIndex = 115
		Me._lblDSLhrs_12.Text = "lblDSLhrs"
		Me._lblDSLhrs_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_11
		'
		Me._lblDSLhrs_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_11, CType(11, Short))
		Me._lblDSLhrs_11.Location = New System.Drawing.Point(336, 280)
		Me._lblDSLhrs_11.Name = "_lblDSLhrs_11"
		Me._lblDSLhrs_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_11.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_11.TabIndex = 114
		Me._lblDSLhrs_11.Text = "lblDSLhrs"
		Me._lblDSLhrs_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_10
		'
		Me._lblDSLhrs_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_10, CType(10, Short))
		Me._lblDSLhrs_10.Location = New System.Drawing.Point(336, 256)
		Me._lblDSLhrs_10.Name = "_lblDSLhrs_10"
		Me._lblDSLhrs_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_10.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_10.TabIndex = 113
		Me._lblDSLhrs_10.Text = "lblDSLhrs"
		Me._lblDSLhrs_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_9
		'
		Me._lblDSLhrs_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_9, CType(9, Short))
		Me._lblDSLhrs_9.Location = New System.Drawing.Point(336, 232)
		Me._lblDSLhrs_9.Name = "_lblDSLhrs_9"
		Me._lblDSLhrs_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_9.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_9.TabIndex = 112
		Me._lblDSLhrs_9.Text = "lblDSLhrs"
		Me._lblDSLhrs_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_8
		'
		Me._lblDSLhrs_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_8, CType(8, Short))
		Me._lblDSLhrs_8.Location = New System.Drawing.Point(336, 208)
		Me._lblDSLhrs_8.Name = "_lblDSLhrs_8"
		Me._lblDSLhrs_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_8.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_8.TabIndex = 111
		Me._lblDSLhrs_8.Text = "lblDSLhrs"
		Me._lblDSLhrs_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_7
		'
		Me._lblDSLhrs_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_7, CType(7, Short))
		Me._lblDSLhrs_7.Location = New System.Drawing.Point(336, 184)
		Me._lblDSLhrs_7.Name = "_lblDSLhrs_7"
		Me._lblDSLhrs_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_7.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_7.TabIndex = 110
		Me._lblDSLhrs_7.Text = "lblDSLhrs"
		Me._lblDSLhrs_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_6
		'
		Me._lblDSLhrs_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_6, CType(6, Short))
		Me._lblDSLhrs_6.Location = New System.Drawing.Point(336, 160)
		Me._lblDSLhrs_6.Name = "_lblDSLhrs_6"
		Me._lblDSLhrs_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_6.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_6.TabIndex = 109
		Me._lblDSLhrs_6.Text = "lblDSLhrs"
		Me._lblDSLhrs_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_5
		'
		Me._lblDSLhrs_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_5, CType(5, Short))
		Me._lblDSLhrs_5.Location = New System.Drawing.Point(336, 136)
		Me._lblDSLhrs_5.Name = "_lblDSLhrs_5"
		Me._lblDSLhrs_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_5.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_5.TabIndex = 108
		Me._lblDSLhrs_5.Text = "lblDSLhrs"
		Me._lblDSLhrs_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_4
		'
		Me._lblDSLhrs_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_4, CType(4, Short))
		Me._lblDSLhrs_4.Location = New System.Drawing.Point(336, 112)
		Me._lblDSLhrs_4.Name = "_lblDSLhrs_4"
		Me._lblDSLhrs_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_4.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_4.TabIndex = 107
		Me._lblDSLhrs_4.Text = "lblDSLhrs"
		Me._lblDSLhrs_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_3
		'
		Me._lblDSLhrs_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_3, CType(3, Short))
		Me._lblDSLhrs_3.Location = New System.Drawing.Point(336, 88)
		Me._lblDSLhrs_3.Name = "_lblDSLhrs_3"
		Me._lblDSLhrs_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_3.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_3.TabIndex = 106
		Me._lblDSLhrs_3.Text = "lblDSLhrs"
		Me._lblDSLhrs_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_2
		'
		Me._lblDSLhrs_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_2, CType(2, Short))
		Me._lblDSLhrs_2.Location = New System.Drawing.Point(336, 64)
		Me._lblDSLhrs_2.Name = "_lblDSLhrs_2"
		Me._lblDSLhrs_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_2.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_2.TabIndex = 105
		Me._lblDSLhrs_2.Text = "lblDSLhrs"
		Me._lblDSLhrs_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblDSLhrs_1
		'
		Me._lblDSLhrs_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblDSLhrs_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDSLhrs_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDSLhrs_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDSLhrs.SetIndex(Me._lblDSLhrs_1, CType(1, Short))
		Me._lblDSLhrs_1.Location = New System.Drawing.Point(336, 40)
		Me._lblDSLhrs_1.Name = "_lblDSLhrs_1"
		Me._lblDSLhrs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDSLhrs_1.Size = New System.Drawing.Size(41, 17)
		Me._lblDSLhrs_1.TabIndex = 104
		Me._lblDSLhrs_1.Text = "lblDSLhrs"
		Me._lblDSLhrs_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label12.Location = New System.Drawing.Point(336, 672)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(41, 17)
		Me.Label12.TabIndex = 103
		Me.Label12.Text = "DSL Hrs"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label10.Location = New System.Drawing.Point(232, 688)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(49, 17)
		Me.Label10.TabIndex = 101
		Me.Label10.Text = "Mom %"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label9.Location = New System.Drawing.Point(280, 688)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(49, 17)
		Me.Label9.TabIndex = 100
		Me.Label9.Text = "Dad %"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label8.Location = New System.Drawing.Point(288, 672)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(41, 17)
		Me.Label8.TabIndex = 98
		Me.Label8.Text = "Dad Hrs"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label7.Location = New System.Drawing.Point(232, 672)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(49, 17)
		Me.Label7.TabIndex = 97
		Me.Label7.Text = "Mom Hrs"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label6.Location = New System.Drawing.Point(128, 672)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(97, 17)
		Me.Label6.TabIndex = 96
		Me.Label6.Text = "Total Hours =>"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(286, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(46, 17)
		Me.Label5.TabIndex = 95
		Me.Label5.Text = "Dad Hrs"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(232, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(49, 17)
		Me.Label4.TabIndex = 94
		Me.Label4.Text = "Mom Hrs"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(128, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(97, 17)
		Me.Label3.TabIndex = 93
		Me.Label3.Text = "Week numbers"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFhrs_26
		'
		Me._lblFhrs_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_26, CType(26, Short))
		Me._lblFhrs_26.Location = New System.Drawing.Point(288, 640)
		Me._lblFhrs_26.Name = "_lblFhrs_26"
		Me._lblFhrs_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_26.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_26.TabIndex = 92
		Me._lblFhrs_26.Text = "lblFhrs"
		Me._lblFhrs_26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_26
		'
		Me._lblMhrs_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_26, CType(26, Short))
		Me._lblMhrs_26.Location = New System.Drawing.Point(240, 640)
		Me._lblMhrs_26.Name = "_lblMhrs_26"
		Me._lblMhrs_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_26.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_26.TabIndex = 91
		Me._lblMhrs_26.Text = "lblMhrs"
		Me._lblMhrs_26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_25
		'
		Me._lblFhrs_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_25, CType(25, Short))
		Me._lblFhrs_25.Location = New System.Drawing.Point(288, 616)
		Me._lblFhrs_25.Name = "_lblFhrs_25"
		Me._lblFhrs_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_25.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_25.TabIndex = 90
		Me._lblFhrs_25.Text = "lblFhrs"
		Me._lblFhrs_25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_25
		'
		Me._lblMhrs_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_25, CType(25, Short))
		Me._lblMhrs_25.Location = New System.Drawing.Point(240, 616)
		Me._lblMhrs_25.Name = "_lblMhrs_25"
		Me._lblMhrs_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_25.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_25.TabIndex = 89
		Me._lblMhrs_25.Text = "lblMhrs"
		Me._lblMhrs_25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_24
		'
		Me._lblFhrs_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_24, CType(24, Short))
		Me._lblFhrs_24.Location = New System.Drawing.Point(288, 592)
		Me._lblFhrs_24.Name = "_lblFhrs_24"
		Me._lblFhrs_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_24.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_24.TabIndex = 88
		Me._lblFhrs_24.Text = "lblFhrs"
		Me._lblFhrs_24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_24
		'
		Me._lblMhrs_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_24, CType(24, Short))
		Me._lblMhrs_24.Location = New System.Drawing.Point(240, 592)
		Me._lblMhrs_24.Name = "_lblMhrs_24"
		Me._lblMhrs_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_24.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_24.TabIndex = 87
		Me._lblMhrs_24.Text = "lblMhrs"
		Me._lblMhrs_24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_23
		'
		Me._lblFhrs_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_23, CType(23, Short))
		Me._lblFhrs_23.Location = New System.Drawing.Point(288, 568)
		Me._lblFhrs_23.Name = "_lblFhrs_23"
		Me._lblFhrs_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_23.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_23.TabIndex = 86
		Me._lblFhrs_23.Text = "lblFhrs"
		Me._lblFhrs_23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_23
		'
		Me._lblMhrs_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_23, CType(23, Short))
		Me._lblMhrs_23.Location = New System.Drawing.Point(240, 568)
		Me._lblMhrs_23.Name = "_lblMhrs_23"
		Me._lblMhrs_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_23.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_23.TabIndex = 85
		Me._lblMhrs_23.Text = "lblMhrs"
		Me._lblMhrs_23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_22
		'
		Me._lblFhrs_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_22, CType(22, Short))
		Me._lblFhrs_22.Location = New System.Drawing.Point(288, 544)
		Me._lblFhrs_22.Name = "_lblFhrs_22"
		Me._lblFhrs_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_22.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_22.TabIndex = 84
		Me._lblFhrs_22.Text = "lblFhrs"
		Me._lblFhrs_22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_22
		'
		Me._lblMhrs_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_22, CType(22, Short))
		Me._lblMhrs_22.Location = New System.Drawing.Point(240, 544)
		Me._lblMhrs_22.Name = "_lblMhrs_22"
		Me._lblMhrs_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_22.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_22.TabIndex = 83
		Me._lblMhrs_22.Text = "lblMhrs"
		Me._lblMhrs_22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_21
		'
		Me._lblFhrs_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_21, CType(21, Short))
		Me._lblFhrs_21.Location = New System.Drawing.Point(288, 520)
		Me._lblFhrs_21.Name = "_lblFhrs_21"
		Me._lblFhrs_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_21.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_21.TabIndex = 82
		Me._lblFhrs_21.Text = "lblFhrs"
		Me._lblFhrs_21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_21
		'
		Me._lblMhrs_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_21, CType(21, Short))
		Me._lblMhrs_21.Location = New System.Drawing.Point(240, 520)
		Me._lblMhrs_21.Name = "_lblMhrs_21"
		Me._lblMhrs_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_21.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_21.TabIndex = 81
		Me._lblMhrs_21.Text = "lblMhrs"
		Me._lblMhrs_21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_20
		'
		Me._lblFhrs_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_20, CType(20, Short))
		Me._lblFhrs_20.Location = New System.Drawing.Point(288, 496)
		Me._lblFhrs_20.Name = "_lblFhrs_20"
		Me._lblFhrs_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_20.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_20.TabIndex = 80
		Me._lblFhrs_20.Text = "lblFhrs"
		Me._lblFhrs_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_20
		'
		Me._lblMhrs_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_20, CType(20, Short))
		Me._lblMhrs_20.Location = New System.Drawing.Point(240, 496)
		Me._lblMhrs_20.Name = "_lblMhrs_20"
		Me._lblMhrs_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_20.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_20.TabIndex = 79
		Me._lblMhrs_20.Text = "lblMhrs"
		Me._lblMhrs_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_19
		'
		Me._lblFhrs_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_19, CType(19, Short))
		Me._lblFhrs_19.Location = New System.Drawing.Point(288, 472)
		Me._lblFhrs_19.Name = "_lblFhrs_19"
		Me._lblFhrs_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_19.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_19.TabIndex = 78
		Me._lblFhrs_19.Text = "lblFhrs"
		Me._lblFhrs_19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_19
		'
		Me._lblMhrs_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_19, CType(19, Short))
		Me._lblMhrs_19.Location = New System.Drawing.Point(240, 472)
		Me._lblMhrs_19.Name = "_lblMhrs_19"
		Me._lblMhrs_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_19.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_19.TabIndex = 77
		Me._lblMhrs_19.Text = "lblMhrs"
		Me._lblMhrs_19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_18
		'
		Me._lblFhrs_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_18, CType(18, Short))
		Me._lblFhrs_18.Location = New System.Drawing.Point(288, 448)
		Me._lblFhrs_18.Name = "_lblFhrs_18"
		Me._lblFhrs_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_18.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_18.TabIndex = 76
		Me._lblFhrs_18.Text = "lblFhrs"
		Me._lblFhrs_18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_18
		'
		Me._lblMhrs_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_18, CType(18, Short))
		Me._lblMhrs_18.Location = New System.Drawing.Point(240, 448)
		Me._lblMhrs_18.Name = "_lblMhrs_18"
		Me._lblMhrs_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_18.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_18.TabIndex = 75
		Me._lblMhrs_18.Text = "lblMhrs"
		Me._lblMhrs_18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_17
		'
		Me._lblFhrs_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_17, CType(17, Short))
		Me._lblFhrs_17.Location = New System.Drawing.Point(288, 424)
		Me._lblFhrs_17.Name = "_lblFhrs_17"
		Me._lblFhrs_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_17.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_17.TabIndex = 74
		Me._lblFhrs_17.Text = "lblFhrs"
		Me._lblFhrs_17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_17
		'
		Me._lblMhrs_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_17, CType(17, Short))
		Me._lblMhrs_17.Location = New System.Drawing.Point(240, 424)
		Me._lblMhrs_17.Name = "_lblMhrs_17"
		Me._lblMhrs_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_17.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_17.TabIndex = 73
		Me._lblMhrs_17.Text = "lblMhrs"
		Me._lblMhrs_17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_16
		'
		Me._lblFhrs_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_16, CType(16, Short))
		Me._lblFhrs_16.Location = New System.Drawing.Point(288, 400)
		Me._lblFhrs_16.Name = "_lblFhrs_16"
		Me._lblFhrs_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_16.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_16.TabIndex = 72
		Me._lblFhrs_16.Text = "lblFhrs"
		Me._lblFhrs_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_16
		'
		Me._lblMhrs_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_16, CType(16, Short))
		Me._lblMhrs_16.Location = New System.Drawing.Point(240, 400)
		Me._lblMhrs_16.Name = "_lblMhrs_16"
		Me._lblMhrs_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_16.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_16.TabIndex = 71
		Me._lblMhrs_16.Text = "lblMhrs"
		Me._lblMhrs_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_15
		'
		Me._lblFhrs_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_15, CType(15, Short))
		Me._lblFhrs_15.Location = New System.Drawing.Point(288, 376)
		Me._lblFhrs_15.Name = "_lblFhrs_15"
		Me._lblFhrs_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_15.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_15.TabIndex = 70
		Me._lblFhrs_15.Text = "lblFhrs"
		Me._lblFhrs_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_15
		'
		Me._lblMhrs_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_15, CType(15, Short))
		Me._lblMhrs_15.Location = New System.Drawing.Point(240, 376)
		Me._lblMhrs_15.Name = "_lblMhrs_15"
		Me._lblMhrs_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_15.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_15.TabIndex = 69
		Me._lblMhrs_15.Text = "lblMhrs"
		Me._lblMhrs_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_14
		'
		Me._lblFhrs_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_14, CType(14, Short))
		Me._lblFhrs_14.Location = New System.Drawing.Point(288, 352)
		Me._lblFhrs_14.Name = "_lblFhrs_14"
		Me._lblFhrs_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_14.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_14.TabIndex = 68
		Me._lblFhrs_14.Text = "lblFhrs"
		Me._lblFhrs_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_14
		'
		Me._lblMhrs_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_14, CType(14, Short))
		Me._lblMhrs_14.Location = New System.Drawing.Point(240, 352)
		Me._lblMhrs_14.Name = "_lblMhrs_14"
		Me._lblMhrs_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_14.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_14.TabIndex = 67
		Me._lblMhrs_14.Text = "lblMhrs"
		Me._lblMhrs_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_13
		'
		Me._lblFhrs_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_13, CType(13, Short))
		Me._lblFhrs_13.Location = New System.Drawing.Point(288, 328)
		Me._lblFhrs_13.Name = "_lblFhrs_13"
		Me._lblFhrs_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_13.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_13.TabIndex = 66
		Me._lblFhrs_13.Text = "lblFhrs"
		Me._lblFhrs_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_13
		'
		Me._lblMhrs_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_13, CType(13, Short))
		Me._lblMhrs_13.Location = New System.Drawing.Point(240, 328)
		Me._lblMhrs_13.Name = "_lblMhrs_13"
		Me._lblMhrs_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_13.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_13.TabIndex = 65
		Me._lblMhrs_13.Text = "lblMhrs"
		Me._lblMhrs_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_12
		'
		Me._lblFhrs_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_12, CType(12, Short))
		Me._lblFhrs_12.Location = New System.Drawing.Point(288, 304)
		Me._lblFhrs_12.Name = "_lblFhrs_12"
		Me._lblFhrs_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_12.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_12.TabIndex = 64
		Me._lblFhrs_12.Text = "lblFhrs"
		Me._lblFhrs_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_12
		'
		Me._lblMhrs_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_12, CType(12, Short))
		Me._lblMhrs_12.Location = New System.Drawing.Point(240, 304)
		Me._lblMhrs_12.Name = "_lblMhrs_12"
		Me._lblMhrs_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_12.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_12.TabIndex = 63
		Me._lblMhrs_12.Text = "lblMhrs"
		Me._lblMhrs_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_11
		'
		Me._lblFhrs_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_11, CType(11, Short))
		Me._lblFhrs_11.Location = New System.Drawing.Point(288, 280)
		Me._lblFhrs_11.Name = "_lblFhrs_11"
		Me._lblFhrs_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_11.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_11.TabIndex = 62
		Me._lblFhrs_11.Text = "lblFhrs"
		Me._lblFhrs_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_11
		'
		Me._lblMhrs_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_11, CType(11, Short))
		Me._lblMhrs_11.Location = New System.Drawing.Point(240, 280)
		Me._lblMhrs_11.Name = "_lblMhrs_11"
		Me._lblMhrs_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_11.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_11.TabIndex = 61
		Me._lblMhrs_11.Text = "lblMhrs"
		Me._lblMhrs_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_10
		'
		Me._lblFhrs_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_10, CType(10, Short))
		Me._lblFhrs_10.Location = New System.Drawing.Point(288, 256)
		Me._lblFhrs_10.Name = "_lblFhrs_10"
		Me._lblFhrs_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_10.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_10.TabIndex = 60
		Me._lblFhrs_10.Text = "lblFhrs"
		Me._lblFhrs_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_10
		'
		Me._lblMhrs_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_10, CType(10, Short))
		Me._lblMhrs_10.Location = New System.Drawing.Point(240, 256)
		Me._lblMhrs_10.Name = "_lblMhrs_10"
		Me._lblMhrs_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_10.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_10.TabIndex = 59
		Me._lblMhrs_10.Text = "lblMhrs"
		Me._lblMhrs_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_9
		'
		Me._lblFhrs_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_9, CType(9, Short))
		Me._lblFhrs_9.Location = New System.Drawing.Point(288, 232)
		Me._lblFhrs_9.Name = "_lblFhrs_9"
		Me._lblFhrs_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_9.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_9.TabIndex = 58
		Me._lblFhrs_9.Text = "lblFhrs"
		Me._lblFhrs_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_9
		'
		Me._lblMhrs_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_9, CType(9, Short))
		Me._lblMhrs_9.Location = New System.Drawing.Point(240, 232)
		Me._lblMhrs_9.Name = "_lblMhrs_9"
		Me._lblMhrs_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_9.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_9.TabIndex = 57
		Me._lblMhrs_9.Text = "lblMhrs"
		Me._lblMhrs_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_8
		'
		Me._lblFhrs_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_8, CType(8, Short))
		Me._lblFhrs_8.Location = New System.Drawing.Point(288, 208)
		Me._lblFhrs_8.Name = "_lblFhrs_8"
		Me._lblFhrs_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_8.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_8.TabIndex = 56
		Me._lblFhrs_8.Text = "lblFhrs"
		Me._lblFhrs_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_8
		'
		Me._lblMhrs_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_8, CType(8, Short))
		Me._lblMhrs_8.Location = New System.Drawing.Point(240, 208)
		Me._lblMhrs_8.Name = "_lblMhrs_8"
		Me._lblMhrs_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_8.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_8.TabIndex = 55
		Me._lblMhrs_8.Text = "lblMhrs"
		Me._lblMhrs_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_7
		'
		Me._lblFhrs_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_7, CType(7, Short))
		Me._lblFhrs_7.Location = New System.Drawing.Point(288, 184)
		Me._lblFhrs_7.Name = "_lblFhrs_7"
		Me._lblFhrs_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_7.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_7.TabIndex = 54
		Me._lblFhrs_7.Text = "lblFhrs"
		Me._lblFhrs_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_7
		'
		Me._lblMhrs_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_7, CType(7, Short))
		Me._lblMhrs_7.Location = New System.Drawing.Point(240, 184)
		Me._lblMhrs_7.Name = "_lblMhrs_7"
		Me._lblMhrs_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_7.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_7.TabIndex = 53
		Me._lblMhrs_7.Text = "lblMhrs"
		Me._lblMhrs_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_6
		'
		Me._lblFhrs_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_6, CType(6, Short))
		Me._lblFhrs_6.Location = New System.Drawing.Point(288, 160)
		Me._lblFhrs_6.Name = "_lblFhrs_6"
		Me._lblFhrs_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_6.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_6.TabIndex = 52
		Me._lblFhrs_6.Text = "lblFhrs"
		Me._lblFhrs_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_6
		'
		Me._lblMhrs_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_6, CType(6, Short))
		Me._lblMhrs_6.Location = New System.Drawing.Point(240, 160)
		Me._lblMhrs_6.Name = "_lblMhrs_6"
		Me._lblMhrs_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_6.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_6.TabIndex = 51
		Me._lblMhrs_6.Text = "lblMhrs"
		Me._lblMhrs_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_5
		'
		Me._lblFhrs_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_5, CType(5, Short))
		Me._lblFhrs_5.Location = New System.Drawing.Point(288, 136)
		Me._lblFhrs_5.Name = "_lblFhrs_5"
		Me._lblFhrs_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_5.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_5.TabIndex = 50
		Me._lblFhrs_5.Text = "lblFhrs"
		Me._lblFhrs_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_5
		'
		Me._lblMhrs_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_5, CType(5, Short))
		Me._lblMhrs_5.Location = New System.Drawing.Point(240, 136)
		Me._lblMhrs_5.Name = "_lblMhrs_5"
		Me._lblMhrs_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_5.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_5.TabIndex = 49
		Me._lblMhrs_5.Text = "lblMhrs"
		Me._lblMhrs_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_4
		'
		Me._lblFhrs_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_4, CType(4, Short))
		Me._lblFhrs_4.Location = New System.Drawing.Point(288, 112)
		Me._lblFhrs_4.Name = "_lblFhrs_4"
		Me._lblFhrs_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_4.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_4.TabIndex = 48
		Me._lblFhrs_4.Text = "lblFhrs"
		Me._lblFhrs_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_4
		'
		Me._lblMhrs_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_4, CType(4, Short))
		Me._lblMhrs_4.Location = New System.Drawing.Point(240, 112)
		Me._lblMhrs_4.Name = "_lblMhrs_4"
		Me._lblMhrs_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_4.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_4.TabIndex = 47
		Me._lblMhrs_4.Text = "lblMhrs"
		Me._lblMhrs_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_3
		'
		Me._lblFhrs_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_3, CType(3, Short))
		Me._lblFhrs_3.Location = New System.Drawing.Point(288, 88)
		Me._lblFhrs_3.Name = "_lblFhrs_3"
		Me._lblFhrs_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_3.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_3.TabIndex = 46
		Me._lblFhrs_3.Text = "lblFhrs"
		Me._lblFhrs_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_3
		'
		Me._lblMhrs_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_3, CType(3, Short))
		Me._lblMhrs_3.Location = New System.Drawing.Point(240, 88)
		Me._lblMhrs_3.Name = "_lblMhrs_3"
		Me._lblMhrs_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_3.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_3.TabIndex = 45
		Me._lblMhrs_3.Text = "lblMhrs"
		Me._lblMhrs_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_2
		'
		Me._lblFhrs_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_2, CType(2, Short))
		Me._lblFhrs_2.Location = New System.Drawing.Point(288, 64)
		Me._lblFhrs_2.Name = "_lblFhrs_2"
		Me._lblFhrs_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_2.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_2.TabIndex = 44
		Me._lblFhrs_2.Text = "lblFhrs"
		Me._lblFhrs_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_2
		'
		Me._lblMhrs_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_2, CType(2, Short))
		Me._lblMhrs_2.Location = New System.Drawing.Point(240, 64)
		Me._lblMhrs_2.Name = "_lblMhrs_2"
		Me._lblMhrs_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_2.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_2.TabIndex = 43
		Me._lblMhrs_2.Text = "lblMhrs"
		Me._lblMhrs_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblFhrs_1
		'
		Me._lblFhrs_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFhrs_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFhrs_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFhrs_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhrs.SetIndex(Me._lblFhrs_1, CType(1, Short))
		Me._lblFhrs_1.Location = New System.Drawing.Point(288, 40)
		Me._lblFhrs_1.Name = "_lblFhrs_1"
		Me._lblFhrs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFhrs_1.Size = New System.Drawing.Size(41, 17)
		Me._lblFhrs_1.TabIndex = 42
		Me._lblFhrs_1.Text = "lblFhrs"
		Me._lblFhrs_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_lblMhrs_1
		'
		Me._lblMhrs_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblMhrs_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMhrs_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMhrs_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMhrs.SetIndex(Me._lblMhrs_1, CType(1, Short))
		Me._lblMhrs_1.Location = New System.Drawing.Point(240, 40)
		Me._lblMhrs_1.Name = "_lblMhrs_1"
		Me._lblMhrs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMhrs_1.Size = New System.Drawing.Size(41, 17)
		Me._lblMhrs_1.TabIndex = 41
		Me._lblMhrs_1.Text = "lblMhrs"
		Me._lblMhrs_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(817, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(121, 17)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Child's Age Bracket"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(334, 16)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(46, 17)
		Me.Label11.TabIndex = 102
		Me.Label11.Text = "DSL Hrs"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'ActiveResizerDotNet1
		'
		Me.ActiveResizerDotNet1.BackgroundImage = CType(resources.GetObject("ActiveResizerDotNet1.BackgroundImage"), System.Drawing.Image)
		Me.ActiveResizerDotNet1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.ActiveResizerDotNet1.Location = New System.Drawing.Point(38, 679)
		Me.ActiveResizerDotNet1.Name = "ActiveResizerDotNet1"
		Me.ActiveResizerDotNet1.ScreenHeightDesignTime = 1440
		Me.ActiveResizerDotNet1.ScreenWidthDesignTime = 2560
		Me.ActiveResizerDotNet1.Size = New System.Drawing.Size(35, 26)
		Me.ActiveResizerDotNet1.TabIndex = 14
		Me.ActiveResizerDotNet1.Visible = False
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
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
		'frmHrlyAnnual
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1106, 717)
		Me.Controls.Add(Me.ActiveResizerDotNet1)
		Me.Controls.Add(Me.sftmStDate)
		Me.Controls.Add(Me._Check1_26)
		Me.Controls.Add(Me._Check1_25)
		Me.Controls.Add(Me._Check1_24)
		Me.Controls.Add(Me._Check1_23)
		Me.Controls.Add(Me._Check1_22)
		Me.Controls.Add(Me._Check1_21)
		Me.Controls.Add(Me._Check1_20)
		Me.Controls.Add(Me._Check1_19)
		Me.Controls.Add(Me._Check1_18)
		Me.Controls.Add(Me._Check1_17)
		Me.Controls.Add(Me._Check1_16)
		Me.Controls.Add(Me._Check1_15)
		Me.Controls.Add(Me._Check1_14)
		Me.Controls.Add(Me._Check1_13)
		Me.Controls.Add(Me._Check1_12)
		Me.Controls.Add(Me._Check1_11)
		Me.Controls.Add(Me._Check1_10)
		Me.Controls.Add(Me._Check1_9)
		Me.Controls.Add(Me._Check1_8)
		Me.Controls.Add(Me._Check1_7)
		Me.Controls.Add(Me._Check1_6)
		Me.Controls.Add(Me._Check1_5)
		Me.Controls.Add(Me._Check1_4)
		Me.Controls.Add(Me._Check1_3)
		Me.Controls.Add(Me._Check1_2)
		Me.Controls.Add(Me._Check1_1)
		Me.Controls.Add(Me._Command1_3)
		Me.Controls.Add(Me._Command1_0)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me._Command2_26)
		Me.Controls.Add(Me._Command2_25)
		Me.Controls.Add(Me._Command2_24)
		Me.Controls.Add(Me._Command2_23)
		Me.Controls.Add(Me._Command2_22)
		Me.Controls.Add(Me._Command2_21)
		Me.Controls.Add(Me._Command2_20)
		Me.Controls.Add(Me._Command2_19)
		Me.Controls.Add(Me._Command2_18)
		Me.Controls.Add(Me._Command2_17)
		Me.Controls.Add(Me._Command2_16)
		Me.Controls.Add(Me._Command2_15)
		Me.Controls.Add(Me._Command2_14)
		Me.Controls.Add(Me._Command2_13)
		Me.Controls.Add(Me._Command2_12)
		Me.Controls.Add(Me._Command2_11)
		Me.Controls.Add(Me._Command2_10)
		Me.Controls.Add(Me._Command2_9)
		Me.Controls.Add(Me._Command2_8)
		Me.Controls.Add(Me._Command2_7)
		Me.Controls.Add(Me._Command2_6)
		Me.Controls.Add(Me._Command2_5)
		Me.Controls.Add(Me._Command2_4)
		Me.Controls.Add(Me._Command2_3)
		Me.Controls.Add(Me._Command2_2)
		Me.Controls.Add(Me._Command2_1)
		Me.Controls.Add(Me._Command1_2)
		Me.Controls.Add(Me._Command1_1)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.DisplayF2book2)
		Me.Controls.Add(Me.DisplayF1Book)
		Me.Controls.Add(Me.F1Book1)
		Me.Controls.Add(Me.Image1)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me._lblDate_1)
		Me.Controls.Add(Me._lblDate_2)
		Me.Controls.Add(Me._lblDate_3)
		Me.Controls.Add(Me._lblDate_4)
		Me.Controls.Add(Me._lblDate_5)
		Me.Controls.Add(Me._lblDate_6)
		Me.Controls.Add(Me._lblDate_7)
		Me.Controls.Add(Me._lblDate_8)
		Me.Controls.Add(Me._lblDate_9)
		Me.Controls.Add(Me._lblDate_10)
		Me.Controls.Add(Me._lblDate_11)
		Me.Controls.Add(Me._lblDate_12)
		Me.Controls.Add(Me._lblDate_13)
		Me.Controls.Add(Me._lblDate_14)
		Me.Controls.Add(Me._lblDate_15)
		Me.Controls.Add(Me._lblDate_16)
		Me.Controls.Add(Me._lblDate_17)
		Me.Controls.Add(Me._lblDate_18)
		Me.Controls.Add(Me._lblDate_19)
		Me.Controls.Add(Me._lblDate_20)
		Me.Controls.Add(Me._lblDate_21)
		Me.Controls.Add(Me._lblDate_22)
		Me.Controls.Add(Me._lblDate_23)
		Me.Controls.Add(Me._lblDate_24)
		Me.Controls.Add(Me._lblDate_25)
		Me.Controls.Add(Me._lblDate_26)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me._lblDSLhrs_26)
		Me.Controls.Add(Me._lblDSLhrs_25)
		Me.Controls.Add(Me._lblDSLhrs_24)
		Me.Controls.Add(Me._lblDSLhrs_23)
		Me.Controls.Add(Me._lblDSLhrs_22)
		Me.Controls.Add(Me._lblDSLhrs_21)
		Me.Controls.Add(Me._lblDSLhrs_20)
		Me.Controls.Add(Me._lblDSLhrs_19)
		Me.Controls.Add(Me._lblDSLhrs_18)
		Me.Controls.Add(Me._lblDSLhrs_17)
		Me.Controls.Add(Me._lblDSLhrs_16)
		Me.Controls.Add(Me._lblDSLhrs_15)
		Me.Controls.Add(Me._lblDSLhrs_14)
		Me.Controls.Add(Me._lblDSLhrs_13)
		Me.Controls.Add(Me._lblDSLhrs_12)
		Me.Controls.Add(Me._lblDSLhrs_11)
		Me.Controls.Add(Me._lblDSLhrs_10)
		Me.Controls.Add(Me._lblDSLhrs_9)
		Me.Controls.Add(Me._lblDSLhrs_8)
		Me.Controls.Add(Me._lblDSLhrs_7)
		Me.Controls.Add(Me._lblDSLhrs_6)
		Me.Controls.Add(Me._lblDSLhrs_5)
		Me.Controls.Add(Me._lblDSLhrs_4)
		Me.Controls.Add(Me._lblDSLhrs_3)
		Me.Controls.Add(Me._lblDSLhrs_2)
		Me.Controls.Add(Me._lblDSLhrs_1)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me._lblFhrs_26)
		Me.Controls.Add(Me._lblMhrs_26)
		Me.Controls.Add(Me._lblFhrs_25)
		Me.Controls.Add(Me._lblMhrs_25)
		Me.Controls.Add(Me._lblFhrs_24)
		Me.Controls.Add(Me._lblMhrs_24)
		Me.Controls.Add(Me._lblFhrs_23)
		Me.Controls.Add(Me._lblMhrs_23)
		Me.Controls.Add(Me._lblFhrs_22)
		Me.Controls.Add(Me._lblMhrs_22)
		Me.Controls.Add(Me._lblFhrs_21)
		Me.Controls.Add(Me._lblMhrs_21)
		Me.Controls.Add(Me._lblFhrs_20)
		Me.Controls.Add(Me._lblMhrs_20)
		Me.Controls.Add(Me._lblFhrs_19)
		Me.Controls.Add(Me._lblMhrs_19)
		Me.Controls.Add(Me._lblFhrs_18)
		Me.Controls.Add(Me._lblMhrs_18)
		Me.Controls.Add(Me._lblFhrs_17)
		Me.Controls.Add(Me._lblMhrs_17)
		Me.Controls.Add(Me._lblFhrs_16)
		Me.Controls.Add(Me._lblMhrs_16)
		Me.Controls.Add(Me._lblFhrs_15)
		Me.Controls.Add(Me._lblMhrs_15)
		Me.Controls.Add(Me._lblFhrs_14)
		Me.Controls.Add(Me._lblMhrs_14)
		Me.Controls.Add(Me._lblFhrs_13)
		Me.Controls.Add(Me._lblMhrs_13)
		Me.Controls.Add(Me._lblFhrs_12)
		Me.Controls.Add(Me._lblMhrs_12)
		Me.Controls.Add(Me._lblFhrs_11)
		Me.Controls.Add(Me._lblMhrs_11)
		Me.Controls.Add(Me._lblFhrs_10)
		Me.Controls.Add(Me._lblMhrs_10)
		Me.Controls.Add(Me._lblFhrs_9)
		Me.Controls.Add(Me._lblMhrs_9)
		Me.Controls.Add(Me._lblFhrs_8)
		Me.Controls.Add(Me._lblMhrs_8)
		Me.Controls.Add(Me._lblFhrs_7)
		Me.Controls.Add(Me._lblMhrs_7)
		Me.Controls.Add(Me._lblFhrs_6)
		Me.Controls.Add(Me._lblMhrs_6)
		Me.Controls.Add(Me._lblFhrs_5)
		Me.Controls.Add(Me._lblMhrs_5)
		Me.Controls.Add(Me._lblFhrs_4)
		Me.Controls.Add(Me._lblMhrs_4)
		Me.Controls.Add(Me._lblFhrs_3)
		Me.Controls.Add(Me._lblMhrs_3)
		Me.Controls.Add(Me._lblFhrs_2)
		Me.Controls.Add(Me._lblMhrs_2)
		Me.Controls.Add(Me._lblFhrs_1)
		Me.Controls.Add(Me._lblMhrs_1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(11, 11)
		Me.Name = "frmHrlyAnnual"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Alvotra Parenting Time Calculator®"
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.sftmStDate, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		CType(Me.F1Book2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DisplayF2book2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DisplayF1Book, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.F1Book1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblDSLhrs, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFhrs, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblMhrs, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
