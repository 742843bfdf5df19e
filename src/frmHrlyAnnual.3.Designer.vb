Partial Class frmHrlyAnnual
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _lblFhrs_20 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_20 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_19 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_19 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_18 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_18 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_17 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_17 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_16 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_16 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_15 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_15 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_14 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_14 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_13 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_13 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_12 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_12 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_11 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_11 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_10 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_10 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_9 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_9 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_8 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_8 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_7 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_7 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_6 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_6 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_5 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_5 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_4 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_4 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_3 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_3 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_2 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_2 As System.Windows.Forms.Label
    Public WithEvents _lblFhrs_1 As System.Windows.Forms.Label
    Public WithEvents _lblMhrs_1 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Check1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Command2 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblDSLhrs As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblDate As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblFhrs As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblMhrs As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region 
End Class
