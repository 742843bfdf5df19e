Option Strict Off
Option Explicit On
''' <summary>
''' Start-up splash. Sub Main shows it while TimeCountDown writes the seconds left into Label1,
''' then closes it; it has no buttons of its own.
''' </summary>
Friend Class frmSplash
	Inherits System.Windows.Forms.Form

	Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Label2.Text = Get_sFullVersionName()
	End Sub
End Class
