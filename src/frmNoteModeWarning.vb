Option Strict Off
Option Explicit On
''' <summary>
''' Shown when Note Mode is switched on, unless Preferences/NoteModeWarning is 1. "Don't show
''' this message again" writes that 1.
''' </summary>
Friend Class frmNoteModeWarning
	Inherits System.Windows.Forms.Form

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		If chkDontShow.CheckState = System.Windows.Forms.CheckState.Checked Then
			SaveSetting(Get_sVersion(), "Preferences", "NoteModeWarning", CStr(1))
		End If
		Me.Close()
	End Sub
End Class
