' Main MDI container window of the schedule program. It restores and saves its own size through
' the registry, routes menu and toolbar commands to module-level routines, and creates, arranges,
' resizes and closes the per-child schedule forms. Three schedule kinds are handled, chosen by
' gbScheduleType (1 hourly, 2 overnight, 3 alternate hourly); most commands branch on it and cast
' the child forms to the matching form class. Open child forms are tracked both in colDocuments
' and in MdiChildren, and GetNumberMDIChildren keeps glNumChildren at the larger of the two, so
' handlers call it after any add or close. Shared flags such as gbCANCEL, gbREMOVECHILD and
' gbDataChanged are reset by a handler before it closes a child and are read again after the close
' returns.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports SftMaskLib70
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms
Imports System.io
Imports System
Imports System.Convert
Partial Friend Class MDIForm1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Each child schedule form added by this class goes in under a key built from its slot number,
	''' such as "child3form". Loops here cast every item to the form class of the current schedule
	''' type, so all items in the collection must be of that one class.
	''' </summary>
	Public colDocuments As New Collection
	
	Const cHELPMAINHELP As Short = 10
	
	
	
    ''' <summary>
    ''' Points the help provider at the compiled help file in the program folder, named from the
    ''' version string plus "w.chm". Then restores the window from the registry section named by
    ''' that same version string.
    ''' </summary>
    Private Sub MDIForm1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Errors are ignored for the whole handler, so a stored value that cannot be converted
        ' leaves the designer size in place instead of stopping startup.
        On Error Resume Next
        Dim KeyName As String
        Dim KeyValuemdi As String
        Dim sAppNow As String
        sAppNow = GetAppPath()
        KeyValuemdi = sAppNow & Get_sVersion() & "w.chm"
        HelpProvider1.HelpNamespace = KeyValuemdi
        KeyName = Get_sVersion()
        ' Height and Width      
        If GetSetting(KeyName, "MDI", "WindowState", CStr(99899)) <> 99899 Then
            ' A stored "2" is FormWindowState.Maximized, written as its number by FormClosing. Any
            ' other saved state leaves the window state as designed.
            If GetSetting(KeyName, "MDI", "WindowState", CStr(0)) = CStr(2) Then
                Me.WindowState = FormWindowState.Maximized
            End If
            ' Height and Width are kept in twips and turned back into pixels here. 10395 and 11640
            ' twips are only fallbacks for missing keys, about 693 by 776 pixels at 15 twips per
            ' pixel.
            Me.Height = VB6.TwipsToPixelsY(GetSetting(KeyName, "MDI", "Height", CStr(10395)))
            Me.Width = VB6.TwipsToPixelsX(GetSetting(KeyName, "MDI", "Width", CStr(11640)))
        End If
        
    End Sub
	
    ''' <summary>
    ''' Saves the window state, size and position in twips under the version section so the next
    ''' Load can restore them. It also clears the flags that earlier commands may have left set.
    ''' Cancel is copied from the event arguments and written back as False, so this handler never
    ''' stops the close.
    ''' </summary>
    Private Sub MDIForm1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim KeyName As String
        Call writeLogItem("MDIForm_QueryUnload", False)
        Call writeLogItem("MDIForm_Unload", False)
        KeyName = Get_sVersion()
        'Save Height and Width
        SaveSetting(KeyName, "MDI", "WindowState", CStr(Me.WindowState))
        SaveSetting(KeyName, "MDI", "Height", CStr(VB6.PixelsToTwipsY(Me.Height)))
        SaveSetting(KeyName, "MDI", "Width", CStr(VB6.PixelsToTwipsX(Me.Width)))
        SaveSetting(KeyName, "MDI", "Top", CStr(VB6.PixelsToTwipsY(Me.Top)))
        SaveSetting(KeyName, "MDI", "Left", CStr(VB6.PixelsToTwipsX(Me.Left)))
        ' Cancel and remove-child states left over from earlier commands are cleared, and
        ' gbExiting is raised for the rest of the shutdown.
        gbCANCEL = False
        Cancel = False
        gbExiting = True
        gbREMOVECHILD = False
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Opens the text file of case notes that sits beside the saved family file, using the shell's
    ''' open verb. The notes name is the current file name with its last three characters replaced
    ''' by "TXT", so "D:\cases\family.xyz" becomes "D:\cases\family.TXT". An unsaved schedule must
    ''' be saved first, because only then is there a name to derive from.
    ''' </summary>
    Public Sub mnuCaseNotes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCaseNotes.Click
        Dim msg As Object
        ' Any runtime error ends the handler with a log entry and no message to the user.
        On Error GoTo ErrorHandler
        Dim FNum, retval As Short
        Dim jnk As Object
        Dim Casenotefilename As String
        Dim ListViewDiag, FullCaseFileName As String
        ' Trial installs stop here before any file name is read.
        If gsInstallType = "EVALUATION" Then
            MsgBox("The feature is not available in the Trial Version")
            Exit Sub
        End If
        Dim bret As Boolean
        Casenotefilename = GetSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
        ' With no children there is nothing to attach notes to, so only a message is shown.
        If glNumChildren = 0 Then
            MsgBox("Case notes are only available if there are children in this family schedule.", msg + MsgBoxStyle.Information, "No Children in Family Schedule")
        Else
            If Casenotefilename = "" Then        'Family schedule isn't saved yet
                retval = MsgBox("Current data must be saved first before viewing case notes." & Chr(13) & "Do you want to save the current data?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save data first?")
                If retval = MsgBoxResult.Yes Then
                    ' SavePTCFile(False) asks for a new name, and Currentfile is read again
                    ' afterwards to get the name chosen. If it is still empty, Left with a length
                    ' of -3 raises an error and control goes to the error handler, which logs it.
                    Call SavePTCFile(False)
                    Casenotefilename = GetSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
                    Casenotefilename = VB.Left(Casenotefilename, VB.Len(Casenotefilename) - 3) & "TXT"
                    ' In this branch loadCaseNotes runs on the derived name before the shell opens
                    ' it, without first checking whether the file exists.
                    Call loadCaseNotes(Casenotefilename)
                    ' ShellEx returns False when the shell could not open the file, which leads to
                    ' the message below. Passing this form's handle makes it the owner of anything
                    ' the shell shows.
                    bret = ShellEx(Casenotefilename, EShellShowConstants.essSW_SHOWNORMAL, "", "", "open", Me.Handle.ToInt32)
                    If bret = False Then
                        MsgBox("Couldn't open NOTEPAD in order to view Case Notes", MsgBoxStyle.Critical, "Error Opening Case Notes")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else        'Family schedule is saved, so casenotefilename isn't an empty string
                Casenotefilename = VB.Left(Casenotefilename, VB.Len(Casenotefilename) - 3) & "TXT"
                
                ' Dir returns the file name when the notes file exists and an empty string when it
                ' does not. An existing file is opened as it is; a missing one is first passed to
                ' loadCaseNotes.
                jnk = Dir(Casenotefilename)
                If jnk <> "" Then  'file was found
                    FullCaseFileName = Casenotefilename
                    bret = ShellEx(FullCaseFileName, EShellShowConstants.essSW_SHOWNORMAL, "", "", "open", Me.Handle.ToInt32)
                    If bret = False Then
                        MsgBox("Couldn't open NOTEPAD in order to view Case Notes", MsgBoxStyle.Critical, "Error Opening Case Notes")
                        Exit Sub
                    End If
                Else
                    Call loadCaseNotes(Casenotefilename)
                    FullCaseFileName = Casenotefilename
                    bret = ShellEx(FullCaseFileName, EShellShowConstants.essSW_SHOWNORMAL, "", "", "open", Me.Handle.ToInt32)
                    If bret = False Then
                        MsgBox("Couldn't open NOTEPAD in order to view Case Notes", MsgBoxStyle.Critical, "Error Opening Case Notes")
                        Exit Sub
                    End If
                End If
                
            End If
            Exit Sub

        End If
        Exit Sub
ErrorHandler:
        ' The error number and description go only to the log.
        Call writeLogItem("MnuCaseNotes - error occurred - number = " & Err.Number & " -Description=> " & Err.Description, False)
    End Sub
    ''' <summary>
    ''' Reads the current year from the first child form and asks for a new one between 1950 and
    ''' 2075. Then, for each child, it clears notes and exchange times, moves the year and
    ''' recomputes the religious holidays, with a progress form shown meanwhile. Finally it sets
    ''' holidays across all forms and refreshes the status bar averages.
    ''' </summary>
    Public Sub mnuchangeYear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuchangeYear.Click
        'Used for Overight Version
        'gracefully resets current schedule to an empty schedule for next year
        Dim D As Object
        Dim oldyear, Prompt, newyear As String
        Dim Ycntr, Ytot As Integer
        ' The progress form is created before any branch, so the cleanup label can close it on
        ' every path, including an early leave.
        Dim oProgress As New frmProgress
        ' Only schedule type 2 is handled. Any other type goes straight to cleanup, which still
        ' closes the progress forms and resets the cursor.
        If gbScheduleType <> 2 Then 'just in case
            GoTo LeaveChangeYear
        End If
        On Error GoTo BadChangeYear
        Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        'Find the current year
        Dim i As Integer
        Dim oPTANNUALDOC As frmPTANNUALForm
        ' Only the first form in colDocuments is read, because Exit For stops after it. The
        ' current sheet is kept in i and put back after the named range is selected, so the sheet
        ' the user sees does not change.
        For Each oPTANNUALDOC In colDocuments
            With oPTANNUALDOC
                i = .F1Book1.Sheet
                .F1Book1.Selection = .F1Book1.get_DefinedName("YEAR4REPORT")
                oldyear = .F1Book1.get_TextSRC(1, 18, 3)
                .F1Book1.Sheet = i
                Exit For
            End With
        Next
        ' A value that does not make a date with "1/1/" in front of it, such as an empty cell, is
        ' replaced by the current year.
        If Not IsDate("1/1/" & oldyear) Then
            oldyear = Year(Now)
        End If
