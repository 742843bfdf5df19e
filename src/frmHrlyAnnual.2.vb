' Keeps one child's hourly schedule in step between the visible grids and a hidden workbook,
' F1Book1, that holds one sheet per age band. Text1.Text stores the index of the fortnight now on
' screen, and most methods read it. Changing the age band or pressing a week button first saves
' the shown fortnight with PutCurrentFortnightArray, then loads the target with
' SetCurrentFortnightArray, and writes Text1 last, so that order must hold. Clicks on hour cells
' switch a cell between M and F in both the workbook and the fortnight data, restyle the cell and
' refresh the summary views. gbDataChanged is raised on every edit.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmHrlyAnnual
    Inherits System.Windows.Forms.Form

    Private WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer

    ''' <summary>
    ''' Any typed text in the age-band box counts as a data change, even before a selection is made.
    ''' </summary>
    Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
        gbDataChanged = True
    End Sub

    ''' <summary>
    ''' Switches the schedule to another age band: picks the sheet, summary and key report names,
    ''' points F1Book1 at the band's sheet and then redisplays the current fortnight on it.
    ''' </summary>
    Public Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Dim NextFortnightIndex As Short

        writeLogItem("Combo1_Click", False)

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Repainting stays off on all four books until the end of the method, so the many
        ' intermediate updates are not drawn.
        DisplayF1Book.Repaint = False
        F1Book1.Repaint = False
        F1Book2.Repaint = False
        DisplayF2book2.Repaint = False

        ' DoClick is held False for the whole switch and set back to True just before repainting
        ' resumes.
        DisplayF1Book.DoClick = False
        System.Windows.Forms.Application.DoEvents()

        Dim sheetName As String
        Dim summaryName As String
        Dim keyName As String
        ' Only indexes 0 to 4 are mapped; any other value leaves the three names Nothing and
        ' NextFortnightIndex at 0. For example, index 2 gives "SevenToTwelve", writes 3 into
        ' ActiveSheetNum and selects sheet 4.
        Select Case Combo1.SelectedIndex
            Case 0
                sheetName = "ZeroToThree"
                summaryName = "Sum03"
                keyName = "Key03"
                NextFortnightIndex = 1
            Case 1
                sheetName = "FourToSix"
                summaryName = "Sum46"
                keyName = "Key46"
                NextFortnightIndex = 2
            Case 2
                sheetName = "SevenToTwelve"
                summaryName = "Sum712"
                keyName = "Key712"
                NextFortnightIndex = 3
            Case 3
                sheetName = "ThirteenToFifteen"
                summaryName = "Sum1315"
                keyName = "Key1315"
                NextFortnightIndex = 4
            Case 4
                sheetName = "SixteenToEighteen"
                summaryName = "Sum1618"
                keyName = "Key1618"
                NextFortnightIndex = 5
        End Select

        ' Selecting the defined name first makes the Number assignment land in that named cell.
        F1Book1.Selection = F1Book1.get_DefinedName("ActiveSheetNum")
        F1Book1.Number = NextFortnightIndex

        ' Band sheets start at sheet 2, so the sheet number is always the combo index plus 2,
        ' matching Command2_Click.
        F1Book1.Sheet = Combo1.SelectedIndex + 2
        ' The new sheet shows the current fortnight first, so Command2_Click below saves it, not the sheet's old grid.
        SetCurrentFortnightArray(Me, CShort(Text1.Text))

        ' In-cell editing is turned off so changes go through the click handler, which keeps the
        ' fortnight data and cell colours consistent.
        DisplayF1Book.AllowInCellEditing = False
        F1Book1.AllowInCellEditing = False
        F1Book1.EnableProtection = True

        AHsetReportView(sheetName, Me)

        setAHSummaryReportView(summaryName, Me)
        setAHkeyReportView(keyName, Me)

        System.Windows.Forms.Application.DoEvents()

        ' Recalculation runs after the report views are set so the summary figures reflect the
        ' newly loaded sheet.
        F1Book1.Recalc()

        DisplayF2book2.Selection = "$c$33"

        System.Windows.Forms.Application.DoEvents()

        DisplayF1Book.SetActiveCell(7, 3)
        DisplayF1Book.Selection = "$C$7"
        F1Book1.Selection = "$C$7"

        ' The button passed is the one for the fortnight already shown, so the grid stays on the
        ' same fortnight while dates, colours and labels are reapplied.
        Command2_Click(Command2.Item(CShort(Text1.Text)), New System.EventArgs())

        ' Forces a relayout, since the report views may have changed the size of the grids.
        Call frmHrlyAnnual_Resize(Me, New System.EventArgs())

        SetEngRegSetting()
        SetWeekNumberInGrid(Me, CShort(Text1.Text))

        System.Windows.Forms.Application.DoEvents()

        DisplayF1Book.DoClick = True

        DisplayF1Book.Repaint = True
        F1Book1.Repaint = True
        F1Book2.Repaint = True
        DisplayF2book2.Repaint = True

        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        ' Command1 is a control array: 0 clones from another child, 1 copies fortnights, 2 renames
        ' and 3 removes this child.
        Dim Index As Short = Command1.GetIndex(eventSender)
        Dim PeopleNum As Short
        Dim strLabel As String

        writeLogItem("Command1_Click - index = " & CStr(Index), False)

        Select Case Index
            Case 0
                ' Cloning needs at least one other child besides this one.
                If glNumChildren > 1 Then

                    If IsNumeric(Text1.Text) Then
                        PeopleNum = CShort(Text1.Text)
                    Else
                        PeopleNum = 1
                    End If

                    Dim frm As frmHrlyAnnual

                    ' Before the clone dialog opens, every open child form is sent to fortnight 1
                    ' through Command2_Click, which first saves whatever fortnight it was showing.
                    For Each doc As frmHrlyAnnual In MDIForm1.colDocuments
                        frm = doc
                        frm.Command2_Click(frm.Command2.Item(1), New System.EventArgs())
                    Next doc
                    ' The form's Tag is handed to the modal dialog so it knows which child it
                    ' serves.
                    frmCloneFrom.Tag = Tag
                    ShowForm(frmCloneFrom, VB6.FormShowConstants.Modal, MDIForm1)

                Else
                    MsgBox("There are no other children to clone from.", MsgBoxStyle.Exclamation, "Cloning option not available")
                End If

            Case 3
                ' gbREMOVECHILD is True only while this form closes and the child count is
                ' refreshed, then it is cleared.
                gbREMOVECHILD = True
                gbDataChanged = True

                Me.Close()

                MDIForm1.GetNumberMDIChildren()
                If gbScheduleType = 3 Then setAHStatusBarPercent() ' the family's average over the children left
                gbREMOVECHILD = False

            Case 1
                ' The copy dialog is modal, so the reload below runs only after it has been
                ' closed.
                frmAnHourlyCopy.Tag = Tag
                ShowForm(frmAnHourlyCopy, VB6.FormShowConstants.Modal, MDIForm1)

                'load values
                ' The grid first takes the copied-to fortnight, so Command2_Click's save keeps the copy.
                SetCurrentFortnightArray(Me, CShort(Text1.Text))
                Command2_Click(Command2.Item(CShort(Text1.Text)), New System.EventArgs())

                gbDataChanged = True
            Case 2
                ' The current caption is the default. An empty result, from Cancel or a blanked
                ' entry, keeps the old name, yet the data is still marked as changed.
                strLabel = InputBox("Enter new name:", "Change Child Name", Text)

                If strLabel <> "" Then
                    Text = strLabel
                    SetAHChildNameinF1(Me, strLabel)
                End If

                gbDataChanged = True
        End Select
        ' gbCANCEL is cleared after every action, including index values that match no case.
        gbCANCEL = False
    End Sub

    ''' <summary>
    ''' Week button handler. It saves the fortnight named in Text1, loads the fortnight of the
    ''' pressed button and refreshes everything that depends on it. For example, with fortnight 3
    ''' shown, pressing button 5 saves 3, loads 5 and then sets Text1 to "5".
    ''' </summary>
    Public Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Dim numbutton As Short = Command2.GetIndex(eventSender)
        Dim Resetcursor As Boolean
        Dim tempstr As String

        ' The cursor is restored only if this call set it, so a caller that already shows the wait
        ' cursor, such as the age-band change, keeps it until it finishes.
        If Cursor = System.Windows.Forms.Cursors.Default Then
            Resetcursor = True
            Cursor = System.Windows.Forms.Cursors.WaitCursor
        Else
            Resetcursor = False
        End If

        ' The sheet is reselected first so both the save and the load act on the current age
        ' band's sheet.
        F1Book1.Sheet = Combo1.SelectedIndex + 2

        tempstr = "C2-Before PutCurrentFortnightArray - sheet = " & F1Book1.Sheet
        writeLogItem(tempstr, False)

        'save previous fortnight values
        PutCurrentFortnightArray(Me, CShort(Text1.Text))

        tempstr = "C2-Before SetCurrentFortnightArray - sheet = " & F1Book1.Sheet
        writeLogItem(tempstr, False)

        'add current fortnight values
        SetCurrentFortnightArray(Me, numbutton)

        F1Book1.Recalc()

        DisplayF2book2.Selection = "$c$33"

        System.Windows.Forms.Application.DoEvents()

        DisplayF1Book.SetActiveCell(7, 3)
        DisplayF1Book.Selection = "$C$7"
        F1Book1.Selection = "$C$7"

        System.Windows.Forms.Application.DoEvents()

        Call SetEngRegSetting()

        ' Colours are reset before the week button, holiday and date styling are applied, so the
        ' later steps are not overwritten.
        ResetAHColorOfAllCells(Me, False)
        ResetWeekBtnColor(numbutton)
        ' A failure while refreshing the labels is swallowed so the grid still gets its week
        ' number, dates and holiday colours.
        Try
            RefreshHourlyLabels(Me)
        Catch ex As Exception

        End Try
        SetWeekNumberInGrid(Me, numbutton)
        SetDateInGrid(Me, numbutton)
        ' Holiday colouring needs the sheet number too, computed as in the rest of the form (combo
        ' index plus 2).
        modHolidays.SetAHUDHolidayColorOnDisplay(Me, numbutton, CShort(Combo1.SelectedIndex + 2))

        ' Protection is reapplied on both books after the reload, since loading writes into the
        ' cells.
        DisplayF1Book.SetProtection(True, True)
        F1Book1.SetProtection(True, True)

        ' Text1 is written last; until here it still named the previous fortnight so that the save
        ' used the right slot.
        Text1.Text = CStr(numbutton)

        ' Clears any holiday or note text left from a click on the previous fortnight.
        Label18.Text = ""

        If Resetcursor Then
            Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Runs the same save, load and refresh sequence as Command2_Click, but takes the fortnight
    ''' index directly instead of finding it from a button in the control array.
    ''' </summary>
    Public Sub RunCmd2Click(ByVal Index As Integer)
        Dim Resetcursor As Boolean
        Dim tempstr As String

        If Cursor = System.Windows.Forms.Cursors.Default Then
            Resetcursor = True
            Cursor = System.Windows.Forms.Cursors.WaitCursor
        Else
            Resetcursor = False
        End If

        F1Book1.Sheet = Combo1.SelectedIndex + 2

        tempstr = "C2-Before PutCurrentFortnightArray - sheet = " & F1Book1.Sheet
        writeLogItem(tempstr, False)

        'save previous fortnight values
        PutCurrentFortnightArray(Me, CShort(Text1.Text))

        tempstr = "C2-Before SetCurrentFortnightArray - sheet = " & F1Book1.Sheet
        writeLogItem(tempstr, False)

        'add current fortnight values
        SetCurrentFortnightArray(Me, Index)

        F1Book1.Recalc()

        DisplayF2book2.Selection = "$c$33"

        System.Windows.Forms.Application.DoEvents()

        DisplayF1Book.SetActiveCell(7, 3)
        DisplayF1Book.Selection = "$C$7"
        F1Book1.Selection = "$C$7"

        System.Windows.Forms.Application.DoEvents()

        Call SetEngRegSetting()

        ResetAHColorOfAllCells(Me, False)

        ResetWeekBtnColor(Index)
        Try
            RefreshHourlyLabels(Me)
        Catch ex As Exception

        End Try
        SetWeekNumberInGrid(Me, Index)
        SetDateInGrid(Me, Index)
        modHolidays.SetAHUDHolidayColorOnDisplay(Me, Index, CShort(Combo1.SelectedIndex + 2))

        DisplayF1Book.SetProtection(True, True)
        F1Book1.SetProtection(True, True)

        Text1.Text = CStr(Index)

        Label18.Text = ""

        If Resetcursor Then
            Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Only a single-cell selection is handled. Row 3, columns 3 to 16, shows notes or holiday
    ''' names in Label18. Rows 7 to 30 in the same columns toggle F and M. Any error jumps to the
    ''' exit label, which turns repainting back on.
    ''' </summary>
    Private Sub DisplayF1Book_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_ClickEvent) Handles DisplayF1Book.ClickEvent
        '******************************************************
        ' routine to change values if one clicks on a specific cell in the upper tabular grid for hours
        '******************************************************

        Dim patternFGColor As System.Drawing.Color, patternBGColor As System.Drawing.Color

        Dim fontColor As Integer
        Dim setting As Integer
        Dim fontName As String
        Dim fgColor As Integer, bgColor As Integer

        Dim fontColor1 As Integer
        Dim setting1 As Integer
        Dim fontName1 As String
        Dim fgColor1 As Integer, bgColor1 As Integer

        Dim fontColor2 As Integer
        Dim setting2 As Integer
        Dim fontName2 As String
        Dim fgColor2 As Integer, bgColor2 As Integer

        Dim fontColorInt As Integer, fgColorInt As Integer, bgColorInt As Integer
        Dim fontColor1Int As Integer, fgColor1Int As Integer, bgColor1Int As Integer
        Dim fontNameInt As String

        On Error GoTo exit_Renamed

        Dim selectstatus As Short
        Dim cellformat As VCF150.F1CellFormat
        Dim Nightflag As Boolean
        Dim Index As Short
        Dim dateStr As Date
        Dim tempstr As String

        tempstr = "DisplayF1Book_Click - row=" & eventArgs.nRow & " - col=" & eventArgs.nCol
        writeLogItem(tempstr, False)

        ' CShort fails on non-numeric text, which is caught by the error handler and ends the
        ' click without changes.
        Index = CShort(Text1.Text)

        DisplayF1Book.Repaint = False

        'get nightime setting... will be used later
        'the true false will be based on the yes no in the data page

        Nightflag = GetNightTimeSetting()

        ' Fills three style sets by reference: the plain set for cells becoming M, the set
        ' suffixed 1 for cells becoming F, and the set suffixed 2 for the night colours that both
        ' of them use.
        getCellSettings(fontColor, fontName, bgColor, fgColor, setting, fontColor1, fontName1, bgColor1, fgColor1, setting1, bgColor2, fgColor2, fontColor2, fontName2, setting2, fontColorInt, bgColorInt, fgColorInt, fontNameInt, fontColor1Int, bgColor1Int, fgColor1Int)

        If DisplayF1Book.SelStartCol = DisplayF1Book.SelEndCol And DisplayF1Book.SelStartRow = DisplayF1Book.SelEndRow Then

            If eventArgs.nRow = 3 And eventArgs.nCol > 2 And eventArgs.nCol < 17 Then
                ' A header cell marked "H" in the workbook takes its label text from row 50 of the
                ' same column.
                If F1Book1.get_TextRC(eventArgs.nRow, eventArgs.nCol) = "H" Then
                    Label18.Text = F1Book1.get_TextRC(50, eventArgs.nCol)
                Else
                    cellformat = DisplayF1Book.GetCellFormat
                    ' Only a coloured header is treated as a holiday. The date is read two rows
                    ' below the header, and if it cannot be converted to a Date, the label is
                    ' blanked instead of the error jumping to the exit.
                    If System.Drawing.ColorTranslator.FromOle(CType(cellformat.PatternBG, Integer)) <> System.Drawing.Color.White And System.Drawing.ColorTranslator.FromOle(CType(cellformat.PatternFG, Integer)) <> System.Drawing.Color.White Then
                        On Error Resume Next
                        Err.Clear()
                        dateStr = F1Book1.get_TextRC(eventArgs.nRow + 2, eventArgs.nCol)
                        If Err.Number = 0 Then
                            Label18.Text = GetNameOfUDAHHoliday(dateStr)
                        Else
                            Label18.Text = ""
                        End If
                        ' Restores the normal handler so later errors again skip to the exit.
                        On Error GoTo exit_Renamed
                    Else
                        Label18.Text = ""
                    End If
                End If
            ElseIf eventArgs.nCol > 2 And eventArgs.nCol < 17 Then
                If eventArgs.nRow > 6 And eventArgs.nRow < 31 Then

                    ' The workbook cell, not the display cell, decides the toggle, and the
                    ' fortnight data is updated with the same letter so that a later save keeps
                    ' it.
                    Select Case F1Book1.get_TextRC(eventArgs.nRow, eventArgs.nCol)
                        Case "F" '(turn to M)
                            F1Book1.set_TextRC(eventArgs.nRow, eventArgs.nCol, "M")
                            ReSetCurrentCellFortnightArray(Me, Index, eventArgs.nRow, eventArgs.nCol, "M")
                            F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                            F1Book1.GetPattern(selectstatus, System.Drawing.ColorTranslator.ToOle(patternFGColor), System.Drawing.ColorTranslator.ToOle(patternBGColor))
                            cellformat = F1Book1.GetCellFormat
                            If ((eventArgs.nRow > 6 And eventArgs.nRow < 13) Or eventArgs.nRow > 27) And Nightflag Then
                                With cellformat
                                    ' A pattern setting of 0 is replaced by style 1 on night rows
                                    ' so the night colours actually show; the M to F branch uses
                                    ' the same rule with setting1 < 1.
                                    If setting = 0 Then
                                        .PatternStyle = 1
                                    Else
                                        .PatternStyle = setting
                                    End If
                                    .FontName = fontName
                                    .FontColor = CType(fontColor, UInteger)
                                    ' Settings above 1 are two-colour patterns, so the foreground
                                    ' is paired with the night colour. Otherwise the plain night
                                    ' foreground and background are used.
                                    If setting > 1 Then
                                        .PatternFG = CType(fgColor, UInteger)
                                        .PatternBG = CType(fgColor2, UInteger)
                                    Else
                                        .PatternFG = CType(fgColor2, UInteger)
                                        .PatternBG = CType(bgColor2, UInteger)
                                    End If
                                End With
                                writeLogItem("DisplayF1Book_Click - F to M - night time", False)
                            Else
                                With cellformat
                                    .PatternStyle = setting
                                    .FontName = fontName
                                    .FontColor = CType(fontColor, UInteger)
                                    ' For day cells with a two-colour pattern, the background and
                                    ' foreground colours are swapped into the pattern.
                                    If setting > 1 Then
                                        .PatternFG = CType(bgColor, UInteger)
                                        .PatternBG = CType(fgColor, UInteger)
                                    Else
                                        .PatternFG = CType(fgColor, UInteger)
                                        .PatternBG = CType(bgColor, UInteger)
                                    End If
                                End With
                                writeLogItem("DisplayF1Book_Click - F to M - day time", False)
                            End If
                            F1Book1.SetCellFormat(cellformat)
                            gbDataChanged = True
                        Case "M" '(turn to F)
                            F1Book1.set_TextRC(eventArgs.nRow, eventArgs.nCol, "F")
                            ReSetCurrentCellFortnightArray(Me, Index, eventArgs.nRow, eventArgs.nCol, "F")
                            F1Book1.SetSelection(eventArgs.nRow, eventArgs.nCol, eventArgs.nRow, eventArgs.nCol)
                            F1Book1.GetPattern(selectstatus, System.Drawing.ColorTranslator.ToOle(patternFGColor), System.Drawing.ColorTranslator.ToOle(patternBGColor))
                            cellformat = F1Book1.GetCellFormat
                            If ((eventArgs.nRow > 6 And eventArgs.nRow < 13) Or eventArgs.nRow > 27) And Nightflag Then
                                With cellformat
                                    If setting1 < 1 Then
                                        .PatternStyle = 1
                                    Else
                                        .PatternStyle = setting1
                                    End If
                                    .FontName = fontName1
                                    .FontColor = CType(fontColor1, UInteger)
                                    If setting1 > 1 Then
                                        .PatternFG = CType(fgColor1, UInteger)
                                        .PatternBG = CType(fgColor2, UInteger)
                                    Else
                                        .PatternFG = CType(fgColor2, UInteger)
                                        .PatternBG = CType(bgColor2, UInteger)
                                    End If
                                End With
                                writeLogItem("DisplayF1Book_Click - M to F - night time", False)

                            Else
                                With cellformat
                                    .PatternStyle = setting1
                                    .FontName = fontName1
                                    .FontColor = CType(fontColor1, UInteger)
                                    If setting1 > 1 Then
                                        .PatternFG = CType(bgColor1, UInteger)
                                        .PatternBG = CType(fgColor1, UInteger)
                                    Else
                                        .PatternFG = CType(fgColor1, UInteger)
                                        .PatternBG = CType(bgColor1, UInteger)
                                    End If
                                End With
                                writeLogItem("DisplayF1Book_Click - M to F - day time", False)
                            End If
                            F1Book1.SetCellFormat(cellformat)
                            gbDataChanged = True
                        ' D-S-L cells are left unchanged; the click is only logged.
                        Case "D-S-L" 'active or not
                            writeLogItem("DisplayF1Book_Click - D-S-L", False)
                    End Select
                End If
            End If

            'now set colors in hidden% worenv sheets
            Application.DoEvents()

            ' After any single-cell click, even one that changed nothing, the hidden views are
            ' recomputed from the extents of the display grids. The index view uses the fixed
            ' range of column 4, rows 41 to 44.
            Call SetAHPTSummaryViewInF1Book1(CInt(DisplayF2book2.MinCol), CInt(DisplayF2book2.MaxCol), CInt(DisplayF2book2.MinRow), CInt(DisplayF2book2.MaxRow), Me)
            Call SetAHPTViewInF1Book1(CInt(DisplayF1Book.MinCol), CInt(DisplayF1Book.MaxCol), CInt(DisplayF1Book.MinRow), CInt(DisplayF1Book.MaxRow), Me)
            Call SetAHPTIndexViewF1Book1(4, 4, 41, 44, Me)

            'if the change results in a change to the persentage of part time then make that change
            RefreshHourlyLabels(Me)
            setAHStatusBarPercent()
        End If

' Reached by normal fall-through, by a multi-cell selection and by any error, so repainting is
' always restored.
exit_Renamed:
        Application.DoEvents()
        DisplayF1Book.Repaint = True
    End Sub
    ''' <summary>
    ''' Accepts only M or F in either case and passes it on in upper case; anything else, including
    ''' an empty entry, is cancelled so the cell keeps its old value.
    ''' </summary>
    Private Sub DisplayF1Book_EndEditEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_EndEditEvent) Handles DisplayF1Book.EndEditEvent
        '******************************************************
        ' code to enforce valid parameters
        ' checks that the value input is an M or an F
        ' if not clear the string, set the cell format and update the parameters
        '******************************************************
        Select Case eventArgs.editString
            Case "M", "m", "F", "f"
                Select Case eventArgs.editString
                    Case "F", "f"
                        SetAHToParent(Me, "F")
                    Case "M", "m"
                        SetAHToParent(Me, "M")
                End Select
            Case Else 'clear anything outside of this set
                DisplayF1Book.CancelEdit()
        End Select
    End Sub
End Class
