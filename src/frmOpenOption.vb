Option Strict Off
Option Explicit On
''' <summary>
''' Start dialog shown when the program was started without a file: open a family schedule,
''' start a new one or import from a child support file, through the same routines as the File
''' menu.
''' </summary>
Friend Class frmOpenOption
	Inherits System.Windows.Forms.Form

	Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
		Me.Hide()
		System.Windows.Forms.Application.DoEvents()
		MDIForm1.mnuOpen_Click(MDIForm1.mnuOpen, New System.EventArgs())
		Me.Close()
	End Sub

	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		Me.Hide()
		System.Windows.Forms.Application.DoEvents()
		MDIForm1.mnuNew_Click(MDIForm1.mnuNew, New System.EventArgs())
		Me.Close()
	End Sub

	Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click
		Me.Hide()
		System.Windows.Forms.Application.DoEvents()
		MDIForm1.mnuImport_Click(MDIForm1.mnuImport, New System.EventArgs())
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
End Class
