' Runs one child's parenting-time schedule window inside the MDI parent MDIForm1. The age-group
' combo chooses which sheet and report views of the F1Book1 workbook are active. Clicks and keys
' on the DisplayF1Book grid flip cells between M and F and restyle them from saved preferences,
' and double clicks on the F1Book2 legend change and save those preferences before every open
' child is recolored. After each recalculation, the mother and father averages over all existing
' children go to the MDI status bar. Shared flags (gbDataChanged, gbREMOVECHILD, gbCANCEL,
' gbEXITING, the gbChildNExist flags, glNumChildren) carry state between these handlers, the
' closing handler and MDIForm1, and Me.Tag holds the child number 1 to 6, which picks the
' existence flag, the colDocuments key "childNform" and the saved window geometry section.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmPTMainForm

    ''' <summary>
    ''' Age-group codes whose values 0 to 4 equal the Combo1 indices handled in
    ''' Combo1_SelectedIndexChanged; ciBLANK takes the next value, 5.
    ''' </summary>
    Private Const ciZEROTOTHREE As Short = 0
    Private Const ciFOURTOSIX As Short = 1
    Private Const ciSEVENTOTWELVE As Short = 2
    Private Const ciTHIRTEENTOFIFTEEN As Short = 3
    Private Const ciSIXTEENTOEIGHTEEN As Short = 4
    Private Const ciBLANK As Short = 5

