Option Strict Off
Option Explicit On
Friend Class frmRegCodeEntry
	Inherits System.Windows.Forms.Form

	' The caller reads txtOrderNumber and txtKeyCode after the dialog closes.
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub

	' Cancel asks the caller to close the program.
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		gbCloseTheAPP = True
		Me.Close()
	End Sub
End Class
