' Edits default child-exchange preferences stored with SaveSetting/GetSetting under the
' Get_sVersion() application name in the "Preferences" section. The load handler fills the
' controls from stored values. The two checkboxes write their setting on every state change, but
' the two times are written only when Save is clicked. Command1 applies default exchange times to
' the active MDI child through SetExchangeTimes.
Option Strict Off
Option Explicit On

Friend Class frmExcDefaults
	Inherits System.Windows.Forms.Form
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
			' Stores "1" or "0" immediately, so no Save click is needed for this option.
			SaveSetting(CStr(Get_sVersion()), "Preferences", "AutoEraseTransfer", CStr(1))
		Else
			SaveSetting(CStr(Get_sVersion()), "Preferences", "AutoEraseTransfer", CStr(0))
		End If
	End Sub
	
	Private Sub chkClearNote_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkClearNote.CheckStateChanged
		' CStr of the CheckState enum stores its number: Unchecked "0", Checked "1". Command1
		' later compares against "1".
		SaveSetting(CStr(Get_sVersion()), "Preferences", "ClearNoteWithTime", CStr(chkClearNote.CheckState))
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim sWeekday As String
		Dim sWeekend As String
		
		' A time box showing only ":" is treated as unset and saved as an empty string.
		If Trim(gtdWeekdayTime.Text) = ":" Then
			sWeekday = ""
		Else
			sWeekday = gtdWeekdayTime.Text
		End If
		
		If Trim(gtdWeekendTime.Text) = ":" Then
			sWeekend = ""
		Else
			sWeekend = gtdWeekendTime.Text
		End If
		
		SaveSetting(CStr(Get_sVersion()), "Preferences", "WeekdaySwitch", sWeekday)
		SaveSetting(CStr(Get_sVersion()), "Preferences", "WeekendSwitch", sWeekend)
		
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		Dim CurrentVersion As frmPTANNUALForm
		Dim nAnswer As Integer
		' The user must answer Yes here or nothing changes.
		nAnswer = MsgBox("This feature will clear currently set Exchange Times for this child" & vbCrLf & "and replace them with a default exchange time on days where" & vbCrLf & "the custodian changes from the previous day." & vbCrLf & vbCrLf & "Are you sure you want to do this?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Continue?")
		Dim bClearNote As Boolean
		If nAnswer = MsgBoxResult.Yes Then
			' The notes question appears only when ClearNoteWithTime was stored as "1". The
			' default "0" skips it.
			If GetSetting(CStr(Get_sVersion()), "Preferences", "ClearNoteWithTime", CStr(0)) = CStr(1) Then
				' OkCancel (1) plus AbortRetryIgnore (2) sums to 3, the YesNoCancel value, which
				' is why Yes and No are the results tested.
				nAnswer = MsgBox("Notes will also be cleared when Exchange times are cleared." & vbCrLf & "Is that OK?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore, "OK?")
				If nAnswer = MsgBoxResult.Yes Then
					bClearNote = True
				ElseIf nAnswer = MsgBoxResult.No Then 
					bClearNote = False
				Else
					MsgBox("Set Exchange Times Canceled", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cancel")
					Exit Sub
				End If
			Else
				bClearNote = False
			End If
		Else
			MsgBox("Set Exchange Times Canceled", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cancel")
			Exit Sub
		End If
		' DoEvents lets the wait cursor paint before the possibly long update starts.
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		System.Windows.Forms.Application.DoEvents()
		' Option Strict Off allows this implicit cast of the active MDI child to frmPTANNUALForm.
		CurrentVersion = My.Forms.MDIForm1.ActiveMdiChild
		SetExchangeTimes(CurrentVersion, bClearNote)
		CurrentVersion.DisplayF1Book.Refresh()
		System.Windows.Forms.Application.DoEvents()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox("Exchange Times Reset Complete", MsgBoxStyle.Information, "Exchange Times")
	End Sub
	
	Private Sub frmExcDefaults_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim sWeekday As String
		' "na" marks a setting that was never saved. In that case the control keeps its designer
		' text, while a saved empty string clears it.
		sWeekday = GetSetting(CStr(Get_sVersion()), "Preferences", "WeekdaySwitch", "na")
		Dim sWeekend As String
		sWeekend = GetSetting(CStr(Get_sVersion()), "Preferences", "WeekendSwitch", "na")
		
		If sWeekday <> "na" Then gtdWeekdayTime.Text = sWeekday
		If sWeekend <> "na" Then gtdWeekendTime.Text = sWeekend
		
		' CShort turns the stored "0"/"1" back into a CheckState. Assigning it raises
		' CheckStateChanged, which rewrites the same value.
		chkClearNote.CheckState = CShort(GetSetting(CStr(Get_sVersion()), "Preferences", "ClearNoteWithTime", CStr(0)))
		Check1.CheckState = CShort(GetSetting(CStr(Get_sVersion()), "Preferences", "AutoEraseTransfer", CStr(0)))
		
	End Sub
End Class
