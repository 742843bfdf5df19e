Option Strict Off
Option Explicit On
''' <summary>
''' The "Clear?" button of an overnight child's Daily Notes frame opens this dialog. It clears
''' the note and exchange time of the selected day, or of every day, of the active child.
''' </summary>
Friend Class frmClear
	Inherits System.Windows.Forms.Form

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim CurrentChild As frmPTANNUALForm
		CurrentChild = MDIForm1.ActiveMdiChild
		If optAll.Checked Then
			Call ClearAllNotesXchange(CurrentChild)
		End If
		' The day shown in the frame is emptied either way; for the selected day the child's own
		' Save button writes the empty time and note and takes the note border off.
		CurrentChild.gtdTransferTime.Text = ""
		CurrentChild.txtNote.Text = ""
		If optDay.Checked Then
			CurrentChild.cmdSaveNote.PerformClick()
		End If
		gbDataChanged = True
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
End Class
