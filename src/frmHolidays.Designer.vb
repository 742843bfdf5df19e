<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmHolidays
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
		Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
		Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
		Me._cmdGetHolidayFName_3 = New System.Windows.Forms.Button()
		Me._Command1_2 = New System.Windows.Forms.Button()
		Me.SSTab1 = New System.Windows.Forms.TabControl()
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me._lable4_4 = New System.Windows.Forms.Label()
		Me._Label1_1 = New System.Windows.Forms.Label()
		Me._Label2_3 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_0 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_0 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_0 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_1 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_1 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_1 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_2 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_2 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_2 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_3 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_3 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_3 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_4 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_4 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_4 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_5 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_5 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_5 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_6 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_6 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_6 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_7 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_7 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_7 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_8 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_8 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_8 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_9 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_9 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_9 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_10 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_10 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_10 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_11 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_11 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_11 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_12 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_12 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_12 = New System.Windows.Forms.Label()
		Me._chkNatHolInclude_13 = New System.Windows.Forms.CheckBox()
		Me._lblNatHolName_13 = New System.Windows.Forms.Label()
		Me._lblNatHolDate_13 = New System.Windows.Forms.Label()
		Me._Command2_0 = New System.Windows.Forms.Button()
		Me._Command2_1 = New System.Windows.Forms.Button()
		Me._lblNatHolDate_100 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me._lable4_1 = New System.Windows.Forms.Label()
		Me._Label1_3 = New System.Windows.Forms.Label()
		Me._Label2_5 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_0 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_0 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_0 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_1 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_1 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_1 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_2 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_2 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_2 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_3 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_3 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_3 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_4 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_4 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_4 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_5 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_5 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_5 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_6 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_6 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_6 = New System.Windows.Forms.Label()
		Me._chkRelJewInclude_7 = New System.Windows.Forms.CheckBox()
		Me._lblRelJewHolName_7 = New System.Windows.Forms.Label()
		Me._lblRelJewHolDate_7 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me._lable4_0 = New System.Windows.Forms.Label()
		Me._Label1_2 = New System.Windows.Forms.Label()
		Me._Label2_4 = New System.Windows.Forms.Label()
		Me._chkRelChriInclude_0 = New System.Windows.Forms.CheckBox()
		Me._lblRelChriHolName_0 = New System.Windows.Forms.Label()
		Me._lblRelChriHolDate_0 = New System.Windows.Forms.Label()
		Me._chkRelChriInclude_1 = New System.Windows.Forms.CheckBox()
		Me._lblRelChriHolName_1 = New System.Windows.Forms.Label()
		Me._lblRelChriHolDate_1 = New System.Windows.Forms.Label()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me._lable4_2 = New System.Windows.Forms.Label()
		Me._Label1_4 = New System.Windows.Forms.Label()
		Me._Label2_6 = New System.Windows.Forms.Label()
		Me._chkRelIslaInclude_0 = New System.Windows.Forms.CheckBox()
		Me._lblRelIslaHolName_0 = New System.Windows.Forms.Label()
		Me._lblRelIslaHolDate_0 = New System.Windows.Forms.Label()
		Me._chkRelIslaInclude_1 = New System.Windows.Forms.CheckBox()
		Me._lblRelIslaHolName_1 = New System.Windows.Forms.Label()
		Me._lblRelIslaHolDate_1 = New System.Windows.Forms.Label()
		Me._Command2_2 = New System.Windows.Forms.Button()
		Me._Command2_3 = New System.Windows.Forms.Button()
		Me._lblNatHolDate_111 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
		Me._Label2_9 = New System.Windows.Forms.Label()
		Me._Label1_5 = New System.Windows.Forms.Label()
		Me._Label2_8 = New System.Windows.Forms.Label()
		Me._chkFamInclude_0 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_0 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_0 = New AxSftMaskLib70.AxSftMask()
		Me._chkFamInclude_1 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_1 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_1 = New AxSftMaskLib70.AxSftMask()
		Me._chkFamInclude_2 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_2 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_2 = New AxSftMaskLib70.AxSftMask()
		Me._chkFamInclude_3 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_3 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_3 = New AxSftMaskLib70.AxSftMask()
		Me._chkFamInclude_4 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_4 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_4 = New AxSftMaskLib70.AxSftMask()
		Me._chkFamInclude_5 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_5 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_5 = New AxSftMaskLib70.AxSftMask()
		Me._chkFamInclude_6 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_6 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_6 = New AxSftMaskLib70.AxSftMask()
		Me._chkFamInclude_7 = New System.Windows.Forms.CheckBox()
		Me._txtFamHolName_7 = New System.Windows.Forms.TextBox()
		Me._gtFamStartDate_7 = New AxSftMaskLib70.AxSftMask()
		Me._Command1_3 = New System.Windows.Forms.Button()
		Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
		Me._Label2_2 = New System.Windows.Forms.Label()
		Me._Label1_0 = New System.Windows.Forms.Label()
		Me._Label2_0 = New System.Windows.Forms.Label()
		Me._Label2_1 = New System.Windows.Forms.Label()
		Me._chkUDInclude_0 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_0 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_0 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_0 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_1 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_1 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_1 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_1 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_2 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_2 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_2 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_2 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_3 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_3 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_3 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_3 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_4 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_4 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_4 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_4 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_5 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_5 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_5 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_5 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_6 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_6 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_6 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_6 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_7 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_7 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_7 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_7 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_8 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_8 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_8 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_8 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_9 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_9 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_9 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_9 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_10 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_10 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_10 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_10 = New AxSftMaskLib70.AxSftMask()
		Me._chkUDInclude_11 = New System.Windows.Forms.CheckBox()
		Me._txtUDHolName_11 = New System.Windows.Forms.TextBox()
		Me._gtUDStartDate_11 = New AxSftMaskLib70.AxSftMask()
		Me._gtUDEndDate_11 = New AxSftMaskLib70.AxSftMask()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me._Command1_1 = New System.Windows.Forms.Button()
		Me._Command1_0 = New System.Windows.Forms.Button()
		Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Command2 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.chkFamInclude = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.chkNatHolInclude = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.chkRelChriInclude = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.chkRelIslaInclude = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.chkRelJewInclude = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.chkUDInclude = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.cmdGetHolidayFName = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.gtFamStartDate = New AxSftMaskArray(Me.components)
		Me.gtUDEndDate = New AxSftMaskArray(Me.components)
		Me.gtUDStartDate = New AxSftMaskArray(Me.components)
		Me.lable4 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblNatHolDate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblNatHolName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblRelChriHolDate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblRelChriHolName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblRelIslaHolDate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblRelIslaHolName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblRelJewHolDate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblRelJewHolName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.txtFamHolName = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtUDHolName = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me._SSTab1_TabPage2.SuspendLayout()
		Me._SSTab1_TabPage3.SuspendLayout()
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Command2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkFamInclude, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkNatHolInclude, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkRelChriInclude, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkRelIslaInclude, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkRelJewInclude, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkUDInclude, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdGetHolidayFName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gtFamStartDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gtUDEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gtUDStartDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lable4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblNatHolDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblNatHolName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblRelChriHolDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblRelChriHolName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblRelIslaHolDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblRelIslaHolName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblRelJewHolDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblRelJewHolName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtFamHolName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtUDHolName, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_cmdGetHolidayFName_3
		'
		Me._cmdGetHolidayFName_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdGetHolidayFName_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdGetHolidayFName_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGetHolidayFName.SetIndex(Me._cmdGetHolidayFName_3, CType(3, Short))
		Me._cmdGetHolidayFName_3.Location = New System.Drawing.Point(8, 416)
		Me._cmdGetHolidayFName_3.Name = "_cmdGetHolidayFName_3"
		Me._cmdGetHolidayFName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdGetHolidayFName_3.Size = New System.Drawing.Size(130, 25)
		Me._cmdGetHolidayFName_3.TabIndex = 0
		Me._cmdGetHolidayFName_3.Text = "Open Holiday File..."
		Me._cmdGetHolidayFName_3.UseVisualStyleBackColor = False
		'
		'_Command1_2
		'
		Me._Command1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_2, CType(2, Short))
		Me._Command1_2.Location = New System.Drawing.Point(146, 416)
		Me._Command1_2.Name = "_Command1_2"
		Me._Command1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_2.Size = New System.Drawing.Size(130, 25)
		Me._Command1_2.TabIndex = 1
		Me._Command1_2.Text = "Save Holiday File..."
		Me._Command1_2.UseVisualStyleBackColor = False
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.Location = New System.Drawing.Point(8, 8)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SSTab1.Size = New System.Drawing.Size(600, 400)
		Me.SSTab1.TabIndex = 2
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me._lable4_4)
		Me._SSTab1_TabPage0.Controls.Add(Me._Label1_1)
		Me._SSTab1_TabPage0.Controls.Add(Me._Label2_3)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_0)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_0)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_0)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_1)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_1)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_1)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_2)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_2)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_2)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_3)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_3)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_3)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_4)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_4)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_4)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_5)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_5)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_5)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_6)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_6)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_6)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_7)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_7)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_7)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_8)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_8)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_8)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_9)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_9)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_9)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_10)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_10)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_10)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_11)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_11)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_11)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_12)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_12)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_12)
		Me._SSTab1_TabPage0.Controls.Add(Me._chkNatHolInclude_13)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolName_13)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_13)
		Me._SSTab1_TabPage0.Controls.Add(Me._Command2_0)
		Me._SSTab1_TabPage0.Controls.Add(Me._Command2_1)
		Me._SSTab1_TabPage0.Controls.Add(Me._lblNatHolDate_100)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(592, 374)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "National Holidays"
		'
		'_lable4_4
		'
		Me._lable4_4.BackColor = System.Drawing.SystemColors.Control
		Me._lable4_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lable4_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lable4.SetIndex(Me._lable4_4, CType(4, Short))
		Me._lable4_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lable4_4.Location = New System.Drawing.Point(8, 8)
		Me._lable4_4.Name = "_lable4_4"
		Me._lable4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lable4_4.Size = New System.Drawing.Size(50, 15)
		Me._lable4_4.TabIndex = 0
		Me._lable4_4.Text = "Include"
		'
		'_Label1_1
		'
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
		Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_1.Location = New System.Drawing.Point(64, 8)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(200, 15)
		Me._Label1_1.TabIndex = 1
		Me._Label1_1.Text = "Holiday"
		'
		'_Label2_3
		'
		Me._Label2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_3, CType(3, Short))
		Me._Label2_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_3.Location = New System.Drawing.Point(320, 8)
		Me._Label2_3.Name = "_Label2_3"
		Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_3.Size = New System.Drawing.Size(100, 15)
		Me._Label2_3.TabIndex = 2
		Me._Label2_3.Text = "Date"
		'
		'_chkNatHolInclude_0
		'
		Me._chkNatHolInclude_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_0, CType(0, Short))
		Me._chkNatHolInclude_0.Location = New System.Drawing.Point(24, 28)
		Me._chkNatHolInclude_0.Name = "_chkNatHolInclude_0"
		Me._chkNatHolInclude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_0.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_0.TabIndex = 3
		Me._chkNatHolInclude_0.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_0
		'
		Me._lblNatHolName_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_0, CType(0, Short))
		Me._lblNatHolName_0.Location = New System.Drawing.Point(64, 28)
		Me._lblNatHolName_0.Name = "_lblNatHolName_0"
		Me._lblNatHolName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_0.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_0.TabIndex = 4
		'
		'_lblNatHolDate_0
		'
		Me._lblNatHolDate_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_0, CType(0, Short))
		Me._lblNatHolDate_0.Location = New System.Drawing.Point(320, 28)
		Me._lblNatHolDate_0.Name = "_lblNatHolDate_0"
		Me._lblNatHolDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_0.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_0.TabIndex = 5
		'
		'_chkNatHolInclude_1
		'
		Me._chkNatHolInclude_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_1, CType(1, Short))
		Me._chkNatHolInclude_1.Location = New System.Drawing.Point(24, 49)
		Me._chkNatHolInclude_1.Name = "_chkNatHolInclude_1"
		Me._chkNatHolInclude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_1.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_1.TabIndex = 6
		Me._chkNatHolInclude_1.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_1
		'
		Me._lblNatHolName_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_1, CType(1, Short))
		Me._lblNatHolName_1.Location = New System.Drawing.Point(64, 49)
		Me._lblNatHolName_1.Name = "_lblNatHolName_1"
		Me._lblNatHolName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_1.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_1.TabIndex = 7
		'
		'_lblNatHolDate_1
		'
		Me._lblNatHolDate_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_1, CType(1, Short))
		Me._lblNatHolDate_1.Location = New System.Drawing.Point(320, 49)
		Me._lblNatHolDate_1.Name = "_lblNatHolDate_1"
		Me._lblNatHolDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_1.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_1.TabIndex = 8
		'
		'_chkNatHolInclude_2
		'
		Me._chkNatHolInclude_2.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_2, CType(2, Short))
		Me._chkNatHolInclude_2.Location = New System.Drawing.Point(24, 70)
		Me._chkNatHolInclude_2.Name = "_chkNatHolInclude_2"
		Me._chkNatHolInclude_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_2.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_2.TabIndex = 9
		Me._chkNatHolInclude_2.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_2
		'
		Me._lblNatHolName_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_2, CType(2, Short))
		Me._lblNatHolName_2.Location = New System.Drawing.Point(64, 70)
		Me._lblNatHolName_2.Name = "_lblNatHolName_2"
		Me._lblNatHolName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_2.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_2.TabIndex = 10
		'
		'_lblNatHolDate_2
		'
		Me._lblNatHolDate_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_2, CType(2, Short))
		Me._lblNatHolDate_2.Location = New System.Drawing.Point(320, 70)
		Me._lblNatHolDate_2.Name = "_lblNatHolDate_2"
		Me._lblNatHolDate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_2.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_2.TabIndex = 11
		'
		'_chkNatHolInclude_3
		'
		Me._chkNatHolInclude_3.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_3, CType(3, Short))
		Me._chkNatHolInclude_3.Location = New System.Drawing.Point(24, 91)
		Me._chkNatHolInclude_3.Name = "_chkNatHolInclude_3"
		Me._chkNatHolInclude_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_3.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_3.TabIndex = 12
		Me._chkNatHolInclude_3.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_3
		'
		Me._lblNatHolName_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_3, CType(3, Short))
		Me._lblNatHolName_3.Location = New System.Drawing.Point(64, 91)
		Me._lblNatHolName_3.Name = "_lblNatHolName_3"
		Me._lblNatHolName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_3.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_3.TabIndex = 13
		'
		'_lblNatHolDate_3
		'
		Me._lblNatHolDate_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_3, CType(3, Short))
		Me._lblNatHolDate_3.Location = New System.Drawing.Point(320, 91)
		Me._lblNatHolDate_3.Name = "_lblNatHolDate_3"
		Me._lblNatHolDate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_3.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_3.TabIndex = 14
		'
		'_chkNatHolInclude_4
		'
		Me._chkNatHolInclude_4.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_4, CType(4, Short))
		Me._chkNatHolInclude_4.Location = New System.Drawing.Point(24, 112)
		Me._chkNatHolInclude_4.Name = "_chkNatHolInclude_4"
		Me._chkNatHolInclude_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_4.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_4.TabIndex = 15
		Me._chkNatHolInclude_4.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_4
		'
		Me._lblNatHolName_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_4, CType(4, Short))
		Me._lblNatHolName_4.Location = New System.Drawing.Point(64, 112)
		Me._lblNatHolName_4.Name = "_lblNatHolName_4"
		Me._lblNatHolName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_4.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_4.TabIndex = 16
		'
		'_lblNatHolDate_4
		'
		Me._lblNatHolDate_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_4, CType(4, Short))
		Me._lblNatHolDate_4.Location = New System.Drawing.Point(320, 112)
		Me._lblNatHolDate_4.Name = "_lblNatHolDate_4"
		Me._lblNatHolDate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_4.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_4.TabIndex = 17
		'
		'_chkNatHolInclude_5
		'
		Me._chkNatHolInclude_5.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_5, CType(5, Short))
		Me._chkNatHolInclude_5.Location = New System.Drawing.Point(24, 133)
		Me._chkNatHolInclude_5.Name = "_chkNatHolInclude_5"
		Me._chkNatHolInclude_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_5.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_5.TabIndex = 18
		Me._chkNatHolInclude_5.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_5
		'
		Me._lblNatHolName_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_5, CType(5, Short))
		Me._lblNatHolName_5.Location = New System.Drawing.Point(64, 133)
		Me._lblNatHolName_5.Name = "_lblNatHolName_5"
		Me._lblNatHolName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_5.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_5.TabIndex = 19
		'
		'_lblNatHolDate_5
		'
		Me._lblNatHolDate_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_5, CType(5, Short))
		Me._lblNatHolDate_5.Location = New System.Drawing.Point(320, 133)
		Me._lblNatHolDate_5.Name = "_lblNatHolDate_5"
		Me._lblNatHolDate_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_5.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_5.TabIndex = 20
		'
		'_chkNatHolInclude_6
		'
		Me._chkNatHolInclude_6.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_6, CType(6, Short))
		Me._chkNatHolInclude_6.Location = New System.Drawing.Point(24, 154)
		Me._chkNatHolInclude_6.Name = "_chkNatHolInclude_6"
		Me._chkNatHolInclude_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_6.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_6.TabIndex = 21
		Me._chkNatHolInclude_6.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_6
		'
		Me._lblNatHolName_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_6, CType(6, Short))
		Me._lblNatHolName_6.Location = New System.Drawing.Point(64, 154)
		Me._lblNatHolName_6.Name = "_lblNatHolName_6"
		Me._lblNatHolName_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_6.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_6.TabIndex = 22
		'
		'_lblNatHolDate_6
		'
		Me._lblNatHolDate_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_6, CType(6, Short))
		Me._lblNatHolDate_6.Location = New System.Drawing.Point(320, 154)
		Me._lblNatHolDate_6.Name = "_lblNatHolDate_6"
		Me._lblNatHolDate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_6.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_6.TabIndex = 23
		'
		'_chkNatHolInclude_7
		'
		Me._chkNatHolInclude_7.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_7, CType(7, Short))
		Me._chkNatHolInclude_7.Location = New System.Drawing.Point(24, 175)
		Me._chkNatHolInclude_7.Name = "_chkNatHolInclude_7"
		Me._chkNatHolInclude_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_7.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_7.TabIndex = 24
		Me._chkNatHolInclude_7.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_7
		'
		Me._lblNatHolName_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_7, CType(7, Short))
		Me._lblNatHolName_7.Location = New System.Drawing.Point(64, 175)
		Me._lblNatHolName_7.Name = "_lblNatHolName_7"
		Me._lblNatHolName_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_7.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_7.TabIndex = 25
		'
		'_lblNatHolDate_7
		'
		Me._lblNatHolDate_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_7, CType(7, Short))
		Me._lblNatHolDate_7.Location = New System.Drawing.Point(320, 175)
		Me._lblNatHolDate_7.Name = "_lblNatHolDate_7"
		Me._lblNatHolDate_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_7.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_7.TabIndex = 26
		'
		'_chkNatHolInclude_8
		'
		Me._chkNatHolInclude_8.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_8, CType(8, Short))
		Me._chkNatHolInclude_8.Location = New System.Drawing.Point(24, 196)
		Me._chkNatHolInclude_8.Name = "_chkNatHolInclude_8"
		Me._chkNatHolInclude_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_8.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_8.TabIndex = 27
		Me._chkNatHolInclude_8.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_8
		'
		Me._lblNatHolName_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_8, CType(8, Short))
		Me._lblNatHolName_8.Location = New System.Drawing.Point(64, 196)
		Me._lblNatHolName_8.Name = "_lblNatHolName_8"
		Me._lblNatHolName_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_8.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_8.TabIndex = 28
		'
		'_lblNatHolDate_8
		'
		Me._lblNatHolDate_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_8, CType(8, Short))
		Me._lblNatHolDate_8.Location = New System.Drawing.Point(320, 196)
		Me._lblNatHolDate_8.Name = "_lblNatHolDate_8"
		Me._lblNatHolDate_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_8.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_8.TabIndex = 29
		'
		'_chkNatHolInclude_9
		'
		Me._chkNatHolInclude_9.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_9, CType(9, Short))
		Me._chkNatHolInclude_9.Location = New System.Drawing.Point(24, 217)
		Me._chkNatHolInclude_9.Name = "_chkNatHolInclude_9"
		Me._chkNatHolInclude_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_9.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_9.TabIndex = 30
		Me._chkNatHolInclude_9.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_9
		'
		Me._lblNatHolName_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_9, CType(9, Short))
		Me._lblNatHolName_9.Location = New System.Drawing.Point(64, 217)
		Me._lblNatHolName_9.Name = "_lblNatHolName_9"
		Me._lblNatHolName_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_9.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_9.TabIndex = 31
		'
		'_lblNatHolDate_9
		'
		Me._lblNatHolDate_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_9, CType(9, Short))
		Me._lblNatHolDate_9.Location = New System.Drawing.Point(320, 217)
		Me._lblNatHolDate_9.Name = "_lblNatHolDate_9"
		Me._lblNatHolDate_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_9.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_9.TabIndex = 32
		'
		'_chkNatHolInclude_10
		'
		Me._chkNatHolInclude_10.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_10, CType(10, Short))
		Me._chkNatHolInclude_10.Location = New System.Drawing.Point(24, 238)
		Me._chkNatHolInclude_10.Name = "_chkNatHolInclude_10"
		Me._chkNatHolInclude_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_10.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_10.TabIndex = 33
		Me._chkNatHolInclude_10.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_10
		'
		Me._lblNatHolName_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_10, CType(10, Short))
		Me._lblNatHolName_10.Location = New System.Drawing.Point(64, 238)
		Me._lblNatHolName_10.Name = "_lblNatHolName_10"
		Me._lblNatHolName_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_10.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_10.TabIndex = 34
		'
		'_lblNatHolDate_10
		'
		Me._lblNatHolDate_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_10, CType(10, Short))
		Me._lblNatHolDate_10.Location = New System.Drawing.Point(320, 238)
		Me._lblNatHolDate_10.Name = "_lblNatHolDate_10"
		Me._lblNatHolDate_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_10.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_10.TabIndex = 35
		'
		'_chkNatHolInclude_11
		'
		Me._chkNatHolInclude_11.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_11, CType(11, Short))
		Me._chkNatHolInclude_11.Location = New System.Drawing.Point(24, 259)
		Me._chkNatHolInclude_11.Name = "_chkNatHolInclude_11"
		Me._chkNatHolInclude_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_11.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_11.TabIndex = 36
		Me._chkNatHolInclude_11.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_11
		'
		Me._lblNatHolName_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_11, CType(11, Short))
		Me._lblNatHolName_11.Location = New System.Drawing.Point(64, 259)
		Me._lblNatHolName_11.Name = "_lblNatHolName_11"
		Me._lblNatHolName_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_11.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_11.TabIndex = 37
		'
		'_lblNatHolDate_11
		'
		Me._lblNatHolDate_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_11, CType(11, Short))
		Me._lblNatHolDate_11.Location = New System.Drawing.Point(320, 259)
		Me._lblNatHolDate_11.Name = "_lblNatHolDate_11"
		Me._lblNatHolDate_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_11.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_11.TabIndex = 38
		'
		'_chkNatHolInclude_12
		'
		Me._chkNatHolInclude_12.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_12, CType(12, Short))
		Me._chkNatHolInclude_12.Location = New System.Drawing.Point(24, 280)
		Me._chkNatHolInclude_12.Name = "_chkNatHolInclude_12"
		Me._chkNatHolInclude_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_12.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_12.TabIndex = 39
		Me._chkNatHolInclude_12.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_12
		'
		Me._lblNatHolName_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_12, CType(12, Short))
		Me._lblNatHolName_12.Location = New System.Drawing.Point(64, 280)
		Me._lblNatHolName_12.Name = "_lblNatHolName_12"
		Me._lblNatHolName_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_12.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_12.TabIndex = 40
		'
		'_lblNatHolDate_12
		'
		Me._lblNatHolDate_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_12, CType(12, Short))
		Me._lblNatHolDate_12.Location = New System.Drawing.Point(320, 280)
		Me._lblNatHolDate_12.Name = "_lblNatHolDate_12"
		Me._lblNatHolDate_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_12.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_12.TabIndex = 41
		'
		'_chkNatHolInclude_13
		'
		Me._chkNatHolInclude_13.BackColor = System.Drawing.SystemColors.Control
		Me._chkNatHolInclude_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkNatHolInclude_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNatHolInclude.SetIndex(Me._chkNatHolInclude_13, CType(13, Short))
		Me._chkNatHolInclude_13.Location = New System.Drawing.Point(24, 301)
		Me._chkNatHolInclude_13.Name = "_chkNatHolInclude_13"
		Me._chkNatHolInclude_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkNatHolInclude_13.Size = New System.Drawing.Size(17, 17)
		Me._chkNatHolInclude_13.TabIndex = 42
		Me._chkNatHolInclude_13.UseVisualStyleBackColor = False
		'
		'_lblNatHolName_13
		'
		Me._lblNatHolName_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolName_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolName_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolName.SetIndex(Me._lblNatHolName_13, CType(13, Short))
		Me._lblNatHolName_13.Location = New System.Drawing.Point(64, 301)
		Me._lblNatHolName_13.Name = "_lblNatHolName_13"
		Me._lblNatHolName_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolName_13.Size = New System.Drawing.Size(250, 17)
		Me._lblNatHolName_13.TabIndex = 43
		'
		'_lblNatHolDate_13
		'
		Me._lblNatHolDate_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_13, CType(13, Short))
		Me._lblNatHolDate_13.Location = New System.Drawing.Point(320, 301)
		Me._lblNatHolDate_13.Name = "_lblNatHolDate_13"
		Me._lblNatHolDate_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_13.Size = New System.Drawing.Size(110, 17)
		Me._lblNatHolDate_13.TabIndex = 44
		'
		'_Command2_0
		'
		Me._Command2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_0, CType(0, Short))
		Me._Command2_0.Location = New System.Drawing.Point(460, 28)
		Me._Command2_0.Name = "_Command2_0"
		Me._Command2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_0.Size = New System.Drawing.Size(110, 25)
		Me._Command2_0.TabIndex = 45
		Me._Command2_0.Text = "Select All"
		Me._Command2_0.UseVisualStyleBackColor = False
		'
		'_Command2_1
		'
		Me._Command2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_1, CType(1, Short))
		Me._Command2_1.Location = New System.Drawing.Point(460, 58)
		Me._Command2_1.Name = "_Command2_1"
		Me._Command2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_1.Size = New System.Drawing.Size(110, 25)
		Me._Command2_1.TabIndex = 46
		Me._Command2_1.Text = "Deselect All"
		Me._Command2_1.UseVisualStyleBackColor = False
		'
		'_lblNatHolDate_100
		'
		Me._lblNatHolDate_100.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_100.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_100.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_100, CType(100, Short))
		Me._lblNatHolDate_100.Location = New System.Drawing.Point(8, 330)
		Me._lblNatHolDate_100.Name = "_lblNatHolDate_100"
		Me._lblNatHolDate_100.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_100.Size = New System.Drawing.Size(570, 30)
		Me._lblNatHolDate_100.TabIndex = 47
		Me._lblNatHolDate_100.Text = "Holiday dates are shown for the year of the open overnight or 52-week schedule."
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame2)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame1)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame3)
		Me._SSTab1_TabPage1.Controls.Add(Me._Command2_2)
		Me._SSTab1_TabPage1.Controls.Add(Me._Command2_3)
		Me._SSTab1_TabPage1.Controls.Add(Me._lblNatHolDate_111)
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(592, 374)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "Religious Holidays"
		'
		'Frame2
		'
		Me.Frame2.Controls.Add(Me._lable4_1)
		Me.Frame2.Controls.Add(Me._Label1_3)
		Me.Frame2.Controls.Add(Me._Label2_5)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_0)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_0)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_0)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_1)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_1)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_1)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_2)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_2)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_2)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_3)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_3)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_3)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_4)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_4)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_4)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_5)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_5)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_5)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_6)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_6)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_6)
		Me.Frame2.Controls.Add(Me._chkRelJewInclude_7)
		Me.Frame2.Controls.Add(Me._lblRelJewHolName_7)
		Me.Frame2.Controls.Add(Me._lblRelJewHolDate_7)
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 8)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(308, 236)
		Me.Frame2.TabIndex = 0
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Jewish"
		'
		'_lable4_1
		'
		Me._lable4_1.BackColor = System.Drawing.SystemColors.Control
		Me._lable4_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lable4_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lable4.SetIndex(Me._lable4_1, CType(1, Short))
		Me._lable4_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lable4_1.Location = New System.Drawing.Point(6, 18)
		Me._lable4_1.Name = "_lable4_1"
		Me._lable4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lable4_1.Size = New System.Drawing.Size(50, 15)
		Me._lable4_1.TabIndex = 0
		Me._lable4_1.Text = "Include"
		'
		'_Label1_3
		'
		Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
		Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_3.Location = New System.Drawing.Point(60, 18)
		Me._Label1_3.Name = "_Label1_3"
		Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_3.Size = New System.Drawing.Size(150, 15)
		Me._Label1_3.TabIndex = 1
		Me._Label1_3.Text = "Holiday"
		'
		'_Label2_5
		'
		Me._Label2_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_5, CType(5, Short))
		Me._Label2_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_5.Location = New System.Drawing.Point(214, 18)
		Me._Label2_5.Name = "_Label2_5"
		Me._Label2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_5.Size = New System.Drawing.Size(80, 15)
		Me._Label2_5.TabIndex = 2
		Me._Label2_5.Text = "Date"
		'
		'_chkRelJewInclude_0
		'
		Me._chkRelJewInclude_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_0, CType(0, Short))
		Me._chkRelJewInclude_0.Location = New System.Drawing.Point(22, 36)
		Me._chkRelJewInclude_0.Name = "_chkRelJewInclude_0"
		Me._chkRelJewInclude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_0.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_0.TabIndex = 3
		Me._chkRelJewInclude_0.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_0
		'
		Me._lblRelJewHolName_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_0, CType(0, Short))
		Me._lblRelJewHolName_0.Location = New System.Drawing.Point(60, 36)
		Me._lblRelJewHolName_0.Name = "_lblRelJewHolName_0"
		Me._lblRelJewHolName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_0.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_0.TabIndex = 4
		'
		'_lblRelJewHolDate_0
		'
		Me._lblRelJewHolDate_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_0, CType(0, Short))
		Me._lblRelJewHolDate_0.Location = New System.Drawing.Point(214, 36)
		Me._lblRelJewHolDate_0.Name = "_lblRelJewHolDate_0"
		Me._lblRelJewHolDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_0.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_0.TabIndex = 5
		'
		'_chkRelJewInclude_1
		'
		Me._chkRelJewInclude_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_1, CType(1, Short))
		Me._chkRelJewInclude_1.Location = New System.Drawing.Point(22, 60)
		Me._chkRelJewInclude_1.Name = "_chkRelJewInclude_1"
		Me._chkRelJewInclude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_1.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_1.TabIndex = 6
		Me._chkRelJewInclude_1.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_1
		'
		Me._lblRelJewHolName_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_1, CType(1, Short))
		Me._lblRelJewHolName_1.Location = New System.Drawing.Point(60, 60)
		Me._lblRelJewHolName_1.Name = "_lblRelJewHolName_1"
		Me._lblRelJewHolName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_1.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_1.TabIndex = 7
		'
		'_lblRelJewHolDate_1
		'
		Me._lblRelJewHolDate_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_1, CType(1, Short))
		Me._lblRelJewHolDate_1.Location = New System.Drawing.Point(214, 60)
		Me._lblRelJewHolDate_1.Name = "_lblRelJewHolDate_1"
		Me._lblRelJewHolDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_1.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_1.TabIndex = 8
		'
		'_chkRelJewInclude_2
		'
		Me._chkRelJewInclude_2.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_2, CType(2, Short))
		Me._chkRelJewInclude_2.Location = New System.Drawing.Point(22, 84)
		Me._chkRelJewInclude_2.Name = "_chkRelJewInclude_2"
		Me._chkRelJewInclude_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_2.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_2.TabIndex = 9
		Me._chkRelJewInclude_2.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_2
		'
		Me._lblRelJewHolName_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_2, CType(2, Short))
		Me._lblRelJewHolName_2.Location = New System.Drawing.Point(60, 84)
		Me._lblRelJewHolName_2.Name = "_lblRelJewHolName_2"
		Me._lblRelJewHolName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_2.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_2.TabIndex = 10
		'
		'_lblRelJewHolDate_2
		'
		Me._lblRelJewHolDate_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_2, CType(2, Short))
		Me._lblRelJewHolDate_2.Location = New System.Drawing.Point(214, 84)
		Me._lblRelJewHolDate_2.Name = "_lblRelJewHolDate_2"
		Me._lblRelJewHolDate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_2.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_2.TabIndex = 11
		'
		'_chkRelJewInclude_3
		'
		Me._chkRelJewInclude_3.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_3, CType(3, Short))
		Me._chkRelJewInclude_3.Location = New System.Drawing.Point(22, 108)
		Me._chkRelJewInclude_3.Name = "_chkRelJewInclude_3"
		Me._chkRelJewInclude_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_3.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_3.TabIndex = 12
		Me._chkRelJewInclude_3.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_3
		'
		Me._lblRelJewHolName_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_3, CType(3, Short))
		Me._lblRelJewHolName_3.Location = New System.Drawing.Point(60, 108)
		Me._lblRelJewHolName_3.Name = "_lblRelJewHolName_3"
		Me._lblRelJewHolName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_3.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_3.TabIndex = 13
		'
		'_lblRelJewHolDate_3
		'
		Me._lblRelJewHolDate_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_3, CType(3, Short))
		Me._lblRelJewHolDate_3.Location = New System.Drawing.Point(214, 108)
		Me._lblRelJewHolDate_3.Name = "_lblRelJewHolDate_3"
		Me._lblRelJewHolDate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_3.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_3.TabIndex = 14
		'
		'_chkRelJewInclude_4
		'
		Me._chkRelJewInclude_4.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_4, CType(4, Short))
		Me._chkRelJewInclude_4.Location = New System.Drawing.Point(22, 132)
		Me._chkRelJewInclude_4.Name = "_chkRelJewInclude_4"
		Me._chkRelJewInclude_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_4.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_4.TabIndex = 15
		Me._chkRelJewInclude_4.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_4
		'
		Me._lblRelJewHolName_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_4, CType(4, Short))
		Me._lblRelJewHolName_4.Location = New System.Drawing.Point(60, 132)
		Me._lblRelJewHolName_4.Name = "_lblRelJewHolName_4"
		Me._lblRelJewHolName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_4.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_4.TabIndex = 16
		'
		'_lblRelJewHolDate_4
		'
		Me._lblRelJewHolDate_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_4, CType(4, Short))
		Me._lblRelJewHolDate_4.Location = New System.Drawing.Point(214, 132)
		Me._lblRelJewHolDate_4.Name = "_lblRelJewHolDate_4"
		Me._lblRelJewHolDate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_4.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_4.TabIndex = 17
		'
		'_chkRelJewInclude_5
		'
		Me._chkRelJewInclude_5.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_5, CType(5, Short))
		Me._chkRelJewInclude_5.Location = New System.Drawing.Point(22, 156)
		Me._chkRelJewInclude_5.Name = "_chkRelJewInclude_5"
		Me._chkRelJewInclude_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_5.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_5.TabIndex = 18
		Me._chkRelJewInclude_5.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_5
		'
		Me._lblRelJewHolName_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_5, CType(5, Short))
		Me._lblRelJewHolName_5.Location = New System.Drawing.Point(60, 156)
		Me._lblRelJewHolName_5.Name = "_lblRelJewHolName_5"
		Me._lblRelJewHolName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_5.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_5.TabIndex = 19
		'
		'_lblRelJewHolDate_5
		'
		Me._lblRelJewHolDate_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_5, CType(5, Short))
		Me._lblRelJewHolDate_5.Location = New System.Drawing.Point(214, 156)
		Me._lblRelJewHolDate_5.Name = "_lblRelJewHolDate_5"
		Me._lblRelJewHolDate_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_5.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_5.TabIndex = 20
		'
		'_chkRelJewInclude_6
		'
		Me._chkRelJewInclude_6.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_6, CType(6, Short))
		Me._chkRelJewInclude_6.Location = New System.Drawing.Point(22, 180)
		Me._chkRelJewInclude_6.Name = "_chkRelJewInclude_6"
		Me._chkRelJewInclude_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_6.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_6.TabIndex = 21
		Me._chkRelJewInclude_6.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_6
		'
		Me._lblRelJewHolName_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_6, CType(6, Short))
		Me._lblRelJewHolName_6.Location = New System.Drawing.Point(60, 180)
		Me._lblRelJewHolName_6.Name = "_lblRelJewHolName_6"
		Me._lblRelJewHolName_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_6.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_6.TabIndex = 22
		'
		'_lblRelJewHolDate_6
		'
		Me._lblRelJewHolDate_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_6, CType(6, Short))
		Me._lblRelJewHolDate_6.Location = New System.Drawing.Point(214, 180)
		Me._lblRelJewHolDate_6.Name = "_lblRelJewHolDate_6"
		Me._lblRelJewHolDate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_6.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_6.TabIndex = 23
		'
		'_chkRelJewInclude_7
		'
		Me._chkRelJewInclude_7.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelJewInclude_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelJewInclude_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelJewInclude.SetIndex(Me._chkRelJewInclude_7, CType(7, Short))
		Me._chkRelJewInclude_7.Location = New System.Drawing.Point(22, 204)
		Me._chkRelJewInclude_7.Name = "_chkRelJewInclude_7"
		Me._chkRelJewInclude_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelJewInclude_7.Size = New System.Drawing.Size(17, 17)
		Me._chkRelJewInclude_7.TabIndex = 24
		Me._chkRelJewInclude_7.UseVisualStyleBackColor = False
		'
		'_lblRelJewHolName_7
		'
		Me._lblRelJewHolName_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolName_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolName_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolName.SetIndex(Me._lblRelJewHolName_7, CType(7, Short))
		Me._lblRelJewHolName_7.Location = New System.Drawing.Point(60, 204)
		Me._lblRelJewHolName_7.Name = "_lblRelJewHolName_7"
		Me._lblRelJewHolName_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolName_7.Size = New System.Drawing.Size(150, 17)
		Me._lblRelJewHolName_7.TabIndex = 25
		'
		'_lblRelJewHolDate_7
		'
		Me._lblRelJewHolDate_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelJewHolDate_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelJewHolDate_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelJewHolDate.SetIndex(Me._lblRelJewHolDate_7, CType(7, Short))
		Me._lblRelJewHolDate_7.Location = New System.Drawing.Point(214, 204)
		Me._lblRelJewHolDate_7.Name = "_lblRelJewHolDate_7"
		Me._lblRelJewHolDate_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelJewHolDate_7.Size = New System.Drawing.Size(80, 17)
		Me._lblRelJewHolDate_7.TabIndex = 26
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me._lable4_0)
		Me.Frame1.Controls.Add(Me._Label1_2)
		Me.Frame1.Controls.Add(Me._Label2_4)
		Me.Frame1.Controls.Add(Me._chkRelChriInclude_0)
		Me.Frame1.Controls.Add(Me._lblRelChriHolName_0)
		Me.Frame1.Controls.Add(Me._lblRelChriHolDate_0)
		Me.Frame1.Controls.Add(Me._chkRelChriInclude_1)
		Me.Frame1.Controls.Add(Me._lblRelChriHolName_1)
		Me.Frame1.Controls.Add(Me._lblRelChriHolDate_1)
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(324, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(260, 80)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Christian"
		'
		'_lable4_0
		'
		Me._lable4_0.BackColor = System.Drawing.SystemColors.Control
		Me._lable4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lable4_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lable4.SetIndex(Me._lable4_0, CType(0, Short))
		Me._lable4_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lable4_0.Location = New System.Drawing.Point(6, 18)
		Me._lable4_0.Name = "_lable4_0"
		Me._lable4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lable4_0.Size = New System.Drawing.Size(50, 15)
		Me._lable4_0.TabIndex = 0
		Me._lable4_0.Text = "Include"
		'
		'_Label1_2
		'
		Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
		Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_2.Location = New System.Drawing.Point(60, 18)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(100, 15)
		Me._Label1_2.TabIndex = 1
		Me._Label1_2.Text = "Holiday"
		'
		'_Label2_4
		'
		Me._Label2_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_4, CType(4, Short))
		Me._Label2_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_4.Location = New System.Drawing.Point(164, 18)
		Me._Label2_4.Name = "_Label2_4"
		Me._Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_4.Size = New System.Drawing.Size(80, 15)
		Me._Label2_4.TabIndex = 2
		Me._Label2_4.Text = "Date"
		'
		'_chkRelChriInclude_0
		'
		Me._chkRelChriInclude_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelChriInclude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelChriInclude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelChriInclude.SetIndex(Me._chkRelChriInclude_0, CType(0, Short))
		Me._chkRelChriInclude_0.Location = New System.Drawing.Point(22, 36)
		Me._chkRelChriInclude_0.Name = "_chkRelChriInclude_0"
		Me._chkRelChriInclude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelChriInclude_0.Size = New System.Drawing.Size(17, 17)
		Me._chkRelChriInclude_0.TabIndex = 3
		Me._chkRelChriInclude_0.UseVisualStyleBackColor = False
		'
		'_lblRelChriHolName_0
		'
		Me._lblRelChriHolName_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelChriHolName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelChriHolName_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelChriHolName.SetIndex(Me._lblRelChriHolName_0, CType(0, Short))
		Me._lblRelChriHolName_0.Location = New System.Drawing.Point(60, 36)
		Me._lblRelChriHolName_0.Name = "_lblRelChriHolName_0"
		Me._lblRelChriHolName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelChriHolName_0.Size = New System.Drawing.Size(100, 17)
		Me._lblRelChriHolName_0.TabIndex = 4
		'
		'_lblRelChriHolDate_0
		'
		Me._lblRelChriHolDate_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelChriHolDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelChriHolDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelChriHolDate.SetIndex(Me._lblRelChriHolDate_0, CType(0, Short))
		Me._lblRelChriHolDate_0.Location = New System.Drawing.Point(164, 36)
		Me._lblRelChriHolDate_0.Name = "_lblRelChriHolDate_0"
		Me._lblRelChriHolDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelChriHolDate_0.Size = New System.Drawing.Size(80, 17)
		Me._lblRelChriHolDate_0.TabIndex = 5
		'
		'_chkRelChriInclude_1
		'
		Me._chkRelChriInclude_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelChriInclude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelChriInclude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelChriInclude.SetIndex(Me._chkRelChriInclude_1, CType(1, Short))
		Me._chkRelChriInclude_1.Location = New System.Drawing.Point(22, 60)
		Me._chkRelChriInclude_1.Name = "_chkRelChriInclude_1"
		Me._chkRelChriInclude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelChriInclude_1.Size = New System.Drawing.Size(17, 17)
		Me._chkRelChriInclude_1.TabIndex = 6
		Me._chkRelChriInclude_1.UseVisualStyleBackColor = False
		'
		'_lblRelChriHolName_1
		'
		Me._lblRelChriHolName_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelChriHolName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelChriHolName_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelChriHolName.SetIndex(Me._lblRelChriHolName_1, CType(1, Short))
		Me._lblRelChriHolName_1.Location = New System.Drawing.Point(60, 60)
		Me._lblRelChriHolName_1.Name = "_lblRelChriHolName_1"
		Me._lblRelChriHolName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelChriHolName_1.Size = New System.Drawing.Size(100, 17)
		Me._lblRelChriHolName_1.TabIndex = 7
		'
		'_lblRelChriHolDate_1
		'
		Me._lblRelChriHolDate_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelChriHolDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelChriHolDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelChriHolDate.SetIndex(Me._lblRelChriHolDate_1, CType(1, Short))
		Me._lblRelChriHolDate_1.Location = New System.Drawing.Point(164, 60)
		Me._lblRelChriHolDate_1.Name = "_lblRelChriHolDate_1"
		Me._lblRelChriHolDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelChriHolDate_1.Size = New System.Drawing.Size(80, 17)
		Me._lblRelChriHolDate_1.TabIndex = 8
		'
		'Frame3
		'
		Me.Frame3.Controls.Add(Me._lable4_2)
		Me.Frame3.Controls.Add(Me._Label1_4)
		Me.Frame3.Controls.Add(Me._Label2_6)
		Me.Frame3.Controls.Add(Me._chkRelIslaInclude_0)
		Me.Frame3.Controls.Add(Me._lblRelIslaHolName_0)
		Me.Frame3.Controls.Add(Me._lblRelIslaHolDate_0)
		Me.Frame3.Controls.Add(Me._chkRelIslaInclude_1)
		Me.Frame3.Controls.Add(Me._lblRelIslaHolName_1)
		Me.Frame3.Controls.Add(Me._lblRelIslaHolDate_1)
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(324, 94)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(260, 80)
		Me.Frame3.TabIndex = 2
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Islamic"
		'
		'_lable4_2
		'
		Me._lable4_2.BackColor = System.Drawing.SystemColors.Control
		Me._lable4_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lable4_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lable4.SetIndex(Me._lable4_2, CType(2, Short))
		Me._lable4_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lable4_2.Location = New System.Drawing.Point(6, 18)
		Me._lable4_2.Name = "_lable4_2"
		Me._lable4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lable4_2.Size = New System.Drawing.Size(50, 15)
		Me._lable4_2.TabIndex = 0
		Me._lable4_2.Text = "Include"
		'
		'_Label1_4
		'
		Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
		Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_4.Location = New System.Drawing.Point(60, 18)
		Me._Label1_4.Name = "_Label1_4"
		Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_4.Size = New System.Drawing.Size(100, 15)
		Me._Label1_4.TabIndex = 1
		Me._Label1_4.Text = "Holiday"
		'
		'_Label2_6
		'
		Me._Label2_6.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_6, CType(6, Short))
		Me._Label2_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_6.Location = New System.Drawing.Point(164, 18)
		Me._Label2_6.Name = "_Label2_6"
		Me._Label2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_6.Size = New System.Drawing.Size(80, 15)
		Me._Label2_6.TabIndex = 2
		Me._Label2_6.Text = "Date"
		'
		'_chkRelIslaInclude_0
		'
		Me._chkRelIslaInclude_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelIslaInclude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelIslaInclude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelIslaInclude.SetIndex(Me._chkRelIslaInclude_0, CType(0, Short))
		Me._chkRelIslaInclude_0.Location = New System.Drawing.Point(22, 36)
		Me._chkRelIslaInclude_0.Name = "_chkRelIslaInclude_0"
		Me._chkRelIslaInclude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelIslaInclude_0.Size = New System.Drawing.Size(17, 17)
		Me._chkRelIslaInclude_0.TabIndex = 3
		Me._chkRelIslaInclude_0.UseVisualStyleBackColor = False
		'
		'_lblRelIslaHolName_0
		'
		Me._lblRelIslaHolName_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelIslaHolName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelIslaHolName_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelIslaHolName.SetIndex(Me._lblRelIslaHolName_0, CType(0, Short))
		Me._lblRelIslaHolName_0.Location = New System.Drawing.Point(60, 36)
		Me._lblRelIslaHolName_0.Name = "_lblRelIslaHolName_0"
		Me._lblRelIslaHolName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelIslaHolName_0.Size = New System.Drawing.Size(100, 17)
		Me._lblRelIslaHolName_0.TabIndex = 4
		'
		'_lblRelIslaHolDate_0
		'
		Me._lblRelIslaHolDate_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelIslaHolDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelIslaHolDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelIslaHolDate.SetIndex(Me._lblRelIslaHolDate_0, CType(0, Short))
		Me._lblRelIslaHolDate_0.Location = New System.Drawing.Point(164, 36)
		Me._lblRelIslaHolDate_0.Name = "_lblRelIslaHolDate_0"
		Me._lblRelIslaHolDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelIslaHolDate_0.Size = New System.Drawing.Size(80, 17)
		Me._lblRelIslaHolDate_0.TabIndex = 5
		'
		'_chkRelIslaInclude_1
		'
		Me._chkRelIslaInclude_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkRelIslaInclude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRelIslaInclude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRelIslaInclude.SetIndex(Me._chkRelIslaInclude_1, CType(1, Short))
		Me._chkRelIslaInclude_1.Location = New System.Drawing.Point(22, 60)
		Me._chkRelIslaInclude_1.Name = "_chkRelIslaInclude_1"
		Me._chkRelIslaInclude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRelIslaInclude_1.Size = New System.Drawing.Size(17, 17)
		Me._chkRelIslaInclude_1.TabIndex = 6
		Me._chkRelIslaInclude_1.UseVisualStyleBackColor = False
		'
		'_lblRelIslaHolName_1
		'
		Me._lblRelIslaHolName_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelIslaHolName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelIslaHolName_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelIslaHolName.SetIndex(Me._lblRelIslaHolName_1, CType(1, Short))
		Me._lblRelIslaHolName_1.Location = New System.Drawing.Point(60, 60)
		Me._lblRelIslaHolName_1.Name = "_lblRelIslaHolName_1"
		Me._lblRelIslaHolName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelIslaHolName_1.Size = New System.Drawing.Size(100, 17)
		Me._lblRelIslaHolName_1.TabIndex = 7
		'
		'_lblRelIslaHolDate_1
		'
		Me._lblRelIslaHolDate_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelIslaHolDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelIslaHolDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRelIslaHolDate.SetIndex(Me._lblRelIslaHolDate_1, CType(1, Short))
		Me._lblRelIslaHolDate_1.Location = New System.Drawing.Point(164, 60)
		Me._lblRelIslaHolDate_1.Name = "_lblRelIslaHolDate_1"
		Me._lblRelIslaHolDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelIslaHolDate_1.Size = New System.Drawing.Size(80, 17)
		Me._lblRelIslaHolDate_1.TabIndex = 8
		'
		'_Command2_2
		'
		Me._Command2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_2, CType(2, Short))
		Me._Command2_2.Location = New System.Drawing.Point(324, 186)
		Me._Command2_2.Name = "_Command2_2"
		Me._Command2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_2.Size = New System.Drawing.Size(110, 25)
		Me._Command2_2.TabIndex = 3
		Me._Command2_2.Text = "Select All"
		Me._Command2_2.UseVisualStyleBackColor = False
		'
		'_Command2_3
		'
		Me._Command2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Command2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.SetIndex(Me._Command2_3, CType(3, Short))
		Me._Command2_3.Location = New System.Drawing.Point(324, 216)
		Me._Command2_3.Name = "_Command2_3"
		Me._Command2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command2_3.Size = New System.Drawing.Size(110, 25)
		Me._Command2_3.TabIndex = 4
		Me._Command2_3.Text = "Deselect All"
		Me._Command2_3.UseVisualStyleBackColor = False
		'
		'_lblNatHolDate_111
		'
		Me._lblNatHolDate_111.BackColor = System.Drawing.SystemColors.Control
		Me._lblNatHolDate_111.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNatHolDate_111.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNatHolDate.SetIndex(Me._lblNatHolDate_111, CType(111, Short))
		Me._lblNatHolDate_111.Location = New System.Drawing.Point(8, 256)
		Me._lblNatHolDate_111.Name = "_lblNatHolDate_111"
		Me._lblNatHolDate_111.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNatHolDate_111.Size = New System.Drawing.Size(570, 30)
		Me._lblNatHolDate_111.TabIndex = 5
		Me._lblNatHolDate_111.Text = "Holiday dates are shown for the year of the open overnight or 52-week schedule."
		'
		'_SSTab1_TabPage2
		'
		Me._SSTab1_TabPage2.Controls.Add(Me._Label2_9)
		Me._SSTab1_TabPage2.Controls.Add(Me._Label1_5)
		Me._SSTab1_TabPage2.Controls.Add(Me._Label2_8)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_0)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_0)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_0)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_1)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_1)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_1)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_2)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_2)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_2)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_3)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_3)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_3)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_4)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_4)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_4)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_5)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_5)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_5)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_6)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_6)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_6)
		Me._SSTab1_TabPage2.Controls.Add(Me._chkFamInclude_7)
		Me._SSTab1_TabPage2.Controls.Add(Me._txtFamHolName_7)
		Me._SSTab1_TabPage2.Controls.Add(Me._gtFamStartDate_7)
		Me._SSTab1_TabPage2.Controls.Add(Me._Command1_3)
		Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
		Me._SSTab1_TabPage2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SSTab1_TabPage2.Size = New System.Drawing.Size(592, 374)
		Me._SSTab1_TabPage2.TabIndex = 2
		Me._SSTab1_TabPage2.Text = "Family Holidays"
		'
		'_Label2_9
		'
		Me._Label2_9.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_9, CType(9, Short))
		Me._Label2_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_9.Location = New System.Drawing.Point(8, 8)
		Me._Label2_9.Name = "_Label2_9"
		Me._Label2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_9.Size = New System.Drawing.Size(50, 15)
		Me._Label2_9.TabIndex = 0
		Me._Label2_9.Text = "Include"
		'
		'_Label1_5
		'
		Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
		Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_5.Location = New System.Drawing.Point(64, 8)
		Me._Label1_5.Name = "_Label1_5"
		Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_5.Size = New System.Drawing.Size(200, 15)
		Me._Label1_5.TabIndex = 1
		Me._Label1_5.Text = "Holiday name"
		'
		'_Label2_8
		'
		Me._Label2_8.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_8, CType(8, Short))
		Me._Label2_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_8.Location = New System.Drawing.Point(320, 8)
		Me._Label2_8.Name = "_Label2_8"
		Me._Label2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_8.Size = New System.Drawing.Size(100, 15)
		Me._Label2_8.TabIndex = 2
		Me._Label2_8.Text = "Date"
		'
		'_chkFamInclude_0
		'
		Me._chkFamInclude_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_0, CType(0, Short))
		Me._chkFamInclude_0.Location = New System.Drawing.Point(24, 30)
		Me._chkFamInclude_0.Name = "_chkFamInclude_0"
		Me._chkFamInclude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_0.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_0.TabIndex = 3
		Me._chkFamInclude_0.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_0
		'
		Me._txtFamHolName_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_0, CType(0, Short))
		Me._txtFamHolName_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_0.Location = New System.Drawing.Point(64, 28)
		Me._txtFamHolName_0.Name = "_txtFamHolName_0"
		Me._txtFamHolName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_0.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_0.TabIndex = 4
		'
		'_gtFamStartDate_0
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_0, CType(0, Short))
		Me._gtFamStartDate_0.Location = New System.Drawing.Point(320, 28)
		Me._gtFamStartDate_0.Name = "_gtFamStartDate_0"
		Me._gtFamStartDate_0.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_0.TabIndex = 5
		'
		'_chkFamInclude_1
		'
		Me._chkFamInclude_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_1, CType(1, Short))
		Me._chkFamInclude_1.Location = New System.Drawing.Point(24, 56)
		Me._chkFamInclude_1.Name = "_chkFamInclude_1"
		Me._chkFamInclude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_1.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_1.TabIndex = 6
		Me._chkFamInclude_1.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_1
		'
		Me._txtFamHolName_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_1, CType(1, Short))
		Me._txtFamHolName_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_1.Location = New System.Drawing.Point(64, 54)
		Me._txtFamHolName_1.Name = "_txtFamHolName_1"
		Me._txtFamHolName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_1.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_1.TabIndex = 7
		'
		'_gtFamStartDate_1
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_1, CType(1, Short))
		Me._gtFamStartDate_1.Location = New System.Drawing.Point(320, 54)
		Me._gtFamStartDate_1.Name = "_gtFamStartDate_1"
		Me._gtFamStartDate_1.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_1.TabIndex = 8
		'
		'_chkFamInclude_2
		'
		Me._chkFamInclude_2.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_2, CType(2, Short))
		Me._chkFamInclude_2.Location = New System.Drawing.Point(24, 82)
		Me._chkFamInclude_2.Name = "_chkFamInclude_2"
		Me._chkFamInclude_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_2.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_2.TabIndex = 9
		Me._chkFamInclude_2.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_2
		'
		Me._txtFamHolName_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_2, CType(2, Short))
		Me._txtFamHolName_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_2.Location = New System.Drawing.Point(64, 80)
		Me._txtFamHolName_2.Name = "_txtFamHolName_2"
		Me._txtFamHolName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_2.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_2.TabIndex = 10
		'
		'_gtFamStartDate_2
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_2, CType(2, Short))
		Me._gtFamStartDate_2.Location = New System.Drawing.Point(320, 80)
		Me._gtFamStartDate_2.Name = "_gtFamStartDate_2"
		Me._gtFamStartDate_2.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_2.TabIndex = 11
		'
		'_chkFamInclude_3
		'
		Me._chkFamInclude_3.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_3, CType(3, Short))
		Me._chkFamInclude_3.Location = New System.Drawing.Point(24, 108)
		Me._chkFamInclude_3.Name = "_chkFamInclude_3"
		Me._chkFamInclude_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_3.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_3.TabIndex = 12
		Me._chkFamInclude_3.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_3
		'
		Me._txtFamHolName_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_3, CType(3, Short))
		Me._txtFamHolName_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_3.Location = New System.Drawing.Point(64, 106)
		Me._txtFamHolName_3.Name = "_txtFamHolName_3"
		Me._txtFamHolName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_3.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_3.TabIndex = 13
		'
		'_gtFamStartDate_3
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_3, CType(3, Short))
		Me._gtFamStartDate_3.Location = New System.Drawing.Point(320, 106)
		Me._gtFamStartDate_3.Name = "_gtFamStartDate_3"
		Me._gtFamStartDate_3.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_3.TabIndex = 14
		'
		'_chkFamInclude_4
		'
		Me._chkFamInclude_4.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_4, CType(4, Short))
		Me._chkFamInclude_4.Location = New System.Drawing.Point(24, 134)
		Me._chkFamInclude_4.Name = "_chkFamInclude_4"
		Me._chkFamInclude_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_4.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_4.TabIndex = 15
		Me._chkFamInclude_4.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_4
		'
		Me._txtFamHolName_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_4, CType(4, Short))
		Me._txtFamHolName_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_4.Location = New System.Drawing.Point(64, 132)
		Me._txtFamHolName_4.Name = "_txtFamHolName_4"
		Me._txtFamHolName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_4.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_4.TabIndex = 16
		'
		'_gtFamStartDate_4
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_4, CType(4, Short))
		Me._gtFamStartDate_4.Location = New System.Drawing.Point(320, 132)
		Me._gtFamStartDate_4.Name = "_gtFamStartDate_4"
		Me._gtFamStartDate_4.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_4.TabIndex = 17
		'
		'_chkFamInclude_5
		'
		Me._chkFamInclude_5.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_5, CType(5, Short))
		Me._chkFamInclude_5.Location = New System.Drawing.Point(24, 160)
		Me._chkFamInclude_5.Name = "_chkFamInclude_5"
		Me._chkFamInclude_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_5.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_5.TabIndex = 18
		Me._chkFamInclude_5.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_5
		'
		Me._txtFamHolName_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_5, CType(5, Short))
		Me._txtFamHolName_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_5.Location = New System.Drawing.Point(64, 158)
		Me._txtFamHolName_5.Name = "_txtFamHolName_5"
		Me._txtFamHolName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_5.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_5.TabIndex = 19
		'
		'_gtFamStartDate_5
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_5, CType(5, Short))
		Me._gtFamStartDate_5.Location = New System.Drawing.Point(320, 158)
		Me._gtFamStartDate_5.Name = "_gtFamStartDate_5"
		Me._gtFamStartDate_5.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_5.TabIndex = 20
		'
		'_chkFamInclude_6
		'
		Me._chkFamInclude_6.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_6, CType(6, Short))
		Me._chkFamInclude_6.Location = New System.Drawing.Point(24, 186)
		Me._chkFamInclude_6.Name = "_chkFamInclude_6"
		Me._chkFamInclude_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_6.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_6.TabIndex = 21
		Me._chkFamInclude_6.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_6
		'
		Me._txtFamHolName_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_6, CType(6, Short))
		Me._txtFamHolName_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_6.Location = New System.Drawing.Point(64, 184)
		Me._txtFamHolName_6.Name = "_txtFamHolName_6"
		Me._txtFamHolName_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_6.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_6.TabIndex = 22
		'
		'_gtFamStartDate_6
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_6, CType(6, Short))
		Me._gtFamStartDate_6.Location = New System.Drawing.Point(320, 184)
		Me._gtFamStartDate_6.Name = "_gtFamStartDate_6"
		Me._gtFamStartDate_6.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_6.TabIndex = 23
		'
		'_chkFamInclude_7
		'
		Me._chkFamInclude_7.BackColor = System.Drawing.SystemColors.Control
		Me._chkFamInclude_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkFamInclude_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFamInclude.SetIndex(Me._chkFamInclude_7, CType(7, Short))
		Me._chkFamInclude_7.Location = New System.Drawing.Point(24, 212)
		Me._chkFamInclude_7.Name = "_chkFamInclude_7"
		Me._chkFamInclude_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkFamInclude_7.Size = New System.Drawing.Size(17, 17)
		Me._chkFamInclude_7.TabIndex = 24
		Me._chkFamInclude_7.UseVisualStyleBackColor = False
		'
		'_txtFamHolName_7
		'
		Me._txtFamHolName_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtFamHolName_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFamHolName_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFamHolName.SetIndex(Me._txtFamHolName_7, CType(7, Short))
		Me._txtFamHolName_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtFamHolName_7.Location = New System.Drawing.Point(64, 210)
		Me._txtFamHolName_7.Name = "_txtFamHolName_7"
		Me._txtFamHolName_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFamHolName_7.Size = New System.Drawing.Size(250, 20)
		Me._txtFamHolName_7.TabIndex = 25
		'
		'_gtFamStartDate_7
		'
		Me.gtFamStartDate.SetIndex(Me._gtFamStartDate_7, CType(7, Short))
		Me._gtFamStartDate_7.Location = New System.Drawing.Point(320, 210)
		Me._gtFamStartDate_7.Name = "_gtFamStartDate_7"
		Me._gtFamStartDate_7.Size = New System.Drawing.Size(100, 20)
		Me._gtFamStartDate_7.TabIndex = 26
		'
		'_Command1_3
		'
		Me._Command1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_3, CType(3, Short))
		Me._Command1_3.Location = New System.Drawing.Point(440, 28)
		Me._Command1_3.Name = "_Command1_3"
		Me._Command1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_3.Size = New System.Drawing.Size(140, 25)
		Me._Command1_3.TabIndex = 27
		Me._Command1_3.Text = "Set to Current Year"
		Me._Command1_3.UseVisualStyleBackColor = False
		'
		'_SSTab1_TabPage3
		'
		Me._SSTab1_TabPage3.Controls.Add(Me._Label2_2)
		Me._SSTab1_TabPage3.Controls.Add(Me._Label1_0)
		Me._SSTab1_TabPage3.Controls.Add(Me._Label2_0)
		Me._SSTab1_TabPage3.Controls.Add(Me._Label2_1)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_0)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_0)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_0)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_0)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_1)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_1)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_1)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_1)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_2)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_2)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_2)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_2)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_3)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_3)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_3)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_3)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_4)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_4)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_4)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_4)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_5)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_5)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_5)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_5)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_6)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_6)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_6)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_6)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_7)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_7)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_7)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_7)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_8)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_8)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_8)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_8)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_9)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_9)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_9)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_9)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_10)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_10)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_10)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_10)
		Me._SSTab1_TabPage3.Controls.Add(Me._chkUDInclude_11)
		Me._SSTab1_TabPage3.Controls.Add(Me._txtUDHolName_11)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDStartDate_11)
		Me._SSTab1_TabPage3.Controls.Add(Me._gtUDEndDate_11)
		Me._SSTab1_TabPage3.Controls.Add(Me.Label3)
		Me._SSTab1_TabPage3.Controls.Add(Me.Label4)
		Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
		Me._SSTab1_TabPage3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SSTab1_TabPage3.Size = New System.Drawing.Size(592, 374)
		Me._SSTab1_TabPage3.TabIndex = 3
		Me._SSTab1_TabPage3.Text = "User-Defined Holidays"
		'
		'_Label2_2
		'
		Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_2, CType(2, Short))
		Me._Label2_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_2.Location = New System.Drawing.Point(8, 8)
		Me._Label2_2.Name = "_Label2_2"
		Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_2.Size = New System.Drawing.Size(50, 15)
		Me._Label2_2.TabIndex = 0
		Me._Label2_2.Text = "Include"
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.Location = New System.Drawing.Point(64, 8)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(200, 15)
		Me._Label1_0.TabIndex = 1
		Me._Label1_0.Text = "Holiday name"
		'
		'_Label2_0
		'
		Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
		Me._Label2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_0.Location = New System.Drawing.Point(320, 8)
		Me._Label2_0.Name = "_Label2_0"
		Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_0.Size = New System.Drawing.Size(100, 15)
		Me._Label2_0.TabIndex = 2
		Me._Label2_0.Text = "Start date"
		'
		'_Label2_1
		'
		Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
		Me._Label2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_1.Location = New System.Drawing.Point(430, 8)
		Me._Label2_1.Name = "_Label2_1"
		Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_1.Size = New System.Drawing.Size(100, 15)
		Me._Label2_1.TabIndex = 3
		Me._Label2_1.Text = "End date"
		'
		'_chkUDInclude_0
		'
		Me._chkUDInclude_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_0, CType(0, Short))
		Me._chkUDInclude_0.Location = New System.Drawing.Point(24, 30)
		Me._chkUDInclude_0.Name = "_chkUDInclude_0"
		Me._chkUDInclude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_0.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_0.TabIndex = 4
		Me._chkUDInclude_0.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_0
		'
		Me._txtUDHolName_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_0, CType(0, Short))
		Me._txtUDHolName_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_0.Enabled = False
		Me._txtUDHolName_0.Location = New System.Drawing.Point(64, 28)
		Me._txtUDHolName_0.Name = "_txtUDHolName_0"
		Me._txtUDHolName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_0.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_0.TabIndex = 5
		'
		'_gtUDStartDate_0
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_0, CType(0, Short))
		Me._gtUDStartDate_0.Enabled = False
		Me._gtUDStartDate_0.Location = New System.Drawing.Point(320, 28)
		Me._gtUDStartDate_0.Name = "_gtUDStartDate_0"
		Me._gtUDStartDate_0.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_0.TabIndex = 6
		'
		'_gtUDEndDate_0
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_0, CType(0, Short))
		Me._gtUDEndDate_0.Enabled = False
		Me._gtUDEndDate_0.Location = New System.Drawing.Point(430, 28)
		Me._gtUDEndDate_0.Name = "_gtUDEndDate_0"
		Me._gtUDEndDate_0.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_0.TabIndex = 7
		'
		'_chkUDInclude_1
		'
		Me._chkUDInclude_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_1, CType(1, Short))
		Me._chkUDInclude_1.Location = New System.Drawing.Point(24, 54)
		Me._chkUDInclude_1.Name = "_chkUDInclude_1"
		Me._chkUDInclude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_1.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_1.TabIndex = 8
		Me._chkUDInclude_1.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_1
		'
		Me._txtUDHolName_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_1, CType(1, Short))
		Me._txtUDHolName_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_1.Enabled = False
		Me._txtUDHolName_1.Location = New System.Drawing.Point(64, 52)
		Me._txtUDHolName_1.Name = "_txtUDHolName_1"
		Me._txtUDHolName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_1.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_1.TabIndex = 9
		'
		'_gtUDStartDate_1
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_1, CType(1, Short))
		Me._gtUDStartDate_1.Enabled = False
		Me._gtUDStartDate_1.Location = New System.Drawing.Point(320, 52)
		Me._gtUDStartDate_1.Name = "_gtUDStartDate_1"
		Me._gtUDStartDate_1.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_1.TabIndex = 10
		'
		'_gtUDEndDate_1
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_1, CType(1, Short))
		Me._gtUDEndDate_1.Enabled = False
		Me._gtUDEndDate_1.Location = New System.Drawing.Point(430, 52)
		Me._gtUDEndDate_1.Name = "_gtUDEndDate_1"
		Me._gtUDEndDate_1.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_1.TabIndex = 11
		'
		'_chkUDInclude_2
		'
		Me._chkUDInclude_2.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_2, CType(2, Short))
		Me._chkUDInclude_2.Location = New System.Drawing.Point(24, 78)
		Me._chkUDInclude_2.Name = "_chkUDInclude_2"
		Me._chkUDInclude_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_2.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_2.TabIndex = 12
		Me._chkUDInclude_2.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_2
		'
		Me._txtUDHolName_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_2, CType(2, Short))
		Me._txtUDHolName_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_2.Enabled = False
		Me._txtUDHolName_2.Location = New System.Drawing.Point(64, 76)
		Me._txtUDHolName_2.Name = "_txtUDHolName_2"
		Me._txtUDHolName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_2.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_2.TabIndex = 13
		'
		'_gtUDStartDate_2
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_2, CType(2, Short))
		Me._gtUDStartDate_2.Enabled = False
		Me._gtUDStartDate_2.Location = New System.Drawing.Point(320, 76)
		Me._gtUDStartDate_2.Name = "_gtUDStartDate_2"
		Me._gtUDStartDate_2.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_2.TabIndex = 14
		'
		'_gtUDEndDate_2
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_2, CType(2, Short))
		Me._gtUDEndDate_2.Enabled = False
		Me._gtUDEndDate_2.Location = New System.Drawing.Point(430, 76)
		Me._gtUDEndDate_2.Name = "_gtUDEndDate_2"
		Me._gtUDEndDate_2.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_2.TabIndex = 15
		'
		'_chkUDInclude_3
		'
		Me._chkUDInclude_3.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_3, CType(3, Short))
		Me._chkUDInclude_3.Location = New System.Drawing.Point(24, 102)
		Me._chkUDInclude_3.Name = "_chkUDInclude_3"
		Me._chkUDInclude_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_3.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_3.TabIndex = 16
		Me._chkUDInclude_3.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_3
		'
		Me._txtUDHolName_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_3, CType(3, Short))
		Me._txtUDHolName_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_3.Enabled = False
		Me._txtUDHolName_3.Location = New System.Drawing.Point(64, 100)
		Me._txtUDHolName_3.Name = "_txtUDHolName_3"
		Me._txtUDHolName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_3.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_3.TabIndex = 17
		'
		'_gtUDStartDate_3
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_3, CType(3, Short))
		Me._gtUDStartDate_3.Enabled = False
		Me._gtUDStartDate_3.Location = New System.Drawing.Point(320, 100)
		Me._gtUDStartDate_3.Name = "_gtUDStartDate_3"
		Me._gtUDStartDate_3.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_3.TabIndex = 18
		'
		'_gtUDEndDate_3
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_3, CType(3, Short))
		Me._gtUDEndDate_3.Enabled = False
		Me._gtUDEndDate_3.Location = New System.Drawing.Point(430, 100)
		Me._gtUDEndDate_3.Name = "_gtUDEndDate_3"
		Me._gtUDEndDate_3.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_3.TabIndex = 19
		'
		'_chkUDInclude_4
		'
		Me._chkUDInclude_4.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_4, CType(4, Short))
		Me._chkUDInclude_4.Location = New System.Drawing.Point(24, 126)
		Me._chkUDInclude_4.Name = "_chkUDInclude_4"
		Me._chkUDInclude_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_4.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_4.TabIndex = 20
		Me._chkUDInclude_4.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_4
		'
		Me._txtUDHolName_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_4, CType(4, Short))
		Me._txtUDHolName_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_4.Enabled = False
		Me._txtUDHolName_4.Location = New System.Drawing.Point(64, 124)
		Me._txtUDHolName_4.Name = "_txtUDHolName_4"
		Me._txtUDHolName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_4.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_4.TabIndex = 21
		'
		'_gtUDStartDate_4
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_4, CType(4, Short))
		Me._gtUDStartDate_4.Enabled = False
		Me._gtUDStartDate_4.Location = New System.Drawing.Point(320, 124)
		Me._gtUDStartDate_4.Name = "_gtUDStartDate_4"
		Me._gtUDStartDate_4.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_4.TabIndex = 22
		'
		'_gtUDEndDate_4
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_4, CType(4, Short))
		Me._gtUDEndDate_4.Enabled = False
		Me._gtUDEndDate_4.Location = New System.Drawing.Point(430, 124)
		Me._gtUDEndDate_4.Name = "_gtUDEndDate_4"
		Me._gtUDEndDate_4.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_4.TabIndex = 23
		'
		'_chkUDInclude_5
		'
		Me._chkUDInclude_5.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_5, CType(5, Short))
		Me._chkUDInclude_5.Location = New System.Drawing.Point(24, 150)
		Me._chkUDInclude_5.Name = "_chkUDInclude_5"
		Me._chkUDInclude_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_5.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_5.TabIndex = 24
		Me._chkUDInclude_5.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_5
		'
		Me._txtUDHolName_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_5, CType(5, Short))
		Me._txtUDHolName_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_5.Enabled = False
		Me._txtUDHolName_5.Location = New System.Drawing.Point(64, 148)
		Me._txtUDHolName_5.Name = "_txtUDHolName_5"
		Me._txtUDHolName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_5.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_5.TabIndex = 25
		'
		'_gtUDStartDate_5
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_5, CType(5, Short))
		Me._gtUDStartDate_5.Enabled = False
		Me._gtUDStartDate_5.Location = New System.Drawing.Point(320, 148)
		Me._gtUDStartDate_5.Name = "_gtUDStartDate_5"
		Me._gtUDStartDate_5.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_5.TabIndex = 26
		'
		'_gtUDEndDate_5
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_5, CType(5, Short))
		Me._gtUDEndDate_5.Enabled = False
		Me._gtUDEndDate_5.Location = New System.Drawing.Point(430, 148)
		Me._gtUDEndDate_5.Name = "_gtUDEndDate_5"
		Me._gtUDEndDate_5.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_5.TabIndex = 27
		'
		'_chkUDInclude_6
		'
		Me._chkUDInclude_6.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_6, CType(6, Short))
		Me._chkUDInclude_6.Location = New System.Drawing.Point(24, 174)
		Me._chkUDInclude_6.Name = "_chkUDInclude_6"
		Me._chkUDInclude_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_6.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_6.TabIndex = 28
		Me._chkUDInclude_6.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_6
		'
		Me._txtUDHolName_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_6, CType(6, Short))
		Me._txtUDHolName_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_6.Enabled = False
		Me._txtUDHolName_6.Location = New System.Drawing.Point(64, 172)
		Me._txtUDHolName_6.Name = "_txtUDHolName_6"
		Me._txtUDHolName_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_6.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_6.TabIndex = 29
		'
		'_gtUDStartDate_6
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_6, CType(6, Short))
		Me._gtUDStartDate_6.Enabled = False
		Me._gtUDStartDate_6.Location = New System.Drawing.Point(320, 172)
		Me._gtUDStartDate_6.Name = "_gtUDStartDate_6"
		Me._gtUDStartDate_6.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_6.TabIndex = 30
		'
		'_gtUDEndDate_6
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_6, CType(6, Short))
		Me._gtUDEndDate_6.Enabled = False
		Me._gtUDEndDate_6.Location = New System.Drawing.Point(430, 172)
		Me._gtUDEndDate_6.Name = "_gtUDEndDate_6"
		Me._gtUDEndDate_6.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_6.TabIndex = 31
		'
		'_chkUDInclude_7
		'
		Me._chkUDInclude_7.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_7, CType(7, Short))
		Me._chkUDInclude_7.Location = New System.Drawing.Point(24, 198)
		Me._chkUDInclude_7.Name = "_chkUDInclude_7"
		Me._chkUDInclude_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_7.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_7.TabIndex = 32
		Me._chkUDInclude_7.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_7
		'
		Me._txtUDHolName_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_7, CType(7, Short))
		Me._txtUDHolName_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_7.Enabled = False
		Me._txtUDHolName_7.Location = New System.Drawing.Point(64, 196)
		Me._txtUDHolName_7.Name = "_txtUDHolName_7"
		Me._txtUDHolName_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_7.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_7.TabIndex = 33
		'
		'_gtUDStartDate_7
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_7, CType(7, Short))
		Me._gtUDStartDate_7.Enabled = False
		Me._gtUDStartDate_7.Location = New System.Drawing.Point(320, 196)
		Me._gtUDStartDate_7.Name = "_gtUDStartDate_7"
		Me._gtUDStartDate_7.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_7.TabIndex = 34
		'
		'_gtUDEndDate_7
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_7, CType(7, Short))
		Me._gtUDEndDate_7.Enabled = False
		Me._gtUDEndDate_7.Location = New System.Drawing.Point(430, 196)
		Me._gtUDEndDate_7.Name = "_gtUDEndDate_7"
		Me._gtUDEndDate_7.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_7.TabIndex = 35
		'
		'_chkUDInclude_8
		'
		Me._chkUDInclude_8.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_8, CType(8, Short))
		Me._chkUDInclude_8.Location = New System.Drawing.Point(24, 222)
		Me._chkUDInclude_8.Name = "_chkUDInclude_8"
		Me._chkUDInclude_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_8.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_8.TabIndex = 36
		Me._chkUDInclude_8.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_8
		'
		Me._txtUDHolName_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_8, CType(8, Short))
		Me._txtUDHolName_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_8.Enabled = False
		Me._txtUDHolName_8.Location = New System.Drawing.Point(64, 220)
		Me._txtUDHolName_8.Name = "_txtUDHolName_8"
		Me._txtUDHolName_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_8.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_8.TabIndex = 37
		'
		'_gtUDStartDate_8
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_8, CType(8, Short))
		Me._gtUDStartDate_8.Enabled = False
		Me._gtUDStartDate_8.Location = New System.Drawing.Point(320, 220)
		Me._gtUDStartDate_8.Name = "_gtUDStartDate_8"
		Me._gtUDStartDate_8.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_8.TabIndex = 38
		'
		'_gtUDEndDate_8
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_8, CType(8, Short))
		Me._gtUDEndDate_8.Enabled = False
		Me._gtUDEndDate_8.Location = New System.Drawing.Point(430, 220)
		Me._gtUDEndDate_8.Name = "_gtUDEndDate_8"
		Me._gtUDEndDate_8.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_8.TabIndex = 39
		'
		'_chkUDInclude_9
		'
		Me._chkUDInclude_9.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_9, CType(9, Short))
		Me._chkUDInclude_9.Location = New System.Drawing.Point(24, 246)
		Me._chkUDInclude_9.Name = "_chkUDInclude_9"
		Me._chkUDInclude_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_9.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_9.TabIndex = 40
		Me._chkUDInclude_9.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_9
		'
		Me._txtUDHolName_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_9, CType(9, Short))
		Me._txtUDHolName_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_9.Enabled = False
		Me._txtUDHolName_9.Location = New System.Drawing.Point(64, 244)
		Me._txtUDHolName_9.Name = "_txtUDHolName_9"
		Me._txtUDHolName_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_9.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_9.TabIndex = 41
		'
		'_gtUDStartDate_9
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_9, CType(9, Short))
		Me._gtUDStartDate_9.Enabled = False
		Me._gtUDStartDate_9.Location = New System.Drawing.Point(320, 244)
		Me._gtUDStartDate_9.Name = "_gtUDStartDate_9"
		Me._gtUDStartDate_9.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_9.TabIndex = 42
		'
		'_gtUDEndDate_9
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_9, CType(9, Short))
		Me._gtUDEndDate_9.Enabled = False
		Me._gtUDEndDate_9.Location = New System.Drawing.Point(430, 244)
		Me._gtUDEndDate_9.Name = "_gtUDEndDate_9"
		Me._gtUDEndDate_9.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_9.TabIndex = 43
		'
		'_chkUDInclude_10
		'
		Me._chkUDInclude_10.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_10, CType(10, Short))
		Me._chkUDInclude_10.Location = New System.Drawing.Point(24, 270)
		Me._chkUDInclude_10.Name = "_chkUDInclude_10"
		Me._chkUDInclude_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_10.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_10.TabIndex = 44
		Me._chkUDInclude_10.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_10
		'
		Me._txtUDHolName_10.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_10, CType(10, Short))
		Me._txtUDHolName_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_10.Enabled = False
		Me._txtUDHolName_10.Location = New System.Drawing.Point(64, 268)
		Me._txtUDHolName_10.Name = "_txtUDHolName_10"
		Me._txtUDHolName_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_10.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_10.TabIndex = 45
		'
		'_gtUDStartDate_10
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_10, CType(10, Short))
		Me._gtUDStartDate_10.Enabled = False
		Me._gtUDStartDate_10.Location = New System.Drawing.Point(320, 268)
		Me._gtUDStartDate_10.Name = "_gtUDStartDate_10"
		Me._gtUDStartDate_10.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_10.TabIndex = 46
		'
		'_gtUDEndDate_10
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_10, CType(10, Short))
		Me._gtUDEndDate_10.Enabled = False
		Me._gtUDEndDate_10.Location = New System.Drawing.Point(430, 268)
		Me._gtUDEndDate_10.Name = "_gtUDEndDate_10"
		Me._gtUDEndDate_10.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_10.TabIndex = 47
		'
		'_chkUDInclude_11
		'
		Me._chkUDInclude_11.BackColor = System.Drawing.SystemColors.Control
		Me._chkUDInclude_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkUDInclude_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUDInclude.SetIndex(Me._chkUDInclude_11, CType(11, Short))
		Me._chkUDInclude_11.Location = New System.Drawing.Point(24, 294)
		Me._chkUDInclude_11.Name = "_chkUDInclude_11"
		Me._chkUDInclude_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkUDInclude_11.Size = New System.Drawing.Size(17, 17)
		Me._chkUDInclude_11.TabIndex = 48
		Me._chkUDInclude_11.UseVisualStyleBackColor = False
		'
		'_txtUDHolName_11
		'
		Me._txtUDHolName_11.BackColor = System.Drawing.SystemColors.Window
		Me._txtUDHolName_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUDHolName_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUDHolName.SetIndex(Me._txtUDHolName_11, CType(11, Short))
		Me._txtUDHolName_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtUDHolName_11.Enabled = False
		Me._txtUDHolName_11.Location = New System.Drawing.Point(64, 292)
		Me._txtUDHolName_11.Name = "_txtUDHolName_11"
		Me._txtUDHolName_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUDHolName_11.Size = New System.Drawing.Size(250, 20)
		Me._txtUDHolName_11.TabIndex = 49
		'
		'_gtUDStartDate_11
		'
		Me.gtUDStartDate.SetIndex(Me._gtUDStartDate_11, CType(11, Short))
		Me._gtUDStartDate_11.Enabled = False
		Me._gtUDStartDate_11.Location = New System.Drawing.Point(320, 292)
		Me._gtUDStartDate_11.Name = "_gtUDStartDate_11"
		Me._gtUDStartDate_11.Size = New System.Drawing.Size(100, 20)
		Me._gtUDStartDate_11.TabIndex = 50
		'
		'_gtUDEndDate_11
		'
		Me.gtUDEndDate.SetIndex(Me._gtUDEndDate_11, CType(11, Short))
		Me._gtUDEndDate_11.Enabled = False
		Me._gtUDEndDate_11.Location = New System.Drawing.Point(430, 292)
		Me._gtUDEndDate_11.Name = "_gtUDEndDate_11"
		Me._gtUDEndDate_11.Size = New System.Drawing.Size(100, 20)
		Me._gtUDEndDate_11.TabIndex = 51
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 330)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(360, 17)
		Me.Label3.TabIndex = 52
		Me.Label3.Text = "User-defined holiday colour (double-click the box to change it):"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label4.Location = New System.Drawing.Point(376, 326)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(40, 22)
		Me.Label4.TabIndex = 53
		'
		'_Command1_1
		'
		Me._Command1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_1, CType(1, Short))
		Me._Command1_1.Location = New System.Drawing.Point(400, 416)
		Me._Command1_1.Name = "_Command1_1"
		Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_1.Size = New System.Drawing.Size(100, 25)
		Me._Command1_1.TabIndex = 3
		Me._Command1_1.Text = "Apply"
		Me._Command1_1.UseVisualStyleBackColor = False
		'
		'_Command1_0
		'
		Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
		Me._Command1_0.Location = New System.Drawing.Point(508, 416)
		Me._Command1_0.Name = "_Command1_0"
		Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_0.Size = New System.Drawing.Size(100, 25)
		Me._Command1_0.TabIndex = 4
		Me._Command1_0.Text = "Close"
		Me._Command1_0.UseVisualStyleBackColor = False
		'
		'Command1
		'
		'
		'Command2
		'
		'
		'Label1
		'
		'
		'Label2
		'
		'
		'chkFamInclude
		'
		'
		'chkNatHolInclude
		'
		'
		'chkRelChriInclude
		'
		'
		'chkRelIslaInclude
		'
		'
		'chkRelJewInclude
		'
		'
		'chkUDInclude
		'
		'
		'cmdGetHolidayFName
		'
		'
		'gtFamStartDate
		'
		'
		'gtUDEndDate
		'
		'
		'gtUDStartDate
		'
		'
		'lable4
		'
		'
		'lblNatHolDate
		'
		'
		'lblNatHolName
		'
		'
		'lblRelChriHolDate
		'
		'
		'lblRelChriHolName
		'
		'
		'lblRelIslaHolDate
		'
		'
		'lblRelIslaHolName
		'
		'
		'lblRelJewHolDate
		'
		'
		'lblRelJewHolName
		'
		'
		'txtFamHolName
		'
		'
		'txtUDHolName
		'
		'
		'frmHolidays
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(616, 449)
		Me.Controls.Add(Me._cmdGetHolidayFName_3)
		Me.Controls.Add(Me._Command1_2)
		Me.Controls.Add(Me.SSTab1)
		Me.Controls.Add(Me._Command1_1)
		Me.Controls.Add(Me._Command1_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmHolidays"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Holidays"
		Me.SSTab1.ResumeLayout(False)
		Me._SSTab1_TabPage0.ResumeLayout(False)
		Me._SSTab1_TabPage1.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me._SSTab1_TabPage2.ResumeLayout(False)
		Me._SSTab1_TabPage3.ResumeLayout(False)
		CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Command2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkFamInclude, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkNatHolInclude, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkRelChriInclude, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkRelIslaInclude, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkRelJewInclude, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkUDInclude, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdGetHolidayFName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gtFamStartDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gtUDEndDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gtUDStartDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lable4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNatHolDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNatHolName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblRelChriHolDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblRelChriHolName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblRelIslaHolDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblRelIslaHolName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblRelJewHolDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblRelJewHolName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtFamHolName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtUDHolName, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
