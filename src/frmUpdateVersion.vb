' Both buttons save the checkbox state as the DisplayNewVersion preference and close the form. The
' first sets gbVersionCheck True, the second False.
Option Strict Off
Option Explicit On
Friend Class frmUpdateVersion
	Inherits System.Windows.Forms.Form
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Any failure skips the remaining steps quietly.
        On Error GoTo bOh_NO
        gbVersionCheck = True
		SaveSetting(Get_sVersion, "Preferences", "DisplayNewVersion", Check1.CheckState)
		Me.Close()
		
		Exit Sub
		
bOh_NO:
		' Verno Lo Siento
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		gbVersionCheck = False
		SaveSetting(Get_sVersion, "Preferences", "DisplayNewVersion", Check1.CheckState)
		Me.Close()
	End Sub
End Class
