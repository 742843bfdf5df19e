Partial Class frmHolidays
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
	Public WithEvents _cmdGetHolidayFName_3 As System.Windows.Forms.Button
	Public WithEvents _Command1_2 As System.Windows.Forms.Button
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label2_3 As System.Windows.Forms.Label
    Public WithEvents _lable4_4 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_0 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_0 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_1 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_1 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_2 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_2 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_3 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_3 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_4 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_4 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_5 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_5 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_6 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_6 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_7 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_7 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_8 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_8 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_9 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_9 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_100 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_10 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_10 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_11 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_11 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_12 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_12 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolName_13 As System.Windows.Forms.Label
    Public WithEvents _lblNatHolDate_13 As System.Windows.Forms.Label
    Public WithEvents _chkNatHolInclude_0 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_9 As System.Windows.Forms.CheckBox
    Public WithEvents _Command2_0 As System.Windows.Forms.Button
    Public WithEvents _Command2_1 As System.Windows.Forms.Button
    Public WithEvents _chkNatHolInclude_10 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_11 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_12 As System.Windows.Forms.CheckBox
    Public WithEvents _chkNatHolInclude_13 As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _Command2_3 As System.Windows.Forms.Button
	Public WithEvents _Command2_2 As System.Windows.Forms.Button
	Public WithEvents _chkRelIslaInclude_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelIslaInclude_0 As System.Windows.Forms.CheckBox
	Public WithEvents _lblRelIslaHolDate_1 As System.Windows.Forms.Label
	Public WithEvents _lblRelIslaHolName_1 As System.Windows.Forms.Label
	Public WithEvents _lable4_2 As System.Windows.Forms.Label
	Public WithEvents _Label2_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _lblRelIslaHolDate_0 As System.Windows.Forms.Label
	Public WithEvents _lblRelIslaHolName_0 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _chkRelJewInclude_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelJewInclude_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelJewInclude_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelJewInclude_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelJewInclude_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelJewInclude_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelJewInclude_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkRelJewInclude_0 As System.Windows.Forms.CheckBox
	Public WithEvents _lblRelJewHolName_7 As System.Windows.Forms.Label
	Public WithEvents _lblRelJewHolDate_7 As System.Windows.Forms.Label
	Public WithEvents _lblRelJewHolDate_6 As System.Windows.Forms.Label
#End Region 
End Class
