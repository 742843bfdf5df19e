Option Strict Off
Option Explicit On
Friend Class frmAskForUpdate
	Inherits System.Windows.Forms.Form

	' Only Yes leaves gbUpdateCheck True; closing the window counts as No.
	Private Sub frmAskForUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		gbUpdateCheck = False
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		gbUpdateCheck = True
		' Ticked, AskForUpdate becomes 1 and the start-up check stops asking.
		SaveSetting(Get_sVersion, "Preferences", "AskForUpdate", Check1.CheckState)
		Me.Close()
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		gbUpdateCheck = False
		SaveSetting(Get_sVersion, "Preferences", "AskForUpdate", Check1.CheckState)
		Me.Close()
	End Sub
End Class