' Retry point. Every invalid, unchanged or out-of-range entry shows a message and jumps back here,
' so the prompt repeats until a valid new year is given, the user answers No, or the input is
' empty.
ChangeYear:
        Prompt = "Enter a Year between 1950 and 2075"
        newyear = InputBox(Prompt, "Change Year", oldyear)
        ' InputBox returns an empty string both on Cancel and on an empty entry, and both leave
        ' without any change.
        If newyear = "" Then GoTo LeaveChangeYear
        If newyear = oldyear Then
            MsgBox("The year didn't change." & vbCrLf & _
            "Re-enter a different year or cancel", MsgBoxStyle.Exclamation, "Year Not Changed")
            GoTo ChangeYear
        End If
        'check for param being a year
        If IsNumeric(newyear) Then
            ' Both comparisons are strict, so 1950 and 2075 are accepted while 1949 and 2076 are
            ' rejected.
            If CInt(newyear) > 1949 And CInt(newyear) < 2076 Then
                D = MsgBox("This action will reset all Notes and Exchange Times to blank." _
                & vbCrLf & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Continue?")
                If D = MsgBoxResult.No Then GoTo LeaveChangeYear
                System.Windows.Forms.Application.DoEvents()
                'change holiday dates to new year in each OV child form
                Ytot = colDocuments.Count
                oProgress.ProgressBar1.Maximum = 100
                oProgress.ProgressBar1.Minimum = 0
                oProgress.ProgressBar1.Value = 0
                oProgress.StartPosition = FormStartPosition.CenterScreen
                oProgress.BringToFront()
                oProgress.Show()
                oProgress.Label1.Text = ""
                Ycntr = 0
                For Each oPTANNUALDOC In colDocuments
                    Cursor.Current = Cursors.WaitCursor
                    System.Windows.Forms.Application.DoEvents()
                    oProgress.Label1.Text = "Changing year on " & oPTANNUALDOC.Text
                    ' Progress is the share of forms already done. With 3 forms, after the first
                    ' one 1 * (100 / 3) = 33.33 is stored in the integer Value as 33, and after
                    ' the last one it is exactly 100.
                    oProgress.ProgressBar1.Value = Ycntr * (100 / Ytot)
                    System.Windows.Forms.Application.DoEvents()
                    'change notes and exchange times here
                    Call ClearAllNotesXchange(oPTANNUALDOC)
                    System.Windows.Forms.Application.DoEvents()
                    Call OVResetYearForAllchildren(oPTANNUALDOC, newyear)
                    Call SetJewishHolidays(oPTANNUALDOC, 0)
                    Call SetIslamicHolidays(oPTANNUALDOC, 0)
                    'clear any Notes from Labels
                    oPTANNUALDOC.gtdTransferTime.Text = ""
                    oPTANNUALDOC.txtNote.Text = ""
                    System.Windows.Forms.Application.DoEvents()
                    oPTANNUALDOC.ckNoteMode.CheckState = CheckState.Unchecked
                    Ycntr = Ycntr + 1
                    oProgress.ProgressBar1.Value = Ycntr * (100 / Ytot)
                    System.Windows.Forms.Application.DoEvents()
                Next
                oProgress.Hide()
                ' Holidays are set across all child forms together only after every form has its
                ' new year. The status bar then gets the averages back in place of the progress
                ' text.
                Call SetHolidaysOnAllChildForms(False)
                setOVStatusBarPercent() ' the averages, in place of the holiday progress text
                System.Windows.Forms.Application.DoEvents()
            Else        'out of range
                MsgBox("Invalid year. Please retry or cancel.", MsgBoxStyle.Exclamation, "Invalid year")
                GoTo ChangeYear
            End If
        Else        'invalid year
            MsgBox("Invalid year. Please retry or cancel.", MsgBoxStyle.Exclamation, "Invalid year")
            GoTo ChangeYear
        End If
' Every exit comes through here, including Cancel, No and errors, so both progress forms are
' closed and the cursor is restored.
LeaveChangeYear:
        oProgress.Close()
        frmProgress.Close() ' the one SetOVChildGridFromArray shows again after a defaulted day
        Cursor.Current = Cursors.Default
        Exit Sub
' The error description is shown, then Resume sends control to the cleanup label.
BadChangeYear:
        MsgBox(Err.Description)
        Resume LeaveChangeYear
    End Sub
    ''' <summary>
    ''' Offers to save a modified workbook and then checks for program updates through
    ''' DetermineLastUpdate. Trial installs get a message instead and nothing else happens.
    ''' </summary>
    Public Sub mnuCheckInternet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCheckInternet.Click
        ' Errors are ignored, so a failure inside the save or the update check does not stop the
        ' handler.
        On Error Resume Next
        Dim D As Object

        If gsInstallType = "EVALUATION" Then
            Dim msg As String = "This is a trial version of the program and" & vbCrLf & _
            "therefore you are not able to check for updates from within the program." & vbCrLf & _
            "You must purchase a license to enable full update capability."
            MsgBox(msg, MsgBoxStyle.Information, "Trial Version Limitation")
            Exit Sub
        End If


        If F1Book1.Modified = True Then
            D = MsgBox("Do you want to save your changes?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, Get_sFullVersionName)
            ' The answer is tested against Yes, No and Cancel. Yes saves through the Save menu
            ' handler and skips the update check if gbTemp comes back True. No goes on without
            ' saving, and Cancel stops.
            Select Case D
                Case MsgBoxResult.Yes
                    Call mnuSave_Click(mnuSave, New System.EventArgs())
                    If gbTemp = True Then
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    'Do nothing
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        DetermineLastUpdate(True, Me, True)
    End Sub
    ''' <summary>
    ''' Makes every child form as large as the container allows. Width is the MDI window's width
    ''' less 800 twips and height its height less 1600 twips, so an 11640 by 10395 twip window gives
    ''' 10840 by 8795 twip children. The cascade fixes the positions, and the loops change only
    ''' sizes.
    ''' </summary>
    Public Sub mnuEnlargeAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnlargeAll.Click
        'shrink to fit the MDI container all child forms
        Dim WidthArray(6) As Integer
        Dim HeightArray(6) As Integer
        Dim i As Integer
        Call writeLogItem("mnuEnlargeAll_Click", False)

        ' Cascade places every form first; the loop below then changes sizes only. Two passes, as in
        ' mnuCascade_Click: under Mono one pass loses the heights and leaves every form at 0,0.
        Me.LayoutMdi(MdiLayout.Cascade)
        System.Windows.Forms.Application.DoEvents()
        Me.LayoutMdi(MdiLayout.Cascade)
        System.Windows.Forms.Application.DoEvents()
        Select Case gbScheduleType
            Case 1       'Hourly
                Dim oPTform As frmPTMainForm
                For Each oPTform In colDocuments
                    ' Only forms whose Tag holds a number, their slot, are resized.
                    If IsNumeric(oPTform.Tag) Then
                        oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 800), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1600))

                    End If
                Next
            Case 2       'Overnight
                Dim oPTform As frmPTANNUALForm
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 800), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1600))

                    End If
                Next
            Case 3 'Alternate Hourly
                Dim oPTform As frmHrlyAnnual
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 800), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1600))

                    End If
                Next
        End Select



    End Sub
    ''' <summary>
    ''' Prepares an export of hourly or alternate-hourly schedules. It requires at least one child
    ''' and a saved schedule, and once the save has gone through it brings the application window
    ''' named below to the front. Overnight schedules only get a message.
    ''' </summary>
    Public Sub mnuExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExport.Click
        Call writeLogItem("mnuExport_Click", False)
        If gbScheduleType = 1 Or gbScheduleType = 3 Then
            If glNumChildren = 0 Then
                MsgBox("There are no children to export", MsgBoxStyle.Exclamation, "Export not possible")
                Exit Sub
            End If

            If glNumChildren <> 0 Or MdiChildren.Length <> 0 Then
                ' With no current file the user is told a save is needed. The save below then asks
                ' for a file name.
                If GetSetting(Get_sVersion(), "FILELIST", "Currentfile", "") = "" Then
                    MsgBox("The file must be saved before it can be exported to ParentingTime®.")
                End If
                ' Saving is always attempted. If gbDataChanged is still True afterwards, the save
                ' did not complete and the export stops.
                Call mnuSave_Click(mnuSave, New System.EventArgs())
                If gbDataChanged = True Then
                    MsgBox("The file must be saved before an export can be run.", MsgBoxStyle.Information, "Export Not Possible")
                    Exit Sub
                End If
            Else
                MsgBox("There are no children to export.", MsgBoxStyle.Information, "No Children")
                Exit Sub
            End If
            ' AppActivate finds a running window by its title text. DoEvents lets pending messages
            ' run before the handler returns.
            AppActivate("Kansas Child Support Calculator")
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        Else
            MsgBox("Only Hourly Schedules can be exported" & vbCrLf & "at this time. Export NOT Performed.", MsgBoxStyle.Exclamation, "Export Not Performed")
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Activates the child form in the next occupied slot after the active one, counting 1 to 6 and
    ''' wrapping from 6 back to 1. It does anything only with at least two children.
    ''' </summary>
    Public Sub mnuFastSwitch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFastSwitch.Click
        ' Any error, such as there being no active child, ends the handler without a message.
        On Error GoTo FastSwitchDone
        'bring active child data to top and set as the active child
        Dim OldTag As Object
        Dim i As Short
        Dim BREAAKS As Object
        'only work to cycle if more than two child  forms
        Call writeLogItem("mnuFastSwitch_Click", False)
        If glNumChildren > 1 Then
            ' The walk starts from the active child's slot number, held in its Tag.
            OldTag = ActiveMdiChild.Tag
            BREAAKS = False
            i = 1
            ' Each pass moves OldTag one slot on, and each empty slot adds 1 to i. Once i reaches
            ' 7 the loop stops even if no occupied slot was found. Example: from active slot 2
            ' with slot 3 empty, the first pass gives 3 and i = 2, and the second finds slot 4,
            ' which is then activated.
            Do Until BREAAKS = True
                'keep track of which child forms have been through the loop
                Select Case OldTag
                    Case 1
                        If gbChild2Exist = True Then
                            OldTag = 2
                            BREAAKS = True
                        Else
                            OldTag = 2
                            i = i + 1
                        End If
                    Case 2
                        If gbChild3Exist = True Then
                            OldTag = 3
                            BREAAKS = True
                        Else
                            OldTag = 3
                            i = i + 1
                        End If
                    Case 3
                        If gbChild4Exist = True Then
                            OldTag = 4
                            BREAAKS = True
                        Else
                            OldTag = 4
                            i = i + 1
                        End If
                    Case 4
                        If gbChild5Exist = True Then
                            OldTag = 5
                            BREAAKS = True
                        Else
                            OldTag = 5
                            i = i + 1
                        End If
                    Case 5
                        If gbChild6Exist = True Then
                            OldTag = 6
                            BREAAKS = True
                        Else
                            OldTag = 6
                            i = i + 1
                        End If
                    Case 6
                        If gbChild1Exist = True Then
                            OldTag = 1
                            BREAAKS = True
                        Else
                            OldTag = 1
                            i = i + 1
                        End If
                End Select
                If i = 7 Then
                    BREAAKS = True
                End If
            Loop
            ' The slot number found is matched against each form's Tag to pick the form to
            ' activate.
            Select Case gbScheduleType
                Case 1 'hourly
                    Dim oPTform As frmPTMainForm
                    For Each oPTform In colDocuments
                        If OldTag = oPTform.Tag Then
                            oPTform.Activate()
                        End If
                    Next
                Case 2 'Overnight
                    Dim oPTform As frmPTANNUALForm
                    For Each oPTform In colDocuments
                        If OldTag = oPTform.Tag Then
                            oPTform.Activate()
                        End If
                    Next
                Case 3 'Alternate Hourly
                    Dim oPTform As frmHrlyAnnual
                    For Each oPTform In colDocuments
                        If OldTag = oPTform.Tag Then
                            oPTform.Activate()
                        End If
                    Next
            End Select

        End If
FastSwitchDone:
    End Sub
    ''' <summary>
    ''' mnuHelpAbout is a menu array, and GetIndex tells which item sent the click. Item 0 shows a
    ''' contact dialog, reusing the evaluation form with a different greeting; item 1 shows the
    ''' about form.
    ''' </summary>
    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        Dim Index As Short = mnuHelpAbout.GetIndex(eventSender)
        Call writeLogItem("mnuHelpAbout_Click - index=" & Index, False)
        Select Case Index
            Case 0
                Dim frmContact As New frmEvaluation
                frmContact.lblGreeting.Text = "Contact information:"
                frmContact.ShowDialog()
            Case 1
                frmAbout.Show()
        End Select
    End Sub
    ''' <summary>
    ''' Opens the help file set in Load through the shell, not through the help provider.
    ''' </summary>
    Public Sub mnuHelpTopics_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpTopics.Click
        ShellEx(Me.HelpProvider1.HelpNamespace, EShellShowConstants.essSW_SHOWNORMAL, "", "", "open", Me.Handle.ToInt32) 'Help.ShowHelpIndex does nothing on Mono
    End Sub
    ''' <summary>
    ''' VB6.ShowForm with style 1 shows the form modally, owned by this window; the same call is
    ''' used for the other modal dialogs in this class.
    ''' </summary>
    Public Sub mnuLabels_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLabels.Click
        VB6.ShowForm(frmLabels, 1, Me)

    End Sub
    ''' <summary>
    ''' Applies the No Custody range change to the active child. The active child is assigned to a
    ''' frmPTANNUALForm variable, so it must be of that class, which only schedule type 2 uses.
    ''' </summary>
    Public Sub mnuNoCustody_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNoCustody.Click
        Dim NC As frmPTANNUALForm
        If gbScheduleType <> 2 Then 'just in case
            Exit Sub
        End If
        'change range for an per diem deduction for No Custody
        NC = ActiveMdiChild
        Call OVChangeRangeToNoCustody(NC)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Opens the folder of holiday definition files named in the preferences in Windows Explorer.
    ''' If Dir does not find that folder, nothing happens.
    ''' </summary>
    Public Sub mnuOpenDefFiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenDefFiles.Click
        Dim SourceLocation As String
        SourceLocation = GetSetting(Get_sVersion(), "Preferences", "Def_Holiday_file", "C:\Program files\Alvotra\support\")
        Dim ss As String
        ss = Dir(SourceLocation, FileAttribute.Directory)
        If ss <> "" Then
            Dim w As Boolean
            w = Shell("explorer.exe" & " " & "/e, " & SourceLocation, AppWinStyle.NormalFocus)
        End If
    End Sub
    ''' <summary>
    ''' Item 1 of this menu array does nothing. Item 2 asks the user to confirm an Internet
    ''' connection and then opens the order page through the shell's open verb, owned by the
    ''' expiration warning form.
    ''' </summary>
    Public Sub mnuPurchaseMethod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPurchaseMethod.Click
        Dim Index As Short = mnuPurchaseMethod.GetIndex(eventSender)
        Dim d As Object
        Select Case Index
            Case 1

            Case 2 'purchase by the order form on the web site

                d = MsgBox("To purchase a Alvotra Software product, first connect to the Internet and then click OK. Otherwise click Cancel.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Check for Program Updates")
                If d = MsgBoxResult.Ok Then
                    'Open Web site
                    Dim LinkURL As String
                    LinkURL = "https://alvotrasoftware.example/purchase2025.asp"    'order form on their Website
                    ShellEx(LinkURL, EShellShowConstants.essSW_SHOWNORMAL, "", "", "open", frmExpirationWarning.Handle.ToInt32)
                End If

                Exit Sub
        End Select
    End Sub

    Private Sub mnuRegister_Click()
        Dim wbAboutBox As Object
        Call writeLogItem("mnuRegister_Click", False)
        wbAboutBox.Show(VB6.FormShowConstants.Modal, Me)
    End Sub
    ''' <summary>
    ''' Shows the license transfer form modally; errors while loading it are ignored.
    ''' </summary>
    Public Sub mnuTransferLicense_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTransferLicense.Click
        Call writeLogItem("mnuTransferLicense_Click", False)
        On Error Resume Next
        VB6.ShowForm(frmTransfer, 1, Me)
    End Sub
    ''' <summary>
    ''' Refreshes the child count first so the one-child test uses current numbers. Type 1 uses the
    ''' hourly resize routine, and every other type uses the overnight one, which handles all three
    ''' types and leaves maximized forms alone.
    ''' </summary>
    Public Sub mnuResizeMatching_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuResizeMatching.Click
        'This routine resizes all other child forms to match active form
        Call GetNumberMDIChildren()
        If glNumChildren <= 1 Then        'only one child form open so everything is already sized to match active form
        Else
            If gbScheduleType = 1 Then
                Call ResizeAllHourlyChildForms()
            Else
                Call ResizeAllOvernightChildForms()
            End If
        End If
    End Sub
    Private Sub StatusBar1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StatusBar1.TextChanged
        ' The code writes the StatusStrip's own Text, which it does not paint; its one panel shows it.
        _StatusBar1_Panel1.Text = StatusBar1.Text
    End Sub
    ''' <summary>
    ''' glNumChildren becomes the larger of the two counts, so a form present in only one of the
    ''' lists, while it is being added or closed, is still counted. Example: 3 forms in colDocuments
    ''' and 2 MDI children gives 3.
    ''' </summary>
    Public Sub GetNumberMDIChildren()
        If colDocuments.Count > MdiChildren.Length Then
            glNumChildren = colDocuments.Count
        Else
            glNumChildren = MdiChildren.Length
        End If
    End Sub
    ''' <summary>
    ''' Opens whatsnew.pdf from the program folder through the shell, but only if Dir finds it;
    ''' otherwise nothing is shown.
    ''' </summary>
    Public Sub mnuwhatsnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuwhatsnew.Click
        'bring up latest what's new information as a PDF
        Dim PDFFullName As String
        PDFFullName = GetAppPath() & "whatsnew.pdf"
        Dim ss As String
        ss = Dir(PDFFullName)
        If ss <> "" Then
            Dim bret As Boolean
            Dim fullpath As String
            fullpath = PDFFullName
            bret = ShellEx(fullpath, EShellShowConstants.essSW_SHOWNORMAL, "", "", "open", Me.Handle.ToInt32)
        End If

        Exit Sub
    End Sub
    ''' <summary>
    ''' Each tick runs the auto-save for this version's settings. Any error is swallowed, so a
    ''' failed save does not stop the timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        'checking save
        On Error GoTo nextsave
        Call DoAutoSave(Get_sVersion())
        Exit Sub
