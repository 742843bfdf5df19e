<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPTANNUALForm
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
	Public WithEvents ckNoteMode As System.Windows.Forms.CheckBox
	Public WithEvents _Command1_3 As System.Windows.Forms.Button
	Public WithEvents _Command1_2 As System.Windows.Forms.Button
	Public WithEvents _Command1_1 As System.Windows.Forms.Button
	Public WithEvents _Command1_0 As System.Windows.Forms.Button
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents F1Book2 As AxVCF150.AxF1Book
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label2_3 As System.Windows.Forms.Label
	Public WithEvents _Label2_4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents DisplayF2book2 As AxVCF150.AxF1Book
	Public WithEvents DisplayF1Book As AxVCF150.AxF1Book
	Public WithEvents F1Book1 As AxVCF150.AxF1Book
	Public WithEvents gtdTransferTime As AxSftMaskLib70.AxSftMask
	Public WithEvents cmdSaveNote As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents txtNote As System.Windows.Forms.TextBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblExcTime As System.Windows.Forms.Label
	Public WithEvents _Label4_3 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Label4_2 As System.Windows.Forms.Label
	Public WithEvents _Label4_1 As System.Windows.Forms.Label
	Public WithEvents _Label4_0 As System.Windows.Forms.Label
	Public WithEvents lblDate As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label4 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPTANNUALForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ckNoteMode = New System.Windows.Forms.CheckBox()
        Me.lblExcTime = New System.Windows.Forms.Label()
        Me._Command1_3 = New System.Windows.Forms.Button()
        Me._Command1_2 = New System.Windows.Forms.Button()
        Me._Command1_1 = New System.Windows.Forms.Button()
        Me._Command1_0 = New System.Windows.Forms.Button()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.F1Book2 = New AxVCF150.AxF1Book()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me._Label2_4 = New System.Windows.Forms.Label()
        Me.DisplayF2book2 = New AxVCF150.AxF1Book()
        Me.DisplayF1Book = New AxVCF150.AxF1Book()
        Me.F1Book1 = New AxVCF150.AxF1Book()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._Label4_2 = New System.Windows.Forms.Label()
        Me._Label4_0 = New System.Windows.Forms.Label()
        Me.gtdTransferTime = New AxSftMaskLib70.AxSftMask()
        Me.cmdSaveNote = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._Label4_3 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._Label4_1 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label4 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ActiveResizerDotNet1 = New ActiveResizerDotNet.ActiveResizerDotNet()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Frame1.SuspendLayout()
        CType(Me.F1Book2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayF2book2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayF1Book, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1Book1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me.gtdTransferTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ckNoteMode
        '
        Me.ckNoteMode.BackColor = System.Drawing.SystemColors.Control
        Me.ckNoteMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNoteMode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNoteMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckNoteMode.Location = New System.Drawing.Point(108, 3)
        Me.ckNoteMode.Name = "ckNoteMode"
        Me.ckNoteMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckNoteMode.Size = New System.Drawing.Size(73, 26)
        Me.ckNoteMode.TabIndex = 30
        Me.ckNoteMode.Text = "Note Mode"
        Me.ToolTip1.SetToolTip(Me.ckNoteMode, "When checked it turns off changing the custodian when clicking on a day")
        Me.ckNoteMode.UseVisualStyleBackColor = False
        '
        'lblExcTime
        '
        Me.lblExcTime.BackColor = System.Drawing.Color.Transparent
        Me.lblExcTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExcTime.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcTime.ForeColor = System.Drawing.Color.Blue
        Me.lblExcTime.Location = New System.Drawing.Point(8, 53)
        Me.lblExcTime.Name = "lblExcTime"
        Me.lblExcTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExcTime.Size = New System.Drawing.Size(73, 14)
        Me.lblExcTime.TabIndex = 29
        Me.lblExcTime.Text = "Apply Default"
        Me.lblExcTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblExcTime, "Click here to apply the default exchange time")
        '
        '_Command1_3
        '
        Me._Command1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_3, CType(3, Short))
        Me._Command1_3.Location = New System.Drawing.Point(396, 4)
        Me._Command1_3.Name = "_Command1_3"
        Me._Command1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_3.Size = New System.Drawing.Size(101, 23)
        Me._Command1_3.TabIndex = 12
        Me._Command1_3.Text = "Templates"
        Me._Command1_3.UseVisualStyleBackColor = False
        '
        '_Command1_2
        '
        Me._Command1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_2, CType(2, Short))
        Me._Command1_2.Location = New System.Drawing.Point(8, 4)
        Me._Command1_2.Name = "_Command1_2"
        Me._Command1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_2.Size = New System.Drawing.Size(97, 21)
        Me._Command1_2.TabIndex = 10
        Me._Command1_2.Text = "Change name"
        Me._Command1_2.UseVisualStyleBackColor = False
        '
        '_Command1_1
        '
        Me._Command1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_1, CType(1, Short))
        Me._Command1_1.Location = New System.Drawing.Point(504, 4)
        Me._Command1_1.Name = "_Command1_1"
        Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_1.Size = New System.Drawing.Size(81, 23)
        Me._Command1_1.TabIndex = 9
        Me._Command1_1.Text = "Clone from"
        Me._Command1_1.UseVisualStyleBackColor = False
        '
        '_Command1_0
        '
        Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
        Me._Command1_0.Location = New System.Drawing.Point(592, 4)
        Me._Command1_0.Name = "_Command1_0"
        Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_0.Size = New System.Drawing.Size(121, 23)
        Me._Command1_0.TabIndex = 8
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
        Me.Combo1.Items.AddRange(New Object() {"Jan-Feb-Mar", "Apr-May-Jun", "Jul-Aug-Sep", "Oct-Nov-Dec"})
        Me.Combo1.Location = New System.Drawing.Point(292, 4)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(97, 23)
        Me.Combo1.TabIndex = 1
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Command2)
        Me.Frame1.Controls.Add(Me.F1Book2)
        Me.Frame1.Controls.Add(Me._Label2_1)
        Me.Frame1.Controls.Add(Me._Label2_0)
        Me.Frame1.Controls.Add(Me._Label2_3)
        Me.Frame1.Controls.Add(Me._Label2_4)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(56, 560)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(289, 113)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Legend - (double click to change)"
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(216, 32)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(33, 20)
        Me.Command2.TabIndex = 15
        Me.Command2.UseVisualStyleBackColor = False
        '
        'F1Book2
        '
        Me.F1Book2.Location = New System.Drawing.Point(24, 24)
        Me.F1Book2.Name = "F1Book2"
        Me.F1Book2.OcxState = CType(resources.GetObject("F1Book2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.F1Book2.Size = New System.Drawing.Size(41, 70)
        Me.F1Book2.TabIndex = 11
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.Color.Transparent
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
        Me._Label2_1.Location = New System.Drawing.Point(88, 72)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(177, 17)
        Me._Label2_1.TabIndex = 31
        Me._Label2_1.Text = "Third party time"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.Color.Transparent
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(192, 10)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(89, 17)
        Me._Label2_0.TabIndex = 14
        Me._Label2_0.Text = "Holidays"
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label2_3
        '
        Me._Label2_3.BackColor = System.Drawing.Color.Transparent
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_3, CType(3, Short))
        Me._Label2_3.Location = New System.Drawing.Point(88, 24)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(89, 17)
        Me._Label2_3.TabIndex = 7
        Me._Label2_3.Text = "Father's time"
        '
        '_Label2_4
        '
        Me._Label2_4.BackColor = System.Drawing.Color.Transparent
        Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_4, CType(4, Short))
        Me._Label2_4.Location = New System.Drawing.Point(88, 48)
        Me._Label2_4.Name = "_Label2_4"
        Me._Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_4.Size = New System.Drawing.Size(113, 17)
        Me._Label2_4.TabIndex = 6
        Me._Label2_4.Text = "Mother's time"
        '
        'DisplayF2book2
        '
        Me.DisplayF2book2.Location = New System.Drawing.Point(392, 560)
        Me.DisplayF2book2.Name = "DisplayF2book2"
        Me.DisplayF2book2.OcxState = CType(resources.GetObject("DisplayF2book2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.DisplayF2book2.Size = New System.Drawing.Size(321, 113)
        Me.DisplayF2book2.TabIndex = 4
        '
        'DisplayF1Book
        '
        Me.DisplayF1Book.Location = New System.Drawing.Point(8, 100)
        Me.DisplayF1Book.Name = "DisplayF1Book"
        Me.DisplayF1Book.OcxState = CType(resources.GetObject("DisplayF1Book.OcxState"), System.Windows.Forms.AxHost.State)
        Me.DisplayF1Book.Size = New System.Drawing.Size(705, 457)
        Me.DisplayF1Book.TabIndex = 3
        '
        'F1Book1
        '
        Me.F1Book1.Location = New System.Drawing.Point(218, 563)
        Me.F1Book1.Name = "F1Book1"
        Me.F1Book1.OcxState = CType(resources.GetObject("F1Book1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.F1Book1.Size = New System.Drawing.Size(201, 113)
        Me.F1Book1.TabIndex = 0
        Me.F1Book1.Visible = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._Label4_2)
        Me.Frame2.Controls.Add(Me._Label4_0)
        Me.Frame2.Controls.Add(Me.gtdTransferTime)
        Me.Frame2.Controls.Add(Me.cmdSaveNote)
        Me.Frame2.Controls.Add(Me.Command4)
        Me.Frame2.Controls.Add(Me.txtNote)
        Me.Frame2.Controls.Add(Me.Command3)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.lblExcTime)
        Me.Frame2.Controls.Add(Me._Label4_3)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me._Label4_1)
        Me.Frame2.Controls.Add(Me.lblDate)
        Me.Frame2.Enabled = False
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 29)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(705, 70)
        Me.Frame2.TabIndex = 17
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Daily Notes"
        '
        '_Label4_2
        '
        Me._Label4_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.SetIndex(Me._Label4_2, CType(2, Short))
        Me._Label4_2.Location = New System.Drawing.Point(248, 10)
        Me._Label4_2.Name = "_Label4_2"
        Me._Label4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_2.Size = New System.Drawing.Size(33, 17)
        Me._Label4_2.TabIndex = 24
        Me._Label4_2.Text = "Note:"
        Me._Label4_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.SetIndex(Me._Label4_0, CType(0, Short))
        Me._Label4_0.Location = New System.Drawing.Point(8, 14)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(33, 14)
        Me._Label4_0.TabIndex = 22
        Me._Label4_0.Text = "Date:"
        Me._Label4_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'gtdTransferTime
        '
        Me.gtdTransferTime.DataSource = Nothing
        Me.gtdTransferTime.Location = New System.Drawing.Point(88, 36)
        Me.gtdTransferTime.Name = "gtdTransferTime"
        Me.gtdTransferTime.OcxState = CType(resources.GetObject("gtdTransferTime.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gtdTransferTime.Size = New System.Drawing.Size(73, 20)
        Me.gtdTransferTime.TabIndex = 20
        '
        'cmdSaveNote
        '
        Me.cmdSaveNote.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveNote.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveNote.Location = New System.Drawing.Point(628, 38)
        Me.cmdSaveNote.Name = "cmdSaveNote"
        Me.cmdSaveNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveNote.Size = New System.Drawing.Size(69, 23)
        Me.cmdSaveNote.TabIndex = 26
        Me.cmdSaveNote.Text = "Save Note"
        Me.cmdSaveNote.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(171, 35)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(40, 20)
        Me.Command4.TabIndex = 25
        Me.Command4.Text = "Set Defaults"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'txtNote
        '
        Me.txtNote.AcceptsReturn = True
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNote.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNote.Location = New System.Drawing.Point(280, 13)
        Me.txtNote.MaxLength = 255
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(337, 45)
        Me.txtNote.TabIndex = 19
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(628, 10)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(69, 23)
        Me.Command3.TabIndex = 18
        Me.Command3.Text = "Clear?"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(280, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(337, 11)
        Me.Label5.TabIndex = 32
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label4_3
        '
        Me._Label4_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.SetIndex(Me._Label4_3, CType(3, Short))
        Me._Label4_3.Location = New System.Drawing.Point(224, 25)
        Me._Label4_3.Name = "_Label4_3"
        Me._Label4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_3.Size = New System.Drawing.Size(57, 12)
        Me._Label4_3.TabIndex = 28
        Me._Label4_3.Text = "(255 chars)"
        Me._Label4_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(224, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(49, 17)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "255 left"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label4_1
        '
        Me._Label4_1.BackColor = System.Drawing.Color.Transparent
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.SetIndex(Me._Label4_1, CType(1, Short))
        Me._Label4_1.Location = New System.Drawing.Point(8, 32)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(77, 17)
        Me._Label4_1.TabIndex = 23
        Me._Label4_1.Text = "ExchangeTime:"
        Me._Label4_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate.Location = New System.Drawing.Point(56, 14)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(97, 17)
        Me.lblDate.TabIndex = 21
        Me.lblDate.Text = "n/a"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(180, 18)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(109, 14)
        Me._Label1_1.TabIndex = 13
        Me._Label1_1.Text = "Click for next quarter "
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(168, 0)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(121, 17)
        Me._Label1_0.TabIndex = 2
        Me._Label1_0.Text = "Months to Display: "
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 576)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(27, 25)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ActiveResizerDotNet1
        '
        Me.ActiveResizerDotNet1.BackgroundImage = CType(resources.GetObject("ActiveResizerDotNet1.BackgroundImage"), System.Drawing.Image)
        Me.ActiveResizerDotNet1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ActiveResizerDotNet1.Location = New System.Drawing.Point(8, 640)
        Me.ActiveResizerDotNet1.Name = "ActiveResizerDotNet1"
        Me.ActiveResizerDotNet1.ScreenHeightDesignTime = CType(1440, UInteger)
        Me.ActiveResizerDotNet1.ScreenWidthDesignTime = CType(2560, UInteger)
        Me.ActiveResizerDotNet1.Size = New System.Drawing.Size(30, 32)
        Me.ActiveResizerDotNet1.TabIndex = 33
        Me.ActiveResizerDotNet1.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(218, 92)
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
        Me.ToolStripMenuItem2.Text = "All to Mom"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItem3.Text = "All to Father "
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItem4.Text = "No-one Has Custody"
        '
        'frmPTANNUALForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(718, 677)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.ActiveResizerDotNet1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ckNoteMode)
        Me.Controls.Add(Me._Command1_3)
        Me.Controls.Add(Me._Command1_2)
        Me.Controls.Add(Me._Command1_1)
        Me.Controls.Add(Me._Command1_0)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.DisplayF2book2)
        Me.Controls.Add(Me.DisplayF1Book)
        Me.Controls.Add(Me.F1Book1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 11)
        Me.Name = "frmPTANNUALForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Alvotra Parenting Time Calculator®"
        Me.Frame1.ResumeLayout(False)
        CType(Me.F1Book2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayF2book2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayF1Book, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1Book1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.gtdTransferTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ActiveResizerDotNet1 As ActiveResizerDotNet.ActiveResizerDotNet
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
#End Region
End Class
