Option Strict Off
Option Explicit On
Imports PT.ModPTC
Imports PT.modExcel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmHrlyAnnual
    Inherits System.Windows.Forms.Form

    Private Sub frmHrlyAnnual_FormClosed(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        ' Any failing step, such as removing a key that is not in colDocuments, is skipped and the
        ' close carries on.
        On Error Resume Next

        Dim IResponse As Short
        Dim lDoc As String
        Dim AllDataSaveFlag As Boolean
        Dim child As frmHrlyAnnual
        Dim Cancel As Integer
        ' Children close before the main window's FormClosing runs, which sets gbExiting.
        If eventArgs.CloseReason = CloseReason.MdiFormClosing Then gbExiting = True


        '  If the system is in evaluation mode then
        If gsInstallType = "EVALUATION" Then
            ' A trial install is forced down the removal branch below, where it gets the trial
            ' notice and vbCancel, so nothing is removed and the close is marked cancelled.
            gbDataChanged = False       'set data changed to false so that data will be save upon deletion or exit
            gbREMOVECHILD = True        'indicates that the family is being removed
            'Is system exiting
            If gbExiting = False Then    'find out what is taking place
                gbCANCEL = False        'indicates no cancel of exit/removal
            Else            'all children are being deleted and the system is exiting
                ' When the whole program is exiting, a trial install shuts down here without
                ' asking.
                Exit_The_System((0))    'close the program without verifying if they want to exit
            End If
        End If
        ' A gbCANCEL left by an earlier refused close makes this pass only log and clear the flag,
        ' so the following close is handled normally.
        If gbCANCEL = True Then
            'write to the log file
            writeLogItem(("frmHrlyAnnual.Form_Unload is being cancelled"), False)

            'Cancel Unload if only one property and user answers n to Remove Property dialog
            Cancel = -1

            gbCANCEL = False
        Else
            'write to the log file
            writeLogItem(("frmHrlyAnnual.Form_Unload = " & Me.Text & " is being closed"), False)

            'determine if all child data is to tbe saved (save the data) and exit all forms
            If (gbDataChanged And gbREMOVECHILD) Or (gbDataChanged = False And gbREMOVECHILD) Then
                '  If the system is in evaluation mode then
                If gsInstallType = "EVALUATION" Then
                    ' Both halves of the test above reduce to gbREMOVECHILD being True, whatever
                    ' gbDataChanged holds.
                    Dim msg4 As Object = "This is a TRIAL version of the program and" & vbNewLine &
                                 "therefore you are not able to remove children from the program." & vbNewLine &
                                 "You must purchase a license to enable full capability."
                    MsgBox(msg4)
                    IResponse = vbCancel
                Else
                    IResponse = MsgBox("This removes the child named " & Me.Text & " WITHOUT saving the data." & vbNewLine & "Are you sure you want to remove this child?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remove Child")
                End If
                ' Only Yes removes the child; No and the trial vbCancel both mark the close as
                ' cancelled and skip hiding and SetPDFEnabled.
                If IResponse = vbYes Then
                    ' Tags "1" to "6" map to the collection keys "child1form" to "child6form"; any
                    ' other tag jumps to ResetForm, skipping the counter decrement and collection
                    ' removal, though the form is still hidden.
                    Select Case Me.Tag
                        Case "1"

                            gbChild1Exist = False
                            lDoc = "child1form"
                        Case "2"

                            gbChild2Exist = False
                            lDoc = "child2form"
                        Case "3"
                            gbChild3Exist = False
                            lDoc = "child3form"
                        Case "4"

                            gbChild4Exist = False
                            lDoc = "child4form"
                        Case "5"

                            gbChild5Exist = False
                            lDoc = "child5form"
                        Case "6"

                            gbChild6Exist = False
                            lDoc = "child6form"
                        Case Else
                            GoTo ResetForm
                    End Select

                    '   decrement the number of children for this family
                    MDIForm1.GetNumberMDIChildren()
                    ModPTC.glNumChildren = ModPTC.glNumChildren - 1

                    '    remove the document from the collection
                    MDIForm1.colDocuments.Remove(lDoc)

ResetForm:

                Else
                    ' The flag makes the next pass through this handler take the cancelled branch.
                    gbCANCEL = True
                    'Cancel Unload if only one property and user answers n to Remove Property dialog
                    Cancel = -1

                    GoTo NormalExit
                End If

                'hide the form
                If Me.Visible Then Me.Hide()

                '    if there are no more children in the collection then
                If glNumChildren <= 0 Then
                    MDIForm1.StatusBar1.Text = ""
                    MDIForm1.Text = My.Application.Info.Title

                    SaveSetting(Get_sVersion, "FILELIST", "Currentfile", "")
                    'display the message 'There are no children left in this family schedule'
                    MsgBox("There are no children left in this family schedule", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, My.Application.Info.Title)
                    gbDataChanged = False
                    gbScheduleType = 0

                End If
            Else
                If gbDataChanged And gbREMOVECHILD = False Then
                    '  If the system is in evaluation mode then
                    If gsInstallType = "EVALUATION" Then
                        Dim msg4 As Object = "This is a TRIAL version of the program and" & vbNewLine &
                                 "therefore you are not able to remove children from the program." & vbNewLine &
                                 "You must purchase a license to enable full capability."
                        MsgBox(msg4)
                        IResponse = vbCancel
                    Else
                        IResponse = MsgBox("Child data has changed." & vbNewLine & "Do you want to save before closing this family schedule?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save Child")
                    End If
                    ' With the Yes/No dialog, vbCancel can only come from the trial path; No falls
                    ' through, so changes are dropped and every child form is still unloaded.
                    If IResponse = vbCancel Then
                        gbCANCEL = True
                        Cancel = -1
                        GoTo NormalExit
                    ElseIf IResponse = vbYes Then
                        AllDataSaveFlag = True
                        ' An empty Currentfile entry, as written when the last child goes, means
                        ' no file is recorded yet, and SavePTCFile then gets False.
                        If GetSetting(Get_sVersion, "FILELIST", "Currentfile", "") = "" Then AllDataSaveFlag = False
                        SavePTCFile(AllDataSaveFlag)
                    End If
                    ' Cleared before the loop, so a later pass through this handler with
                    ' gbREMOVECHILD False takes the no-change branch and does not prompt to save
                    ' again.
                    gbDataChanged = False
                    'Unload all forms
                    System.Windows.Forms.Application.DoEvents()
                    ' Each child with tag 1 to 6 loses its exists flag, its collection entry and
                    ' one from glNumChildren; child.Close is skipped when the program is exiting.
                    For Each child In MDIForm1.colDocuments
                        Select Case child.Tag

                            Case "1"

                                gbChild1Exist = False
                                lDoc = "child1form"
                            Case "2"

                                gbChild2Exist = False
                                lDoc = "child2form"
                            Case "3"

                                gbChild3Exist = False
                                lDoc = "child3form"
                            Case "4"

                                gbChild4Exist = False
                                lDoc = "child4form"
                            Case "5"

                                gbChild5Exist = False
                                lDoc = "child5form"
                            Case "6"

                                gbChild6Exist = False
                                lDoc = "child6form"
                            Case Else
                                GoTo NextChild 'Next child
                        End Select

                        '   decrement the number of children for this family
                        ModPTC.glNumChildren = ModPTC.glNumChildren - 1
                        '    the system is exiting - hide the form and unload
                        If gbExiting = False Then child.Close()

                        '    remove the document from the collection
                        MDIForm1.colDocuments.Remove(lDoc)
                        MDIForm1.GetNumberMDIChildren()

                        System.Windows.Forms.Application.DoEvents()
NextChild:          Next child

                Else
                    If gbDataChanged = False And gbREMOVECHILD = False Then
                        gbDataChanged = False
                        'Unload all forms
                        System.Windows.Forms.Application.DoEvents()
                        For Each child In MDIForm1.colDocuments
                            Select Case child.Tag

                                Case "1"

                                    gbChild1Exist = False
                                    lDoc = "child1form"
                                Case "2"

                                    gbChild2Exist = False
                                    lDoc = "child2form"
                                Case "3"

                                    gbChild3Exist = False
                                    lDoc = "child3form"
                                Case "4"

                                    gbChild4Exist = False
                                    lDoc = "child4form"
                                Case "5"

                                    gbChild5Exist = False
                                    lDoc = "child5form"
                                Case "6"

                                    gbChild6Exist = False
                                    lDoc = "child6form"
                                Case Else
                                    GoTo NextChild2
                            End Select

                            '   decrement the number of children for this family
                            ModPTC.glNumChildren = ModPTC.glNumChildren - 1
                            If gbExiting = False Then child.Close() ' the whole family closes, as above

                            '    remove the document from the collection
                            MDIForm1.colDocuments.Remove(lDoc)
                            MDIForm1.GetNumberMDIChildren()

                            'Process other events
                            System.Windows.Forms.Application.DoEvents()
NextChild2:             Next child

                    End If
                End If
            End If
            'verify that the form is hidden
            If Me.Visible Then
                Me.Hide()
                writeLogItem(("frmHrlyAnnual.Form - hiding the visible form - child =" & Me.Tag), False)
            End If

            System.Windows.Forms.Application.DoEvents()
            '    if there are no more children in the collection then
            If glNumChildren <= 0 Then
                MDIForm1.StatusBar1.Text = ""
                MDIForm1.Text = My.Application.Info.Title
                SaveSetting(Get_sVersion, "FILELIST", "Currentfile", "")

                gbDataChanged = False
                gbScheduleType = 0

            End If
            ' Runs after every close that is not cancelled.
            SetPDFEnabled()
        End If
NormalExit:
        eventArgs.Cancel = Cancel
        writeLogItem("frmHrlyAnnual.Form_Unload complete", False)
    End Sub

    ''' <summary>
    ''' Index must be 1 to 26, the week buttons in Command2; all are reset first so only the chosen
    ''' week stays highlighted, and its number goes to Text1, which the start-date handler reads
    ''' back with CShort.
    ''' </summary>
    Public Function ResetWeekBtnColor(ByRef Index As Short) As Boolean
        'reset color for all buttons
        For i As Integer = 1 To 26
            Command2(i).BackColor = System.Drawing.SystemColors.Control
        Next i
        Command2(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&H8080FF)

        Text1.Text = Index
        ResetWeekBtnColor = True

    End Function

    Private Sub Image1_Click(eventSender As Object, eventArgs As EventArgs) Handles Image1.Click

        Dim lDocFullName As String = My.Application.Info.DirectoryPath & "\AnnualizedHourlyCalendar.pdf"
        ' Dir returns an empty string when the file is missing, so nothing opens and no error is
        ' shown.
        If Dir(lDocFullName) <> "" Then
            ShellEx(lDocFullName, modShellEX.EShellShowConstants.essSW_SHOWDEFAULT, "", "", "open", 0) 'open the pdf doc

        End If
    End Sub

    Private Sub Label15_Click(eventSender As Object, eventArgs As EventArgs) Handles Label15.Click
        Dim i As Integer
        ' Box 1 decides the direction: if it is checked all 26 are cleared, otherwise all are
        ' checked, whatever the other boxes hold.
        If Check1(1).CheckState = CheckState.Checked Then
            For i = 1 To 26
                Check1(i).CheckState = CheckState.Unchecked
            Next i
        Else
            For i = 1 To 26
                Check1(i).CheckState = CheckState.Checked
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as Label15, driven by box 1.
    ''' </summary>
    Private Sub Label16_Click(eventSender As Object, eventArgs As EventArgs) Handles Label16.Click

        Dim i As Integer
        If Check1(1).CheckState = CheckState.Checked Then
            For i = 1 To 26
                Check1(i).CheckState = CheckState.Unchecked
            Next i
        Else
            For i = 1 To 26
                Check1(i).CheckState = CheckState.Checked
            Next i
        End If
    End Sub

    Private Sub sftmStDate_Leave(eventSender As Object, eventArgs As EventArgs) Handles sftmStDate.Leave
        'this sub: resets both sext start and enddates
        '     setup annual start and end dates
        On Error Resume Next
        ' A non-date in the mask leaves all dates and holiday colours unchanged.
        If IsDate(sftmStDate.Contents.DateTime) = False Then Exit Sub

        '    declarations
        Dim StartDate, EndDate As Date

        '     setup annual start and end dates
        StartDate = sftmStDate.Contents.DateTime
        ' Adding 364 days gives a 365-day inclusive span: a start on day 1 ends on day 365.
        EndDate = DateAdd(DateInterval.Day, 364, StartDate)
        ' The new start date is passed to ResetAllHAStartDates before the holidays are extracted
        ' for the new range.
        ResetAllHAStartDates(sftmStDate.Contents.DateTime)

        '    update memory with current child's text box values
        Dim sU_Holidays() As HolidaySave
        PutCurrentHolidayCaseDataIntoArray(sU_Holidays, Me, 3)
        '    extract user defined holidays from the array and put into the collection
        '    find selected U holidays
        Dim sIncludedHolidays(ModPTC.glNumChildren, 0) As IncludedAHHolidays
        ' Holiday cells are recoloured only when extraction returns True; sIncludedHolidays has
        ' bounds 0 to glNumChildren by 0 to 0.
        If Extract_U_HolidaysIntoArray(sU_Holidays, sIncludedHolidays, StartDate, EndDate) Then
            'set color of dates marked as selected U dates
            SetCellFormatForUDAHHolidaysAllChildforms(sIncludedHolidays)
        End If

        Dim child As frmHrlyAnnual
        Dim lWeek As Short
        Dim lOccur As Short
        For Each child In MDIForm1.colDocuments
            ' Text1 holds the week number written by ResetWeekBtnColor; the occurrence is the
            ' combo index plus 2, so index 0 gives 2.
            lWeek = CShort(child.Text1.Text)
            lOccur = CShort(child.Combo1.SelectedIndex + 2)
            SetAHUDHolidayColorOnDisplay(child, lWeek, lOccur)
            ' Writes back the week read before the redraw, so each form keeps its selected week.
            child.Text1.Text = lWeek
        Next child

    End Sub

    ''' <summary>
    ''' Fires on every move, storing size and position in twips under "HAChild" plus the tag;
    ''' whatever restores the form must read the same key names.
    ''' </summary>
    Private Sub frmHrlyAnnual_Move(sender As Object, e As EventArgs) Handles Me.Move
        SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "Height", CStr(VB6.PixelsToTwipsY(Me.Height)))
        SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "Width", CStr(VB6.PixelsToTwipsX(Me.Width)))
        SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "Left", CStr(VB6.PixelsToTwipsX(Me.Left)))
        SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "top", CStr(VB6.PixelsToTwipsY(Me.Top)))
    End Sub


    Private Sub sftmStDate_KeyPressEvent(sender As Object, e As AxSftMaskLib70._ISftMaskEvents_KeyPressEvent) Handles sftmStDate.KeyPressEvent
        'allow process control key to be used on all children
        Dim eventArgs As EventArgs
        ' The "{" key runs the fast switch from the date box.
        If e.keyAscii = Asc("{") Then MDIForm1.mnuFastSwitch_Click(Me, eventArgs)

    End Sub


    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        MDIForm1.mnuReverse_Click(Me, New EventArgs())
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        MDIForm1.mnuAlltoM_Click(Me, New EventArgs())
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        MDIForm1.mnuAllToD_Click(Me, New EventArgs())
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' Items 4 and 5 pass the matching Children-menu item, whose index the handler checks.
        MDIForm1.mnuDaySchooltoMom_Click(MDIForm1.mnuDaySchoolParentSwitch(1), New EventArgs())
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        MDIForm1.mnuDaySchooltoDad_Click(MDIForm1.mnuDaySchoolParentSwitch(2), New EventArgs())
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        MDIForm1.mnuChangeToDaySchLnch_Click(Me, New EventArgs())
    End Sub

    Private Sub DisplayF1Book_MouseUpEvent(sender As Object, e As AxVCF150.DF1Events_MouseUpEvent) Handles DisplayF1Book.MouseUpEvent
        ' Button 2 is the right button; the menu opens at the click point, relative to the grid.
        If (e.button = 2) Then   ' Right mouse button is pressed
            ContextMenuStrip1.Show(DisplayF1Book, New System.Drawing.Point(e.x, e.y))
        End If
    End Sub

    Private Sub Check1_CheckStateChanged(sender As Object, e As EventArgs) Handles Check1.CheckStateChanged

    End Sub
End Class