nextsave:

    End Sub
    ''' <summary>
    ''' Toolbar buttons are told apart by Key and forwarded to the matching menu handler, with that
    ''' menu item as sender. An unknown key does nothing. Errors are ignored only from after the log
    ''' entry on.
    ''' </summary>
    Private Sub Toolbar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.IToolbarEvents_ButtonClickEvent) Handles Toolbar1.ButtonClick
        Call writeLogItem("Toolbar1_ButtonClick - key =" & eventArgs.button.Key, False)
        On Error Resume Next
        Select Case eventArgs.button.Key
            Case "New"
                mnuNew_Click(mnuNew, New System.EventArgs())
            Case "Open"
                Call mnuOpen_Click(mnuOpen, New System.EventArgs())
            Case "Save"
                Call mnuSave_Click(mnuSave, New System.EventArgs())
            Case "SaveAs"
                Call mnuSaveAs_Click(mnuSaveAs, New System.EventArgs())
            Case "Print"
                Call mnuPrint_Click(mnuPrint, New System.EventArgs())
            Case "Export"
                Call mnuExport_Click(mnuExport, New System.EventArgs())
            Case "Page Setup"
                Call mnuPageSetup_Click(mnuPageSetup, New System.EventArgs())
            Case "Holidays"
                Call mnuHolidays_Click()
        End Select
    End Sub

    ''' <summary>
    ''' Trial installs first see the evaluation form modally. In both cases End then stops the whole
    ''' process, so no code after the close event runs.
    ''' </summary>
    Private Sub MDIForm1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim txtLine1, txtLine2, ltxt As String
        Dim D As Object
        Dim hf As Boolean
        hf = False
        If gsInstallType = "EVALUATION" Then
            Dim frm2 As New frmEvaluation
            frm2.lblGreeting.Visible = False
            frm2.lblSalutation.Visible = True
            VB6.ShowForm(frm2, 1, Me)
            End
        End If
        End
    End Sub

    Private Sub mnuAbout_Click()
        Dim wbAboutBox As Object
        Call writeLogItem("mnuAbout_Click", False)
        wbAboutBox.Show(VB6.FormShowConstants.Modal)
    End Sub

    ''' <summary>
    ''' Adds one child form of the current schedule type. Without a chosen type, a message asks for
    ''' a new schedule first. The count is refreshed at the end whichever branch ran.
    ''' </summary>
    Public Sub mnuAddChild_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddChild.Click
        Call writeLogItem("mnuAddChild_Click", False)
        If gsInstallType = "EVALUATION" Then
            ' Trial installs get the evaluation warning and no child is added.
            ShowEvaluationWarning()
            Exit Sub
        End If
        If gbScheduleType = 1 Then
            Call AddChildForm()
        ElseIf gbScheduleType = 2 Then
            Call AddOvernightChildForm()
        ElseIf gbScheduleType = 3 Then

            ' gbINITIALFORMLOAD is True only while the alternate hourly form is constructed and is
            ' cleared before the form is passed on to be filled and added.
            gbINITIALFORMLOAD = True
            Dim AHForm As New PT.frmHrlyAnnual
            gbINITIALFORMLOAD = False
            Call MDI_AddHAChildForm_ALT(AHForm)
        Else
            MsgBox("Start a new Family schedule before adding a child", MsgBoxStyle.Information, "Can't Add a Child")
        End If

        Call GetNumberMDIChildren()

    End Sub
    ''' <summary>
    ''' Sets every period of the active child to the label held in gsDADLABEL. Only the alternate
    ''' hourly branch refreshes the hour labels and status bar percentages afterwards.
    ''' </summary>
    Public Sub mnuAllToD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAllToD.Click
        If gbScheduleType = 1 Then
            Call ChangeAllMDToTheSame(ActiveMdiChild, gsDADLABEL.Value)
        ElseIf gbScheduleType = 2 Then

            Call ChangeOVAllMDToTheSame(ActiveMdiChild, gsDADLABEL.Value)
        ElseIf gbScheduleType = 3 Then
            Dim AH As frmHrlyAnnual
            AH = ActiveMdiChild
            ' The active child is cast to frmHrlyAnnual before the change and again after it for
            ' the label refresh.
            Call ChangeAHAllMDToTheSame(ActiveMdiChild, gsDADLABEL.Value.ToString)
            AH = ActiveMdiChild
            Call RefreshHourlyLabels(AH)  '8/28/15
            Call setAHStatusBarPercent()
        End If
    End Sub
    ''' <summary>
    ''' Same as the handler above, but with the label held in gsMOMLABEL.
    ''' </summary>
    Public Sub mnuAlltoM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAlltoM.Click
        Call writeLogItem("mnuAlltoM_Click", False)
        If gbScheduleType = 1 Then
            Call ChangeAllMDToTheSame(ActiveMdiChild, gsMOMLABEL.Value)
        ElseIf gbScheduleType = 2 Then

            Call ChangeOVAllMDToTheSame(ActiveMdiChild, gsMOMLABEL.Value)
        ElseIf gbScheduleType = 3 Then
            Dim AH As frmHrlyAnnual
            Call ChangeAHAllMDToTheSame(ActiveMdiChild, gsMOMLABEL.Value)
            AH = ActiveMdiChild
            Call RefreshHourlyLabels(AH)  '8/28/15
            Call setAHStatusBarPercent()
        End If
    End Sub
    ''' <summary>
    ''' Cascades the child forms while keeping each one's size. Widths and heights are stored in
    ''' twips by slot, the cascade positions the forms, and the sizes are put back. At 15 twips per
    ''' pixel, a form 600 pixels wide is stored as 9000 and restored to 600.
    ''' </summary>
    Public Sub mnuCascade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCascade.Click
        Dim WidthArray(6) As Integer
        Dim HeightArray(6) As Integer
        Dim i As Integer
        Call writeLogItem("mnuCascade_Click", False)

        'keep track of widths and heights of child forms
        Select Case gbScheduleType
            Case 1       'Hourly
                Dim oPTform As frmPTMainForm
                'keep track of widths and heights of child forms
                For Each oPTform In colDocuments
                    ' Forms with a non-numeric Tag are neither recorded here nor restored below.
                    If IsNumeric(oPTform.Tag) Then
                        ' The slot in Tag, 1 to 6, indexes arrays declared with bound 6, which
                        ' have 7 entries with index 0 never used.
                        WidthArray(CInt(oPTform.Tag)) = VB6.PixelsToTwipsX(oPTform.Width)
                        HeightArray(CInt(oPTform.Tag)) = VB6.PixelsToTwipsY(oPTform.Height)
                    End If
                Next
            Case 2       'Overnight
                Dim oPTform As frmPTANNUALForm
                'keep track of widths and heights of child forms
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        WidthArray(CInt(oPTform.Tag)) = VB6.PixelsToTwipsX(oPTform.Width)
                        HeightArray(CInt(oPTform.Tag)) = VB6.PixelsToTwipsY(oPTform.Height)
                    End If
                Next
            Case 3 'Alternate Hourly
                Dim oPTform As frmHrlyAnnual
                'keep track of widths and heights of child forms
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        WidthArray(CInt(oPTform.Tag)) = VB6.PixelsToTwipsX(oPTform.Width)
                        HeightArray(CInt(oPTform.Tag)) = VB6.PixelsToTwipsY(oPTform.Height)
                    End If
                Next
        End Select

        ' Under Mono a child's Resize handler runs DoEvents before the X server has the new size and
        ' so puts back the size of the change before: of a width and a height set one after the other
        ' the height was lost, each form stayed too high for the cascade to stagger and all went to
        ' 0,0. The second pass, the widths already right, sets the heights and places; sizes are put
        ' back in one step.
        Me.LayoutMdi(MdiLayout.Cascade)
        System.Windows.Forms.Application.DoEvents()
        Me.LayoutMdi(MdiLayout.Cascade)
        System.Windows.Forms.Application.DoEvents()
        Select Case gbScheduleType
            Case 1       'Hourly
                Dim oPTform As frmPTMainForm
                'restore widths and heights of child forms
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(WidthArray(CInt(oPTform.Tag))), VB6.TwipsToPixelsY(HeightArray(CInt(oPTform.Tag))))

                    End If
                Next
            Case 2       'Overnight
                Dim oPTform As frmPTANNUALForm
                'restore widths and heights of child forms
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(WidthArray(CInt(oPTform.Tag))), VB6.TwipsToPixelsY(HeightArray(CInt(oPTform.Tag))))

                    End If
                Next
            Case 3 'Alternate Hourly
                Dim oPTform As frmHrlyAnnual
                'restore widths and heights of child forms
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(WidthArray(CInt(oPTform.Tag))), VB6.TwipsToPixelsY(HeightArray(CInt(oPTform.Tag))))

                    End If
                Next
        End Select


    End Sub
    ''' <summary>
    ''' Applies the day/school/lunch pattern "D-S-L" to the active child for the alternate hourly
    ''' and hourly types. Overnight schedules are left unchanged.
    ''' </summary>
    Public Sub mnuChangeToDaySchLnch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChangeToDaySchLnch.Click
        '3-3-12
        '2-11-2002
        'sets all days in the master array to the parent specified in Index parameter
        Call writeLogItem("mnuChangeToDaySchLnch_Click", False)
        If gbScheduleType = 3 Then
            Dim HF As frmHrlyAnnual
            HF = ActiveMdiChild
            Call SetAHToDaySchoolLunch(HF, "D-S-L")
            Call RefreshHourlyLabels(HF)  '8/28/15
            Call setAHStatusBarPercent()
        ElseIf gbScheduleType = 1 Then
            Call SetToDaySchoolLunch(ActiveMdiChild, "D-S-L")
        End If

    End Sub
    ''' <summary>
    ''' mnuDaySchoolParentSwitch is a menu array, and this handler and the next both receive every
    ''' click. Index 2 is handled here with "F", index 1 in the next handler with "M".
    ''' </summary>
    Public Sub mnuDaySchooltoDad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDaySchoolParentSwitch.Click
        If mnuDaySchoolParentSwitch.GetIndex(eventSender) <> 2 Then Exit Sub
        'sets all days in the master array to the parent specified in Index parameter
        If gbScheduleType = 3 Then
            Call SetAHToParent(ActiveMdiChild, "F")
            Call RefreshHourlyLabels(ActiveMdiChild)  '8/28/15
            Call setAHStatusBarPercent()
        ElseIf gbScheduleType = 1 Then
            Dim PT As frmPTMainForm
            Call SetToParent(ActiveMdiChild, "F")
        End If
    End Sub
    ''' <summary>
    ''' Index 1 of the same menu array sets every day to "M". For type 3 the hour labels and status
    ''' percentages are refreshed afterwards.
    ''' </summary>
    Public Sub mnuDaySchooltoMom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDaySchoolParentSwitch.Click
        If mnuDaySchoolParentSwitch.GetIndex(eventSender) <> 1 Then Exit Sub
        'sets all days in the master array to the parent specified in Index parameter
        If gbScheduleType = 3 Then

            Call SetAHToParent(ActiveMdiChild, "M")
            Call RefreshHourlyLabels(ActiveMdiChild)  '8/28/15
            Call setAHStatusBarPercent()
        ElseIf gbScheduleType = 1 Then
            Dim PT As frmPTMainForm

            Call SetToParent(ActiveMdiChild, "M")
        End If
    End Sub
    ''' <summary>
    ''' Ends the program from the menu. Trial installs see the evaluation form and end at once.
    ''' Otherwise the active child is closed first, and if gbCANCEL is True after that close, the
    ''' exit is abandoned and the flag reset.
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Dim txtLine1, txtLine2, ltxt As String
        Dim D As Object
        Dim hf As Boolean
        hf = False
        Call writeLogItem("mnuExit_Click", False)
        If gsInstallType = "EVALUATION" Then
            Dim frm2 As New PT.frmEvaluation
            frm2.lblGreeting.Visible = False
            frm2.lblSalutation.Visible = True
            VB6.ShowForm(frm2, 1, Me)
            End
        End If
        If glNumChildren > 0 Then
            gbREMOVECHILD = False
            Try
                ' An exception while closing, such as there being no active child, is ignored and
                ' the exit goes on.
                ActiveMdiChild.Close()
            Catch ex As Exception
            End Try

            If gbCANCEL = True Then
                gbCANCEL = False
                Exit Sub
            End If
        End If
        ' The current file name is cleared so the next start has no current file. Spawned is
        ' stored as the text of False.
        SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
        SaveSetting(Get_sVersion(), "Preferences", "Spawned", CStr(False))
        End
    End Sub
    ''' <summary>
    ''' Recomputed each time the File menu opens. Print, page setup, save and save-as are enabled
    ''' only when there is at least one child and the install is not a trial.
    ''' </summary>
    Public Sub mnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
        Call writeLogItem("mnuFile_Click", False)
        If (glNumChildren > 0 Or MdiChildren.Length > 0) And gsInstallType <> "EVALUATION" Then
            mnuPrintSetup.Enabled = True
            mnuPrint.Enabled = True
            mnuPageSetup.Enabled = True
            mnuSave.Enabled = True
            mnuSaveAs.Enabled = True
        Else
            mnuPrintSetup.Enabled = False
            mnuPrint.Enabled = False
            mnuPageSetup.Enabled = False
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The index of the recent-file entry clicked is passed to recallrecentfile.
    ''' </summary>
    Public Sub mnuFile1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile1.Click
        Dim Index As Short = mnuFile1.GetIndex(eventSender)
        Call writeLogItem("mnuFile1_Click - index = " & Index, False)
        Call recallrecentfile(Index)
    End Sub
    ''' <summary>
    ''' Closes the active child before importing. The import runs only if that close changed the
    ''' child count or there were no children. Example: 2 children before and still 2 after the
    ''' close means the close did not go through, and nothing is imported.
    ''' </summary>
    Public Sub mnuImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImport.Click
        Dim ImportFileName As String
        Dim glCurrentNumChildren As Integer
        Call writeLogItem("mnuImport_Click", False)
        glCurrentNumChildren = glNumChildren
        If glNumChildren > 0 Then
            gbREMOVECHILD = False
            ActiveMdiChild.Close()
        End If
        If glCurrentNumChildren <> glNumChildren Or glNumChildren = 0 Then 'user didn't hit cancel
            System.Windows.Forms.Application.DoEvents()
            ' An empty name from GetImportFileName means no file was chosen, so nothing is
            ' imported.
            ImportFileName = CStr(GetImportFileName())
            If ImportFileName <> "" Then
                ImportFromCSC(ImportFileName)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Starts a new family schedule. The active child is closed with gbDataChanged forced True, and
    ''' a cancel at that point stops everything. Otherwise the remaining children are closed, the
    ''' schedule type is chosen in a dialog and the first child form of that type is added.
    ''' </summary>
    Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        Dim hairf As frmHrlyAnnual
        Dim oPTANNUALForm As frmPTANNUALForm
        Call writeLogItem("mnuNew_Click", False)
        'start a new pt Main form
        If glNumChildren <> 0 Or MdiChildren.Length <> 0 Then
            gbDataChanged = True 'so it will ask if the caseload should be saved
            gbREMOVECHILD = False
            gbCANCEL = False
            Try
                ActiveMdiChild.Close()
            Catch ex As Exception
            End Try
            System.Windows.Forms.Application.DoEvents()
            ' gbCANCEL True after the close means the old schedule stays open and no new one is
            ' started.
            If gbCANCEL = True Then
                gbDataChanged = True 'in case the user decided to cancel. If so, data hasn't been saved yet.
                GoTo LeaveNew
            End If
        End If
        System.Windows.Forms.Application.DoEvents()
        Call closeAllOpenChildren()
        ' The type dialog leaves its choice in gbScheduleType. Each branch below tests gbCANCEL
        ' before adding a form and resets it when it is set.
        frmScheduleType.ShowDialog()
        System.Windows.Forms.Application.DoEvents()
        ' Hourly schedules use the fixed labels F and M and the names Mother and Father. The
        ' change-year menu is hidden, since that command acts only on type 2.
        If gbScheduleType = 1 Then       'hourly
            mnuchangeYear.Visible = False
            If gbCANCEL = False Then
                System.Windows.Forms.Application.DoEvents()
                gsDADLABEL.Value = "F"
                gsMOMLABEL.Value = "M"
                gsMOMNAME.Value = "Mother"
                gsDADNAME.Value = "Father"
                AddChildForm()
                Cursor.Current = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()
                setStatusBarPercent()
                If gbCANCEL = False Then
                    gbDataChanged = True
                    ' Currentfile is cleared so the next Save asks for a file name rather than
                    ' writing over the last file.
                    SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
                Else
                    gbCANCEL = False
                End If
            Else
                gbCANCEL = False
            End If
        ElseIf gbScheduleType = 2 Then      'Overnight
            ' Overnight schedules take their labels and names, including a third party, from the
            ' preferences, with F, M and G as defaults.
            mnuchangeYear.Visible = True
            gsMOMLABEL.Value = GetSetting(Get_sVersion(), "Preferences", "MOMLABEL", "M")
            gsMOMNAME.Value = GetSetting(Get_sVersion(), "Preferences", "MOMNAME", "Mother")
            gsDADLABEL.Value = GetSetting(Get_sVersion(), "Preferences", "DADLABEL", "F")
            gsDADNAME.Value = GetSetting(Get_sVersion(), "Preferences", "DADNAME", "Father")
            gsUSEOTHERNAME = True
            gsOTHERLABEL.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERLABEL", "G")
            gsOTHERNAME.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERNAME", "Third Party")
            If gbCANCEL = False Then
                System.Windows.Forms.Application.DoEvents()
                AddOvernightChildForm()
                System.Windows.Forms.Application.DoEvents()
                If gbCANCEL = False Then
                    Cursor.Current = Cursors.WaitCursor
                    System.Windows.Forms.Application.DoEvents()
                    For Each oPTANNUALForm In MdiChildren
                    Next
                    ' Holidays are set on all child forms with True here, where the year change
                    ' passes False.
                    Call SetHolidaysOnAllChildForms(True)
                    setOVStatusBarPercent()
                    System.Windows.Forms.Application.DoEvents()
                    gbDataChanged = True
                    SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
                Else
                    gbCANCEL = False
                End If
            Else
                gbCANCEL = False
            End If
        ElseIf gbScheduleType = 3 Then
            If gbCANCEL = False Then
                System.Windows.Forms.Application.DoEvents()
                gsDADLABEL.Value = "F"
                gsMOMLABEL.Value = "M"
                gsMOMNAME.Value = "Mother"
                gsDADNAME.Value = "Father"
                hairf = New frmHrlyAnnual
                Call MDI_AddHAChildForm_ALT(hairf)
                Call GetNumberMDIChildren()
            End If
        End If
        Call GetNumberMDIChildren()
