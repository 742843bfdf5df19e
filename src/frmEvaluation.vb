Option Strict Off
Option Explicit On
Friend Class frmEvaluation
	Inherits System.Windows.Forms.Form

	' The callers choose the variant: lblGreeting at the start of a trial and as Help > Contact,
	' lblSalutation (hidden in the designer) at exit.
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
End Class
