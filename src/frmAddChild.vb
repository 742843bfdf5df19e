Option Strict Off
Option Explicit On
''' <summary>
''' Asks for a new child's name and, for the hourly kinds, birthdate (dtChildAge and its caption
''' Label1(1), which the caller shows or hides). The caller reads txtChildName and dtChildAge
''' after ShowDialog, checks the date with IsDate and may show the dialog again; an empty name
''' counts as cancel.
''' </summary>
Friend Class frmAddChild
	Inherits System.Windows.Forms.Form

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' The callers take an empty name as a cancel.
		txtChildName.Text = ""
		Me.Close()
	End Sub
End Class
