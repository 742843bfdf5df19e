' Computes each parent's average parenting-time percentage across the open frmHrlyAnnual child
' windows and shows it in the main window's status bar. It also points spreadsheet controls on
' three form types at ranges named in each form's own F1Book1 workbook. The status-bar routine
' walks MDIForm1.colDocuments, reads per-child percentage labels, sums and averages them, then
' writes the result to the log and the status bar. The view routines all follow one sequence:
' suspend repainting, select the defined name's range, clamp the display bounds to it, hand those
' bounds or fixed numbers to a matching F1Book1 helper, then set display options and restore
' repainting only if it was on.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module ModPTC
	
	'Master Part Worksheet Constants
	
	Public Const KEY_NOTIFY As Integer = &H10s
	
	''' <summary>
	''' Reads two percentage labels from each child window whose Tag is 1 to 6 and whose
	''' gbChildNExist flag is set, averages them over the children found, and updates the status
	''' bar. Only gbScheduleType 3 produces a percentage. Example: two children whose Label10 shows
	''' 60% and 40% give a sum of 100, which becomes 1.0 after dividing by 100 and 0.5 per child.
	''' That yields a mother figure of 50 and a father figure of 50.
	''' </summary>
	Public Sub setAHStatusBarPercent()
		'Function to calculate the parenting time checksum average for dads for each matching occurance
		'of dad and mom input forms with preceeding "X" in child activties column and Total column AA
		'for ea child, add 2 totals and average to get ea childs average for dads ParentingTime
		'workdays
		
		Const cProcedureName As String = "setStatusBarPercent"
		
		WriteLogItem(cProcedureName, False)
		' DoEvents pumps pending window messages so the forms and status bar can repaint before
		' the loop runs.
		System.Windows.Forms.Application.DoEvents()

        ' MomChecksum is the mother's average as a whole percentage. DadPercentValue is its
        ' complement to 100, and DadChecksum is the gap between the father's own average and that
        ' complement.
        Dim MomChecksum As Single
        Dim MomDecimalValue As Single
        Dim DadChecksum As Single
        Dim DadDecimalValue As Single
        Dim DadPercentValue As Single
        Dim CheckTotal As Single

        ' childN comes from Label10 and feeds the mother sum, childNb comes from Label9 and feeds
        ' the father sum, and childNd feeds CheckTotal. Children not found stay 0 and add nothing.
        Dim child1 As Single
        Dim child2 As Single
        Dim child3 As Single
        Dim child4 As Single
        Dim child5 As Single
        Dim child6 As Single
        Dim child1b As Single
        Dim child2b As Single
        Dim child3b As Single
        Dim child4b As Single
        Dim child5b As Single
        Dim child6b As Single
        Dim child1d As Single
        Dim child2d As Single
        Dim child3d As Single
        Dim child4d As Single
        Dim child5d As Single
        Dim child6d As Single
        ' okaytext is shared by every read and every loop pass. When a branch assigns nothing, it
        ' still holds the previous text, or Nothing before the first assignment, which IsNumeric
        ' rejects so the value becomes 0.
        Dim okaytext As Object
        
        Dim ChildForm As frmHrlyAnnual
		
		Dim I As Short
		I = 0
		
		' Windows whose Tag isn't 1 to 6 match no Case and are neither read nor counted.
		For	Each ChildForm In MDIForm1.colDocuments
			Select Case ChildForm.Tag
				Case 1
					If gbChild1Exist Then 
                        If gbScheduleType = 1 Then
                        ElseIf gbScheduleType = 3 Then 
							' For schedule type 3, the label's trimmed text loses its last
							' character, so "45%" becomes "45" before the numeric check. Schedule
							' type 1 assigns nothing here.
							okaytext = VB.Left(Trim(ChildForm.Label10.Text), Len(Trim(ChildForm.Label10.Text)) - 1)
						End If
						If IsNumeric(okaytext) Then
							child1 = CSng(okaytext)
						Else
							child1 = 0
						End If
						
						
						If gbScheduleType = 1 Then
						ElseIf gbScheduleType = 3 Then
							okaytext = VB.Left(Trim(ChildForm.Label9.Text), Len(Trim(ChildForm.Label9.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child1b = CSng(okaytext)
						Else
							child1b = 0
						End If
						
						' Neither branch assigns okaytext, so child1d is parsed from whatever
						' okaytext already holds. Under schedule type 3 that is the Label9 text
						' read just above, so child1d equals child1b.
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
						End If
						If IsNumeric(okaytext) Then
							child1d = CSng(okaytext)
						Else
							child1d = 0
						End If
						
						I = I + 1
					Else
						child1 = 0
						child1b = 0
						child1d = 0
					End If
				Case 2
					If gbChild2Exist Then 
                        If gbScheduleType = 1 Then
                        ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label10.Text), Len(Trim(ChildForm.Label10.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child2 = CSng(okaytext)
						Else
							child2 = 0
						End If
						
						
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label9.Text), Len(Trim(ChildForm.Label9.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child2b = CSng(okaytext)
						Else
							child2b = 0
						End If
						
						' As with child 1, child2d takes the value okaytext already holds, which
						' under schedule type 3 is the Label9 text.
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
						End If
						If IsNumeric(okaytext) Then
							child2d = CSng(okaytext)
						Else
							child2d = 0
						End If
						
						I = I + 1
					Else
						child2 = 0
						child2b = 0
						child2d = 0
					End If
				Case 3
					If gbChild3Exist Then 
                        If gbScheduleType = 1 Then
                        ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label10.Text), Len(Trim(ChildForm.Label10.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child3 = CSng(okaytext)
						Else
							child3 = 0
						End If
						
						
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label9.Text), Len(Trim(ChildForm.Label9.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child3b = CSng(okaytext)
						Else
							child3b = 0
						End If
						
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
						End If
						If IsNumeric(okaytext) Then
							child3d = CSng(okaytext)
						Else
							child3d = 0
						End If
						
						I = I + 1
					Else
						child3 = 0
						child3b = 0
						child3d = 0
					End If
				Case 4
					If gbChild4Exist Then 
                        If gbScheduleType = 1 Then
                        ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label10.Text), Len(Trim(ChildForm.Label10.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child4 = CSng(okaytext)
						Else
							child4 = 0
						End If
						
						
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label9.Text), Len(Trim(ChildForm.Label9.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child4b = CSng(okaytext)
						Else
							child4b = 0
						End If
						
						
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
						End If
						If IsNumeric(okaytext) Then
							child4d = CSng(okaytext)
						Else
							child4d = 0
						End If
						
						I = I + 1
					Else
						child4 = 0
						child4b = 0
						child4d = 0
					End If
				Case 5
					If gbChild5Exist Then 
                        If gbScheduleType = 1 Then
                        ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label10.Text), Len(Trim(ChildForm.Label10.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child5 = CSng(okaytext)
						Else
							child5 = 0
						End If
						
						
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label9.Text), Len(Trim(ChildForm.Label9.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child5b = CSng(okaytext)
						Else
							child5b = 0
						End If
						
						
						If gbScheduleType = 1 Then 
						ElseIf gbScheduleType = 3 Then 
						End If
						If IsNumeric(okaytext) Then
							child5d = CSng(okaytext)
						Else
							child5d = 0
						End If
						
						
						I = I + 1
					Else
						child5 = 0
						child5b = 0
						child5d = 0
					End If
				Case 6
					If gbChild6Exist Then 
                        If gbScheduleType = 1 Then
							' Child 6 is the only child read under schedule type 1, taking F1Book1
							' text at (1, 21, 3). Under type 1 that same text is reused for
							' child6b and child6d, because the later branches assign nothing.
							okaytext = ChildForm.F1Book1.get_TextSRC(1, 21, 3)
                        ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label10.Text), Len(Trim(ChildForm.Label10.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child6 = CSng(okaytext)
						Else
							child6 = 0
						End If
						
                        If gbScheduleType = 1 Then
                        ElseIf gbScheduleType = 3 Then 
							okaytext = VB.Left(Trim(ChildForm.Label9.Text), Len(Trim(ChildForm.Label9.Text)) - 1)
						End If
						
						If IsNumeric(okaytext) Then
							child6b = CSng(okaytext)
						Else
							child6b = 0
						End If
						
                        If gbScheduleType = 1 Then
                        ElseIf gbScheduleType = 3 Then 
						End If
						If IsNumeric(okaytext) Then
							child6d = CSng(okaytext)
						Else
							child6d = 0
						End If
						
						I = I + 1
					Else
						child6 = 0
						child6b = 0
						child6d = 0
					End If
			End Select
		Next ChildForm
		
		' With no existing child found, nothing is computed and the status bar keeps its text,
		' which also avoids dividing by I = 0.
		If I > 0 Then
			
			MomDecimalValue = child1 + child2 + child3 + child4 + child5 + child6
			DadDecimalValue = child1b + child2b + child3b + child4b + child5b + child6b
			CheckTotal = child1d + child2d + child3d + child4d + child5d + child6d
			' The labels hold whole percentages, so dividing by 100 turns 60 + 40 into 1.0 as a
			' fraction. CheckTotal is not scaled.
			If gbScheduleType = 3 Then
				MomDecimalValue = MomDecimalValue / 100
				DadDecimalValue = DadDecimalValue / 100
			End If
			
			' From here to the end of the Sub, a statement that raises a run-time error is skipped
			' silently and execution continues with the next one.
			On Error Resume Next
			If gbScheduleType = 3 Then
				' Divides by I, then scales by 10000 and by 100 (a net ×100), and rounds with
				' Math.Round, which rounds halves to even. An average of 0.625 gives 62.5, which
				' rounds to 62.
				MomChecksum = Round(((MomDecimalValue / I) * 10000) / 100)
				DadPercentValue = 100 - MomChecksum
				' With the father's labels at 40% and 60%, DadDecimalValue is 1.0 and the 0.5
				' average becomes 50. Subtracting DadPercentValue 50 gives 0, while a non-zero
				' value means the father's own labels differ from the complement of the mother's.
				' Under schedule type 1, all three results stay 0.
				DadChecksum = (((DadDecimalValue / I) * 100) - DadPercentValue)
			End If
			
			' This is logged for every schedule type; the value is 0 unless the type is 3.
			WriteLogItem("SetStatusBarPercent - Dad Average Checksum = " &  DadChecksum, False)
			
			If MDIForm1.StatusBar1.Tag = 0 Then
				If gbScheduleType = 3 Then
					' Format "0" prints whole numbers. The father figure shown is the complement
					' of the mother's average, not the average of the father's own labels.
					MDIForm1.StatusBar1.Text = "Mother Avg ParentingTime = " & VB6.Format(MomChecksum, "0") & "%" & "   -   " & "Father Avg ParentingTime = " & VB6.Format(DadPercentValue, "0") & "%"
				End If
			ElseIf MDIForm1.StatusBar1.Tag = 0 Then 
				MDIForm1.StatusBar1.Text = ""
			End If
			
		End If
		
		' Pumps messages again so the new status text is drawn right away.
		System.Windows.Forms.Application.DoEvents()
		
	End Sub
	
	
	''' <summary>
	''' Shows in a frmPTMainForm's DisplayF2book2 only the range that the defined name ViewName
	''' covers in the form's F1Book1, and passes that range's bounds to SetPTSummaryViewInF1Book1.
	''' It leaves the grid protected, with headings and gridlines hidden. ViewName and currentForm
	''' are ByRef, but neither is reassigned.
	''' </summary>
	Public Sub setSummaryReportView(ByRef ViewName As String, ByRef currentForm As frmPTMainForm)
		'Sets the current form F1Book2 or F1book3
		'to the ptindex defined names on F1Book1
		'
		'To set selection from current worksheet range aka A3333:F1000
		
		Dim myRange As VCF150.F1RangeRef
		' bUpdateRow records whether repainting was on, so the end restores it only then. A caller
		' that had already suspended repainting therefore keeps it suspended.
		Dim bUpdateRow As Boolean
		
		Const cProcedureName As String = "setSummaryReportView"
		
		WriteLogItem(cProcedureName, False)
		
		currentForm.DisplayF2book2.ShowTabs = VCF150.F1ShowTabsConstants.F1TabsOff
		currentForm.DisplayF2book2.ShowEditBar = False
		If currentForm.DisplayF2book2.Repaint = False Then
			bUpdateRow = False
		Else
			currentForm.DisplayF2book2.Repaint = False
			bUpdateRow = True
		End If
		
		' get_DefinedName returns the name's range text from F1Book1, and assigning it to
		' Selection makes DisplayF2book2 select the same address. SelectionEx(0) then reads that
		' selection back as row and column numbers.
		currentForm.DisplayF2book2.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
		myRange = currentForm.DisplayF2book2.get_SelectionEx(0)
		' The bounds are first set to a fixed 1–600 rows and 1–50 columns, then narrowed to the
		' selected range, so the control displays only that range.
		currentForm.DisplayF2book2.MinCol = 1
		currentForm.DisplayF2book2.MinRow = 1
		currentForm.DisplayF2book2.MaxRow = 600
		currentForm.DisplayF2book2.MaxCol = 50
		currentForm.DisplayF2book2.MinCol = myRange.StartCol
		currentForm.DisplayF2book2.MinRow = myRange.StartRow
		currentForm.DisplayF2book2.MaxRow = myRange.EndRow
		currentForm.DisplayF2book2.MaxCol = myRange.EndCol
		' Setting the active cell to the top-left corner, scrolling to it and selecting the whole
		' range brings the view to the start of the range.
		currentForm.DisplayF2book2.SetActiveCell(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol)
		currentForm.DisplayF2book2.ShowActiveCell()
		currentForm.DisplayF2book2.SetSelection(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol, currentForm.DisplayF2book2.MaxRow, currentForm.DisplayF2book2.MaxCol)
		currentForm.DisplayF2book2.SetActiveCell(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol)
		
		' The helper receives columns first, then rows: MinCol, MaxCol, MinRow, MaxRow.
		Call SetPTSummaryViewInF1Book1(currentForm.DisplayF2book2.MinCol, currentForm.DisplayF2book2.MaxCol, currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MaxRow, currentForm)
		
		' After the helper runs, the selection moves to C34, replacing the range selection made
		' above.
		currentForm.DisplayF2book2.Selection = "$c$34"
		
		currentForm.DisplayF2book2.ShowRowHeading = False
		currentForm.DisplayF2book2.ShowGridLines = False
		currentForm.DisplayF2book2.ShowColHeading = False
		currentForm.DisplayF2book2.ScrollToLastRC = False
		
		' Protection goes on only after the helper has run, so the steps above work on an
		' unprotected grid.
		currentForm.DisplayF2book2.EnableProtection = True
		If bUpdateRow Then
			currentForm.DisplayF2book2.Repaint = True
		End If
		
	End Sub
	''' <summary>
	''' Runs the same sequence as setSummaryReportView for a frmPTANNUALForm, passing the range
	''' bounds to SetOVPTSummaryViewInF1Book1 instead.
	''' </summary>
	Public Sub setOVSummaryReportView(ByRef ViewName As String, ByRef currentForm As frmPTANNUALForm)
		'Sets the current form F1Book2 or F1book3
		'to the ptindex defined names on F1Book1
		'
		'To set selection from current worksheet range aka A3333:F1000
		
		Dim myRange As VCF150.F1RangeRef
		Dim bUpdateRow As Boolean
		
		' Logs under the same name as setSummaryReportView, so entries from the three summary
		' routines read alike in the log.
		Const cProcedureName As String = "setSummaryReportView"
		
		WriteLogItem(cProcedureName, False)
		
		currentForm.DisplayF2book2.ShowTabs = VCF150.F1ShowTabsConstants.F1TabsOff
		currentForm.DisplayF2book2.ShowEditBar = False
		If currentForm.DisplayF2book2.Repaint = False Then
			bUpdateRow = False
		Else
			currentForm.DisplayF2book2.Repaint = False
			bUpdateRow = True
		End If
		
		currentForm.DisplayF2book2.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
		myRange = currentForm.DisplayF2book2.get_SelectionEx(0)
		currentForm.DisplayF2book2.MinCol = 1
		currentForm.DisplayF2book2.MinRow = 1
		currentForm.DisplayF2book2.MaxRow = 600
		currentForm.DisplayF2book2.MaxCol = 50
		currentForm.DisplayF2book2.MinCol = myRange.StartCol
		currentForm.DisplayF2book2.MinRow = myRange.StartRow
		currentForm.DisplayF2book2.MaxRow = myRange.EndRow
		currentForm.DisplayF2book2.MaxCol = myRange.EndCol
		currentForm.DisplayF2book2.SetActiveCell(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol)
		currentForm.DisplayF2book2.ShowActiveCell()
		currentForm.DisplayF2book2.SetSelection(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol, currentForm.DisplayF2book2.MaxRow, currentForm.DisplayF2book2.MaxCol)
		currentForm.DisplayF2book2.SetActiveCell(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol)
		
		' Argument order matches the other summary views: columns first, then rows.
		Call SetOVPTSummaryViewInF1Book1(currentForm.DisplayF2book2.MinCol, currentForm.DisplayF2book2.MaxCol, currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MaxRow, currentForm)
		
		currentForm.DisplayF2book2.Selection = "$c$34"
		
		currentForm.DisplayF2book2.ShowRowHeading = False
		currentForm.DisplayF2book2.ShowGridLines = False
		currentForm.DisplayF2book2.ShowColHeading = False
		currentForm.DisplayF2book2.ScrollToLastRC = False
		
		currentForm.DisplayF2book2.EnableProtection = True
		If bUpdateRow Then
			currentForm.DisplayF2book2.Repaint = True
		End If
		
	End Sub
	''' <summary>
	''' Runs the same sequence as setSummaryReportView for a frmHrlyAnnual window, passing the range
	''' bounds to SetAHPTSummaryViewInF1Book1.
	''' </summary>
	Public Sub setAHSummaryReportView(ByRef ViewName As String, ByRef currentForm As frmHrlyAnnual)
		'Sets the current form F1Book2 or F1book3
		'to the ptindex defined names on F1Book1
		'
		'To set selection from current worksheet range aka A3333:F1000
		
		Dim myRange As VCF150.F1RangeRef
		Dim bUpdateRow As Boolean
		
		' Also logs as setSummaryReportView.
		Const cProcedureName As String = "setSummaryReportView"
		
		WriteLogItem(cProcedureName, False)
		
		currentForm.DisplayF2book2.ShowTabs = VCF150.F1ShowTabsConstants.F1TabsOff
		currentForm.DisplayF2book2.ShowEditBar = False
		If currentForm.DisplayF2book2.Repaint = False Then
			bUpdateRow = False
		Else
			currentForm.DisplayF2book2.Repaint = False
			bUpdateRow = True
		End If
		
		currentForm.DisplayF2book2.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
		myRange = currentForm.DisplayF2book2.get_SelectionEx(0)
		currentForm.DisplayF2book2.MinCol = 1
		currentForm.DisplayF2book2.MinRow = 1
		currentForm.DisplayF2book2.MaxRow = 600
		currentForm.DisplayF2book2.MaxCol = 50
		currentForm.DisplayF2book2.MinCol = myRange.StartCol
		currentForm.DisplayF2book2.MinRow = myRange.StartRow
		currentForm.DisplayF2book2.MaxRow = myRange.EndRow
		currentForm.DisplayF2book2.MaxCol = myRange.EndCol
		currentForm.DisplayF2book2.SetActiveCell(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol)
		currentForm.DisplayF2book2.ShowActiveCell()
		currentForm.DisplayF2book2.SetSelection(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol, currentForm.DisplayF2book2.MaxRow, currentForm.DisplayF2book2.MaxCol)
		currentForm.DisplayF2book2.SetActiveCell(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol)
		
		' Argument order is again MinCol, MaxCol, MinRow, MaxRow.
		Call SetAHPTSummaryViewInF1Book1(currentForm.DisplayF2book2.MinCol, currentForm.DisplayF2book2.MaxCol, currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MaxRow, currentForm)
		
		currentForm.DisplayF2book2.Selection = "$c$34"
		
		currentForm.DisplayF2book2.ShowRowHeading = False
		currentForm.DisplayF2book2.ShowGridLines = False
		currentForm.DisplayF2book2.ShowColHeading = False
		currentForm.DisplayF2book2.ScrollToLastRC = False
		
		currentForm.DisplayF2book2.EnableProtection = True
		If bUpdateRow Then
			currentForm.DisplayF2book2.Repaint = True
		End If
		
	End Sub
	''' <summary>
	''' Repeats the range-clamping steps of the summary views, but on F1Book2 of a frmPTMainForm.
	''' The grid ends up unprotected, with gridlines shown.
	''' </summary>
	Public Sub setkeyReportView(ByRef ViewName As String, ByRef currentForm As frmPTMainForm)
		'To set current Worksheet from one range to another range
		
		Dim myRange As VCF150.F1RangeRef
		Dim bUpdateRow As Boolean
		
		Const cProcedureName As String = "setkeyReportView"
		
		WriteLogItem(cProcedureName, False)
		
		currentForm.F1Book2.ShowTabs = VCF150.F1ShowTabsConstants.F1TabsOff
		currentForm.F1Book2.ShowEditBar = False
		' Here bUpdateRow is set before repainting is switched off; the order has no effect on the
		' outcome.
		If currentForm.F1Book2.Repaint = False Then
			bUpdateRow = False
		Else
			bUpdateRow = True
			currentForm.F1Book2.Repaint = False
		End If
		
		' The defined name is still looked up in F1Book1 but selected in F1Book2, so the same
		' address must make sense in both workbooks.
		currentForm.F1Book2.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
		myRange = currentForm.F1Book2.get_SelectionEx(0)
		currentForm.F1Book2.MinCol = 1
		currentForm.F1Book2.MinRow = 1
		currentForm.F1Book2.MaxRow = 600
		currentForm.F1Book2.MaxCol = 50
		currentForm.F1Book2.MinCol = myRange.StartCol
		currentForm.F1Book2.MinRow = myRange.StartRow
		currentForm.F1Book2.MaxRow = myRange.EndRow
		currentForm.F1Book2.MaxCol = myRange.EndCol
		currentForm.F1Book2.SetActiveCell(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol)
		currentForm.F1Book2.ShowActiveCell()
		currentForm.F1Book2.SetSelection(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol, currentForm.F1Book2.MaxRow, currentForm.F1Book2.MaxCol)
		currentForm.F1Book2.SetActiveCell(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol)
		
		' Unlike the summary views, the helper gets fixed numbers rather than the bounds just
		' selected. Changing ViewName alters what F1Book2 shows but not what SetPTIndexViewF1Book1
		' receives.
		Call SetPTIndexViewF1Book1(4, 4, 41, 44, currentForm)
		
		currentForm.F1Book2.ShowRowHeading = False
		currentForm.F1Book2.ShowGridLines = True
		currentForm.F1Book2.ShowColHeading = False
		currentForm.F1Book2.ScrollToLastRC = False
		
		
		' Protection is switched off, the reverse of the summary views.
		currentForm.F1Book2.EnableProtection = False
		If bUpdateRow Then
			currentForm.F1Book2.Repaint = True
		End If
		
	End Sub
	''' <summary>
	''' Runs the same steps as setkeyReportView on a frmPTANNUALForm's F1Book2, with its own fixed
	''' helper arguments.
	''' </summary>
	Public Sub setOVkeyReportView(ByRef ViewName As String, ByRef currentForm As frmPTANNUALForm)
		'To set current Worksheet from one range to another range
		
		Dim myRange As VCF150.F1RangeRef
		Dim bUpdateRow As Boolean
		
		' Logs under setkeyReportView's name, so the two key-view routines look alike in the log.
		Const cProcedureName As String = "setkeyReportView"
		
		WriteLogItem(cProcedureName, False)
		
		currentForm.F1Book2.ShowTabs = VCF150.F1ShowTabsConstants.F1TabsOff
		currentForm.F1Book2.ShowEditBar = False
		If currentForm.F1Book2.Repaint = False Then
			bUpdateRow = False
		Else
			bUpdateRow = True
			currentForm.F1Book2.Repaint = False
		End If
		
		currentForm.F1Book2.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
		myRange = currentForm.F1Book2.get_SelectionEx(0)
		currentForm.F1Book2.MinCol = 1
		currentForm.F1Book2.MinRow = 1
		currentForm.F1Book2.MaxRow = 600
		currentForm.F1Book2.MaxCol = 50
		currentForm.F1Book2.MinCol = myRange.StartCol
		currentForm.F1Book2.MinRow = myRange.StartRow
		currentForm.F1Book2.MaxRow = myRange.EndRow
		currentForm.F1Book2.MaxCol = myRange.EndCol
		currentForm.F1Book2.SetActiveCell(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol)
		currentForm.F1Book2.ShowActiveCell()
		currentForm.F1Book2.SetSelection(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol, currentForm.F1Book2.MaxRow, currentForm.F1Book2.MaxCol)
		currentForm.F1Book2.SetActiveCell(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol)
		
		' These fixed values differ from the main form's 4, 4, 41, 44 and also ignore the range
		' selected from ViewName.
		Call SetOVPTIndexViewF1Book1(11, 11, 16, 18, currentForm)
		
		currentForm.F1Book2.ShowRowHeading = False
		currentForm.F1Book2.ShowGridLines = True
		currentForm.F1Book2.ShowColHeading = False
		currentForm.F1Book2.ScrollToLastRC = False
		
		
		' The grid stays unprotected with gridlines shown, and repainting is restored only if it
		' was on at entry.
		currentForm.F1Book2.EnableProtection = False
		If bUpdateRow Then
			currentForm.F1Book2.Repaint = True
		End If
		
	End Sub
End Module
