Partial Class frmHrlyAnnual
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MdiParent = MDIForm1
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
	Private rs As New Resizer
	Public WithEvents sftmStDate As AxSftMaskLib70.AxSftMask
	Public WithEvents _Check1_26 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_25 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_24 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_23 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_22 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_21 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_20 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_19 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_18 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_17 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_16 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_15 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_14 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_13 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_12 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_11 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_10 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_9 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_8 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_7 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Command1_3 As System.Windows.Forms.Button
	Public WithEvents _Command1_0 As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents _Command2_26 As System.Windows.Forms.Button
	Public WithEvents _Command2_25 As System.Windows.Forms.Button
	Public WithEvents _Command2_24 As System.Windows.Forms.Button
	Public WithEvents _Command2_23 As System.Windows.Forms.Button
	Public WithEvents _Command2_22 As System.Windows.Forms.Button
	Public WithEvents _Command2_21 As System.Windows.Forms.Button
	Public WithEvents _Command2_20 As System.Windows.Forms.Button
	Public WithEvents _Command2_19 As System.Windows.Forms.Button
	Public WithEvents _Command2_18 As System.Windows.Forms.Button
	Public WithEvents _Command2_17 As System.Windows.Forms.Button
	Public WithEvents _Command2_16 As System.Windows.Forms.Button
	Public WithEvents _Command2_15 As System.Windows.Forms.Button
	Public WithEvents _Command2_14 As System.Windows.Forms.Button
	Public WithEvents _Command2_13 As System.Windows.Forms.Button
	Public WithEvents _Command2_12 As System.Windows.Forms.Button
	Public WithEvents _Command2_11 As System.Windows.Forms.Button
	Public WithEvents _Command2_10 As System.Windows.Forms.Button
	Public WithEvents _Command2_9 As System.Windows.Forms.Button
	Public WithEvents _Command2_8 As System.Windows.Forms.Button
	Public WithEvents _Command2_7 As System.Windows.Forms.Button
	Public WithEvents _Command2_6 As System.Windows.Forms.Button
	Public WithEvents _Command2_5 As System.Windows.Forms.Button
	Public WithEvents _Command2_4 As System.Windows.Forms.Button
	Public WithEvents _Command2_3 As System.Windows.Forms.Button
	Public WithEvents _Command2_2 As System.Windows.Forms.Button
	Public WithEvents _Command2_1 As System.Windows.Forms.Button
	Public WithEvents _Command1_2 As System.Windows.Forms.Button
	Public WithEvents _Command1_1 As System.Windows.Forms.Button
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
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Label18 As System.Windows.Forms.Label
#End Region
End Class
