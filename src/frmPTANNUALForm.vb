' Drives one child's annual parenting-time calendar inside the MDI parent: workbook F1Book1 holds
' the data on several sheets, DisplayF1Book is attached to it and F1Book2 holds the color-key
' cells. Clicking or typing in a day cell sets or cycles which parent has that day. Clicking also
' loads the day's date, transfer time and note from sheets 6, 8 and 9 into the note panel so they
' can be saved back. Each recalculation sums the parent totals of every existing child form and
' writes family-wide percentages to the MDI status bar. Closing uses shared globals
' (gbREMOVECHILD, gbDataChanged, gbCANCEL, the per-child exist flags and glNumChildren) to decide
' whether to remove this child, save the schedule or cancel the close.
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmPTANNUALForm
	Inherits System.Windows.Forms.Form
    ' needed for Q&D method of setting column borders
    Const ciJANFEB As Short = 0
    Const ciMARAPR As Short = 1
    Const ciMAYJUN As Short = 2
    Const ciJULAUG As Short = 3
    Const ciSEPOCT As Short = 4
    Const ciNOVDEC As Short = 5
    Const ciBLANK As Short = 6
	
	''' <summary>
	''' Combo1 indices for the four quarters; Combo1_SelectedIndexChanged maps them to the view
	''' names passed to OVsetReportView, and Label1_Click steps through them in this order.
	''' </summary>
	Const ciJANFEBMAR As Short = 0
	Const ciAPRMAYJUN As Short = 1
	Const ciJULAUGSEP As Short = 2
	Const ciOCTNOVDEC As Short = 3
	
	''' <summary>
	''' Set when the transfer time or note text is edited, and cleared once the note panel is loaded
	''' from a cell or saved by SaveNoteData; the click handler checks it to offer saving before
	''' another cell replaces the panel contents.
	''' </summary>
	Dim lbAnnualNoteChanged As Boolean
	
	''' <summary>
	''' Row and column of the last day cell whose note was loaded; 0 means none yet, and the save
	''' button, the save prompt and lblExcTime_Click all do nothing then.
	''' </summary>
	Dim lnRow As Integer
	Dim lnCol As Integer
    ''' <summary>
    ''' Used instead of ActiveResizerDotNet1 when the MDI ResizerSet setting is 99; Load collects
    ''' the controls and Resize rescales them.
    ''' </summary>
    Dim rs As New Resizer
    ''' <summary>
    ''' Note mode unlocks the note panel and turns the check box red; while it is on, clicking a day
    ''' only loads its note and leaves the parent label alone. The warning dialog appears each time
    ''' unless the NoteModeWarning preference is 1.
    ''' </summary>
    Private Sub ckNoteMode_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckNoteMode.CheckStateChanged
        If ckNoteMode.CheckState = System.Windows.Forms.CheckState.Checked Then
            Frame2.Enabled = True
            ckNoteMode.ForeColor = Color.Red
            If GetSetting(Get_sVersion(), "Preferences", "NoteModeWarning", 0) <> 1 Then
                frmNoteModeWarning.ShowDialog()
            End If
        Else
            Frame2.Enabled = False
            ckNoteMode.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cmdSaveNote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveNote.Click
        ' Nothing is saved until a day has been clicked. The border is drawn when the cell now
        ' holds a valid transfer time or any note text and removed when both are empty, so the
        ' grid shows which days carry notes.
        If lnRow > 0 And lnCol > 0 Then
            SaveNoteData(lnRow, lnCol)
            If IsDate(gtdTransferTime.Text) Or txtNote.Text <> "" Then
                SetNoteBorder(True, lnRow, lnCol, Me)
            Else
                SetNoteBorder(False, lnRow, lnCol, Me)
            End If
            gbDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Any text change in the quarter box marks the schedule as needing saving.
    ''' </summary>
    Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
        gbDataChanged = True
    End Sub
	
	''' <summary>
	''' Switches the display to another quarter: the selected index picks the month-set name, then
	''' the month, summary and key views are applied in turn, colors are rebuilt and the book
	''' recalculated. Editing is turned off and protection on first, so the view calls run against a
	''' locked sheet 2. An index outside 0 to 3, such as -1 with nothing selected, leaves newMonths
	''' without a value when it is passed on.
	''' </summary>
	Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		Dim newMonths As String
		Dim reportName As String
		Dim format As String
		Dim stView As Short
		
		Call writeLogItem("Combo1_Click", False)
		' DoEvents after setting the wait cursor lets it appear before the slow view changes
		' start.
		Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()
		' The summary report and key format are fixed; only the month set varies with the
		' selection.
		reportName = "Summary"
		format = "Key"
		stView = 2
		
		Select Case Combo1.SelectedIndex
			Case ciJANFEBMAR
				newMonths = "JANFEBMAR"
			Case ciAPRMAYJUN
				newMonths = "APRMAYJUN"
			Case ciJULAUGSEP
				newMonths = "JULAUGSEP"
			Case ciOCTNOVDEC
				newMonths = "OCTNOVDEC"
		End Select
        F1Book1.Sheet = 2
		F1Book1.AllowInCellEditing = False
		DisplayF1Book.AllowInCellEditing = False
        F1Book1.EnableProtection = True
		OVsetReportView(newMonths, Me)
        setOVSummaryReportView(reportName, Me)
        setOVkeyReportView(format, Me)
        Application.DoEvents()
		Cursor.Current = Cursors.WaitCursor
		Application.DoEvents()
        ' Cell colors are rebuilt for the new quarter before the recalculation runs.
        OVResetColorOfAllCells(Me)
		' Recalculate
        F1Book1.Recalc()
		' Selection and active cell in both displays are reset to fixed positions so a selection
		' from the previous quarter is not carried over.
		DisplayF2book2.Selection = "$c$33"
		Application.DoEvents()
		DisplayF1Book.SetActiveCell(8, 3)
		DisplayF1Book.Selection = "$C$7"
		F1Book1.Selection = "$C$7"
		Application.DoEvents()
        ' The holiday text belongs to the previously clicked day, so it is cleared on every
        ' quarter change.
        Label5.Text = ""
        SetEngRegSetting()
        Cursor.Current = Cursors.Default
	End Sub
	
	''' <summary>
	''' Command1 is a control array; the index from GetIndex selects the action.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim Index As Short = Command1.GetIndex(eventSender)
		Dim retval As String
		Call writeLogItem("Command1_Click - index = " & CStr(Index), False)
		
		Select Case Index
			
			Case 0 ' Remove Child
				' Setting gbREMOVECHILD before Close makes the closing handler take its
				' remove-this-child branch with its confirmation prompt; Close runs that handler
				' before returning, so the flag can be cleared right after.
				gbREMOVECHILD = True
                gbDataChanged = True
                Close()
				gbREMOVECHILD = False
                MDIForm1.GetNumberMDIChildren()
                If gbScheduleType = 2 Then setOVStatusBarPercent() ' the family's average over the children left
				
			Case 1 'Clone from
				' Cloning needs at least one other child; the current form's Tag tells
				' frmCloneFrom which child is the target, and the form is shown modally over
				' MDIForm1.
				If glNumChildren > 1 Then
                    frmCloneFrom.Tag = Me.Tag
                    VB6.ShowForm(frmCloneFrom, 1, MDIForm1)
				Else
                    MsgBox("There are no other children to clone from.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cloning option not available")
				End If
                gbDataChanged = True
				
			Case 2 'Change name
                ' InputBox returns an empty string when the user cancels or clears the box, and
                ' the name is then kept; the change flag is set either way.
                retval = InputBox("Enter new name:", "Change Child Name", Me.Text)
                If retval <> "" Then
                    Me.Text = retval
                End If
                gbDataChanged = True
			Case 3
                Dim MyApplyTemplate As New frmApplyTemplate
                MyApplyTemplate.ShowDialog()
		End Select
		' Resets the cancel flag so an earlier cancelled close does not make the next close of a
		' form cancel again.
		gbCANCEL = False
	End Sub

    ''' <summary>
    ''' Lets the user pick the holiday color and applies it across every child form.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        SetHolidayColors()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        VB6.ShowForm(frmClear, 1, MDIForm1)
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        VB6.ShowForm(frmExcDefaults, 1, MDIForm1)
    End Sub

    ''' <summary>
    ''' Handles a click on a day cell. It first offers to save a pending note edit for the
    ''' previously loaded cell, then reads the parent formats, loads the clicked day's date,
    ''' transfer time and note into the panel and, outside note mode, advances the cell to the next
    ''' parent. Only a single-cell selection is acted on.
    ''' </summary>
    Private Sub DisplayF1Book_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_ClickEvent) Handles DisplayF1Book.ClickEvent
        Dim lnStyle As Short
        Dim backColor As System.Drawing.Color
        Dim foreColor As System.Drawing.Color
        Dim cellFormat As VCF150.F1CellFormat
        Dim fontColor As Integer
        Dim bgColor As Integer
        Dim patternFG As Integer
        Dim patternStyle As Integer
        Dim fontName As String
        Dim containingName As String
        Dim startRow As Integer
        Dim startCol As Integer
        Dim endRow As Integer
        Dim endCol As Integer
        Dim cellRow As Integer
        Dim cellCol As Integer
        Dim shiftFontColor As Integer
        Dim shiftBGColor As Integer
        Dim shiftPatternFG As Integer
        Dim shiftPatternStyle As Integer
        Dim shiftFontName As String
        Dim otherFontColor As Integer
        Dim otherBGColor As Integer
        Dim otherPatternFG As Integer
        Dim otherPatternStyle As Integer
        Dim otherFontName As String
        Dim retval As Integer
        Dim nSheet As Integer
        Dim bSomethingToSave As Boolean
        Dim msg As String
        Dim dNoteDate As Date
        Dim holidaySummaryString As String

        ' A pending edit is saved only when the user answers Yes; answering No drops it because
        ' the panel is overwritten below. An empty time and note means saving clears the stored
        ' note, so the prompt says so and the border is removed.
        If lbAnnualNoteChanged = True Then
            If lnRow <> 0 And lnCol <> 0 Then
                If IsDate(gtdTransferTime.Text) = False And txtNote.Text = "" Then
                    bSomethingToSave = False
                    msg = "Do you want to Save the CLEAR Note?"
                Else
                    bSomethingToSave = True
                    msg = "Do you want to Save Note CHANGES?"
                End If
                retval = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Save Note Changes?")
                If retval = MsgBoxResult.Yes Then
                    SaveNoteData(lnRow, lnCol)
                    SetNoteBorder(bSomethingToSave, lnRow, lnCol, Me)
                    gbDataChanged = True
                End If
            End If
        End If

        writeLogItem("DisplayF1Book_Click - row=" & CStr(eventArgs.nRow) & " - col=" & CStr(eventArgs.nCol), False)
        ' Fetches the current display formats for the father, mother and other labels through
        ' ByRef arguments; the three sets are used below to restyle the cell after its label
        ' changes.
        getCellSettings(fontColor, fontName, patternFG, bgColor, _
         patternStyle, shiftFontColor, shiftFontName, shiftPatternFG, shiftBGColor, shiftPatternStyle, _
         cellRow, cellCol, startRow, containingName, startCol, endRow, endCol, _
         otherFontColor, otherFontName, otherPatternFG, otherBGColor, otherPatternStyle)
        If DisplayF1Book.SelStartCol = DisplayF1Book.SelEndCol And DisplayF1Book.SelStartRow = DisplayF1Book.SelEndRow Then
            ' Day columns run in three blocks of seven, 2 to 8, 10 to 16 and 18 to 24, one per
            ' month of the quarter; columns 1, 9 and 17 are skipped. A click in column 9, for
            ' instance, only refreshes the status bar.
            If (eventArgs.nCol > 1 And eventArgs.nCol < 9) Or (eventArgs.nCol > 9 And eventArgs.nCol < 17) Or (eventArgs.nCol > 17 And eventArgs.nCol < 25) Then
                F1Book1.Sheet = 2
                ' The cell one row above the clicked cell on sheet 2 must be numeric for the click
                ' to count as a day; otherwise the else branch below only shows holiday text for
                ' the clicked cell itself.
                If IsNumeric(F1Book1.TextRC(eventArgs.nRow - 1, eventArgs.nCol)) Then
                    lnRow = eventArgs.nRow
                    lnCol = eventArgs.nCol
                    nSheet = F1Book1.Sheet
                    ' Sheet 6 holds the day's date serial one row above, sheet 8 the transfer time
                    ' and sheet 9 the note, both at the clicked position; the starting sheet is
                    ' restored afterwards.
                    F1Book1.Sheet = 6
                    Dim dateval As Long
                    dateval = F1Book1.TextRC(eventArgs.nRow - 1, eventArgs.nCol)
                    ' Date.FromOADate turns the serial into a date, e.g. serial 2 becomes 1
                    ' January 1900.
                    lblDate.Text = VB6.Format(Date.FromOADate(dateval), "Medium Date")
                    F1Book1.Sheet = 8
                    If IsDate(F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol)) Then
                        gtdTransferTime.Text = F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol)
                    Else
                        gtdTransferTime.Text = ""
                    End If
                    F1Book1.Sheet = 9
                    If F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol) <> "" Then
                        txtNote.Text = F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol)
                    Else
                        txtNote.Text = ""
                    End If
                    ' Shows the room left against a 255-character note limit, e.g. a 40-character
                    ' note gives "215 left".
                    Label3.Text = CStr(255 - Len(txtNote.Text)) & " left"
                    F1Book1.Sheet = nSheet
                    Application.DoEvents()
                    ' Filling the panel fires the change handlers, which set the flag, so it is
                    ' cleared afterwards to treat the freshly loaded note as unchanged.
                    lbAnnualNoteChanged = False

                    ' In note mode the click stops here: the note panel is opened and the parent
                    ' label is left as it is.
                    If ckNoteMode.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Frame2.Enabled = True
                        Exit Sub
                    End If
                    Frame2.Enabled = False
                    ' With the AutoEraseTransfer preference at 1, clicking a day that has a
                    ' transfer time clears the time field and marks the note changed; the stored
                    ' value is cleared only if the user later saves.
                    If IsDate(gtdTransferTime.Text) = True And GetSetting(Get_sVersion(), "Preferences", _
                    "AutoEraseTransfer", CStr(0)) = CStr(1) Then
                        gtdTransferTime.Text = ""
                        lbAnnualNoteChanged = True
                    End If
                    ' Cycles the cell label: father becomes mother; mother becomes the third party
                    ' when gsUSEOTHERNAME is set, else father; the third party becomes father. Any
                    ' other content, such as an empty cell, is left as it is.
                    Select Case F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol)
                        Case gsDADLABEL.Value
                            F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol) = gsMOMLABEL.Value
                            ' SetSelection makes the clicked cell the target of the following
                            ' GetCellFormat and SetCellFormat calls.
                            F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                            F1Book1.GetPattern(lnStyle, System.Drawing.ColorTranslator.ToOle(backColor), System.Drawing.ColorTranslator.ToOle(foreColor))
                            cellFormat = F1Book1.GetCellFormat()
                            With cellFormat
                                .PatternStyle = patternStyle
                                .FontName = fontName
                                .FontColor = fontColor
                                ' For pattern styles of 1 or less the colors go in swapped,
                                ' background color into PatternFG and pattern color into
                                ' PatternBG; styles above 1 keep each color in its own slot.
                                If patternStyle > 1 Then
                                    .PatternFG = patternFG
                                    .PatternBG = bgColor
                                Else
                                    .PatternFG = bgColor
                                    .PatternBG = patternFG
                                End If
                            End With
                            writeLogItem("DisplayF1Book_Click - F to M - day time", False)
                            ' out with the old - in with the new
                            F1Book1.SetCellFormat(cellFormat)
                            gbDataChanged = True
                        Case gsMOMLABEL.Value
                            If gsUSEOTHERNAME Then
                                F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol) = gsOTHERLABEL.Value
                                F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                                F1Book1.GetPattern(lnStyle, System.Drawing.ColorTranslator.ToOle(backColor), System.Drawing.ColorTranslator.ToOle(foreColor))
                                cellFormat = F1Book1.GetCellFormat()
                                With cellFormat
                                    .PatternStyle = otherPatternStyle
                                    .FontName = otherFontName
                                    .FontColor = otherFontColor
                                    If otherPatternStyle > 1 Then
                                        .PatternFG = otherPatternFG
                                        .PatternBG = otherBGColor
                                    Else
                                        .PatternFG = otherBGColor
                                        .PatternBG = otherPatternFG
                                    End If
                                End With
                            Else
                                F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol) = gsDADLABEL.Value
                                F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                                F1Book1.GetPattern(lnStyle, System.Drawing.ColorTranslator.ToOle(backColor), System.Drawing.ColorTranslator.ToOle(foreColor))
                                cellFormat = F1Book1.GetCellFormat()
                                With cellFormat
                                    .PatternStyle = shiftPatternStyle
                                    .FontName = shiftFontName
                                    .FontColor = shiftFontColor
                                    If shiftPatternStyle > 1 Then
                                        .PatternFG = shiftPatternFG
                                        .PatternBG = shiftBGColor
                                    Else
                                        .PatternFG = shiftBGColor
                                        .PatternBG = shiftPatternFG
                                    End If
                                End With
                            End If
                            writeLogItem("DisplayF1Book_Click - M to F - day time", False)
                            ' out with the old - in with the new
                            F1Book1.SetCellFormat(cellFormat)
                            gbDataChanged = True
                        Case gsOTHERLABEL.Value
                            'NOTE: Must always use the DAD label when in the Otherview
                            F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol) = gsDADLABEL.Value
                            F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                            F1Book1.GetPattern(lnStyle, System.Drawing.ColorTranslator.ToOle(backColor), System.Drawing.ColorTranslator.ToOle(foreColor))
                            cellFormat = F1Book1.GetCellFormat()
                            With cellFormat
                                .PatternStyle = shiftPatternStyle
                                .FontName = shiftFontName
                                .FontColor = shiftFontColor
                                If shiftPatternStyle > 1 Then
                                    .PatternFG = shiftPatternFG
                                    .PatternBG = shiftBGColor
                                Else
                                    .PatternFG = shiftBGColor
                                    .PatternBG = shiftPatternFG
                                End If
                            End With
                            writeLogItem("DisplayF1Book_Click - M to F - day time", False)
                            ' out with the old - in with the new
                            F1Book1.SetCellFormat(cellFormat)
                            gbDataChanged = True
                    End Select
                    ' Looks up whether the clicked day is a holiday and shows its summary text in
                    ' Label5, or clears it.
                    nSheet = F1Book1.Sheet
                    F1Book1.Sheet = 6
                    dNoteDate = VB6.Format(Date.FromOADate(dateval), "Medium Date")
                    If IsOVHoliday(Me, dNoteDate, holidaySummaryString) Then
                        Label5.Text = holidaySummaryString
                    Else
                        Label5.Text = ""
                    End If
                    F1Book1.Sheet = nSheet
                Else
                    ' A cell without a day above it disables the panel and shows the date as na;
                    ' if the cell itself holds a numeric serial, that serial is used as the date
                    ' for the holiday lookup.
                    lblDate.Text = "na"
                    Frame2.Enabled = False
                    If IsNumeric(F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol)) Then
                        nSheet = F1Book1.Sheet
                        F1Book1.Sheet = 6
                        dNoteDate = Date.FromOADate(F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol))
                        If IsOVHoliday(Me, dNoteDate, holidaySummaryString) Then
                            Label5.Text = holidaySummaryString
                        Else
                            Label5.Text = ""
                        End If
                        F1Book1.Sheet = nSheet
                    Else
                        Label5.Text = ""
                    End If
                End If
            End If
            ' Runs for every single-cell click, even outside the day columns, so the status bar
            ' stays current.
            setOVStatusBarPercent()
            Application.DoEvents()
        End If

    End Sub

    Private Sub DisplayF1Book_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_DblClickEvent) Handles DisplayF1Book.DblClick

    End Sub

    ''' <summary>
    ''' Only a typed F or M, in either case, is kept, setting the father or mother label through
    ''' SetOVToParent; any other text is rejected by cancelling the edit.
    ''' </summary>
    Private Sub DisplayF1Book_EndEditEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_EndEditEvent) Handles DisplayF1Book.EndEditEvent
        Select Case eventArgs.editString
            Case "M", "m", "F", "f"
                Select Case eventArgs.editString
                    Case "F", "f"
                        SetOVToParent(Me, gsDADLABEL.Value)
                    Case "M", "m"
                        SetOVToParent(Me, gsMOMLABEL.Value)
                End Select
            Case Else
                DisplayF1Book.CancelEdit()
        End Select

    End Sub
    ''' <summary>
    ''' Rebuilds the family-wide averages after a recalculation by reading each child form's totals
    ''' and writing the percentages to the MDI status bar. The current sheet and active cell are
    ''' saved first and restored at the end.
    ''' </summary>
    Private Sub DisplayF1Book_EndRecalc(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles DisplayF1Book.EndRecalc

        Application.DoEvents()
        Dim cntr As Short
        Dim dadvalue As Single
        Dim momvalue As Single
        Dim thirdvalue As Single
        Dim holvalue As Single
        Dim dadTotVal As Single
        Dim momTotVal As Single
        Dim dadAvgVal As Single
        Dim momAvgVal As Single
        Dim Child1Dad As Single
        Dim Child1Mom As Single
        Dim Child1Other As Single
        Dim Child2Dad As Single
        Dim Child2Mom As Single
        Dim Child2Other As Single
        Dim Child3Dad As Single
        Dim Child3Mom As Single
        Dim Child3Other As Single
        Dim Child4Dad As Single
        Dim Child4Mom As Single
        Dim Child4Other As Single
        Dim Child5Dad As Single
        Dim Child5Mom As Single
        Dim Child5Other As Single
        Dim Child6Dad As Single
        Dim Child6Mom As Single
        Dim Child6Other As Single
        Dim otherVal As Single
        Dim tempVal As Object

        Dim sheetNumber As Integer
        Dim Row As Integer
        Dim Col As Integer
        Dim childform As Object

        sheetNumber = F1Book1.Sheet
        F1Book1.GetActiveCell(Row, Col)
        'Determine the labels that are actually being used
        cntr = 0
        ' Only forms tagged 1 to 6 whose exist flag is set are counted; all others add 0. On each
        ' form, sheet 3 column 4 holds father's total in row 7, mother's in row 8 and third
        ' party's in row 9. A non-numeric value counts as 0.
        For Each childform In MDIForm1.colDocuments
            Select Case childform.Tag
                Case 1
                    If gbChild1Exist = True Then
                        tempVal = childform.F1Book1.TextSRC(3, 8, 4)
                        If IsNumeric(tempVal) Then
                            Child1Mom = tempVal
                        Else
                            Child1Mom = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 7, 4)
                        If IsNumeric(tempVal) Then
                            Child1Dad = tempVal
                        Else
                            Child1Dad = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 9, 4)
                        If IsNumeric(tempVal) Then
                            Child1Other = tempVal
                        Else
                            Child1Other = 0
                        End If
                        cntr = cntr + 1
                    Else
                        Child1Dad = 0
                        Child1Mom = 0
                        Child1Other = 0
                    End If
                Case 2
                    If gbChild2Exist = True Then
                        tempVal = childform.F1Book1.TextSRC(3, 8, 4)
                        If IsNumeric(tempVal) Then
                            Child2Mom = tempVal
                        Else
                            Child2Mom = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 7, 4)
                        If IsNumeric(tempVal) Then
                            Child2Dad = tempVal
                        Else
                            Child2Dad = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 9, 4)
                        If IsNumeric(tempVal) Then
                            Child2Other = tempVal
                        Else
                            Child2Other = 0
                        End If
                        cntr = cntr + 1
                    Else
                        Child2Dad = 0
                        Child2Mom = 0
                        Child2Other = 0
                    End If
                Case 3
                    If gbChild3Exist = True Then
                        tempVal = childform.F1Book1.TextSRC(3, 8, 4)
                        If IsNumeric(tempVal) Then
                            Child3Mom = tempVal
                        Else
                            Child3Mom = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 7, 4)
                        If IsNumeric(tempVal) Then
                            Child3Dad = tempVal
                        Else
                            Child3Dad = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 9, 4)
                        If IsNumeric(tempVal) Then
                            Child3Other = tempVal
                        Else
                            Child3Other = 0
                        End If
                        cntr = cntr + 1
                    Else
                        Child3Dad = 0
                        Child3Mom = 0
                        Child3Other = 0
                    End If
                Case 4
                    If gbChild4Exist = True Then
                        tempVal = childform.F1Book1.TextSRC(3, 8, 4)
                        If IsNumeric(tempVal) Then
                            Child4Mom = tempVal
                        Else
                            Child4Mom = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 7, 4)
                        If IsNumeric(tempVal) Then
                            Child4Dad = tempVal
                        Else
                            Child4Dad = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 9, 4)
                        If IsNumeric(tempVal) Then
                            Child4Other = tempVal
                        Else
                            Child4Other = 0
                        End If
                        cntr = cntr + 1
                    Else
                        Child4Dad = 0
                        Child4Mom = 0
                        Child4Other = 0
                    End If
                Case 5
                    If gbChild5Exist = True Then
                        tempVal = childform.F1Book1.TextSRC(3, 8, 4)
                        If IsNumeric(tempVal) Then
                            Child5Mom = tempVal
                        Else
                            Child5Mom = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 7, 4)
                        If IsNumeric(tempVal) Then
                            Child5Dad = tempVal
                        Else
                            Child5Dad = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 9, 4)
                        If IsNumeric(tempVal) Then
                            Child5Other = tempVal
                        Else
                            Child5Other = 0
                        End If
                        cntr = cntr + 1
                    Else
                        Child5Dad = 0
                        Child5Mom = 0
                        Child5Other = 0
                    End If
                Case 6
                    If gbChild6Exist = True Then
                        tempVal = childform.F1Book1.TextSRC(3, 8, 4)
                        If IsNumeric(tempVal) Then
                            Child6Mom = tempVal
                        Else
                            Child6Mom = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 7, 4)
                        If IsNumeric(tempVal) Then
                            Child6Dad = tempVal
                        Else
                            Child6Dad = 0
                        End If
                        tempVal = childform.F1Book1.TextSRC(3, 9, 4)
                        If IsNumeric(tempVal) Then
                            Child6Other = tempVal
                        Else
                            Child6Other = 0
                        End If
                        cntr = cntr + 1
                    Else
                        Child6Dad = 0
                        Child6Mom = 0
                        Child6Other = 0
                    End If
            End Select
        Next childform
        ' Each parent's share is that parent's summed total over the sum of all three totals,
        ' rounded to a whole percent; the third share is the remainder, so the three add to 100.
        ' E.g. totals 100, 150 and 0 give 40%, 60% and 0%; totals 1, 1 and 1 give 33%, 33% and
        ' 34%.
        If cntr > 0 Then
            momTotVal = Child1Mom + Child2Mom + Child3Mom + Child4Mom + Child5Mom + Child6Mom
            dadTotVal = Child1Dad + Child2Dad + Child3Dad + Child4Dad + Child5Dad + Child6Dad
            otherVal = Child1Other + Child2Other + Child3Other + Child4Other + Child5Other + Child6Other
            ' From here on errors do not stop the handler, so the status bar update and the sheet
            ' restore still run.
            On Error Resume Next
            momAvgVal = CSng(System.Math.Round(momTotVal / (momTotVal + dadTotVal + otherVal) * 100))
            dadAvgVal = CSng(System.Math.Round(dadTotVal / (momTotVal + dadTotVal + otherVal) * 100))
            thirdvalue = 100 - momAvgVal - dadAvgVal
            holvalue = dadTotVal / cntr - dadAvgVal
            'display the status message
            If MDIForm1.StatusBar1.Tag = 0 Then
                MDIForm1.StatusBar1.Text = Trim(gsMOMNAME.Value) & " Avg ParentingTime = " & VB6.Format(momAvgVal, "0") & "%" & "   -   " & Trim(gsDADNAME.Value) & " Avg ParentingTime = " & VB6.Format(dadAvgVal, "0") & "%" & "   -   " & Trim(gsOTHERNAME.Value) & " Avg ParentingTime = " & VB6.Format(thirdvalue, "0") & "%"
            End If
        Else
            ' With no existing child counted, the percentage text is cleared.
            If MDIForm1.StatusBar1.Tag = 0 Then
                MDIForm1.StatusBar1.Text = ""
            End If
        End If

        F1Book1.Sheet = sheetNumber
        F1Book1.SetActiveCell(Row, Col)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Handles keys in the display grid: F or M passes the father or mother label to SetOVToParent,
    ''' and any other key ends in-cell editing. Protection on both books is lifted for the duration
    ''' so the label can be written, then restored, and in-cell editing is switched off again.
    ''' </summary>
    Private Sub DisplayF1Book_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_KeyDownEvent) Handles DisplayF1Book.KeyDownEvent
        Dim ctl As Object
        Dim Alt As Object
        Dim shift As Object
        Dim backColor As System.Drawing.Color
        Dim foreColor As System.Drawing.Color
        Dim fontColor As Integer
        Dim bgColor As Integer
        Dim patternFG As Integer
        Dim patternStyle As Integer
        Dim fontName As String
        Dim cellFormat As VCF150.F1CellFormat
        Dim lnStyle As Short
        Dim oldValue As Object
        Dim cellRow As Integer
        Dim cellCol As Integer
        Dim latefeeformat As String
        Dim lnStartRow As Integer
        Dim lnStartCol As Integer
        Dim lnEndRow As Integer
        Dim lnEndCol As Integer

        ' The modifier flags are taken from bits 1, 4 and 2 of the shift mask before the mask is
        ' overwritten with 1.
        ctl = (eventArgs.shift And 1) > 0
        Alt = (eventArgs.shift And 4) > 0
        shift = (eventArgs.shift And 2) > 0
        eventArgs.shift = 1
        DisplayF1Book.EnableProtection = False
        F1Book1.EnableProtection = False
        writeLogItem("DisplayF1Book_KeyDown keycode=" & CStr(eventArgs.keyCode) & "shift=" & _
         CStr(eventArgs.shift), False)
        DisplayF1Book.GetActiveCell(cellRow, cellCol)
        oldValue = DisplayF1Book.TextRC(cellRow, cellCol)

        ' Letter keys report the same code in either case, e.g. Keys.F is 70 for "F" and "f".
        If eventArgs.keyCode = Keys.F Or eventArgs.keyCode = Keys.M Then
            Select Case eventArgs.keyCode
                Case Keys.F
                    SetOVToParent(Me, gsDADLABEL.Value)
                    eventArgs.keyCode = Keys.F
                Case Keys.M
                    SetOVToParent(Me, gsMOMLABEL.Value)
                    eventArgs.keyCode = Keys.M
                    eventArgs.shift = 1
            End Select
        Else
            ' Any other key ends an open in-cell edit, so stray typing does not stay in the cell.
            DisplayF1Book.EndEdit()
            Application.DoEvents()
        End If
        DisplayF1Book.EnableProtection = True
        F1Book1.EnableProtection = True
        DisplayF1Book.AllowInCellEditing = False
    End Sub

    ''' <summary>
    ''' Stores the row and column of the search match in the shared holiday-cell globals.
    ''' </summary>
    Private Sub F1Book1_Found(ByVal eventSender As Object, ByVal eventArgs As AxVCF150.DF1Events_FoundEvent) Handles F1Book1.Found
        glHolidayCellRow = eventArgs.nRow
        glHolidayCellCol = eventArgs.nCol
        Dim retval As Object

        ' The sheet is switched to 6 and straight back, leaving F1Book1 on the sheet it started
        ' on.
        retval = F1Book1.Sheet
        F1Book1.Sheet = 6
        F1Book1.Sheet = retval
    End Sub

    ''' <summary>
    ''' Double-clicking a key row in F1Book2 opens the format dialog for that row's style: rows 16,
    ''' 17 and 18 set the father, mother and other styles, row 20 the holiday style. The chosen
    ''' format is forced to 10 points, saved to the Preferences registry section, and every child
    ''' form is repainted. Rows not listed skip the dialog but still trigger the repaint.
    ''' </summary>
    Private Sub F1Book2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_DblClickEvent) Handles F1Book2.DblClick
        Dim cellFormat As VCF150.F1CellFormat
        Dim backColor As System.Drawing.Color
        Dim foreColor As System.Drawing.Color
        Dim forms As frmPTANNUALForm

        ' Any error, such as one raised by the dialog, jumps straight to restoring the cursor
        ' without repainting.
        On Error GoTo DONE
        Select Case eventArgs.nRow
            Case 16
                F1Book2.FormatCellsDlg(20)
                cellFormat = F1Book2.GetCellFormat()
                With cellFormat
                    .FontSize = 10
                End With
                F1Book2.SetCellFormat(cellFormat)
                SaveSetting(Get_sVersion(), "Preferences", "DadFontColor", CStr(Convert.ToInt32(cellFormat.FontColor)))
                SaveSetting(Get_sVersion(), "Preferences", "DadFontName", cellFormat.FontName)
                SaveSetting(Get_sVersion(), "Preferences", "DadPatternStyle", CStr(cellFormat.PatternStyle))
                SaveSetting(Get_sVersion(), "Preferences", "DadPatternFG", CStr(Convert.ToInt32(cellFormat.PatternFG)))
                SaveSetting(Get_sVersion(), "Preferences", "DadPatternBG", CStr(Convert.ToInt32(cellFormat.PatternBG)))
            Case 17
                F1Book2.FormatCellsDlg(20)
                cellFormat = F1Book2.GetCellFormat()
                With cellFormat
                    .FontSize = 10
                End With
                F1Book2.SetCellFormat(cellFormat)
                SaveSetting(Get_sVersion(), "Preferences", "MOMFontColor", CStr(Convert.ToInt32(cellFormat.FontColor)))
                SaveSetting(Get_sVersion(), "Preferences", "MOMFontName", cellFormat.FontName)
                SaveSetting(Get_sVersion(), "Preferences", "MOMPatternStyle", CStr(cellFormat.PatternStyle))
                SaveSetting(Get_sVersion(), "Preferences", "MOMPatternFG", CStr(Convert.ToInt32(cellFormat.PatternFG)))
                SaveSetting(Get_sVersion(), "Preferences", "MOMPatternBG", CStr(Convert.ToInt32(cellFormat.PatternBG)))
            Case 18
                F1Book2.FormatCellsDlg(20)
                cellFormat = F1Book2.GetCellFormat()
                With cellFormat
                    .FontSize = 10
                End With
                F1Book2.SetCellFormat(cellFormat)
                SaveSetting(Get_sVersion(), "Preferences", "OTHERFontColor", CStr(Convert.ToInt32(cellFormat.FontColor)))
                SaveSetting(Get_sVersion(), "Preferences", "OTHERFontName", cellFormat.FontName)
                SaveSetting(Get_sVersion(), "Preferences", "OTHERPatternStyle", CStr(cellFormat.PatternStyle))
                SaveSetting(Get_sVersion(), "Preferences", "OTHERPatternFG", CStr(Convert.ToInt32(cellFormat.PatternFG)))
                SaveSetting(Get_sVersion(), "Preferences", "OTHERPatternBG", CStr(Convert.ToInt32(cellFormat.PatternBG)))
            Case 20
                F1Book2.FormatCellsDlg(20)
                cellFormat = F1Book2.GetCellFormat()
                With cellFormat
                    .FontSize = 10
                End With
                F1Book2.SetCellFormat(cellFormat)
                ' Holiday colors go into the shared clHOL globals as well as the registry.
                clHOLPatternStyleCS = cellFormat.PatternStyle
                clHOLFontcolorCS = Convert.ToInt32(cellFormat.FontColor)
                clHOLPatternBGCS = Convert.ToInt32(cellFormat.PatternBG)
                clHOLPatternFGCS = Convert.ToInt32(cellFormat.PatternFG)
                SaveSetting(Get_sVersion(), "Preferences", "clHOLFontcolorCS", CStr(Convert.ToInt32(cellFormat.FontColor)))
                SaveSetting(Get_sVersion(), "Preferences", "clHOLPatternStyleCS", CStr(cellFormat.PatternStyle))
                SaveSetting(Get_sVersion(), "Preferences", "clHOLPatternFGCS", CStr(Convert.ToInt32(cellFormat.PatternFG)))
                SaveSetting(Get_sVersion(), "Preferences", "clHOLPatternBGCS", CStr(Convert.ToInt32(cellFormat.PatternBG)))
        End Select
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        MDIForm1.StatusBar1.Text = "Resetting colors....please wait...."
        Application.DoEvents()
        ' Every open child form is repainted, not only this one, because the key styles are shared
        ' by all of them.
        For Each forms In MDIForm1.colDocuments
            OVResetColorOfAllCells(forms)
        Next
        Application.DoEvents()
        setOVStatusBarPercent()
DONE:
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Double-clicking the form background reads the first field of checksum.ins from the program
    ''' folder and opens the spreadsheet designers for both books only when it matches the expected
    ''' string; without the file nothing happens.
    ''' </summary>
    Private Sub frmPTANNUALForm_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.DoubleClick
        Const sFILENAME As String = "checksum.ins"
        Dim iFileHandle As Integer
        Dim sPassword As String
        Dim sPath As Object

        sPath = My.Application.Info.DirectoryPath & "\" & sFILENAME
        If Dir(sPath, FileAttribute.Normal) <> "" Then
            iFileHandle = FreeFile()
            FileOpen(iFileHandle, sPath, OpenMode.Input)
            Input(iFileHandle, sPassword)
            FileClose(iFileHandle)
            If sPassword = "<DESIGNER_PASSWORD>" Then
                Me.DisplayF1Book.LaunchDesigner()
                Me.F1Book1.LaunchDesigner()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Points F1 help at the compiled help file built from the application path and version, and
    ''' picks the resizing scheme: setting 0 uses ActiveResizerDotNet1, 99 the Resizer in rs, and
    ''' any other value neither.
    ''' </summary>
    Private Sub frmPTANNUALForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call writeLogItem("frmPTAnnualform.Form_Load", False)

        Dim sHelpFile As String
        Dim sPath As String

        sPath = EVTADOREgSettings.GetAppPath()
        sHelpFile = sPath & Get_sVersion() & "w.chm"
        HelpProvider1.HelpNamespace = sHelpFile

        MDIForm1.mnuLabels.Enabled = True
        If GetSetting(Get_sVersion(), "MDI", "ResizerSet", 0) = 0 Then
            Me.ActiveResizerDotNet1.Initialize(Me)
        ElseIf GetSetting(Get_sVersion(), "MDI", "ResizerSet", 0) = 99 Then
            rs.FindAllControls(Me)
        End If

        ' A newly loaded child counts as unsaved data, and clearing gbCANCEL keeps an old cancel
        ' request from blocking this form's first close.
        gbDataChanged = True
        gbCANCEL = False 'So the PDF sees this change
        lbAnnualNoteChanged = False
        Call writeLogItem("FINAL = Width = " & CStr(Me.Width) & " - Height = " & CStr(Me.Height), False)
        If GetSetting(Get_sVersion(), "MDI", "ResizerSet", 0) = 0 Then
            Exit Sub
        ElseIf GetSetting(Get_sVersion(), "MDI", "ResizerSet", 0) = 99 Then
        End If
    End Sub


    ''' <summary>
    ''' Logs the close reason and writes the cancel flag back unchanged, leaving the decision to the
    ''' other FormClosing handler below.
    ''' </summary>
    Private Sub frmPTANNUALForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Call writeLogItem("frmPTmainform.Form_QueryUnload cancel = " & CStr(Cancel) & " and unloadmode=" & CStr(UnloadMode), False)
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Rescales the controls for the new size, re-applies the grid views when this child is marked
    ''' existing, and saves the form's size and position in twips.
    ''' </summary>
    Public Sub frmPTANNUALForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        Dim bSheetViewResolved As Boolean

        Call writeLogItem("frmPTmainform.Form_Resize", False)

        ' During the first load the form is fixed at 734 by 716 and nothing else runs, so no
        ' layout work or saved size happens before loading completes.
        If gbINITIALFORMLOAD = True Then
            Me.Height = CDbl(716)
            Me.Width = CDbl(734)

            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        On Error Resume Next
        Application.DoEvents()
        If GetSetting(Get_sVersion(), "MDI", "ResizerSet", 0) = 0 Then
            ActiveResizerDotNet1.ResizeControls(Me)
        ElseIf GetSetting(Get_sVersion(), "MDI", "ResizerSet", 0) = 99 Then
            rs.ResizeAllControls(Me)
        End If

        ' The views are re-applied only when the exist flag for this form's Tag, 1 to 6, is set;
        ' any other tag skips them.
        bSheetViewResolved = True
        Select Case Me.Tag
            Case CStr(1)
                If gbChild1Exist = True Then
                    bSheetViewResolved = False
                End If
            Case CStr(2)
                If gbChild2Exist = True Then
                    bSheetViewResolved = False
                End If
            Case CStr(3)
                If gbChild3Exist = True Then
                    bSheetViewResolved = False
                End If
            Case CStr(4)
                If gbChild4Exist = True Then
                    bSheetViewResolved = False
                End If
            Case CStr(5)
                If gbChild5Exist = True Then
                    bSheetViewResolved = False
                End If
            Case CStr(6)
                If gbChild6Exist = True Then
                    bSheetViewResolved = False
                End If
        End Select
        If bSheetViewResolved = False Then
            OVSetPTViewInF1Book1(Me.DisplayF1Book.MinCol, Me.DisplayF1Book.MaxCol, Me.DisplayF1Book.MinRow, Me.DisplayF1Book.MaxRow, Me)
            SetOVPTSummaryViewInF1Book1(Me.DisplayF2book2.MinCol, Me.DisplayF2book2.MaxCol, Me.DisplayF2book2.MinRow, Me.DisplayF2book2.MaxRow, Me)
            ' The index view uses a fixed range, column 11 and rows 16 to 18.
            SetOVPTIndexViewF1Book1(11, 11, 16, 18, Me)
        End If

        ' Stored per child under a section named AChild plus the Tag, e.g. AChild3 for Tag 3,
        ' after converting pixels to twips.
        Call SaveSetting(Get_sVersion(), "AChild" & Me.Tag, "Height", CStr(VB6.PixelsToTwipsY(Me.Height)))
        Call SaveSetting(Get_sVersion(), "AChild" & Me.Tag, "Width", CStr(VB6.PixelsToTwipsX(Me.Width)))
        Call SaveSetting(Get_sVersion(), "AChild" & Me.Tag, "Left", CStr(VB6.PixelsToTwipsX(Me.Left)))
        Call SaveSetting(Get_sVersion(), "AChild" & Me.Tag, "top", CStr(VB6.PixelsToTwipsY(Me.Top)))
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Second FormClosing handler, which does the real work. The shared flags choose one of three
    ''' paths: gbREMOVECHILD set removes only this child after confirmation; changed data without a
    ''' removal asks to save and then drops every child; unchanged data drops every child silently.
    ''' Setting UnloadMode to -1 anywhere cancels the close at the end.
    ''' </summary>
    Private Sub frmPTANNUALForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim lastFilename As Object
        Dim msgFormat As Object
        Dim retval As Short
        Dim ChildName As String
        Dim PrintList As Boolean
        Dim nChild As frmPTANNUALForm
        Dim UnloadMode As Integer

        On Error Resume Next
        ' Children close before the main window's FormClosing runs, which sets gbExiting.
        If eventArgs.CloseReason = CloseReason.MdiFormClosing Then gbExiting = True


        ' The evaluation build cannot keep unsaved data: data is marked unchanged, the remove path
        ' is forced, and when the whole application is closing it exits at once.
        If gsInstallType = "EVALUATION" Then
            gbDataChanged = False
            gbREMOVECHILD = True
            If Not gbExiting Then
                gbCANCEL = False
            Else
                Exit_The_System(0)
            End If
        End If

        ' A cancel requested earlier cancels this close once and clears the flag.
        If gbCANCEL Then
            Call writeLogItem("frmPTmainform.Form_Unload is being cancelled", False)
            UnloadMode = -1
            gbCANCEL = False
            GoTo SKIPFORMUNLOAD
        End If
        ' This condition holds whenever gbREMOVECHILD is set, whatever gbDataChanged holds.
        If gbDataChanged And gbREMOVECHILD Or Not gbDataChanged And gbREMOVECHILD Then
            If gsInstallType = "EVALUATION" Then
                msgFormat = "This is a TRIAL version of the program and" & vbCrLf & "therefore you are not able to remove children from the program." & vbCrLf & "You must purchase a license to enable full capability."
                MsgBox(msgFormat)
                retval = 2
            Else
                retval = MsgBox("This removes the child named " & Me.Text & " WITHOUT saving the data." & vbCrLf & "Are you sure you want to remove this child?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remove Child")
            End If
            ' 6 is the Yes result; anything else, including the forced 2 in the evaluation build,
            ' cancels the close. Yes clears the exist flag for this Tag and removes the form from
            ' colDocuments under its child key, e.g. Tag 2 uses child2form; a Tag outside 1 to 6
            ' skips that bookkeeping but still closes.
            If retval = 6 Then
                Select Case Me.Tag
                    Case CStr(1)
                        gbChild1Exist = False
                        ChildName = "child1form"
                    Case CStr(2)
                        gbChild2Exist = False
                        ChildName = "child2form"
                    Case CStr(3)
                        gbChild3Exist = False
                        ChildName = "child3form"
                    Case CStr(4)
                        gbChild4Exist = False
                        ChildName = "child4form"
                    Case CStr(5)
                        gbChild5Exist = False
                        ChildName = "child5form"
                    Case CStr(6)
                        gbChild6Exist = False
                        ChildName = "child6form"
                    Case Else
                        GoTo OUTOFHERE
                End Select
                MDIForm1.GetNumberMDIChildren()
                glNumChildren = glNumChildren - 1
                MDIForm1.colDocuments.Remove(ChildName)
OUTOFHERE:
            Else
                UnloadMode = -1
                GoTo SKIPFORMUNLOAD
            End If
            If Me.Visible = True Then
                Me.Hide()
            End If
            ' When this was the last child, the MDI window is reset to an empty schedule.
            If glNumChildren <= 0 Then
                MDIForm1.StatusBar1.Text = ""
                MDIForm1.Text = My.Application.Info.Title
                SaveSetting(lastFilename, "FILELIST", "Currentfile", "")
                MsgBox("There are no children left in this family schedule", vbInformation, My.Application.Info.Title)
                gbDataChanged = False
                gbScheduleType = 0
            End If
        ElseIf gbDataChanged And Not gbREMOVECHILD Then
            If gsInstallType = "EVALUATION" Then
                msgFormat = "This is a TRIAL version of the program and" & vbCrLf & "therefore you are not able to remove children from the program." & vbCrLf & "You must purchase a license to enable full capability."
                MsgBox(msgFormat)
                retval = 2
            Else
                retval = MsgBox("Child data has changed." & vbCrLf & "Do you want to save before closing this family schedule?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save Child")
            End If
            Select Case retval
                Case 2
                    UnloadMode = -1
                    GoTo SKIPFORMUNLOAD
                Case 6
                    PrintList = True
                    If GetSetting(Get_sVersion(), "FILELIST", "Currentfile", "") = "" Then
                        PrintList = False
                    End If
                    SavePTCFile(PrintList)
            End Select
            gbDataChanged = False
            Application.DoEvents()
            ' After the save decision every child form is cleared: its exist flag reset, the count
            ' lowered and its collection entry removed. The other forms are closed here unless
            ' gbExiting is set; entries whose Tag is outside 1 to 6 are skipped.
            For Each nChild In MDIForm1.colDocuments
                Select Case nChild.Tag
                    Case CStr(1)
                        gbChild1Exist = False
                        ChildName = "child1form"
                    Case CStr(2)
                        gbChild2Exist = False
                        ChildName = "child2form"
                    Case CStr(3)
                        gbChild3Exist = False
                        ChildName = "child3form"
                    Case CStr(4)
                        gbChild4Exist = False
                        ChildName = "child4form"
                    Case CStr(5)
                        gbChild5Exist = False
                        ChildName = "child5form"
                    Case CStr(6)
                        gbChild6Exist = False
                        ChildName = "child6form"
                    Case Else
                        GoTo LOOPAROUND
                End Select
                glNumChildren = glNumChildren - 1
                If gbExiting Then
                Else
                    nChild.Close()
                End If
                MDIForm1.colDocuments.Remove(ChildName)
                MDIForm1.GetNumberMDIChildren()
                Application.DoEvents()
LOOPAROUND:
            Next
        ElseIf Not gbDataChanged And Not gbREMOVECHILD Then
            gbDataChanged = False
            Application.DoEvents()
            For Each nChild In MDIForm1.colDocuments
                Select Case nChild.Tag
                    Case CStr(1)
                        gbChild1Exist = False
                        ChildName = "child1form"
                    Case CStr(2)
                        gbChild2Exist = False
                        ChildName = "child2form"
                    Case CStr(3)
                        gbChild3Exist = False
                        ChildName = "child3form"
                    Case CStr(4)
                        gbChild4Exist = False
                        ChildName = "child4form"
                    Case CStr(5)
                        gbChild5Exist = False
                        ChildName = "child5form"
                    Case CStr(6)
                        gbChild6Exist = False
                        ChildName = "child6form"
                    Case Else
                        GoTo END_OF_LOOP
                End Select
                glNumChildren = glNumChildren - 1
                MDIForm1.colDocuments.Remove(ChildName)
                MDIForm1.GetNumberMDIChildren()
                Application.DoEvents()
END_OF_LOOP:
            Next
        End If

        ' Hidden before the close completes so the MDI window stops showing it while the remaining
        ' bookkeeping runs.
        If Me.Visible = True Then
            Me.Hide()
            Call writeLogItem("frmPTmainform.Form - hiding the visible form - child =" & Me.Tag, False)
        End If
        Application.DoEvents()
        ' No children left means no open schedule, so the title, status bar, current file setting
        ' and schedule type are reset.
        If glNumChildren <= 0 Then
            MDIForm1.StatusBar1.Text = ""
            MDIForm1.Text = My.Application.Info.Title
            SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
            gbScheduleType = 0
            gbDataChanged = False
        End If
SKIPFORMUNLOAD:
        ' Every path that set UnloadMode to -1 cancels the close here, and all others let it
        ' proceed; the PDF command state is refreshed in both cases.
        eventArgs.Cancel = (UnloadMode = -1)
        SetPDFEnabled()
        Call writeLogItem("frmPTANNUALForm_FormClosed complete", False)
    End Sub
    Private Sub GTMaskDate1_Change()
        lbAnnualNoteChanged = True
    End Sub
    Private Sub GTMaskDate1_Click()
        lbAnnualNoteChanged = True
    End Sub
    ''' <summary>
    ''' Any edit of the transfer time marks the note panel as changed.
    ''' </summary>
    Private Sub gtdTransferTime_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gtdTransferTime.Change
        lbAnnualNoteChanged = True
    End Sub
	
	''' <summary>
	''' Advances the quarter shown in Combo1, wrapping from the last quarter back to the first;
	''' changing SelectedIndex fires Combo1_SelectedIndexChanged, which redraws the view. With
	''' nothing selected (-1) nothing changes.
	''' </summary>
	Private Sub Label1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label1.Click
		Dim Index As Short = Label1.GetIndex(eventSender)

		' jump to the next three months
		Select Case Combo1.SelectedIndex
			Case ciJANFEBMAR, ciAPRMAYJUN, ciJULAUGSEP
				Combo1.SelectedIndex = Combo1.SelectedIndex + 1
			Case ciOCTNOVDEC
				Combo1.SelectedIndex = 0
		End Select
	End Sub

    ''' <summary>
    ''' Lets the user choose the holiday style on key cell row 19, column 11 of F1Book2, saves it to
    ''' the Preferences registry section, reapplies holidays on all child forms and colors each
    ''' form's holiday button with the pattern color.
    ''' </summary>
    Private Sub SetHolidayColors()
        ' The DONE label is reached only on an error; a successful run leaves through Exit Sub.
        On Error GoTo DONE
        Dim color As System.Drawing.Color
        Dim fontcolor As Integer
        Dim bgcolor As Integer
        Dim patternFG As Integer
        Dim patternStyle As Integer
        Dim fontName As String
        Dim forms As frmPTANNUALForm
        Dim cellFormat As VCF150.F1CellFormat

        F1Book2.SetSelection(19, 11, 19, 11)
        F1Book2.FormatCellsDlg(20)
        cellFormat = F1Book2.GetCellFormat()
        With cellFormat
            .FontSize = 10
        End With
        F1Book2.SetCellFormat(cellFormat)
        SaveSetting(Get_sVersion(), "Preferences", "clHOLFontcolorCS", CStr(Convert.ToInt32(cellFormat.FontColor)))
        SaveSetting(Get_sVersion(), "Preferences", "clHOLPatternStyleCS", CStr(cellFormat.PatternStyle))
        SaveSetting(Get_sVersion(), "Preferences", "clHOLPatternFGCS", CStr(Convert.ToInt32(cellFormat.PatternFG)))
        SaveSetting(Get_sVersion(), "Preferences", "clHOLPatternBGCS", CStr(Convert.ToInt32(cellFormat.PatternBG)))
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        MDIForm1.StatusBar1.Text = "Resetting colors....please wait...."
        Application.DoEvents()
        SetHolidaysOnAllChildForms(True)

        For Each forms In MDIForm1.colDocuments
            ' Each form's Command2 shows the holiday color, converted back from the OLE color held
            ' in PatternFG.
            forms.Command2.BackColor = System.Drawing.ColorTranslator.FromOle(cellFormat.PatternFG)
        Next
        Application.DoEvents()
        Exit Sub

