<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MDIForm1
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
	Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSeparator1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOpenDefFiles As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuseparator2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPageSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuseparator As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _mnuFile1_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile1_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile1_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile1_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile1_5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile1_6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile1_7 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile1_8 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuseparator4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAddChild As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRemoveChild As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuchangeYear As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuChildren As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuReverse As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAlltoM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAllToD As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuDaySchoolParentSwitch_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuDaySchoolParentSwitch_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuChangeToDaySchLnch_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNoCustody As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuchange As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCaseNotes As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPreferences As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuLabels As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTileH As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTileV As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFastSwitch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEnlargeAll As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuResizeMatching As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCascade As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuArrange As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpTopics As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCheckInternet As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuPurchaseMethod_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuPurchaseMethod_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPurchase As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuwhatsnew As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTransferLicense As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuHelpAbout_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuHelpAbout_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents ImageList2 As AxComctlLib.AxImageList
	Public WithEvents Toolbar1 As AxComctlLib.AxToolbar
	Public WithEvents Inet1 As AxInetCtlsObjects.AxInet
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	'UPGRADE_WARNING: OpenFileDialog has a new behavior.
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	'UPGRADE_WARNING: SaveFileDialog has a new behavior.
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	'UPGRADE_WARNING: FontDialog has a new behavior.
	Public CommonDialog1Font As System.Windows.Forms.FontDialog
	'UPGRADE_WARNING: ColorDialog has a new behavior.
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog
	'UPGRADE_WARNING: PrintDialog has a new behavior.
	Public CommonDialog1Print As System.Windows.Forms.PrintDialog
	Public WithEvents mnuChangeToDaySchLnch As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuDaySchoolParentSwitch As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuFile1 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuHelpAbout As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuPurchaseMethod As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIForm1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuOpenDefFiles = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuseparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuPrintSetup = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuPageSetup = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuseparator = New System.Windows.Forms.ToolStripSeparator()
		Me._mnuFile1_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuFile1_2 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuFile1_3 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuFile1_4 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuFile1_5 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuFile1_6 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuFile1_7 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuFile1_8 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuseparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuChildren = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuAddChild = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuRemoveChild = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuchangeYear = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuchange = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuReverse = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuAlltoM = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuAllToD = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuDaySchoolParentSwitch_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuDaySchoolParentSwitch_2 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuChangeToDaySchLnch_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuNoCustody = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuCaseNotes = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuPreferences = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuLabels = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuArrange = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuTileH = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuTileV = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFastSwitch = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEnlargeAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuResizeMatching = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuCascade = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpTopics = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuCheckInternet = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuPurchase = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuPurchaseMethod_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuPurchaseMethod_2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuwhatsnew = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuTransferLicense = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuHelpAbout_0 = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuHelpAbout_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Toolbar1 = New AxComctlLib.AxToolbar()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.ImageList2 = New AxComctlLib.AxImageList()
		Me.Inet1 = New AxInetCtlsObjects.AxInet()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
		Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
		Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
		Me.CommonDialog1Font = New System.Windows.Forms.FontDialog()
		Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
		Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog()
		Me.mnuChangeToDaySchLnch = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me.mnuDaySchoolParentSwitch = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me.mnuFile1 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me.mnuHelpAbout = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me.mnuPurchaseMethod = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
		Me.MainMenu1.SuspendLayout()
		CType(Me.Toolbar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Toolbar1.SuspendLayout()
		CType(Me.ImageList2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Inet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StatusBar1.SuspendLayout()
		CType(Me.mnuChangeToDaySchLnch, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mnuDaySchoolParentSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mnuFile1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mnuHelpAbout, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mnuPurchaseMethod, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuChildren, Me.mnuchange, Me.mnuView, Me.mnuPreferences, Me.mnuLabels, Me.mnuArrange, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.MdiWindowListItem = Me.mnuArrange
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(760, 24)
		Me.MainMenu1.TabIndex = 3
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuNew, Me.mnuSave, Me.mnuSaveAs, Me.mnuSeparator1, Me.mnuImport, Me.mnuExport, Me.mnuOpenDefFiles, Me.mnuseparator2, Me.mnuPrint, Me.mnuPrintSetup, Me.mnuPageSetup, Me.mnuseparator, Me._mnuFile1_1, Me._mnuFile1_2, Me._mnuFile1_3, Me._mnuFile1_4, Me._mnuFile1_5, Me._mnuFile1_6, Me._mnuFile1_7, Me._mnuFile1_8, Me.mnuseparator4, Me.mnuExit})
		Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(37, 20)
		Me.mnuFile.Text = "&File"
		'
		'mnuOpen
		'
		Me.mnuOpen.Name = "mnuOpen"
		Me.mnuOpen.Size = New System.Drawing.Size(238, 22)
		Me.mnuOpen.Text = "&Open a Family Schedule"
		'
		'mnuNew
		'
		Me.mnuNew.Name = "mnuNew"
		Me.mnuNew.Size = New System.Drawing.Size(238, 22)
		Me.mnuNew.Text = "&New Family Schedule"
		'
		'mnuSave
		'
		Me.mnuSave.Name = "mnuSave"
		Me.mnuSave.Size = New System.Drawing.Size(238, 22)
		Me.mnuSave.Text = "&Save Family Schedule"
		'
		'mnuSaveAs
		'
		Me.mnuSaveAs.Name = "mnuSaveAs"
		Me.mnuSaveAs.Size = New System.Drawing.Size(238, 22)
		Me.mnuSaveAs.Text = "Save Family Schedule &As"
		'
		'mnuSeparator1
		'
		Me.mnuSeparator1.Name = "mnuSeparator1"
		Me.mnuSeparator1.Size = New System.Drawing.Size(235, 6)
		'
		'mnuImport
		'
		Me.mnuImport.Name = "mnuImport"
		Me.mnuImport.Size = New System.Drawing.Size(238, 22)
		Me.mnuImport.Text = "&Import From Child Support File"
		'
		'mnuExport
		'
		Me.mnuExport.Name = "mnuExport"
		Me.mnuExport.Size = New System.Drawing.Size(238, 22)
		Me.mnuExport.Text = "&Export to CSC"
		Me.mnuExport.Visible = False
		'
		'mnuOpenDefFiles
		'
		Me.mnuOpenDefFiles.Name = "mnuOpenDefFiles"
		Me.mnuOpenDefFiles.Size = New System.Drawing.Size(238, 22)
		Me.mnuOpenDefFiles.Text = "Open Default File Location"
		'
		'mnuseparator2
		'
		Me.mnuseparator2.Name = "mnuseparator2"
		Me.mnuseparator2.Size = New System.Drawing.Size(235, 6)
		'
		'mnuPrint
		'
		Me.mnuPrint.Name = "mnuPrint"
		Me.mnuPrint.Size = New System.Drawing.Size(238, 22)
		Me.mnuPrint.Text = "&Print"
		'
		'mnuPrintSetup
		'
		Me.mnuPrintSetup.Name = "mnuPrintSetup"
		Me.mnuPrintSetup.Size = New System.Drawing.Size(238, 22)
		Me.mnuPrintSetup.Text = "P&rinter Setup"
		'
		'mnuPageSetup
		'
		Me.mnuPageSetup.Name = "mnuPageSetup"
		Me.mnuPageSetup.Size = New System.Drawing.Size(238, 22)
		Me.mnuPageSetup.Text = "Pa&ge Setup"
		'
		'mnuseparator
		'
		Me.mnuseparator.Name = "mnuseparator"
		Me.mnuseparator.Size = New System.Drawing.Size(235, 6)
		'
		'_mnuFile1_1
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_1, CType(1, Short))
		Me._mnuFile1_1.Name = "_mnuFile1_1"
		Me._mnuFile1_1.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_1.Text = "&1"
		Me._mnuFile1_1.Visible = False
		'
		'_mnuFile1_2
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_2, CType(2, Short))
		Me._mnuFile1_2.Name = "_mnuFile1_2"
		Me._mnuFile1_2.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_2.Text = "&2"
		Me._mnuFile1_2.Visible = False
		'
		'_mnuFile1_3
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_3, CType(3, Short))
		Me._mnuFile1_3.Name = "_mnuFile1_3"
		Me._mnuFile1_3.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_3.Text = "&3"
		Me._mnuFile1_3.Visible = False
		'
		'_mnuFile1_4
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_4, CType(4, Short))
		Me._mnuFile1_4.Name = "_mnuFile1_4"
		Me._mnuFile1_4.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_4.Text = "&4"
		Me._mnuFile1_4.Visible = False
		'
		'_mnuFile1_5
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_5, CType(5, Short))
		Me._mnuFile1_5.Name = "_mnuFile1_5"
		Me._mnuFile1_5.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_5.Text = "&5"
		Me._mnuFile1_5.Visible = False
		'
		'_mnuFile1_6
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_6, CType(6, Short))
		Me._mnuFile1_6.Name = "_mnuFile1_6"
		Me._mnuFile1_6.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_6.Text = "&6"
		Me._mnuFile1_6.Visible = False
		'
		'_mnuFile1_7
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_7, CType(7, Short))
		Me._mnuFile1_7.Name = "_mnuFile1_7"
		Me._mnuFile1_7.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_7.Text = "&7"
		Me._mnuFile1_7.Visible = False
		'
		'_mnuFile1_8
		'
		Me.mnuFile1.SetIndex(Me._mnuFile1_8, CType(8, Short))
		Me._mnuFile1_8.Name = "_mnuFile1_8"
		Me._mnuFile1_8.Size = New System.Drawing.Size(238, 22)
		Me._mnuFile1_8.Text = "&8"
		Me._mnuFile1_8.Visible = False
		'
		'mnuseparator4
		'
		Me.mnuseparator4.Name = "mnuseparator4"
		Me.mnuseparator4.Size = New System.Drawing.Size(235, 6)
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(238, 22)
		Me.mnuExit.Text = "E&xit"
		'
		'mnuChildren
		'
		Me.mnuChildren.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddChild, Me.mnuRemoveChild, Me.mnuchangeYear})
		Me.mnuChildren.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuChildren.Name = "mnuChildren"
		Me.mnuChildren.Size = New System.Drawing.Size(64, 20)
		Me.mnuChildren.Text = "&Children"
		'
		'mnuAddChild
		'
		Me.mnuAddChild.Name = "mnuAddChild"
		Me.mnuAddChild.ShortcutKeys = System.Windows.Forms.Keys.F11
		Me.mnuAddChild.Size = New System.Drawing.Size(176, 22)
		Me.mnuAddChild.Text = "&Add a Child"
		'
		'mnuRemoveChild
		'
		Me.mnuRemoveChild.Name = "mnuRemoveChild"
		Me.mnuRemoveChild.ShortcutKeys = System.Windows.Forms.Keys.F9
		Me.mnuRemoveChild.Size = New System.Drawing.Size(176, 22)
		Me.mnuRemoveChild.Text = "&Remove a Child"
		'
		'mnuchangeYear
		'
		Me.mnuchangeYear.Name = "mnuchangeYear"
		Me.mnuchangeYear.Size = New System.Drawing.Size(176, 22)
		Me.mnuchangeYear.Text = "&Change Year"
		Me.mnuchangeYear.Visible = False
		'
		'mnuchange
		'
		Me.mnuchange.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReverse, Me.mnuAlltoM, Me.mnuAllToD, Me._mnuDaySchoolParentSwitch_1, Me._mnuDaySchoolParentSwitch_2, Me._mnuChangeToDaySchLnch_1, Me.mnuNoCustody})
		Me.mnuchange.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuchange.Name = "mnuchange"
		Me.mnuchange.Size = New System.Drawing.Size(12, 20)
		Me.mnuchange.Visible = False
		'
		'mnuReverse
		'
		Me.mnuReverse.Name = "mnuReverse"
		Me.mnuReverse.Size = New System.Drawing.Size(217, 22)
		Me.mnuReverse.Text = "Reverse(M=>F and F=> M)"
		'
		'mnuAlltoM
		'
		Me.mnuAlltoM.Name = "mnuAlltoM"
		Me.mnuAlltoM.Size = New System.Drawing.Size(217, 22)
		Me.mnuAlltoM.Text = "All to Mom (Except D-S-L)"
		'
		'mnuAllToD
		'
		Me.mnuAllToD.Name = "mnuAllToD"
		Me.mnuAllToD.Size = New System.Drawing.Size(217, 22)
		Me.mnuAllToD.Text = "All to Father (Except D-S-L)"
		'
		'_mnuDaySchoolParentSwitch_1
		'
		Me.mnuDaySchoolParentSwitch.SetIndex(Me._mnuDaySchoolParentSwitch_1, CType(1, Short))
		Me._mnuDaySchoolParentSwitch_1.Name = "_mnuDaySchoolParentSwitch_1"
		Me._mnuDaySchoolParentSwitch_1.Size = New System.Drawing.Size(217, 22)
		Me._mnuDaySchoolParentSwitch_1.Text = "D-S-L to Mom"
		'
		'_mnuDaySchoolParentSwitch_2
		'
		Me.mnuDaySchoolParentSwitch.SetIndex(Me._mnuDaySchoolParentSwitch_2, CType(2, Short))
		Me._mnuDaySchoolParentSwitch_2.Name = "_mnuDaySchoolParentSwitch_2"
		Me._mnuDaySchoolParentSwitch_2.Size = New System.Drawing.Size(217, 22)
		Me._mnuDaySchoolParentSwitch_2.Text = "D-S-L to Father"
		'
		'_mnuChangeToDaySchLnch_1
		'
		Me.mnuChangeToDaySchLnch.SetIndex(Me._mnuChangeToDaySchLnch_1, CType(1, Short))
		Me._mnuChangeToDaySchLnch_1.Name = "_mnuChangeToDaySchLnch_1"
		Me._mnuChangeToDaySchLnch_1.Size = New System.Drawing.Size(217, 22)
		Me._mnuChangeToDaySchLnch_1.Text = "to D-S-L"
		'
		'mnuNoCustody
		'
		Me.mnuNoCustody.Enabled = False
		Me.mnuNoCustody.Name = "mnuNoCustody"
		Me.mnuNoCustody.Size = New System.Drawing.Size(217, 22)
		Me.mnuNoCustody.Text = "No-one Has Custody"
		Me.mnuNoCustody.Visible = False
		'
		'mnuView
		'
		Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCaseNotes})
		Me.mnuView.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuView.Name = "mnuView"
		Me.mnuView.Size = New System.Drawing.Size(44, 20)
		Me.mnuView.Text = "&View"
		'
		'mnuCaseNotes
		'
		Me.mnuCaseNotes.Name = "mnuCaseNotes"
		Me.mnuCaseNotes.Size = New System.Drawing.Size(133, 22)
		Me.mnuCaseNotes.Text = "&Case Notes"
		'
		'mnuPreferences
		'
		Me.mnuPreferences.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuPreferences.Name = "mnuPreferences"
		Me.mnuPreferences.Size = New System.Drawing.Size(61, 20)
		Me.mnuPreferences.Text = "&Options"
		'
		'mnuLabels
		'
		Me.mnuLabels.Enabled = False
		Me.mnuLabels.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuLabels.Name = "mnuLabels"
		Me.mnuLabels.Size = New System.Drawing.Size(52, 20)
		Me.mnuLabels.Text = "&Labels"
		'
		'mnuArrange
		'
		Me.mnuArrange.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTileH, Me.mnuTileV, Me.mnuFastSwitch, Me.mnuEnlargeAll, Me.mnuResizeMatching, Me.mnuCascade})
		Me.mnuArrange.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuArrange.Name = "mnuArrange"
		Me.mnuArrange.Size = New System.Drawing.Size(61, 20)
		Me.mnuArrange.Text = "&Arrange"
		'
		'mnuTileH
		'
		Me.mnuTileH.Enabled = False
		Me.mnuTileH.Name = "mnuTileH"
		Me.mnuTileH.Size = New System.Drawing.Size(219, 22)
		Me.mnuTileH.Text = "Tile &Horizontal"
		Me.mnuTileH.Visible = False
		'
		'mnuTileV
		'
		Me.mnuTileV.Enabled = False
		Me.mnuTileV.Name = "mnuTileV"
		Me.mnuTileV.Size = New System.Drawing.Size(219, 22)
		Me.mnuTileV.Text = "Tile &Vertical"
		Me.mnuTileV.Visible = False
		'
		'mnuFastSwitch
		'
		Me.mnuFastSwitch.Name = "mnuFastSwitch"
		Me.mnuFastSwitch.ShortcutKeys = System.Windows.Forms.Keys.F12
		Me.mnuFastSwitch.Size = New System.Drawing.Size(219, 22)
		Me.mnuFastSwitch.Text = "&Fast Switching"
		'
		'mnuEnlargeAll
		'
		Me.mnuEnlargeAll.Name = "mnuEnlargeAll"
		Me.mnuEnlargeAll.ShortcutKeys = System.Windows.Forms.Keys.F8
		Me.mnuEnlargeAll.Size = New System.Drawing.Size(219, 22)
		Me.mnuEnlargeAll.Text = "Resize All to Fit"
		'
		'mnuResizeMatching
		'
		Me.mnuResizeMatching.Name = "mnuResizeMatching"
		Me.mnuResizeMatching.ShortcutKeys = System.Windows.Forms.Keys.F7
		Me.mnuResizeMatching.Size = New System.Drawing.Size(219, 22)
		Me.mnuResizeMatching.Text = "Resize all same as active"
		'
		'mnuCascade
		'
		Me.mnuCascade.Name = "mnuCascade"
		Me.mnuCascade.Size = New System.Drawing.Size(219, 22)
		Me.mnuCascade.Text = "&Cascade"
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpTopics, Me.mnuCheckInternet, Me.mnuPurchase, Me.mnuwhatsnew, Me.mnuTransferLicense, Me._mnuHelpAbout_0, Me._mnuHelpAbout_1})
		Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
		Me.mnuHelp.Text = "&Help"
		'
		'mnuHelpTopics
		'
		Me.mnuHelpTopics.Name = "mnuHelpTopics"
		Me.mnuHelpTopics.ShortcutKeys = System.Windows.Forms.Keys.F1
		Me.mnuHelpTopics.Size = New System.Drawing.Size(264, 22)
		Me.mnuHelpTopics.Text = "&Help Topics"
		'
		'mnuCheckInternet
		'
		Me.mnuCheckInternet.Name = "mnuCheckInternet"
		Me.mnuCheckInternet.Size = New System.Drawing.Size(264, 22)
		Me.mnuCheckInternet.Text = "&Check Internet for Program Updates"
		'
		'mnuPurchase
		'
		Me.mnuPurchase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuPurchaseMethod_1, Me._mnuPurchaseMethod_2})
		Me.mnuPurchase.Name = "mnuPurchase"
		Me.mnuPurchase.Size = New System.Drawing.Size(264, 22)
		Me.mnuPurchase.Text = "To &Purchase a License"
		'
		'_mnuPurchaseMethod_1
		'
		Me.mnuPurchaseMethod.SetIndex(Me._mnuPurchaseMethod_1, CType(1, Short))
		Me._mnuPurchaseMethod_1.Name = "_mnuPurchaseMethod_1"
		Me._mnuPurchaseMethod_1.Size = New System.Drawing.Size(208, 22)
		Me._mnuPurchaseMethod_1.Text = "Purchase via &FAX/US Mail"
		Me._mnuPurchaseMethod_1.Visible = False
		'
		'_mnuPurchaseMethod_2
		'
		Me.mnuPurchaseMethod.SetIndex(Me._mnuPurchaseMethod_2, CType(2, Short))
		Me._mnuPurchaseMethod_2.Name = "_mnuPurchaseMethod_2"
		Me._mnuPurchaseMethod_2.Size = New System.Drawing.Size(208, 22)
		Me._mnuPurchaseMethod_2.Text = "Purchase via the &Internet"
		'
		'mnuwhatsnew
		'
		Me.mnuwhatsnew.Enabled = False
		Me.mnuwhatsnew.Name = "mnuwhatsnew"
		Me.mnuwhatsnew.Size = New System.Drawing.Size(264, 22)
		Me.mnuwhatsnew.Text = "&What's New"
		Me.mnuwhatsnew.Visible = False
		'
		'mnuTransferLicense
		'
		Me.mnuTransferLicense.Name = "mnuTransferLicense"
		Me.mnuTransferLicense.Size = New System.Drawing.Size(264, 22)
		Me.mnuTransferLicense.Text = "&Transfer License"
		'
		'_mnuHelpAbout_0
		'
		Me.mnuHelpAbout.SetIndex(Me._mnuHelpAbout_0, CType(0, Short))
		Me._mnuHelpAbout_0.Name = "_mnuHelpAbout_0"
		Me._mnuHelpAbout_0.Size = New System.Drawing.Size(264, 22)
		Me._mnuHelpAbout_0.Text = "C&ontact Alvotra Software"
		'
		'_mnuHelpAbout_1
		'
		Me.mnuHelpAbout.SetIndex(Me._mnuHelpAbout_1, CType(1, Short))
		Me._mnuHelpAbout_1.Name = "_mnuHelpAbout_1"
		Me._mnuHelpAbout_1.Size = New System.Drawing.Size(264, 22)
		Me._mnuHelpAbout_1.Text = "&About ParentingTime"
		'
		'Toolbar1
		'
		Me.Toolbar1.Controls.Add(Me.Text1)
		Me.Toolbar1.Controls.Add(Me.ImageList2)
		Me.Toolbar1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Toolbar1.Location = New System.Drawing.Point(0, 24)
		Me.Toolbar1.Name = "Toolbar1"
		Me.Toolbar1.OcxState = CType(resources.GetObject("Toolbar1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Toolbar1.Size = New System.Drawing.Size(760, 28)
		Me.Toolbar1.TabIndex = 1
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Control
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.ForeColor = System.Drawing.Color.Red
		Me.Text1.Location = New System.Drawing.Point(176, 8)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.ReadOnly = True
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(200, 13)
		Me.Text1.TabIndex = 2
		Me.Text1.TabStop = False
		Me.Text1.Text = "Click here to perform the EXPORT =>"
		Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Text1.Visible = False
		'
		'ImageList2
		'
		Me.ImageList2.Enabled = True
		Me.ImageList2.Location = New System.Drawing.Point(584, 0)
		Me.ImageList2.Name = "ImageList2"
		Me.ImageList2.OcxState = CType(resources.GetObject("ImageList2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ImageList2.Size = New System.Drawing.Size(38, 38)
		Me.ImageList2.TabIndex = 3
		'
		'Inet1
		'
		Me.Inet1.Enabled = True
		Me.Inet1.Location = New System.Drawing.Point(44, 528)
		Me.Inet1.Name = "Inet1"
		Me.Inet1.OcxState = CType(resources.GetObject("Inet1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Inet1.Size = New System.Drawing.Size(38, 38)
		Me.Inet1.TabIndex = 2
		'
		'Timer1
		'
		Me.Timer1.Interval = 30000
		'
		'StatusBar1
		'
		Me.StatusBar1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1})
		Me.StatusBar1.Location = New System.Drawing.Point(0, 634)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(760, 25)
		Me.StatusBar1.TabIndex = 0
		'
		'_StatusBar1_Panel1
		'
		Me._StatusBar1_Panel1.AutoSize = False
		Me._StatusBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
		Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
		Me._StatusBar1_Panel1.Size = New System.Drawing.Size(755, 25)
		Me._StatusBar1_Panel1.Spring = True
		'
		'MDIForm1
		'
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.ClientSize = New System.Drawing.Size(760, 659)
		Me.Controls.Add(Me.Toolbar1)
		Me.Controls.Add(Me.Inet1)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.Location = New System.Drawing.Point(4, 42)
		Me.MainMenuStrip = Me.MainMenu1
		Me.Name = "MDIForm1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "A=23.0 ; H=23.0"
		Me.Text = "The Alvotra Parenting Time Calculator®"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		CType(Me.Toolbar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Toolbar1.ResumeLayout(False)
		Me.Toolbar1.PerformLayout()
		CType(Me.ImageList2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Inet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.StatusBar1.ResumeLayout(False)
		Me.StatusBar1.PerformLayout()
		CType(Me.mnuChangeToDaySchLnch, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mnuDaySchoolParentSwitch, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mnuFile1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mnuHelpAbout, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mnuPurchaseMethod, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
#End Region 
End Class
