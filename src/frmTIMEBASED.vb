Option Strict Off
Option Explicit On
Friend Class frmTIMEBASED
	Inherits System.Windows.Forms.Form

	' Keep the trial: the install type stays as it is.
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub

	' Register: the order number and key code are recorded and the install type asked for becomes
	' STANDALONE, so Sub Main runs the licence check again; only the licence database can pass it.
	' Cancel in frmRegCodeEntry sets gbCloseTheAPP.
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim sOrderNumber As String
		Dim sKeyCode As String
		frmRegCodeEntry.ShowDialog()
		sOrderNumber = frmRegCodeEntry.txtOrderNumber.Text
		sKeyCode = frmRegCodeEntry.txtKeyCode.Text
		frmRegCodeEntry.Close()
		If Not gbCloseTheAPP Then
			EVTADOREgSettings.SaveBSSetting(Get_sVersion(), "Preferences", "ORDERNUMBER", sOrderNumber)
			EVTADOREgSettings.SaveBSSetting(Get_sVersion(), "Preferences", "KEYCODE", sKeyCode)
			EVTADOREgSettings.SaveBSSetting(Get_sVersion(), "Preferences", "INSTALLTYPE", cSTANDALONEINSTALL)
			gsInstallType = cSTANDALONEINSTALL
		End If
		Me.Close()
	End Sub

	' Quit the program.
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		gbCloseTheAPP = True
		Me.Close()
	End Sub
End Class
