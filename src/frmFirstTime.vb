Option Strict Off
Option Explicit On
''' <summary>
''' First-run dialog. Sub Main shows it while Preferences/AtrnyName has never been saved, so OK
''' saves AtrnyName (and the Attorney and Firm the Options and cover pages read); it then does
''' not show again.
''' </summary>
Friend Class frmFirstTime
	Inherits System.Windows.Forms.Form

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim sVersion As String
		sVersion = Get_sVersion()
		SaveSetting(sVersion, "Preferences", "AtrnyName", txtAtrnyName.Text)
		SaveSetting(sVersion, "Preferences", "Attorney", txtAtrnyName.Text)
		SaveSetting(sVersion, "Preferences", "Firm", txtFirm.Text)
		Me.Close()
	End Sub
End Class