''' <summary>
''' Resizer used only when the "MDI"/"ResizerSet" setting is 99: Load collects the controls with
''' FindAllControls and Resize then scales them with ResizeAllControls; with the setting 0,
''' ActiveResizerDotNet1 does both jobs instead.
''' </summary>
Dim rs As New Resizer()

	
	'************************************************
	
	'Description:  This routine handles the combo box selection for age
	'              range in the main form. A new setting will cause
	'              the gbDataChanged flag to be set on, indicating
	'              that the user should save this new setting.
	
    Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
        ' Any text change in the combo, including the programmatic resets done by the selection
        ' handler, marks the family schedule as needing a save.
        gbDataChanged = True
    End Sub
	
		'****************************************
		
		'Description: The frmPTMainForm is the heart of the system
		'             from a processing perspective. When an age combo
		'             range is selected, a new sheet is entered into
		'             the F1Book1 spreadsheet. This sheet is then used
		'             to display the age range of P-T desired. Each
		'             page of F1Book1 is designed for a particular
		'             age range.
		
		'             This procedure must also reset the settings back to
		'             the what the tag is to indicate the age range
		'             last selected.
		
		'**************************************************************
		
    Public Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Combo1.Tag keeps the index last applied, as a string, so this handler can tell a real
        ' change from the event raised when it restores the old index itself.
        Dim Ok As Object
        Dim sViewNeeded As String
        Dim sSumViewNeeded As String
        Dim sKeyViewNeeded As String

        Dim iSheetNumber As Short

        writeLogItem("Combo1_Click", False)

        ' Runs only when the new index differs from the one last applied; "-1" in the Tag means
        ' nothing has been applied yet, so the first selection is made without asking.
        If Combo1.Tag <> CStr(Combo1.SelectedIndex) Then
            If Combo1.Tag <> "-1" Then
                Ok = MsgBox("Changing the age group will reset the M/F custody to the default for that age group. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Continue?")
                If Ok = MsgBoxResult.No Then
                    ' Putting the old index back raises this event again, but then the Tag equals
                    ' the index, the outer If fails and nothing is redone.
                    Combo1.SelectedIndex = CInt(Combo1.Tag)
                    MsgBox("Action Canceled")
                    ' The jump skips all sheet and view changes and only restores the default
                    ' cursor at ResetBoxes.
                    GoTo ResetBoxes
                End If
            End If

            Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Lets the wait cursor paint before the slower workbook changes below.
            Application.DoEvents()

            ' Maps the index to the three view names and a 1-based sheet number; for index 2 the
            ' views are "SevenToTwelve", "Sum712" and "Key712" and iSheetNumber is 3. Any other
            ' index matches no case, leaving the names empty and iSheetNumber 0.
            Select Case Combo1.SelectedIndex
                Case 0
                    sViewNeeded = "ZeroToThree"
                    sSumViewNeeded = "Sum03"
                    sKeyViewNeeded = "Key03"
                    iSheetNumber = 1

                Case 1
                    sViewNeeded = "FourToSix"
                    sSumViewNeeded = "Sum46"
                    sKeyViewNeeded = "Key46"
                    iSheetNumber = 2

                Case 2
                    sViewNeeded = "SevenToTwelve"
                    sSumViewNeeded = "Sum712"
                    sKeyViewNeeded = "Key712"
                    iSheetNumber = 3

                Case 3
                    sViewNeeded = "ThirteenToFifteen"
                    sSumViewNeeded = "Sum1315"
                    sKeyViewNeeded = "Key1315"
                    iSheetNumber = 4

                Case 4
                    sViewNeeded = "SixteenToEighteen"
                    sSumViewNeeded = "Sum1618"
                    sKeyViewNeeded = "Key1618"
                    iSheetNumber = 5

            End Select

            ' Writes the 1-based number into the workbook cell named "ActiveSheetNum" so the
            ' formulas know which age group is active, then shows sheet index + 2; index 2 writes
            ' 3 and shows sheet 4.
            F1Book1.Selection = F1Book1.DefinedName("ActiveSheetNum")
            F1Book1.Number = iSheetNumber
            F1Book1.Sheet = Combo1.SelectedIndex + 2
            ' The user cannot type into F1Book1 itself; changes come only through the grid
            ' handlers of this form.
            F1Book1.AllowInCellEditing = False
            F1Book1.EnableProtection = True

            ' The report, summary and key views are all switched to the same age group so that the
            ' three displays agree.
            setReportView(sViewNeeded, Me)
            setSummaryReportView(sSumViewNeeded, Me)
            setkeyReportView(sKeyViewNeeded, Me)

            Application.DoEvents()
            ' Recolors every cell from the saved preferences before the recalculation, so that
            ' cells carried over from the old sheet don't keep stale formats.
            ResetColorOfAllCells(Me, False)
            F1Book1.Recalc()

            ' Resets selections to C7, which is row 7, column 3, the first cell of the editable
            ' block (rows 7–30, columns 3–16) that the click handler accepts.
            DisplayF2book2.Selection = "$c$33"
            Application.DoEvents()
            DisplayF1Book.SetActiveCell(7, 3)
            DisplayF1Book.Selection = "$C$7"
            F1Book1.Selection = "$C$7"
            Application.DoEvents()
            'setswitch to displayBSReg and setandDisplayBS
            SetEngRegSetting()
            'save current index
            Combo1.Tag = Combo1.SelectedIndex
        End If

' Reached both after a full switch and after a cancelled one, so the cursor is always restored.
ResetBoxes:

        Cursor = System.Windows.Forms.Cursors.Default


    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Command1 is a control array; the index picks the action: 0 removes this child, 1 clones
        ' from another child and 2 renames it.
        Dim Index As Short = Command1.GetIndex(eventSender)
        Dim sName As String
        writeLogItem("Command1_Click - index = " & CStr(Index), False)

        Select Case Index
            Case 0
                ' gbREMOVECHILD must be True before Close so the closing handler takes the
                ' remove-child branch and asks for confirmation; it is cleared again once Close
                ' returns.
                gbREMOVECHILD = True
                gbDataChanged = True
                Me.Close()
                ' Recounts the MDI children after this one has gone; with schedule type 1 the
                ' status bar percentage is recomputed over the children left.
                MDIForm1.GetNumberMDIChildren()
                If gbScheduleType = 1 Then setStatusBarPercent() ' the family's average over the children left
                gbREMOVECHILD = False

            Case 1
                ' Cloning needs a second child to copy from, so with one child only a warning is
                ' shown.
                If glNumChildren > 1 Then
                    Call VB6.ShowForm(frmCloneFrom, VB6.FormShowConstants.Modal, MDIForm1)
                Else
                    MsgBox("There are no other children to clone from.", MsgBoxStyle.Exclamation, "Cloning option not available")
                End If
                gbDataChanged = True

            Case 2
                sName = InputBox("Enter new name:", "Change Child Name", Me.Text)
                ' An empty reply, which InputBox also returns on Cancel, leaves the window title
                ' unchanged.
                If sName <> "" Then
                    Me.Text = sName
                End If
                gbDataChanged = True
        End Select
        ' Clears any cancel flag left by the closing handler when the user declined; otherwise
        ' that handler would cancel the next close of this form at once, because it checks
        ' gbCANCEL first.
        gbCANCEL = False
    End Sub

    Private Sub DisplayF1Book_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_ClickEvent) Handles DisplayF1Book.ClickEvent
        Dim sColorTemp As Color
        Dim sColorTemp2 As Color
        Dim ysFontColor As Integer
        Dim yBufferFontColor As Integer
        Dim ysFontName As String
        Dim yBufferPatternFG As Integer
        Dim yBufferPatternBG As Integer
        Dim ybDayS As Integer
        Dim yFontName As String
        Dim yPatternStyle As Integer
        Dim yFontColor As Integer
        Dim yPatternFG As Integer
        Dim yPatternBG As Integer
        Dim ynFontName As String
        Dim ynFontColor As Integer
        Dim ynPatternStyle As Integer
        Dim ynBufferpatternfg As Integer
        Dim ynPatternFG As Integer
        Dim ynPatternBG As Integer
        Dim yDSLFontName As String
        Dim yDSLFontColor As Integer
        Dim yDSLPatternStyle As Integer
        Dim yDSLPatternFG As Integer
        Dim yDSLPatternBG As Integer
        Dim Temp As Short
        Dim pFCTemp As VCF150.F1CellFormat
        Dim ySWITCHDAY As Boolean

        ' Logs the row and column of the click; both are also the keys used against F1Book1 below.
        writeLogItem("DisplayF1Book_Click - row=" & CStr(eventArgs.nRow) & " - col=" & CStr(eventArgs.nCol), False)

        ' A non-zero night-time setting turns on the separate night formatting for the night rows.
        ySWITCHDAY = (GetNightTimeSetting() <> 0)

        ' Supplies the father, mother, buffer and D-S-L format values read below; the y-prefixed
        ' group formats cells turned to M and the yn-prefixed group formats cells turned to F.
        getCellSettings(yFontColor, yFontName, yPatternFG, yBufferFontColor, yPatternStyle, ynFontColor, ynFontName, ynPatternFG, ynBufferpatternfg, ynPatternStyle, yBufferPatternFG, yBufferPatternBG, yDSLPatternBG, yDSLFontName, yDSLPatternFG, ybDayS, yPatternBG, ysFontColor, ysFontName, ynPatternBG, yDSLFontColor, yDSLPatternStyle)


        'Handle the click if it is a proper column and row

        If DisplayF1Book.SelStartCol = DisplayF1Book.SelEndCol And DisplayF1Book.SelStartRow = DisplayF1Book.SelEndRow Then
            ' Only a single-cell selection inside columns 3–16 and rows 7–30 is toggled; the
            ' status bar and view refresh below still run for any single-cell click.
            If eventArgs.nCol > 2 And eventArgs.nCol < 17 Then
                If eventArgs.nRow > 6 And eventArgs.nRow < 31 Then

                    'Toggle Values only if the cell is not day school lunch

                    Select Case F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol)
                        ' Reads the value from F1Book1, not from the display grid, so F1Book1 is
                        ' the record that is flipped; for example a click on row 8, column 5
                        ' holding "F" writes "M" there.
                        Case "F" 'change to mom

                            F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol) = "M"
                            ' GET SELECTION OF CELLFORMAT AND SAVE SETTINGS TO
                            F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                            F1Book1.GetPattern(Temp, System.Drawing.ColorTranslator.ToOle(sColorTemp), System.Drawing.ColorTranslator.ToOle(sColorTemp2))
                            ' Get Cell format
                            pFCTemp = F1Book1.GetCellFormat()
                            ' Set Font Name
                            ' if nighttime row between 9pm and 6am
                            If (eventArgs.nRow > 6 And eventArgs.nRow < 13 Or eventArgs.nRow > 27) And ySWITCHDAY Then 'night time 9pm-6am+12
                                'use nightimte font color and pattern setting
                                'Set nighttime settings
                                With pFCTemp
                                    ' A stored style of 0 would show no fill, so night cells get
                                    ' style 1 at least.
                                    If yPatternStyle = 0 Then
                                        .PatternStyle = 1
                                    Else
                                        .PatternStyle = CShort(yPatternStyle)
                                    End If
                                    .FontName = yFontName
                                    .FontColor = System.Convert.ToUInt32(yFontColor)
                                    ' For styles above 1 the two colours go in one order; for
                                    ' style 0 or 1 the same pair is set the other way round.
                                    If (yPatternStyle > 1) Then
                                        .PatternFG = System.Convert.ToUInt32(yBufferFontColor)
                                        .PatternBG = System.Convert.ToUInt32(yBufferPatternBG)
                                    Else
                                        .PatternFG = System.Convert.ToUInt32(yBufferPatternBG)
                                        .PatternBG = System.Convert.ToUInt32(yBufferPatternFG)
                                    End If


                                End With
                                writeLogItem("DisplayF1Book_Click - F to M - night time", False)
                            Else
                                With pFCTemp
                                    ' Daytime cells take the stored style as it is, with no
                                    ' minimum applied.
                                    .PatternStyle = CShort(yPatternStyle)
                                    .FontName = yFontName
                                    .FontColor = System.Convert.ToUInt32(yFontColor)
                                    If (yPatternStyle > 1) Then
                                        .PatternFG = System.Convert.ToUInt32(yPatternFG)
                                        .PatternBG = System.Convert.ToUInt32(yBufferFontColor)
                                    Else
                                        .PatternFG = System.Convert.ToUInt32(yBufferFontColor)
                                        .PatternBG = System.Convert.ToUInt32(yPatternFG)
                                    End If

                                End With
                                writeLogItem("DisplayF1Book_Click - F to M - day time", False)
                            End If
                            ' Writes the new format back to the single cell selected above.
                            F1Book1.SetCellFormat(pFCTemp)


                            gbDataChanged = True


                        ' Same steps as the "F" case, but with the yn-prefixed settings and the
                        ' text set to "F".
                        Case "M" 'change to dad

                            F1Book1.TextRC(eventArgs.nRow, eventArgs.nCol) = "F"
                            ' GET SELECTION OF CELLFORMAT AND SAVE SETTINGS TO
                            F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                            F1Book1.GetPattern(Temp, System.Drawing.ColorTranslator.ToOle(sColorTemp), System.Drawing.ColorTranslator.ToOle(sColorTemp2))
                            ' Get Cell format
                            pFCTemp = F1Book1.GetCellFormat()
                            ' Set Font Name
                            ' if nighttime row between 9pm and 6am
                            If (eventArgs.nRow > 6 And eventArgs.nRow < 13 Or eventArgs.nRow > 27) And ySWITCHDAY Then 'use nightime font color and pattern setting
                                'Set nighttime settings
                                With pFCTemp
                                    ' Raises any style below 1 to 1 for night cells, matching the
                                    ' mother night branch.
                                    If ynPatternStyle < 1 Then
                                        .PatternStyle = 1
                                    Else
                                        .PatternStyle = CShort(ynPatternStyle)
                                    End If
                                    .FontName = ynFontName
                                    .FontColor = System.Convert.ToUInt32(ynFontColor)
                                    If (ynPatternStyle > 1) Then
                                        .PatternFG = System.Convert.ToUInt32(ynBufferpatternfg)
                                        .PatternBG = System.Convert.ToUInt32(yBufferPatternBG)
                                    Else
                                        .PatternFG = System.Convert.ToUInt32(yBufferPatternBG)
                                        .PatternBG = System.Convert.ToUInt32(yBufferPatternFG)
                                    End If

                                End With
                                writeLogItem("DisplayF1Book_Click - M to F - night time", False)
                            Else      'Dad cell
                                With pFCTemp
                                    .PatternStyle = CShort(ynPatternStyle)
                                    .FontName = ynFontName
                                    .FontColor = System.Convert.ToUInt32(ynFontColor)
                                    If (ynPatternStyle > 1) Then
                                        .PatternFG = System.Convert.ToUInt32(ynPatternFG)
                                        .PatternBG = System.Convert.ToUInt32(ynBufferpatternfg)
                                    Else
                                        .PatternFG = System.Convert.ToUInt32(ynBufferpatternfg)
                                        .PatternBG = System.Convert.ToUInt32(ynPatternFG)
                                    End If
                                End With
                                writeLogItem("DisplayF1Book_Click - M to F - day time", False)
                            End If
                            F1Book1.SetCellFormat(pFCTemp)

                            gbDataChanged = True

                        ' D-S-L cells, and any other text, keep both their value and their format.
                        Case "D-S-L"
                            'Don't do anything for Day school lunch cells
                            writeLogItem("DisplayF1Book_Click - D-S-L", False)

                    End Select

                End If

            End If
            ' Recomputes the status bar percentage after the toggle.
            setStatusBarPercent()
            Application.DoEvents()
            'Set view for F1Book1 and DisplaybookF1
            SetPTSummaryViewInF1Book1(DisplayF2book2.MinCol, DisplayF2book2.MaxCol, DisplayF2book2.MinRow, DisplayF2book2.MaxRow, Me)

            SetPTViewInF1Book1(DisplayF1Book.MinCol, DisplayF1Book.MaxCol, DisplayF1Book.MinRow, DisplayF1Book.MaxRow, Me)

            SetPTIndexViewF1Book1(4, 4, 41, 44, Me)

        End If

    End Sub
	
	'************************************************************************
	
	'Description: When an edit ends, an M or F entry sets the selection
	'             to that parent. Any other entry cancels the edit.
	
	
	'******************************************************************'
    Private Sub DisplayF1Book_EndEditEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_EndEditEvent) Handles DisplayF1Book.EndEditEvent

        ' The checks are case-sensitive, so both cases of each letter are listed.
        If eventArgs.editString = "M" Or eventArgs.editString = "m" Or eventArgs.editString = "F" Or eventArgs.editString = "f" Then

            Select Case eventArgs.editString
                Case "F", "f"
                    SetToParent(Me, "F")
                Case "M", "m"
                    SetToParent(Me, "M")
            End Select
        End If
        ' SetToParent has already put the upper-case label in both books, so the typed text
        ' itself ("m" or "f" too) is never entered.
        DisplayF1Book.CancelEdit()

    End Sub
	
	
	'*********************************************************
	
	'Description:  After a recalculation, the average parenting
	'              time of all children is shown in the status bar.
	
	
	'********************************************************************
    Private Sub DisplayF1Book_EndRecalc(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DisplayF1Book.EndRecalc
        Dim iLoasdCounter As Short
        Dim Dadavgpc As Single
        Dim Momavgpc As Single
        Dim PTTotal As Single
        Dim PcTotal As Single
        Dim R1 As Single
        Dim DadPT1 As Single
        Dim DadPT2 As Single
        Dim DadPT3 As Single
        Dim DadPT4 As Single
        Dim DadPT5 As Single
        Dim DadPT6 As Single
        Dim Dad1pc As Single
        Dim Dad2pc As Single
        Dim Dad3pc As Single
        Dim Dad4pc As Single
        Dim Dad5pc As Single
        Dim Dad6pc As Single
        Dim i As Object
        Dim sTempString As Object
        Dim txtRow As Integer
        Dim txtCol As Integer
        Dim lCurrentSheet As Integer

        writeLogItem("DisplayF1Book_EndRecalc", False)

        Application.DoEvents()

        ' The sheet and active cell are saved here and restored at the end so that the
        ' recalculation pass leaves this form's book on the sheet and cell the user had.
        lCurrentSheet = F1Book1.Sheet
        F1Book1.GetActiveCell(txtRow, txtCol)

        iLoasdCounter = 0
        ' Walks every open child form; its Tag (1 to 6) picks which variable pair is filled, and
        ' only children whose existence flag is set are counted.
        For Each i In MDIForm1.colDocuments

            'For each document
            Select Case i.Tag
                Case 1
                    If gbChild1Exist Then
                        ' Row 21, column 3 of sheet 1 in each child's book holds the value
                        ' averaged below, and row 22 the value used for the check; text that is
                        ' not numeric counts as 0.
                        sTempString = i.F1Book1.TextSRC(1, 21, 3)
                        If IsNumeric(sTempString) Then
                            DadPT1 = CSng(sTempString)
                        Else
                            DadPT1 = 0
                        End If
                        sTempString = i.F1Book1.TextSRC(1, 22, 3)
                        If IsNumeric(sTempString) Then
                            Dad1pc = CSng(sTempString)
                        Else
                            Dad1pc = 0
                        End If
                        iLoasdCounter = iLoasdCounter + 1
                    Else
                        DadPT1 = 0
                        Dad1pc = 0
                    End If
                Case 2
                    If gbChild2Exist Then
                        sTempString = i.F1Book1.TextSRC(1, 21, 3)
                        If IsNumeric(sTempString) Then
                            DadPT2 = CSng(sTempString)
                        Else
                            DadPT2 = 0
                        End If
                        sTempString = i.F1Book1.TextSRC(1, 22, 3)
                        If IsNumeric(sTempString) Then
                            Dad2pc = CSng(sTempString)
                        Else
                            Dad2pc = 0
                        End If
                        iLoasdCounter = iLoasdCounter + 1
                    Else
                        DadPT2 = 0
                        Dad2pc = 0
                    End If
                Case 3
                    If gbChild3Exist Then
                        sTempString = i.F1Book1.TextSRC(1, 21, 3)
                        If IsNumeric(sTempString) Then
                            DadPT3 = CSng(sTempString)
                        Else
                            DadPT3 = 0
                        End If
                        sTempString = i.F1Book1.TextSRC(1, 22, 3)
                        If IsNumeric(sTempString) Then
                            Dad3pc = CSng(sTempString)
                        Else
                            Dad3pc = 0
                        End If
                        iLoasdCounter = iLoasdCounter + 1
                    Else
                        DadPT3 = 0
                        Dad3pc = 0
                    End If
                Case 4
                    If gbChild4Exist Then

                        sTempString = i.F1Book1.TextSRC(1, 21, 3)
                        If IsNumeric(sTempString) Then
                            DadPT4 = CSng(sTempString)
                        Else
                            DadPT4 = 0
                        End If
                        sTempString = i.F1Book1.TextSRC(1, 22, 3)
                        If IsNumeric(sTempString) Then
                            Dad4pc = CSng(sTempString)
                        Else
                            Dad4pc = 0
                        End If
                        iLoasdCounter = iLoasdCounter + 1
                    Else
                        DadPT4 = 0
                        Dad4pc = 0
                    End If
                Case 5
                    If gbChild5Exist Then
                        sTempString = i.F1Book1.TextSRC(1, 21, 3)
                        If IsNumeric(sTempString) Then
                            DadPT5 = CSng(sTempString)
                        Else
                            DadPT5 = 0
                        End If
                        sTempString = i.F1Book1.TextSRC(1, 22, 3)
                        If IsNumeric(sTempString) Then
                            Dad5pc = CSng(sTempString)
                        Else
                            Dad5pc = 0
                        End If
                        iLoasdCounter = iLoasdCounter + 1
                    Else
                        DadPT5 = 0
                        Dad5pc = 0
                    End If
                Case 6
                    If gbChild6Exist Then
                        sTempString = i.F1Book1.TextSRC(1, 21, 3)
                        If IsNumeric(sTempString) Then
                            DadPT6 = CSng(sTempString)
                        Else
                            DadPT6 = 0
                        End If
                        sTempString = i.F1Book1.TextSRC(1, 22, 3)
                        If IsNumeric(sTempString) Then
                            Dad6pc = CSng(sTempString)
                        Else
                            Dad6pc = 0
                        End If
                        iLoasdCounter = iLoasdCounter + 1
                    Else
                        DadPT6 = 0
                        Dad6pc = 0
                    End If
            End Select
        Next i
        ' With no existing children nothing is averaged, so there is no division by zero; the
        ' status bar is just cleared.
        If iLoasdCounter > 0 Then

            PTTotal = DadPT1 + DadPT2 + DadPT3 + DadPT4 + DadPT5 + DadPT6
            PcTotal = Dad1pc + Dad2pc + Dad3pc + Dad4pc + Dad5pc + Dad6pc

            ' Averages the row-21 values, scales to hundredths of a percent, truncates, then
            ' rounds to a whole percent; two children with 0.6 and 0.5 give 1.1 / 2 = 0.55, then
            ' 5500, then 55, so the mother shows 55% and the father 100 − 55 = 45%.
            Momavgpc = System.Math.Round(Int(PTTotal / iLoasdCounter * 10000) / 100)
            Dadavgpc = 100 - Momavgpc
            ' Average of the row-22 values minus the father's percentage; with row-22 values 45
            ' and 45 it is 45 − 45 = 0. It is only logged.
            R1 = PcTotal / iLoasdCounter - Dadavgpc
            writeLogItem("DisplayF1Book1.EndRecalc - Dad Average Checksum = " & CStr(R1), False)

            ' The status bar is only written while its Tag is 0, so other code can keep its own
            ' message there by setting the Tag.
            If MDIForm1.StatusBar1.Tag = 0 Then
                MDIForm1.StatusBar1.Text = "Mother Avg ParentingTime = " & VB6.Format(Momavgpc, CStr(0)) & "%   -   Father Avg ParentingTime = " & VB6.Format(Dadavgpc, CStr(0)) & "%"
            End If
        Else
            If MDIForm1.StatusBar1.Tag = 0 Then
                MDIForm1.StatusBar1.Text = ""
            End If
        End If
        F1Book1.Sheet = lCurrentSheet
        F1Book1.SetActiveCell(txtRow, txtCol)
        Application.DoEvents()

    End Sub
	'***********************************************************
	
	'Description: Keydown procedure handles chang selecting
	'             when a parent code (F for dad and M for mom)
	'             is seen.
	
	
	'***********************************************************
    Private Sub DisplayF1Book_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_KeyDownEvent) Handles DisplayF1Book.KeyDownEvent
        Dim sTempString As Object
        Dim pFC As VCF150.F1CellFormat
        Dim SBkTemp As Short
        Dim sColorTemp As Color
        Dim sColorTemp2 As Color
        Dim R As Integer
        Dim C As Integer

        writeLogItem("DisplayF1Book_KeyDown keycode=" & CStr(eventArgs.keyCode) & "shift=" & CStr(eventArgs.shift), False)

        ' Finds the active cell of the grid before the key is handled.
        DisplayF1Book.GetActiveCell(R, C)

        'here we want to start(exit) editing mode before we do anything else
        sTempString = DisplayF1Book.TextRC(R, C)

        ' F and M set the selection to that parent through SetToParent; Up (38) and Insert (45)
        ' are let through with no action, so they neither end an edit nor change a parent. Every
        ' other key ends editing first.
        If eventArgs.keyCode = System.Windows.Forms.Keys.F Or eventArgs.keyCode = System.Windows.Forms.Keys.M Or eventArgs.keyCode = 38 Or eventArgs.keyCode = 45 Then
            'deal with shortcuts F for father, M for mother, up arrow and insert (45) are left to the grid
            Select Case eventArgs.keyCode
                Case System.Windows.Forms.Keys.F
                    SetToParent(Me, "F")
                Case System.Windows.Forms.Keys.M
                    SetToParent(Me, "M")
                Case System.Windows.Forms.Keys.Up 'do nothing here leave this to grid
            End Select
        Else
            DisplayF1Book.EndEdit()
            Application.DoEvents()
        End If
    End Sub
	'*********************************************************
	
	'Description: The right click of the spreadsheet shows the
	'             day school lunch options in the main menu.
	
	'*********************************************************
	
    Private Sub DisplayF1Book_RClick(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_RClickEvent) Handles DisplayF1Book.RClick
        writeLogItem("DisplayF1Book_RClick nRow=" & eventArgs.nRow & "nCol=" & eventArgs.nCol, False)
        ' Right-click makes the day-school items of the MDI menu visible and labels the "all"
        ' commands so they show that D-S-L cells are left out.
        MDIForm1.mnuDaySchoolParentSwitch.Item(1).Visible = True
        MDIForm1.mnuDaySchoolParentSwitch.Item(2).Visible = True
        MDIForm1.mnuChangeToDaySchLnch.Item(1).Visible = True
        MDIForm1.mnuAllToD.Text = "All to Dad (Except D-S-L)"
        MDIForm1.mnuAlltoM.Text = "All to Mom (Except D-S-L)"

    End Sub
	
	'***********************************************************
	
	'Description: A double click on the legend changes and saves the
	'             format of the night, D-S-L, father and mother cells
	'             and then recolors the cells of all children.
	
	
	'*************************************************************
	
    Private Sub F1Book2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_DblClickEvent) Handles F1Book2.DblClick
        ' Any runtime error, including from the format dialog or from converting a colour, jumps
        ' to L1, skipping the saves and the recolor and only restoring the cursor.
        On Error GoTo L1

        Dim pFCTemp As VCF150.F1CellFormat
        Dim yDayS As Boolean
        yDayS = (GetNightTimeSetting() <> 0)
        ' Legend rows: 41 is the night format, 42 D-S-L, 43 father and 44 mother; a double click
        ' on any other row changes nothing but still recolors all children.
        Select Case eventArgs.nRow
            Case 41 'NIghttimeheader
                If yDayS Then
                    F1Book2.FormatCellsDlg(16)
                    ' If the error number after the dialog is 20023, the saving and recoloring are
                    ' skipped.
                    If Err.Number = 20023 Then
                        GoTo L1
                    Else
                        pFCTemp = F1Book2.GetCellFormat()
                        With pFCTemp
                            ' The night pattern is forced back to style 1 whatever was picked in
                            ' the dialog, so only its two colours are kept.
                            .PatternStyle = 1   'reset to default 
                        End With
                        F1Book2.SetCellFormat(pFCTemp)
                        ' Preferences are stored with SaveSetting under the version-named
                        ' application and "Preferences"; colours are written as Int32, so a value
                        ' above Int32.MaxValue raises and ends up at L1.
                        SaveSetting(Get_sVersion(), "Preferences", "NightBackColor", CStr(Convert.ToInt32(pFCTemp.PatternBG)))
                        SaveSetting(Get_sVersion(), "Preferences", "NightForeColor", CStr(Convert.ToInt32(pFCTemp.PatternFG)))

                    End If
                Else
                    MsgBox("NightTime cannot be changed while it is turned off." & vbCrLf & "Click on Preferences to turn it on.", MsgBoxStyle.Information, "NightTime is Turned Off")
                End If
            Case 42
                'Set formatcellsdialog to fonts
                F1Book2.FormatCellsDlg(20)
                pFCTemp = F1Book2.GetCellFormat()
                With pFCTemp
                    ' Legend cells are kept at font size 10 whatever size was picked, and that
                    ' size is not saved.
                    .FontSize = 10
                End With
                F1Book2.SetCellFormat(pFCTemp)
                SaveSetting(Get_sVersion(), "Preferences", "DSLFontColor", CStr(Convert.ToInt32(pFCTemp.FontColor)))
                SaveSetting(Get_sVersion(), "Preferences", "DSLFontName", pFCTemp.FontName)
                SaveSetting(Get_sVersion(), "Preferences", "DSLPatternStyle", CStr(pFCTemp.PatternStyle))
                SaveSetting(Get_sVersion(), "Preferences", "DSLForeColor", CStr(Convert.ToInt32(pFCTemp.PatternFG)))
                SaveSetting(Get_sVersion(), "Preferences", "DSLBackColor", CStr(Convert.ToInt32(pFCTemp.PatternBG)))

            Case 43
                'Set formatcellsdialog to fonts
                F1Book2.FormatCellsDlg(20)
                pFCTemp = F1Book2.GetCellFormat()
                With pFCTemp
                    .FontSize = 10
                End With
                F1Book2.SetCellFormat(pFCTemp)
                SaveSetting(Get_sVersion(), "Preferences", "DadFontColor", CStr(Convert.ToInt32(pFCTemp.FontColor)))
                SaveSetting(Get_sVersion(), "Preferences", "DadFontName", pFCTemp.FontName)
                SaveSetting(Get_sVersion(), "Preferences", "DadPatternStyle", CStr(pFCTemp.PatternStyle))
                SaveSetting(Get_sVersion(), "Preferences", "DadPatternFG", CStr(Convert.ToInt32(pFCTemp.PatternFG)))
                SaveSetting(Get_sVersion(), "Preferences", "DadPatternBG", CStr(Convert.ToInt32(pFCTemp.PatternBG)))
            Case 44
                'Set formatcellsdialog to fonts
                F1Book2.FormatCellsDlg(20)
                pFCTemp = F1Book2.GetCellFormat()
                With pFCTemp
                    .FontSize = 10
                End With
                F1Book2.SetCellFormat(pFCTemp)
                SaveSetting(Get_sVersion(), "Preferences", "MOMFontColor", CStr(Convert.ToInt32(pFCTemp.FontColor)))
                SaveSetting(Get_sVersion(), "Preferences", "MOMFontName", pFCTemp.FontName)
                SaveSetting(Get_sVersion(), "Preferences", "MOMPatternStyle", CStr(pFCTemp.PatternStyle))
                SaveSetting(Get_sVersion(), "Preferences", "MOMPatternFG", CStr(Convert.ToInt32(pFCTemp.PatternFG)))
                SaveSetting(Get_sVersion(), "Preferences", "MOMPatternBG", CStr(Convert.ToInt32(pFCTemp.PatternBG)))
        End Select
        'Now we reset the formats for all indexes
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        MDIForm1.StatusBar1.Text = "Resetting colors....please wait...."
        Application.DoEvents()
        Dim R1 As frmPTMainForm
        ' Every open child is recolored, not just this one, because all of them use the same saved
        ' preferences.
        For Each R1 In MDIForm1.colDocuments
            ResetColorOfAllCells(R1, False)
        Next R1
        Application.DoEvents()
        setStatusBarPercent()
L1:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
	'******************************************************
	
	'Description:  The double click of the main form will
	'              launch the spreadsheet designer when the
	'              checksum.ins file holds the password.
	'              This is for testing purposes only, and
	'              the checksum.ins file is not installed
	'              in the release version
	
	'******************************************************
	
    Private Sub frmPTMainForm_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.DoubleClick
        Dim checksumfile As Object
        Dim checksum As Object
        Dim FileNumber As Integer
        Dim strPwd As String

        ' Opens the spreadsheet designer only when a file of that name sits in the application
        ' folder and its first record equals a fixed string; Dir returns "" when the file is
        ' missing, so nothing happens then.
        checksumfile = My.Application.Info.DirectoryPath & "\checksum.ins"
        checksum = Dir(CStr(checksumfile))
        If checksum <> "" Then
            FileNumber = FreeFile()
            FileOpen(FileNumber, CStr(checksumfile), OpenMode.Input)
            Input(FileNumber, strPwd) 'do this once, assign first string record to "strpwd"
            FileClose(FileNumber)
            If strPwd = "letmein-alvotra" Then
                F1Book1.LaunchDesigner()
            End If
        End If

    End Sub
	'***************************************************************
	
	'Description:  The form load sets the help file, initializes
	'              the resizer and shows whether sleeping time
	'              is on in the legend.
	
	'***************************************************************
    Private Sub frmPTMainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sHelpNameSpace As String
        Dim strPath As String
        Dim chmfile As String
        Dim bDayS As Boolean


        writeLogItem("frmPTmainform.Form_Load", False)



        strPath = GetAppPath()

        ' Help file name: the application path, then the version name, then "w.chm".
        chmfile = strPath & Get_sVersion() & "w.chm"

        HelpProvider1.HelpNamespace = chmfile


        ' Disables the MDI Labels menu while this form loads.
        MDIForm1.mnuLabels.Enabled = False


        'Hide the rs stuff

        If CDbl(GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0))) = 0 Then
            ActiveResizerDotNet1.Initialize(Me)
        ElseIf CDbl(GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0))) = 99 Then
            rs.FindAllControls(Me)
        End If


        'redraw
        bDayS = (GetNightTimeSetting() <> 0)
        ' A freshly loaded child counts as unsaved data, and no cancel is pending.
        gbDataChanged = True
        gbCANCEL = False

        If bDayS Then
            ' Shows in the legend whether night-time (sleeping) formatting is on, from the same
            ' setting the click handler uses.
            Label2(1).Text = ("Sleeping - ON")
        Else
            Label2(1).Text = ("Sleeping - OFF")
        End If

        writeLogItem("FINAL = Width = " & CStr(Me.Width) & " - Height = " & CStr(Me.Height), False)

        ' Only the ActiveResizerDotNet1 path centres the form; the 99 path leaves it where it is.
        If CDbl(GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0))) = 0 Then
            ActiveResizerDotNet1.AutoCenterForm()
        ElseIf CDbl(GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0))) = 99 Then

        End If
    End Sub
	
	
	'************************************************************
	
	'Description: This handles the shutdown of the project when all
	'             forms are closed. Revised 8/99 to handle child forms
	'             separately as necessary.
	
	'*****************************************************************
    Private Sub frmPTMainForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is never cancelled here. The close logic, which can cancel, is frmPTMainForm_FormClosed.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        eventArgs.Cancel = Cancel
    End Sub
	'**************************************************************
	
	'Description:  The form resize procedure resizes the controls
	'              and saves the size and position of the child.
	
	'**************************************************************
	
	Public Sub frmPTMainForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		Dim FirstChild As Boolean
		
		writeLogItem("frmPTmainform.Form_Resize", False)
		
		' While gbINITIALFORMLOAD is set the form is held at 735 × 628 pixels and nothing is
		' saved; setting the size raises Resize again, which takes this same branch.
		If gbINITIALFORMLOAD Then
			
			'MAKE SURE THE WIDTHS ARE RIGHT
			
			Me.Height = 628
			Me.Width = 735
			
		Else
			
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			' From here on errors are ignored, so a failed resize or save leaves the rest of the
			' steps to run.
			On Error Resume Next
			' resize the controls
			Application.DoEvents()
			
			If CDbl(GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0))) = 0 Then
				ActiveResizerDotNet1.ResizeControls(Me)
			ElseIf CDbl(GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0))) = 99 Then
				rs.ResizeAllControls(Me)
			End If
			
			' FirstChild ends up False when the existence flag for this child's Tag is set; the
			' F1Book1 views are then copied, and for a Tag outside 1–6 they are not.
			FirstChild = True
			Select Case Me.Tag
				Case CStr(1)
					If gbChild1Exist Then FirstChild = False
				Case CStr(2)
					If gbChild2Exist Then FirstChild = False
				Case CStr(3)
					If gbChild3Exist Then FirstChild = False
				Case CStr(4)
					If gbChild4Exist Then FirstChild = False
				Case CStr(5)
					If gbChild5Exist Then FirstChild = False
				Case CStr(6)
					If gbChild6Exist Then FirstChild = False
			End Select
			If Not FirstChild Then
				'reset book 1 settings unless this is the first child invoked
				SetPTViewInF1Book1(DisplayF1Book.MinCol, DisplayF1Book.MaxCol, DisplayF1Book.MinRow, DisplayF1Book.MaxRow, Me)
				SetPTSummaryViewInF1Book1(DisplayF2book2.MinCol, DisplayF2book2.MaxCol, DisplayF2book2.MinRow, DisplayF2book2.MaxRow, Me)
				SetPTIndexViewF1Book1(4, 4, 41, 44, Me)
			End If
			' Size and position are saved in twips under the section "HChild" plus the Tag, for
			' example "HChild3" for child 3.
			SaveSetting(Get_sVersion(), "HChild" & Me.Tag, "Height", CStr(VB6.PixelsToTwipsY(Me.Height)))
			SaveSetting(Get_sVersion(), "HChild" & Me.Tag, "Width", CStr(VB6.PixelsToTwipsX(Me.Width)))
			SaveSetting(Get_sVersion(), "HChild" & Me.Tag, "Left", CStr(VB6.PixelsToTwipsX(Me.Left)))
			SaveSetting(Get_sVersion(), "HChild" & Me.Tag, "top", CStr(VB6.PixelsToTwipsY(Me.Top)))
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If
	End Sub

    Private Sub frmPTMainForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are ignored through the whole close sequence, so each following step still runs.
        On Error Resume Next

        'Called as the form is closing
        Dim msg As Object
        Dim ans As Short
        Dim ChildFormName As String
        Dim x As Boolean
        Dim i As frmPTMainForm
        Dim Cancel As Integer
        ' Children close before the main window's FormClosing runs, which sets gbEXITING.
        If eventArgs.CloseReason = CloseReason.MdiFormClosing Then gbEXITING = True

        ' In the evaluation install, nothing counts as changed and the remove-child path is
        ' forced; when the application is exiting, Exit_The_System(0) is called right away.
        If gsInstallType = "EVALUATION" Then
            gbDataChanged = False
            gbREMOVECHILD = True
            If Not gbEXITING Then
                gbCANCEL = False
            Else
                Exit_The_System(0)
            End If
        End If

        ' A cancel asked for by earlier code stops this close once, and the flag is cleared so the
        ' next close goes ahead.
        If gbCANCEL Then
            writeLogItem("frmPTmainform.Form_Unload is being cancelled", False)
            Cancel = True
            gbCANCEL = False
        Else
            writeLogItem("frmPTmainform.Form_Unload = " & Me.Text & " is being closed", False)
            ' The condition reduces to gbREMOVECHILD alone: removing one child, whatever the
            ' changed flag says.
            If (gbDataChanged And gbREMOVECHILD) Or (Not gbDataChanged And gbREMOVECHILD) Then

                If gsInstallType = "EVALUATION" Then
                    msg = "This is a TRIAL version of the program and" & vbCrLf & "therefore you are not able to remove children from the program." & vbCrLf & "You must purchase a license to enable full capability."
                    MsgBox(msg, MsgBoxStyle.OkOnly)
                    ' 2 is the Cancel result, so in the evaluation install the removal below is
                    ' never done and the close is cancelled.
                    ans = 2
                Else
                    ans = MsgBox("This removes the child named " & Me.Text & " WITHOUT saving the data." & vbCrLf & "Are you sure you want to remove this child?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Remove Child")
                End If


                ' 6 is the Yes result: the child's existence flag is cleared and its key
                ' ("child1form" for Tag 1) is chosen for removal from colDocuments.
                If ans = 6 Then

                    Select Case Me.Tag
                        Case CStr(1)
                            gbChild1Exist = False
                            ChildFormName = "child1form"
                        Case CStr(2)
                            gbChild2Exist = False
                            ChildFormName = "child2form"
                        Case CStr(3)
                            gbChild3Exist = False
                            ChildFormName = "child3form"
                        Case CStr(4)
                            gbChild4Exist = False
                            ChildFormName = "child4form"
                        Case CStr(5)
                            gbChild5Exist = False
                            ChildFormName = "child5form"
                        Case CStr(6)
                            gbChild6Exist = False
                            ChildFormName = "child6form"
                        Case Else
                            ' A Tag outside 1–6 skips the flag, count and collection updates but
                            ' still goes on to hide the form.
                            GoTo AutoLoadFamilySchedule
                    End Select

                    ' The count is taken while this closing form is still an MDI child, then drops
                    ' by one for it.
                    MDIForm1.GetNumberMDIChildren()    'gets the number of mdi child windows open
                    glNumChildren = glNumChildren - 1

                    MDIForm1.colDocuments.Remove(ChildFormName)


AutoLoadFamilySchedule:
                Else
                    ' Declining keeps the form open; gbCANCEL is set, and Command1_Click clears it
                    ' afterwards.
                    gbCANCEL = True
                    Cancel = True
                    GoTo ExitCode
                End If

                If Me.Visible Then Me.Hide()

                ' With no children left, the MDI title, status bar and current file are reset, and
                ' the schedule type goes back to 0.
                If glNumChildren <= 0 Then
                    MDIForm1.StatusBar1.Text = ""
                    MDIForm1.Text = My.Application.Info.Title
                    SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
                    MsgBox("There are no children left in this family schedule", MsgBoxStyle.Information, My.Application.Info.Title)
                    gbDataChanged = False
                    gbScheduleType = 0
                End If

            ElseIf gbDataChanged And Not gbREMOVECHILD Then
                ' Data changed without a remove request means the whole family schedule is
                ' closing, so a save is offered first.
                If gsInstallType = "EVALUATION" Then
                    msg = "This is a TRIAL version of the program and" & vbCrLf & "therefore you are not able to remove children from the program." & vbCrLf & "You must purchase a license to enable full capability."
                    MsgBox(msg, MsgBoxStyle.OkOnly)
                    ans = 2
                Else
                    ans = MsgBox("Child data has changed." & vbCrLf & "Do you want to save before closing this family schedule?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Save Child")
                End If

                ' 2 (evaluation only) cancels the close; 6 saves, with x False when no current
                ' file is recorded; any other answer closes without saving.
                Select Case ans
                    Case 2
                        gbCANCEL = True
                        Cancel = True
                        GoTo ExitCode
                    Case 6
                        x = True
                        If GetSetting(Get_sVersion(), "FILELIST", "Currentfile", "") = "" Then
                            x = False
                        End If
                        SavePTCFile(x)
                End Select

                ' Cleared before closing the other children, so their own closing passes take the
                ' branch without a prompt and don't ask again.
                gbDataChanged = False


                Application.DoEvents()
                ' Every child in the collection is unregistered and counted down; forms are closed
                ' here only when the application is not exiting, since the MDI shutdown closes
                ' them itself.
                For Each i In MDIForm1.colDocuments
                    Select Case i.Tag
                        Case CStr(1)
                            gbChild1Exist = False
                            ChildFormName = "child1form"
                        Case CStr(2)
                            gbChild2Exist = False
                            ChildFormName = "child2form"
                        Case CStr(3)
                            gbChild3Exist = False
                            ChildFormName = "child3form"
                        Case CStr(4)
                            gbChild4Exist = False
                            ChildFormName = "child4form"
                        Case CStr(5)
                            gbChild5Exist = False
                            ChildFormName = "child5form"
                        Case CStr(6)
                            gbChild6Exist = False
                            ChildFormName = "child6form"
                        Case Else
                            GoTo Mycontinue
                    End Select

                    glNumChildren = glNumChildren - 1
                    If Not gbEXITING Then
                        i.Close()
                    End If

                    MDIForm1.colDocuments.Remove(ChildFormName)

                    MDIForm1.GetNumberMDIChildren()    'gets the number of mdi child windows open

                    Application.DoEvents()
Mycontinue:
                Next i


            ElseIf Not gbDataChanged And Not gbREMOVECHILD Then

                ' Nothing changed and no remove request: the whole family closes without a prompt,
                ' with the same per-child steps as the branch above.
                gbDataChanged = False
                Application.DoEvents()

                For Each i In MDIForm1.colDocuments
                    Select Case i.Tag
                        Case CStr(1)
                            gbChild1Exist = False
                            ChildFormName = "child1form"
                        Case CStr(2)
                            gbChild2Exist = False
                            ChildFormName = "child2form"
                        Case CStr(3)
                            gbChild3Exist = False
                            ChildFormName = "child3form"
                        Case CStr(4)
                            gbChild4Exist = False
                            ChildFormName = "child4form"
                        Case CStr(5)
                            gbChild5Exist = False
                            ChildFormName = "child5form"
                        Case CStr(6)
                            gbChild6Exist = False
                            ChildFormName = "child6form"
                        Case Else
                            GoTo Continue_Renamed
                    End Select

                    glNumChildren = glNumChildren - 1
                    If Not gbEXITING Then i.Close() ' the whole family closes, as in the branch above

                    MDIForm1.colDocuments.Remove(ChildFormName)

                    MDIForm1.GetNumberMDIChildren()    'gets the number of mdi child windows open

                    Application.DoEvents()
Continue_Renamed:
                Next i

            End If

            If Me.Visible Then
                Me.Hide()
                writeLogItem("frmPTmainform.Form - hiding the visible form - child =" & Me.Tag, False)
            End If
            Application.DoEvents()

            ' Repeats the empty-family reset for the whole-family close paths, without the message
            ' box.
            If glNumChildren <= 0 Then
                MDIForm1.StatusBar1.Text = ""
                MDIForm1.Text = My.Application.Info.Title
                SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
                gbDataChanged = False
                gbScheduleType = 0
            End If

            ' Updates the PDF option for the children that are left.
            SetPDFEnabled()
        End If
ExitCode:
        ' Cancel is an Integer: True is stored as −1 and any non-zero value cancels the close; 0
        ' lets it go ahead.
        eventArgs.Cancel = Cancel
        writeLogItem("frmPTmainform.Form_Unload complete", False)
    End Sub
	
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Forwards to the MDI menu handler, passing this form as the sender.
        MDIForm1.mnuReverse_Click(Me, New EventArgs)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        MDIForm1.mnuAlltoM_Click(Me, New EventArgs)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        MDIForm1.mnuAllToD_Click(Me, New EventArgs)
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Items 4 and 5 pass the matching Children-menu item, whose index the handler checks.
        MDIForm1.mnuDaySchooltoMom_Click(MDIForm1.mnuDaySchoolParentSwitch(1), New EventArgs)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        MDIForm1.mnuDaySchooltoDad_Click(MDIForm1.mnuDaySchoolParentSwitch(2), New EventArgs)
    End Sub
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        MDIForm1.mnuChangeToDaySchLnch_Click(Me, New EventArgs)
    End Sub

    Private Sub DisplayF1Book_MouseUpEvent(ByVal sender As Object, ByVal e As AxVCF150.DF1Events_MouseUpEvent) Handles DisplayF1Book.MouseUpEvent
        ' Button 2 is the right mouse button; the context menu opens at the pointer, with
        ' coordinates taken as relative to the grid.
        If e.button = 2 Then

            Me.ContextMenuStrip1.Show(Me.DisplayF1Book, New Point(e.x, e.y))
        End If
    End Sub

End Class