DONE:
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the transfer time with the stored default for the loaded day. Columns 2, 8, 10, 16, 18
    ''' and 24, the first and last column of each month block, take the WeekendSwitch default; the
    ''' other day columns take WeekdaySwitch. E.g. column 8 uses the weekend default and column 5
    ''' the weekday one.
    ''' </summary>
    Private Sub lblExcTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExcTime.Click
        Dim weekendTime As String
        Dim weekdayTime As String

        weekendTime = GetSetting(Get_sVersion(), "Preferences", "WeekendSwitch", "na")
        weekdayTime = GetSetting(Get_sVersion(), "Preferences", "WeekdaySwitch", "na")
        ' Needs a loaded day cell whose cell above is numeric, the same test the click handler
        ' uses to recognize a day.
        If lnCol > 1 And lnRow > 1 Then
            If IsNumeric(F1Book1.TextRC(lnRow - 1, lnCol)) Then
                If lnCol = 2 Or lnCol = 8 Or lnCol = 10 Or lnCol = 16 Or lnCol = 18 Or lnCol = 24 Then
                    ' A missing default, returned as na by the GetSetting fallback, or an empty
                    ' one offers to open the defaults form instead.
                    If weekendTime = "na" Or weekendTime = "" Then
                        If MsgBox("Defaults are not set." & vbCrLf & "Do you want to set defaults now?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Set Defaults?") = MsgBoxResult.Yes Then
                            VB6.ShowForm(frmExcDefaults, 1, MDIForm1)
                        End If
                    Else
                        gtdTransferTime.Text = weekendTime
                    End If
                Else
                    If weekdayTime = "na" Or weekdayTime = "" Then
                        If MsgBox("Defaults are not set." & vbCrLf & "Do you want to set defaults now?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Set Defaults?") = MsgBoxResult.Yes Then
                            VB6.ShowForm(frmExcDefaults, 1, MDIForm1)
                        End If
                    Else
                        gtdTransferTime.Text = weekdayTime
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke marks the note changed and updates the remaining-character count against the
    ''' same 255 limit used when a note is loaded.
    ''' </summary>
    Private Sub txtNote_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNote.TextChanged

        lbAnnualNoteChanged = True
        Label3.Text = CStr(255 - Len(txtNote.Text)) & " left"
    End Sub
    Private Sub txtNote_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNote.Leave

    End Sub

    ''' <summary>
    ''' Writes the note panel into the workbook at the given cell: the transfer time goes to sheet 8
    ''' only when it parses as a date, otherwise that cell is blanked, and the note text goes to
    ''' sheet 9, blank when empty. The starting sheet is restored and the changed flag cleared. A
    ''' row or column of 0 or less does nothing, and the ByRef arguments are not altered.
    ''' </summary>
    Public Sub SaveNoteData(ByRef nRow As Integer, ByRef nCol As Integer)
        Dim Sheet As Integer

        If nRow > 0 And nCol > 0 Then
            Sheet = F1Book1.Sheet
            F1Book1.Sheet = 8
            If IsDate(gtdTransferTime.Text) = True Then
                F1Book1.TextRC(nRow, nCol) = gtdTransferTime.Text
            Else
                F1Book1.TextRC(nRow, nCol) = ""
            End If
            F1Book1.Sheet = 9
            If txtNote.Text <> "" Then
                F1Book1.TextRC(nRow, nCol) = txtNote.Text
            Else
                F1Book1.TextRC(nRow, nCol) = ""
            End If
            F1Book1.Sheet = Sheet
            Application.DoEvents()
            lbAnnualNoteChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Binds the display grid to F1Book1 by name and shows sheet 2, the sheet the click handler
    ''' reads day cells from.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        F1Book1.Sheet = 2
        DisplayF1Book.Attach(F1Book1.Name)
        DisplayF1Book.Sheet = 2
    End Sub

    ''' <summary>
    ''' The context menu items pass this form as sender to the matching MDIForm1 menu handlers.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        MDIForm1.mnuReverse_Click(Me, New System.EventArgs())
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        MDIForm1.mnuAlltoM_Click(Me, New System.EventArgs())
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        MDIForm1.mnuAllToD_Click(Me, New System.EventArgs())
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        MDIForm1.mnuNoCustody_Click(Me, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Button value 2 is the right mouse button; the context menu opens at the click point relative
    ''' to the grid.
    ''' </summary>
    Private Sub DisplayF1Book_MouseUpEvent(ByVal sender As System.Object, ByVal e As AxVCF150.DF1Events_MouseUpEvent) Handles DisplayF1Book.MouseUpEvent
        If e.button = 2 Then
            ContextMenuStrip1.Show(DisplayF1Book, New System.Drawing.Point(e.x, e.y))
        End If
    End Sub
End Class
