<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _lblAtty_0 As System.Windows.Forms.Label
	Public WithEvents ATTORNEYNAME As System.Windows.Forms.TextBox
	Public WithEvents _lblAtty_1 As System.Windows.Forms.Label
	Public WithEvents AttorneyFirm As System.Windows.Forms.TextBox
	Public WithEvents _lblAtty_2 As System.Windows.Forms.Label
	Public WithEvents StAddress As System.Windows.Forms.TextBox
	Public WithEvents _lblAtty_3 As System.Windows.Forms.Label
	Public WithEvents ADDRESS2 As System.Windows.Forms.TextBox
	Public WithEvents _lblAtty_4 As System.Windows.Forms.Label
	Public WithEvents CityState As System.Windows.Forms.TextBox
	Public WithEvents _lblAtty_5 As System.Windows.Forms.Label
	Public WithEvents PhoneNo As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents ckShowSplash As System.Windows.Forms.CheckBox
	Public WithEvents ckShowPrintDialog As System.Windows.Forms.CheckBox
	Public WithEvents chkShowNightTime As System.Windows.Forms.CheckBox
	Public WithEvents chkShowHolidays As System.Windows.Forms.CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Def_directory As System.Windows.Forms.TextBox
	Public WithEvents cmdDefDir As System.Windows.Forms.Button
	Public WithEvents chkUseDefHolidayFile As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents txtDefholidayFile As System.Windows.Forms.TextBox
	Public WithEvents cmdDefHolFile As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me._lblAtty_0 = New System.Windows.Forms.Label()
		Me.ATTORNEYNAME = New System.Windows.Forms.TextBox()
		Me._lblAtty_1 = New System.Windows.Forms.Label()
		Me.AttorneyFirm = New System.Windows.Forms.TextBox()
		Me._lblAtty_2 = New System.Windows.Forms.Label()
		Me.StAddress = New System.Windows.Forms.TextBox()
		Me._lblAtty_3 = New System.Windows.Forms.Label()
		Me.ADDRESS2 = New System.Windows.Forms.TextBox()
		Me._lblAtty_4 = New System.Windows.Forms.Label()
		Me.CityState = New System.Windows.Forms.TextBox()
		Me._lblAtty_5 = New System.Windows.Forms.Label()
		Me.PhoneNo = New System.Windows.Forms.TextBox()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.ckShowSplash = New System.Windows.Forms.CheckBox()
		Me.ckShowPrintDialog = New System.Windows.Forms.CheckBox()
		Me.chkShowNightTime = New System.Windows.Forms.CheckBox()
		Me.chkShowHolidays = New System.Windows.Forms.CheckBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Def_directory = New System.Windows.Forms.TextBox()
		Me.cmdDefDir = New System.Windows.Forms.Button()
		Me.chkUseDefHolidayFile = New System.Windows.Forms.CheckBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtDefholidayFile = New System.Windows.Forms.TextBox()
		Me.cmdDefHolFile = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "Options"
		Me.ClientSize = New System.Drawing.Size(481, 389)
		Me.Location = New System.Drawing.Point(3, 23)
		Me.ControlBox = False
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmOptions"
		Me.Frame1.Text = "Attorney"
		Me.Frame1.Size = New System.Drawing.Size(465, 185)
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.TabIndex = 0
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.Enabled = True
		Me.Frame1.Visible = True
		Me.Frame1.Name = "Frame1"
		Me._lblAtty_0.Text = "Attorney name:"
		Me._lblAtty_0.Size = New System.Drawing.Size(100, 17)
		Me._lblAtty_0.Location = New System.Drawing.Point(8, 24)
		Me._lblAtty_0.TabIndex = 20
		Me._lblAtty_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAtty_0.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblAtty_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblAtty_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblAtty_0.UseMnemonic = True
		Me._lblAtty_0.AutoSize = False
		Me._lblAtty_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblAtty_0.Enabled = True
		Me._lblAtty_0.Visible = True
		Me._lblAtty_0.Name = "_lblAtty_0"
		Me.ATTORNEYNAME.Text = ""
		Me.ATTORNEYNAME.Size = New System.Drawing.Size(341, 20)
		Me.ATTORNEYNAME.Location = New System.Drawing.Point(112, 22)
		Me.ATTORNEYNAME.TabIndex = 0
		Me.ATTORNEYNAME.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ATTORNEYNAME.AcceptsReturn = True
		Me.ATTORNEYNAME.BackColor = System.Drawing.SystemColors.Window
		Me.ATTORNEYNAME.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ATTORNEYNAME.MaxLength = 0
		Me.ATTORNEYNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ATTORNEYNAME.Enabled = True
		Me.ATTORNEYNAME.Visible = True
		Me.ATTORNEYNAME.Name = "ATTORNEYNAME"
		Me._lblAtty_1.Text = "Firm:"
		Me._lblAtty_1.Size = New System.Drawing.Size(100, 17)
		Me._lblAtty_1.Location = New System.Drawing.Point(8, 50)
		Me._lblAtty_1.TabIndex = 21
		Me._lblAtty_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAtty_1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblAtty_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblAtty_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblAtty_1.UseMnemonic = True
		Me._lblAtty_1.AutoSize = False
		Me._lblAtty_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblAtty_1.Enabled = True
		Me._lblAtty_1.Visible = True
		Me._lblAtty_1.Name = "_lblAtty_1"
		Me.AttorneyFirm.Text = ""
		Me.AttorneyFirm.Size = New System.Drawing.Size(341, 20)
		Me.AttorneyFirm.Location = New System.Drawing.Point(112, 48)
		Me.AttorneyFirm.TabIndex = 1
		Me.AttorneyFirm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AttorneyFirm.AcceptsReturn = True
		Me.AttorneyFirm.BackColor = System.Drawing.SystemColors.Window
		Me.AttorneyFirm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.AttorneyFirm.MaxLength = 0
		Me.AttorneyFirm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.AttorneyFirm.Enabled = True
		Me.AttorneyFirm.Visible = True
		Me.AttorneyFirm.Name = "AttorneyFirm"
		Me._lblAtty_2.Text = "Street address:"
		Me._lblAtty_2.Size = New System.Drawing.Size(100, 17)
		Me._lblAtty_2.Location = New System.Drawing.Point(8, 76)
		Me._lblAtty_2.TabIndex = 22
		Me._lblAtty_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAtty_2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblAtty_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblAtty_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblAtty_2.UseMnemonic = True
		Me._lblAtty_2.AutoSize = False
		Me._lblAtty_2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblAtty_2.Enabled = True
		Me._lblAtty_2.Visible = True
		Me._lblAtty_2.Name = "_lblAtty_2"
		Me.StAddress.Text = ""
		Me.StAddress.Size = New System.Drawing.Size(341, 20)
		Me.StAddress.Location = New System.Drawing.Point(112, 74)
		Me.StAddress.TabIndex = 2
		Me.StAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StAddress.AcceptsReturn = True
		Me.StAddress.BackColor = System.Drawing.SystemColors.Window
		Me.StAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.StAddress.MaxLength = 0
		Me.StAddress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.StAddress.Enabled = True
		Me.StAddress.Visible = True
		Me.StAddress.Name = "StAddress"
		Me._lblAtty_3.Text = "Address 2:"
		Me._lblAtty_3.Size = New System.Drawing.Size(100, 17)
		Me._lblAtty_3.Location = New System.Drawing.Point(8, 102)
		Me._lblAtty_3.TabIndex = 23
		Me._lblAtty_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAtty_3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblAtty_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblAtty_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblAtty_3.UseMnemonic = True
		Me._lblAtty_3.AutoSize = False
		Me._lblAtty_3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblAtty_3.Enabled = True
		Me._lblAtty_3.Visible = True
		Me._lblAtty_3.Name = "_lblAtty_3"
		Me.ADDRESS2.Text = ""
		Me.ADDRESS2.Size = New System.Drawing.Size(341, 20)
		Me.ADDRESS2.Location = New System.Drawing.Point(112, 100)
		Me.ADDRESS2.TabIndex = 3
		Me.ADDRESS2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ADDRESS2.AcceptsReturn = True
		Me.ADDRESS2.BackColor = System.Drawing.SystemColors.Window
		Me.ADDRESS2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ADDRESS2.MaxLength = 0
		Me.ADDRESS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ADDRESS2.Enabled = True
		Me.ADDRESS2.Visible = True
		Me.ADDRESS2.Name = "ADDRESS2"
		Me._lblAtty_4.Text = "City, State ZIP:"
		Me._lblAtty_4.Size = New System.Drawing.Size(100, 17)
		Me._lblAtty_4.Location = New System.Drawing.Point(8, 128)
		Me._lblAtty_4.TabIndex = 24
		Me._lblAtty_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAtty_4.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblAtty_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblAtty_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblAtty_4.UseMnemonic = True
		Me._lblAtty_4.AutoSize = False
		Me._lblAtty_4.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblAtty_4.Enabled = True
		Me._lblAtty_4.Visible = True
		Me._lblAtty_4.Name = "_lblAtty_4"
		Me.CityState.Text = ""
		Me.CityState.Size = New System.Drawing.Size(341, 20)
		Me.CityState.Location = New System.Drawing.Point(112, 126)
		Me.CityState.TabIndex = 4
		Me.CityState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CityState.AcceptsReturn = True
		Me.CityState.BackColor = System.Drawing.SystemColors.Window
		Me.CityState.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CityState.MaxLength = 0
		Me.CityState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.CityState.Enabled = True
		Me.CityState.Visible = True
		Me.CityState.Name = "CityState"
		Me._lblAtty_5.Text = "Phone:"
		Me._lblAtty_5.Size = New System.Drawing.Size(100, 17)
		Me._lblAtty_5.Location = New System.Drawing.Point(8, 154)
		Me._lblAtty_5.TabIndex = 25
		Me._lblAtty_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAtty_5.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblAtty_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblAtty_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblAtty_5.UseMnemonic = True
		Me._lblAtty_5.AutoSize = False
		Me._lblAtty_5.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblAtty_5.Enabled = True
		Me._lblAtty_5.Visible = True
		Me._lblAtty_5.Name = "_lblAtty_5"
		Me.PhoneNo.Text = ""
		Me.PhoneNo.Size = New System.Drawing.Size(341, 20)
		Me.PhoneNo.Location = New System.Drawing.Point(112, 152)
		Me.PhoneNo.TabIndex = 5
		Me.PhoneNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PhoneNo.AcceptsReturn = True
		Me.PhoneNo.BackColor = System.Drawing.SystemColors.Window
		Me.PhoneNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PhoneNo.MaxLength = 0
		Me.PhoneNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PhoneNo.Enabled = True
		Me.PhoneNo.Visible = True
		Me.PhoneNo.Name = "PhoneNo"
		Me.Frame2.Text = "Options"
		Me.Frame2.Size = New System.Drawing.Size(465, 149)
		Me.Frame2.Location = New System.Drawing.Point(8, 200)
		Me.Frame2.TabIndex = 1
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.Enabled = True
		Me.Frame2.Visible = True
		Me.Frame2.Name = "Frame2"
		Me.ckShowSplash.Text = "Show the splash screen at start-up"
		Me.ckShowSplash.Size = New System.Drawing.Size(220, 17)
		Me.ckShowSplash.Location = New System.Drawing.Point(12, 20)
		Me.ckShowSplash.TabIndex = 0
		Me.ckShowSplash.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckShowSplash.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ckShowSplash.BackColor = System.Drawing.SystemColors.Control
		Me.ckShowSplash.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckShowSplash.Appearance = System.Windows.Forms.Appearance.Normal
		Me.ckShowSplash.TabStop = True
		Me.ckShowSplash.Enabled = True
		Me.ckShowSplash.Visible = True
		Me.ckShowSplash.Name = "ckShowSplash"
		Me.ckShowPrintDialog.Text = "Show the print dialog"
		Me.ckShowPrintDialog.Size = New System.Drawing.Size(220, 17)
		Me.ckShowPrintDialog.Location = New System.Drawing.Point(12, 42)
		Me.ckShowPrintDialog.TabIndex = 1
		Me.ckShowPrintDialog.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckShowPrintDialog.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ckShowPrintDialog.BackColor = System.Drawing.SystemColors.Control
		Me.ckShowPrintDialog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckShowPrintDialog.Appearance = System.Windows.Forms.Appearance.Normal
		Me.ckShowPrintDialog.TabStop = True
		Me.ckShowPrintDialog.Enabled = True
		Me.ckShowPrintDialog.Visible = True
		Me.ckShowPrintDialog.Name = "ckShowPrintDialog"
		Me.chkShowNightTime.Text = "Shade night time"
		Me.chkShowNightTime.Size = New System.Drawing.Size(213, 17)
		Me.chkShowNightTime.Location = New System.Drawing.Point(240, 20)
		Me.chkShowNightTime.TabIndex = 2
		Me.chkShowNightTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowNightTime.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.chkShowNightTime.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowNightTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowNightTime.Appearance = System.Windows.Forms.Appearance.Normal
		Me.chkShowNightTime.TabStop = True
		Me.chkShowNightTime.Enabled = True
		Me.chkShowNightTime.Visible = True
		Me.chkShowNightTime.Name = "chkShowNightTime"
		Me.chkShowHolidays.Text = "Show holidays"
		Me.chkShowHolidays.Size = New System.Drawing.Size(213, 17)
		Me.chkShowHolidays.Location = New System.Drawing.Point(240, 42)
		Me.chkShowHolidays.TabIndex = 3
		Me.chkShowHolidays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowHolidays.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.chkShowHolidays.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowHolidays.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowHolidays.Appearance = System.Windows.Forms.Appearance.Normal
		Me.chkShowHolidays.TabStop = True
		Me.chkShowHolidays.Enabled = True
		Me.chkShowHolidays.Visible = True
		Me.chkShowHolidays.Name = "chkShowHolidays"
		Me.Label1.Text = "Default folder:"
		Me.Label1.Size = New System.Drawing.Size(97, 17)
		Me.Label1.Location = New System.Drawing.Point(12, 70)
		Me.Label1.TabIndex = 10
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.UseMnemonic = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Enabled = True
		Me.Label1.Visible = True
		Me.Label1.Name = "Label1"
		Me.Def_directory.Text = ""
		Me.Def_directory.Size = New System.Drawing.Size(300, 20)
		Me.Def_directory.Location = New System.Drawing.Point(112, 68)
		Me.Def_directory.TabIndex = 4
		Me.Def_directory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Def_directory.AcceptsReturn = True
		Me.Def_directory.BackColor = System.Drawing.SystemColors.Window
		Me.Def_directory.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Def_directory.MaxLength = 0
		Me.Def_directory.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Def_directory.Enabled = True
		Me.Def_directory.Visible = True
		Me.Def_directory.Name = "Def_directory"
		Me.cmdDefDir.Text = "..."
		Me.cmdDefDir.Size = New System.Drawing.Size(35, 22)
		Me.cmdDefDir.Location = New System.Drawing.Point(418, 67)
		Me.cmdDefDir.TabIndex = 5
		Me.cmdDefDir.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDefDir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdDefDir.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefDir.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefDir.TabStop = True
		Me.cmdDefDir.Enabled = True
		Me.cmdDefDir.Visible = True
		Me.cmdDefDir.Name = "cmdDefDir"
		Me.chkUseDefHolidayFile.Text = "Use the default holiday file"
		Me.chkUseDefHolidayFile.Size = New System.Drawing.Size(400, 17)
		Me.chkUseDefHolidayFile.Location = New System.Drawing.Point(12, 96)
		Me.chkUseDefHolidayFile.TabIndex = 6
		Me.chkUseDefHolidayFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUseDefHolidayFile.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.chkUseDefHolidayFile.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseDefHolidayFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseDefHolidayFile.Appearance = System.Windows.Forms.Appearance.Normal
		Me.chkUseDefHolidayFile.TabStop = True
		Me.chkUseDefHolidayFile.Enabled = True
		Me.chkUseDefHolidayFile.Visible = True
		Me.chkUseDefHolidayFile.Name = "chkUseDefHolidayFile"
		Me.Label2.Text = "Default holiday file:"
		Me.Label2.Size = New System.Drawing.Size(97, 17)
		Me.Label2.Location = New System.Drawing.Point(12, 120)
		Me.Label2.TabIndex = 11
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.UseMnemonic = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Enabled = True
		Me.Label2.Visible = True
		Me.Label2.Name = "Label2"
		Me.txtDefholidayFile.Text = ""
		Me.txtDefholidayFile.Size = New System.Drawing.Size(300, 20)
		Me.txtDefholidayFile.Location = New System.Drawing.Point(112, 118)
		Me.txtDefholidayFile.TabIndex = 7
		Me.txtDefholidayFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDefholidayFile.AcceptsReturn = True
		Me.txtDefholidayFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtDefholidayFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDefholidayFile.MaxLength = 0
		Me.txtDefholidayFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtDefholidayFile.Enabled = True
		Me.txtDefholidayFile.Visible = True
		Me.txtDefholidayFile.Name = "txtDefholidayFile"
		Me.cmdDefHolFile.Text = "..."
		Me.cmdDefHolFile.Size = New System.Drawing.Size(35, 22)
		Me.cmdDefHolFile.Location = New System.Drawing.Point(418, 117)
		Me.cmdDefHolFile.TabIndex = 8
		Me.cmdDefHolFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDefHolFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdDefHolFile.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefHolFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefHolFile.TabStop = True
		Me.cmdDefHolFile.Enabled = True
		Me.cmdDefHolFile.Visible = True
		Me.cmdDefHolFile.Name = "cmdDefHolFile"
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Size = New System.Drawing.Size(77, 25)
		Me.cmdOK.Location = New System.Drawing.Point(312, 356)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.TabStop = True
		Me.cmdOK.Enabled = True
		Me.cmdOK.Visible = True
		Me.cmdOK.Name = "cmdOK"
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Size = New System.Drawing.Size(77, 25)
		Me.cmdCancel.Location = New System.Drawing.Point(396, 356)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.TabStop = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.Visible = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.FolderBrowserDialog1.Description = "Default folder"
		Me.CommonDialog1Open.Filter = "Holiday Settings Files (*.BHF)|*.BHF|All Files (*.*)|*.*"
		Me.CommonDialog1Open.CheckFileExists = False
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.Controls.Add(Frame1)
		Me.Frame1.Controls.Add(_lblAtty_0)
		Me.Frame1.Controls.Add(ATTORNEYNAME)
		Me.Frame1.Controls.Add(_lblAtty_1)
		Me.Frame1.Controls.Add(AttorneyFirm)
		Me.Frame1.Controls.Add(_lblAtty_2)
		Me.Frame1.Controls.Add(StAddress)
		Me.Frame1.Controls.Add(_lblAtty_3)
		Me.Frame1.Controls.Add(ADDRESS2)
		Me.Frame1.Controls.Add(_lblAtty_4)
		Me.Frame1.Controls.Add(CityState)
		Me.Frame1.Controls.Add(_lblAtty_5)
		Me.Frame1.Controls.Add(PhoneNo)
		Me.Controls.Add(Frame2)
		Me.Frame2.Controls.Add(ckShowSplash)
		Me.Frame2.Controls.Add(ckShowPrintDialog)
		Me.Frame2.Controls.Add(chkShowNightTime)
		Me.Frame2.Controls.Add(chkShowHolidays)
		Me.Frame2.Controls.Add(Label1)
		Me.Frame2.Controls.Add(Def_directory)
		Me.Frame2.Controls.Add(cmdDefDir)
		Me.Frame2.Controls.Add(chkUseDefHolidayFile)
		Me.Frame2.Controls.Add(Label2)
		Me.Frame2.Controls.Add(txtDefholidayFile)
		Me.Frame2.Controls.Add(cmdDefHolFile)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Frame1.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