' Reached both normally and from a cancelled close, so the cursor is always reset.
LeaveNew:
        Cursor.Current = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Closes every open child, then calls OpenPTfile with an empty name to choose and load a
    ''' schedule file. In-cell editing is then turned off on each loaded form's display workbook.
    ''' </summary>
    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        'allow the user to open a PT Main file
        Dim glCurrentNumChildren As Integer
        Dim OpenTemp As String
        Dim oPTform As frmPTMainForm
        Dim oPTANNUALForm As frmPTANNUALForm
        Dim oPTAHForm As frmHrlyAnnual
        Call writeLogItem("mnuOpen_Click", False)
        Call GetNumberMDIChildren()
        glCurrentNumChildren = glNumChildren
        If glNumChildren <> 0 Or MdiChildren.Length <> 0 Then 'there is at least one child form in use
            gbREMOVECHILD = False
            ' From here on, errors are ignored for the rest of the handler, including inside the
            ' loading steps below.
            On Error Resume Next
            Err.Clear()
            ActiveMdiChild.Close()
            Dim chrecord As Form
            ' Every remaining MDI child is closed as well, and the count is taken again.
            For Each chrecord In MdiChildren 'close children not being used
                chrecord.Close()
            Next
            Call GetNumberMDIChildren()
            System.Windows.Forms.Application.DoEvents()
        End If
        If gbCANCEL = False Then
            ' Loading goes on only if closing changed the count or nothing was open. An unchanged
            ' nonzero count means a close did not go through.
            If glCurrentNumChildren <> glNumChildren Or glNumChildren = 0 Then
                System.Windows.Forms.Application.DoEvents()
                gsUSEOTHERNAME = True
                gsOTHERLABEL.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERLABEL", "G")
                gsOTHERNAME.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERNAME", "Third Party")
                OpenTemp = ""
                'query function usually called during Save because the file is opened here with default names
                Call OpenPTfile(OpenTemp)
                Call GetNumberMDIChildren()
                ' The loaded forms are cast to the class chosen by gbScheduleType as it stands
                ' after OpenPTfile, so the loop must match the file just opened.
                Select Case gbScheduleType
                    Case 1   'Hourly
                        For Each oPTform In colDocuments
                            oPTform.DisplayF1Book.AllowInCellEditing = False
                        Next
                    Case 2  'Overnight
                        For Each oPTANNUALForm In colDocuments
                            oPTANNUALForm.DisplayF1Book.AllowInCellEditing = False
                        Next
                    Case 3  'Hourly Alternate
                        For Each oPTAHForm In colDocuments
                            oPTAHForm.DisplayF1Book.AllowInCellEditing = False
                        Next
                End Select
                If gbCANCEL = False Then
                    gbDataChanged = True
                Else
                    gbCANCEL = False
                End If
            End If
        Else
            gbCANCEL = False
        End If
        Call GetNumberMDIChildren()
    End Sub
    Public Sub mnuPageSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPageSetup.Click
        Call writeLogItem("mnuPageSetup_Click", False)
        frmPageSetup.ShowDialog()
    End Sub
    Public Sub mnuPreferences_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreferences.Click
        Call writeLogItem("mnuPreferences_Click", False)
        frmOptions.ShowDialog()
    End Sub
    ''' <summary>
    ''' The default printer's name is read from a new printer object and used as the fallback when
    ''' the printer preference is read. The printing form is then shown modally.
    ''' </summary>
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        Dim prURL As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        prURL = New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim DefPrinter As String
        Dim KeyValue As String
        Call writeLogItem("mnuPrint_Click", False)
        Call GetNumberMDIChildren()
        DefPrinter = prURL.DeviceName
        KeyValue = GetSetting(Get_sVersion(), "Preferences", "PrinterName", DefPrinter)
        VB6.ShowForm(frmPrinting, 1, Me)
        frmPrinting.Dispose() ' as VB6's Unload: the next File > Print loads a new one
    End Sub
    Public Sub mnuPrintSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSetup.Click
        Call writeLogItem("mnuPrintSetup_Click", False)
        VB6.ShowForm(frmPRINTERSETUP, 1, Me)
    End Sub
    ''' <summary>
    ''' Closes the active child when its slot Tag is above 0. gbREMOVECHILD is True only around the
    ''' Close call and is reset afterwards together with gbCANCEL. The schedule is marked changed,
    ''' the count is refreshed and the averages are redone.
    ''' </summary>
    Public Sub mnuRemoveChild_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRemoveChild.Click
        'Close the active child form
        Dim RC As Object
        On Error GoTo Cancelling 'error handler for Cancel in save dialog box
        Call writeLogItem("mnuRemoveChild_Click", False)
        ' An error here or during the close, such as there being no active child, jumps to the
        ' Cancelling label and skips the updates below.
        If ActiveMdiChild.Tag > 0 Then
            gbREMOVECHILD = True
            ActiveMdiChild.Close()
            ' DoEvents lets pending messages from the close run before the flags are reset.
            System.Windows.Forms.Application.DoEvents()
            gbREMOVECHILD = False
            gbCANCEL = False
            gbDataChanged = True
            Call GetNumberMDIChildren()
            ' The family's average is taken again over the children left.
            Select Case gbScheduleType
                Case 1 : setStatusBarPercent()
                Case 2 : setOVStatusBarPercent()
                Case 3 : setAHStatusBarPercent()
            End Select
        End If
Cancelling:
    End Sub
    ''' <summary>
    ''' Swaps the mother and father assignments on the active child. Repaint and DoClick on its
    ''' display workbook are set to False during the swap and back to True afterwards, so the grid
    ''' is not redrawn while the cells change.
    ''' </summary>
    Public Sub mnuReverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReverse.Click
        Dim PT As frmPTMainForm
        Dim OVPT As frmPTANNUALForm
        Dim AHPT As frmHrlyAnnual
        Call writeLogItem("mnuReverse_Click", False)
        Select Case gbScheduleType
            Case 1       'hourly
                'reverse Mom-Dad labels
                PT = ActiveMdiChild
                PT.DisplayF1Book.Repaint = False
                PT.DisplayF1Book.DoClick = False
                Call reverseMD(PT)
                PT.DisplayF1Book.DoClick = True
                PT.DisplayF1Book.Repaint = True
            Case 2       'Overnight
                OVPT = ActiveMdiChild
                OVPT.DisplayF1Book.Repaint = False
                OVPT.DisplayF1Book.DoClick = False
                Call OVreverseMD(ActiveMdiChild)
                OVPT.DisplayF1Book.DoClick = True
                OVPT.DisplayF1Book.Repaint = True
            Case 3  'Hourly Alternate
                AHPT = ActiveMdiChild
                AHPT.DisplayF1Book.Repaint = False
                AHPT.DisplayF1Book.DoClick = False
                Call AHreverseMD(AHPT)
                Call RefreshHourlyLabels(AHPT)
                Call setAHStatusBarPercent()
                AHPT.DisplayF1Book.DoClick = True
                AHPT.DisplayF1Book.Repaint = True
        End Select
    End Sub
    ''' <summary>
    ''' Saves to the file named in Currentfile when one is recorded. With none, SavePTCFile(False)
    ''' asks for a name, as Save As does.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Dim bUseCurrentFile As Boolean
        Call writeLogItem("mnuSave_Click", False)
        If glNumChildren <> 0 Or MdiChildren.Length <> 0 Then
            bUseCurrentFile = True 'want to save file but use data already in FILELIST
            If GetSetting(Get_sVersion(), "FILELIST", "Currentfile", "") = "" Then bUseCurrentFile = False
            Call SavePTCFile(bUseCurrentFile)
        Else
            MsgBox("There are no children in this family.", MsgBoxStyle.Information, "No Save")
        End If
    End Sub
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        'save the current schedule into a file using the File/Save Dialog
        Call writeLogItem("mnuSaveAs_Click", False)
        If glNumChildren <> 0 Or MdiChildren.Length <> 0 Then
            ' Save As always passes False, so a file name is always asked for.
            Call SavePTCFile(False) 'user wants to save file with new name
        Else
            MsgBox("There are no children in this family.", MsgBoxStyle.Information, "No Save")
        End If
    End Sub
    Public Sub mnuTileH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTileH.Click
        'tile the child forms horizontally
        Call writeLogItem("mnuTileH_Click", False)
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    Public Sub mnuTileV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTileV.Click
        'tile the child forms vertically
        Call writeLogItem("mnuTileV_Click", False)
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    ''' <summary>
    ''' Shows the holiday mapping form modally; the toolbar's Holidays button also calls this.
    ''' </summary>
    Private Sub mnuHolidays_Click()
        'To add Holiday mapping capability
        VB6.ShowForm(frmHolidays, 1, Me)
        frmHolidays.Dispose() ' as VB6's Unload: the next opening loads a new one, without dates not applied
    End Sub
    ''' <summary>
    ''' Copies the active child's size and position to every child with a numeric Tag. Each child's
    ''' values are stored in the registry in twips under HChild, AChild or HAChild followed by the
    ''' slot, e.g. "HAChild2". The closing cascade then moves the forms but keeps their sizes, so
    ''' the stored Left and top are those of the active child, not the final positions.
    ''' </summary>
    Public Sub ResizeAllHourlyChildForms()
        'Used to make all child forms the same overall width and height as the active child form
        'Also sets all MainMenu Width and Height settings to same as Active child form
        Dim PTh As Integer
        Dim PTw As Integer
        Dim PTt As Integer
        Dim PTL As Integer
        Dim oPTform As frmPTMainForm
        Dim AHPT As frmHrlyAnnual
        Dim oPTANNUALForm As frmPTANNUALForm
        ' The active child's values are turned into twips once and back into pixels for each form,
        ' so the registry holds twips, as elsewhere in this class.
        PTh = VB6.PixelsToTwipsY(ActiveMdiChild.Height)
        PTw = VB6.PixelsToTwipsX(ActiveMdiChild.Width)
        PTt = VB6.PixelsToTwipsY(ActiveMdiChild.Top)
        PTL = VB6.PixelsToTwipsX(ActiveMdiChild.Left)
        Select Case gbScheduleType
            Case 1       'Hourly
                For Each oPTform In colDocuments
                    If IsNumeric(oPTform.Tag) Then
                        oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(PTw), VB6.TwipsToPixelsY(PTh))
                        oPTform.Top = VB6.TwipsToPixelsY(PTt)
                        oPTform.Left = VB6.TwipsToPixelsX(PTL)
                        SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTform.Height)))
                        SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTform.Width)))
                        SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "Left", CStr(VB6.PixelsToTwipsX(oPTform.Left)))
                        SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "top", CStr(VB6.PixelsToTwipsY(oPTform.Top)))
                    End If
                Next
            Case 2       'Overnight
                For Each oPTANNUALForm In colDocuments
                    If IsNumeric(oPTANNUALForm.Tag) Then
                        oPTANNUALForm.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(PTw), VB6.TwipsToPixelsY(PTh))
                        oPTANNUALForm.Top = VB6.TwipsToPixelsY(PTt)
                        oPTANNUALForm.Left = VB6.TwipsToPixelsX(PTL)
                        SaveSetting(Get_sVersion(), "AChild" & oPTANNUALForm.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTANNUALForm.Height)))
                        SaveSetting(Get_sVersion(), "AChild" & oPTANNUALForm.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTANNUALForm.Width)))
                        SaveSetting(Get_sVersion(), "AChild" & oPTANNUALForm.Tag, "Left", CStr(VB6.PixelsToTwipsX(oPTANNUALForm.Left)))
                        SaveSetting(Get_sVersion(), "AChild" & oPTANNUALForm.Tag, "top", CStr(VB6.PixelsToTwipsY(oPTANNUALForm.Top)))
                    End If
                Next
            Case 3 'Alternate Hourly form
                For Each AHPT In colDocuments
                    If IsNumeric(AHPT.Tag) Then
                        AHPT.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(PTw), VB6.TwipsToPixelsY(PTh))
                        AHPT.Top = VB6.TwipsToPixelsY(PTt)
                        AHPT.Left = VB6.TwipsToPixelsX(PTL)
                        SaveSetting(Get_sVersion(), "HAChild" & AHPT.Tag, "Height", CStr(VB6.PixelsToTwipsY(AHPT.Height)))
                        SaveSetting(Get_sVersion(), "HAChild" & AHPT.Tag, "Width", CStr(VB6.PixelsToTwipsX(AHPT.Width)))
                        SaveSetting(Get_sVersion(), "HAChild" & AHPT.Tag, "Left", CStr(VB6.PixelsToTwipsX(AHPT.Left)))
                        SaveSetting(Get_sVersion(), "HAChild" & AHPT.Tag, "top", CStr(VB6.PixelsToTwipsY(AHPT.Top)))
                    End If
                Next
        End Select
        Call mnuCascade_Click(mnuCascade, New System.EventArgs())

    End Sub
    ''' <summary>
    ''' Works like ResizeAllHourlyChildForms, except that maximized children are neither resized nor
    ''' stored.
    ''' </summary>
    Public Sub ResizeAllOvernightChildForms()
        'Used to make all child forms the same overall width and height as the active child form
        'Also sets all MainMenu Width and Height settings to same as Active child form
        Dim PTh As Integer
        Dim PTw As Integer
        Dim PTt As Integer
        Dim PTL As Integer
        PTh = VB6.PixelsToTwipsY(ActiveMdiChild.Height)
        PTw = VB6.PixelsToTwipsX(ActiveMdiChild.Width)
        PTt = VB6.PixelsToTwipsY(ActiveMdiChild.Top)
        PTL = VB6.PixelsToTwipsX(ActiveMdiChild.Left)
        Select Case gbScheduleType
            Case 1       'Hourly
                Dim oPTform As frmPTMainForm

                For Each oPTform In colDocuments
                    If oPTform.WindowState <> FormWindowState.Maximized Then
                        If IsNumeric(oPTform.Tag) Then
                            oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(PTw), VB6.TwipsToPixelsY(PTh))
                            oPTform.Top = VB6.TwipsToPixelsY(PTt)
                            oPTform.Left = VB6.TwipsToPixelsX(PTL)
                            SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTform.Height)))
                            SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTform.Width)))
                            SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "Left", CStr(VB6.PixelsToTwipsX(oPTform.Left)))
                            SaveSetting(Get_sVersion(), "HChild" & oPTform.Tag, "top", CStr(VB6.PixelsToTwipsY(oPTform.Top)))
                        End If
                    End If
                Next
            Case 2       'Overnight
                Dim oPTform As frmPTANNUALForm
                For Each oPTform In colDocuments
                    If oPTform.WindowState <> FormWindowState.Maximized Then
                        If IsNumeric(oPTform.Tag) Then
                            oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(PTw), VB6.TwipsToPixelsY(PTh))
                            oPTform.Top = VB6.TwipsToPixelsY(PTt)
                            oPTform.Left = VB6.TwipsToPixelsX(PTL)
                            SaveSetting(Get_sVersion(), "AChild" & oPTform.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTform.Height)))
                            SaveSetting(Get_sVersion(), "AChild" & oPTform.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTform.Width)))
                            SaveSetting(Get_sVersion(), "AChild" & oPTform.Tag, "Left", CStr(VB6.PixelsToTwipsX(oPTform.Left)))
                            SaveSetting(Get_sVersion(), "AChild" & oPTform.Tag, "top", CStr(VB6.PixelsToTwipsY(oPTform.Top)))
                        End If
                    End If
                Next
            Case 3  'Alternate Hourly
                Dim oPTform As frmHrlyAnnual
                For Each oPTform In colDocuments
                    If oPTform.WindowState <> FormWindowState.Maximized Then
                        If IsNumeric(oPTform.Tag) Then
                            oPTform.Size = New System.Drawing.Size(VB6.TwipsToPixelsX(PTw), VB6.TwipsToPixelsY(PTh))
                            oPTform.Top = VB6.TwipsToPixelsY(PTt)
                            oPTform.Left = VB6.TwipsToPixelsX(PTL)
                            SaveSetting(Get_sVersion(), "HAChild" & oPTform.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTform.Height)))
                            SaveSetting(Get_sVersion(), "HAChild" & oPTform.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTform.Width)))
                            SaveSetting(Get_sVersion(), "HAChild" & oPTform.Tag, "Left", CStr(VB6.PixelsToTwipsX(oPTform.Left)))
                            SaveSetting(Get_sVersion(), "HAChild" & oPTform.Tag, "top", CStr(VB6.PixelsToTwipsY(oPTform.Top)))
                        End If
                    End If
                Next


        End Select
        Call mnuCascade_Click(mnuCascade, New System.EventArgs())

    End Sub
    ''' <summary>
    ''' Adds one alternate hourly child form. It asks for the child's name and birthdate and picks
    ''' the first free slot from 1 to 6. That slot's template workbook is copied into the user's
    ''' application data folder if not there yet, then loaded into the form's four workbooks. The
    ''' form's start date and size are then set and it is registered. User-defined holidays of
    ''' existing children are carried over across the enlarged family.
    ''' </summary>
    Public Sub MDI_AddHAChildForm_ALT(ByVal child1form As frmHrlyAnnual) 'add the next child form to the display  
        Dim chldNameTEMP, chldNameOptions, chldNameTEMPOPTIONS As String
        Dim slookedup As String

        Dim d As Object
        Dim i As Integer
        Dim FirstDay, lastdayTemp As Date
        'code to handle Import from Child Support File
        Dim ImportLastName, ImportFirstName, ImportMiddleName, ImportUseMiddleName As String
        Dim ClientNames() As String
        Dim ImportBirthdate, ImportCaseNumber As Date
        Dim HS(,) As IncludedAHHolidays
        Dim HoldHolidayData() As HolidaySave
        Dim ImportData As Boolean
        Dim tempheight, tempwidth As Integer
        Dim ikd As Short
        ' An empty entry is logged first as a separator, then the method name.
        Call writeLogItem("", False)
        Call writeLogItem("AddHAChildForm", False)
        ImportData = False
        ' The slot switch below handles only slots 1 to 6, so a seventh child is refused with a
        ' message and no form.
        If glNumChildren = 6 Then
            MsgBox("A maximum of 6 children are allowed in a family", MsgBoxStyle.Information, "Maximum number of children")
            GoTo CancelAddChild
        End If
        ' The start date and holiday data come from the first MDI child only. For Each casts it to
        ' frmHrlyAnnual, and any exception falls back to the next Sunday.
        If glNumChildren > 0 Then
            Dim HarmForm As frmHrlyAnnual
            'need to obtain the holiday data in the master variables
            'but save them in a temp array in case someone clicks cancel    gsHolidaySaveFOD(1000,1)
            Try
                For Each HarmForm In MdiChildren
                    FirstDay = HarmForm.sftmStDate.Contents.DateTime
                    ' lastdayTemp is 364 days after the start, so the range covers 365 days
                    ' counting both ends.
                    lastdayTemp = DateAdd(DateInterval.Day, 364, FirstDay)
                    Call PutCurrentHolidayCaseDataIntoArray(HoldHolidayData, HarmForm, 3)
                    ImportData = True
                    Exit For
                Next
            Catch ex As Exception
                ' 8 minus the weekday number (Sunday = 1) gives the days to the next Sunday. On a
                ' Wednesday (4) that is 4 days; on a Sunday (1) it is 7, so today itself is never
                ' used.
                FirstDay = DateAdd(DateInterval.Day, 8 - Weekday(System.DateTime.Today, FirstDayOfWeek.Sunday), System.DateTime.Today)
            End Try
            
        Else
            FirstDay = DateAdd(DateInterval.Day, 8 - Weekday(System.DateTime.Today, FirstDayOfWeek.Sunday), System.DateTime.Today)
        End If
        Dim FrmImportChild As New frmAddChild
        FrmImportChild.dtChildAge.Visible = True
        FrmImportChild.Label1(1).Visible = True
' Retry point: an invalid birthdate shows the same dialog instance again.
GetChildNameAndBirthday:
        FrmImportChild.ShowDialog()
        chldNameTEMP = FrmImportChild.txtChildName.Text
        ' An empty name is taken as a cancel. gbCANCEL is set, and no slot is assigned.
        If chldNameTEMP = "" Then
            gbCANCEL = True
            GoTo CancelAddChild
        End If
        ' IsDate accepts any text the current culture can read as a date; CDate then converts it.
        If IsDate(FrmImportChild.dtChildAge.Text) Then
            ImportBirthdate = CDate(FrmImportChild.dtChildAge.Text)
        Else
            MsgBox("Invalid date", MsgBoxStyle.Exclamation, "Invalid Birthdate")
            GoTo GetChildNameAndBirthday
        End If
        Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        FrmImportChild.Close()
        ' The per-version folder under the user's application data holds the working copies of the
        ' child workbooks. It is created when Dir does not find it.
        chldNameTEMPOPTIONS = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Alvotra\" & Get_sVersion()
        If Dir(chldNameTEMPOPTIONS, FileAttribute.Directory) = "" Then
            MkDir(chldNameTEMPOPTIONS)
        End If
        ' The count is raised before the slot search, and GetNumberMDIChildren later recomputes it
        ' from the form lists.
        glNumChildren = glNumChildren + 1
        'determine which child file to use Child1.ptd, Child2.ptd, etc, up to Child6.ptd
        ikd = FindFirstUnusedChild() '10/28/2013
        Select Case ikd
            Case 1
                slookedup = My.Application.Info.DirectoryPath & "\PTHADATA1.PTD"
                chldNameOptions = chldNameTEMPOPTIONS & "\PTHADATA1.PTD"
            Case 2
                slookedup = My.Application.Info.DirectoryPath & "\PTHADATA2.PTD"
                chldNameOptions = chldNameTEMPOPTIONS & "\PTHADATA2.PTD"
            Case 3
                slookedup = My.Application.Info.DirectoryPath & "\PTHADATA3.PTD"
                chldNameOptions = chldNameTEMPOPTIONS & "\PTHADATA3.PTD"
            Case 4
                slookedup = My.Application.Info.DirectoryPath & "\PTHADATA4.PTD"
                chldNameOptions = chldNameTEMPOPTIONS & "\PTHADATA4.PTD"
            Case 5
                slookedup = My.Application.Info.DirectoryPath & "\PTHADATA5.PTD"
                chldNameOptions = chldNameTEMPOPTIONS & "\PTHADATA5.PTD"
            Case 6
                slookedup = My.Application.Info.DirectoryPath & "\PTHADATA6.PTD"
                chldNameOptions = chldNameTEMPOPTIONS & "\PTHADATA6.PTD"
        End Select

        ' The template from the program folder is copied only when no working copy exists, so data
        ' already in the user's copy is kept.
        If Dir(chldNameOptions, FileAttribute.Normal) = "" Then
            FileCopy(slookedup, chldNameOptions)
        End If
        ' StatusBar1.Tag is 1 while the add is in progress and goes back to 0 at the end label.
        StatusBar1.Tag = 1
        StatusBar1.Text = chldNameTEMP & " is being added."
        System.Windows.Forms.Application.DoEvents()
        'Load New Alternate form
        child1form.MdiParent = Me
        child1form.Text = chldNameTEMP
        child1form.Tag = ikd
        ' The main workbook is hidden while files and dates are loaded into the form.
        child1form.F1Book1.Visible = False
        System.Windows.Forms.Application.DoEvents()
        'Load New Child Form
        gbChild1Exist = True
        System.Windows.Forms.Application.DoEvents()
        ' All four workbooks on the form load the same working file.
        child1form.F1Book1.FileName = chldNameOptions 'Note A-Form names must match data file names!!!!
        child1form.DisplayF1Book.FileName = chldNameOptions
        child1form.DisplayF2book2.FileName = chldNameOptions
        child1form.F1Book2.FileName = chldNameOptions
        'First to fill in the combo box for Child Ages
        Call setChildAgeCombo(child1form.Combo1, ImportBirthdate)
        ' The saved size for this slot is read from the HAChild section, with the form's current
        ' size as the default. Values are twips and are converted back into pixels.
        tempheight = VB6.TwipsToPixelsY(GetSetting(Get_sVersion(), "HAChild" & child1form.Tag, "Height", CStr(VB6.PixelsToTwipsY(child1form.Height))))
        child1form.Height = tempheight
        tempwidth = VB6.TwipsToPixelsY(GetSetting(Get_sVersion(), "HAChild" & child1form.Tag, "Width", CStr(VB6.PixelsToTwipsY(child1form.Width))))
        child1form.Width = tempwidth
        ' The form is placed at the container's top-left before it is shown.
        child1form.Left = 0
        child1form.Top = 0
        System.Windows.Forms.Application.DoEvents()
        ' The start date is shown in short date format and then pushed into the workbook, the grid
        ' and the date labels, in that order, before the child's name is written.
        child1form.sftmStDate.Text = FormatDateTime(FirstDay, DateFormat.ShortDate)
        Call ReSetAnHrlyDateinF1book(child1form, FirstDay)
        Call SetDateInGrid(child1form, 1)
        Call ResetDateLabels(child1form)
        Call SetAHChildNameinF1(child1form, chldNameTEMP)
        ' Adding a key that is already in the collection raises an error, so each slot key, such
        ' as "child3form", can belong to one form at a time.
        colDocuments.Add(Item:=child1form, Key:="child" & CStr(ikd) & "form")
        child1form.Show()
        ' The resize handler runs once directly after Show, before the form is maximized and
        ' recalculated.
        child1form.frmHrlyAnnual_Resize(Nothing, New System.EventArgs())
        child1form.WindowState = FormWindowState.Maximized
        System.Windows.Forms.Application.DoEvents()
        child1form.F1Book1.Recalc()
        If child1form.F1Book1.Sheet <> child1form.Combo1.SelectedIndex + 2 Then
        End If
        child1form.DisplayF1Book.AllowInCellEditing = False
        Call GetNumberMDIChildren()
        ' When other children existed, the holiday data saved before the dialog is put into an
        ' array sized by the new child count and applied to all child forms. Each form's display
        ' is then coloured for the sheet its age combo selects, where sheet = index + 2, so index
        ' 0 gives sheet 2.
        If ImportData = True Then
            ReDim HS(glNumChildren, 0)
            If Extract_U_HolidaysIntoArray(HoldHolidayData, HS, FirstDay, lastdayTemp) Then
                Call SetCellFormatForUDAHHolidaysAllChildforms(HS)          'now set the colors on the forms
            End If
            Dim HarmForm As frmHrlyAnnual
            For Each HarmForm In MdiChildren

                Call SetAHUDHolidayColorOnDisplay(HarmForm, 1, HarmForm.Combo1.SelectedIndex + 2)
            Next
        End If
        gbDataChanged = True
        System.Windows.Forms.Application.DoEvents()
        Cursor.Current = Cursors.Default
' Reached after a successful add as well as from both cancel paths, so the status tag is always
' reset.
CancelAddChild:
        StatusBar1.Tag = 0
        ' The form's constructor made it an MDI child; one that was never added must not be counted.
        If ikd = 0 Then child1form.MdiParent = Nothing
        child1form.F1Book1.Recalc()
        ' ikd is still 0 on the cancel paths, so no existence flag is set then.
        Select Case ikd
            Case 1
                gbChild1Exist = True
            Case 2
                gbChild2Exist = True
            Case 3
                gbChild3Exist = True
            Case 4
                gbChild4Exist = True
            Case 5
                gbChild5Exist = True
            Case 6
                gbChild6Exist = True
        End Select
        Call setAHStatusBarPercent() ' the family's average, the new child counted
        ' PDF availability is recomputed with the new child counted.
        Call SetPDFEnabled()
        Dim HAF As frmHrlyAnnual
        For Each HAF In MdiChildren


        Next

        ' Final count from the form lists, replacing the increment made earlier.
        Call GetNumberMDIChildren()


    End Sub

End Class
