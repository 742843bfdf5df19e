' Lists the template files found in the application folder and lets the user apply one to the open
' schedule, cancel, or build a new template from the current schedule. After a template is
' applied, the user is offered a reset of exchange times on the active MDI child form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmApplyTemplate
	Inherits System.Windows.Forms.Form
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' The button's index in the Command1 array picks the action: 0 applies, 1 cancels, 2
		' creates a template.
		Dim Index As Integer = Command1.GetIndex(eventSender)
		
		Dim CellDay() As CellDayArray
		
		Select Case Index
			
			Case 0
				'OK
				
				Cursor.Current = Cursors.WaitCursor
				System.Windows.Forms.Application.DoEvents()
				
				' While the placeholder prompt is still selected, nothing is applied and the form
				' stays open.
				If Not Combo1.Text = "Select a Template......." Then
					Me.Hide()
					System.Windows.Forms.Application.DoEvents()
					' The ".bpt" extension removed when the list was filled is added back here.
					Call ApplyOverNightTemplate(Combo1.Text & ".bpt")
					ResetExchangeTimes()
					System.Windows.Forms.Application.DoEvents()
					If frmProgress.Visible = True Then frmProgress.Visible = False
					Cursor.Current = Cursors.Default
					Me.Close()
				End If
			Case 1
				'Cancel
				Me.Close()
			Case 2
				'Create Template from Curent Schedule
				ReDim CellDay(0)
				Call GenCellDayArray(CellDay)
				Call CreateTemplatefromArray(CellDay)
				Me.Close()
				
		End Select
	End Sub
	
	Private Sub frmApplyTemplate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim strDirPath As String
		Dim Template As String
		strDirPath = EVTADOREgSettings.GetAppPath
		Template = Dir(strDirPath & "*.bpt")
		Do Until Template = ""
			' For example, "Night.bpt" is listed as "Night" by dropping its last four characters.
			Combo1.Items.Add(Microsoft.VisualBasic.Left(Template, Len(Template) - 4))
			Template = Dir()
		Loop 
	End Sub
	
	Private Sub ResetExchangeTimes()
		Dim frmActive As frmPTANNUALForm
		Dim SetTimes As Boolean
		Dim Ans As Integer
		
		Ans = MsgBox("Do you wish to set the Exchange times using the default settings?" & vbCrLf & "This only proceeds if you have set the defaults.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Set Exchange times?")
		
		' Answering No returns before the wait cursor is set and leaves the exchange times
		' unchanged.
		If Ans = MsgBoxResult.Yes Then
			SetTimes = True
		Else
			Exit Sub
		End If
		
		Cursor.Current = Cursors.WaitCursor
		System.Windows.Forms.Application.DoEvents()
		
		' The active MDI child is assumed to be a frmPTANNUALForm; with Option Strict Off, this
		' assignment compiles without a cast.
		frmActive = MDIForm1.ActiveMdiChild()
		Call SetExchangeTimes(frmActive, SetTimes)
		frmActive.DisplayF1Book.Refresh()
		
		
		System.Windows.Forms.Application.DoEvents()
		Cursor.Current = Cursors.Default
		
	End Sub
End Class
