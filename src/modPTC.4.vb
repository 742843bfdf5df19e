' Creates and registers the per-child schedule windows inside the main MDI window, finds free or
' existing child slots, checks for program updates, and shuts the application down. The six
' gbChildNExist flags link the child routines: CreateChildFromInput sets a flag once its form is
' built, and the two Find functions scan the flags from slot 6 down to slot 1, so the lowest
' matching slot wins. DetermineLastUpdate reads registry preferences, shows modal prompts, and
' reads the module flags those prompts leave behind. When the process should stop, it may launch
' an external update checker and then end. Exit_The_System closes every document form and ends the
' process unless a close sets gbCANCEL.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Module ModPTC

    ''' <summary>
    ''' Set by DetermineLastUpdate from the AskForUpdate preference and read again after the
    ''' frmAskForUpdate dialog closes to decide whether to launch the update checker.
    ''' </summary>
    Public gbUpdateCheck As Boolean
    ''' <summary>
    ''' Read by DetermineLastUpdate right after the modal frmUpdateVersion dialog closes; True leads
    ''' to launching the checker for the next version.
    ''' </summary>
    Public gbVersionCheck As Boolean

    ''' <summary>
    ''' Set to 2 just before an update checker is launched; DetermineLastUpdate returns True when it
    ''' is non-zero after that attempt.
    ''' </summary>
    Public glNavigateTo As Integer

    'constants for applications default types
    Public Const cSTANDALONEINSTALL As String = "STANDALONE"
    ''' <summary>
    ''' The install-type constants are matched against gsInstallType. Standalone, network and
    ''' thin-client installs get update checks, and case-based installs do nothing there.
    ''' </summary>
    Public Const cNETWORKINSTALL As String = "NETWORK"
    Public Const cCASEBASEDINSTALL As String = "CASEBASED"
    Public Const cTHINCLIENTINSTALL As String = "THINCLIENT"

    ''' <summary>
    ''' Builds one child window from entered data. It ensures the child's data file exists under the
    ''' per-user folder, creates and registers the form, sets the age combo, and optionally fills
    ''' the display grid from ChildArray. It then marks the slot as used and shows the window
    ''' maximized. ChildArray is read with 1-based indexes, so element (1,1) is written to sheet
    ''' cell row 7, column 3.
    ''' </summary>
    Public Sub CreateChildFromInput(ByRef iChildNumber As Short, ByRef sChildName As String, ByRef sCHILDAGE As String, ByRef bUseChildArray As Object, ByRef ChildArray(,) As Object)
        Dim sDataPath As String
        Dim icolnum, irownum As Integer
        Dim iCnum, iRnum As Integer
        Dim sChildFileName As String
        Dim iMinCol, i, iMaxCol, j As Integer
        Dim sSummaryContents As String
        Dim iMinRow As Integer
        Dim iMaxRow As Integer
        Dim sMaxCol As String
        Dim iMinRowMON As Integer
        Dim sMaxRowMON As String
        Dim iMinRowTUE, iMinRowWED As Integer
        Dim iMinRowTHU, iMinRowFRI As Integer
        Dim iMinRowSAT, iMinRowSUN As Integer
        Dim sMaxRowMON3 As String
        Dim iMaxRowMON4, iMaxRowTUE As Integer
        Dim iMaxRowTHU, iMaxRowWED As Integer
        Dim iMaxRowSAT, iMaxRowSUN As Integer
        Dim iMaxRowFRI As Integer
        Dim lRng As Integer
        Dim iMaxColMON As Integer
        Dim sData6Name As String
        Dim iRes As Object

        ' The per-user data folder is under the roaming application-data folder with one subfolder
        ' per program version, so different versions keep separate child files.
        Dim sPTDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Alvotra\" & Get_sVersion()

        ' Dir with the Directory attribute returns an empty string when the folder is absent, and
        ' only then is it created.
        If Dir(sPTDataPath, FileAttribute.Directory) = "" Then
            'if not create the folder in local app folder of Windows 
            MkDir(sPTDataPath)
        End If
        ' Only slots 1 to 6 exist. Larger numbers return before any folder, file or form work.
        If iChildNumber > 6 Then
            Exit Sub
        End If

        ' Check if childarray is active
        If IsDate(sCHILDAGE) And bUseChildArray = False Then
            ' A child counts as over 18 from the 19th birthday onward.
            If DateAdd(Microsoft.VisualBasic.DateInterval.Year, 19, CDate(sCHILDAGE)) <= System.DateTime.Today Then ' show warning child is over 18
                iRes = MsgBox("The child named " & sChildName & " is over the age of 18." & vbNewLine & "No child will be " & "created in ParentingTime.", MsgBoxStyle.Information, "Child Age Over 18")
                Exit Sub
            End If
        End If

        ' Each slot maps to a fixed template in the program directory and a same-named working
        ' copy in the per-user folder. For example, slot 3 uses PTH14DATA3.PTD in both places.
        Select Case iChildNumber
            Case 1
                sDataPath = My.Application.Info.DirectoryPath & "\" & "PTH14DATA1.PTD"
                'set new file file name on program directory
                sChildFileName = sPTDataPath & "\" & "PTH14DATA1.PTD"
            Case 2
                sDataPath = My.Application.Info.DirectoryPath & "\" & "PTH14DATA2.PTD"
                'set new file file name on program directory
                sChildFileName = sPTDataPath & "\" & "PTH14DATA2.PTD"
            Case 3
                sDataPath = My.Application.Info.DirectoryPath & "\" & "PTH14DATA3.PTD"
                'set new file file name on program directory
                sChildFileName = sPTDataPath & "\" & "PTH14DATA3.PTD"
            Case 4
                sDataPath = My.Application.Info.DirectoryPath & "\" & "PTH14DATA4.PTD"
                'set new file file name on program directory
                sChildFileName = sPTDataPath & "\" & "PTH14DATA4.PTD"
            Case 5
                sDataPath = My.Application.Info.DirectoryPath & "\" & "PTH14DATA5.PTD"
                'set new file file name on program directory
                sChildFileName = sPTDataPath & "\" & "PTH14DATA5.PTD"
            Case 6
                sDataPath = My.Application.Info.DirectoryPath & "\" & "PTH14DATA6.PTD"
                'set new file file name on program directory
                sChildFileName = sPTDataPath & "\" & "PTH14DATA6.PTD"
        End Select
        'copy the template file to a child file on the program directory
        If Dir(sChildFileName) = "" Then
            FileCopy(sDataPath, sChildFileName)
        End If
        ' gbINITIALFORMLOAD is True only while the form's constructor runs and is reset right
        ' after.
        gbINITIALFORMLOAD = True
        Dim childform As New frmPTMainForm 'create a new child window
        gbINITIALFORMLOAD = False

        writeLogItem("CreateChildFromInput - no=" & CStr(iChildNumber) & " - Name = " & sChildName, False)

        ' The status bar Tag is 1 while the child loads and is set back to 0 at the end of this
        ' routine.
        MDIForm1.StatusBar1.Tag = 1
        MDIForm1.StatusBar1.Text = sChildName & " is being loaded."
        System.Windows.Forms.Application.DoEvents()

        childform.Text = sChildName 'set childform's text to the youngest child's name
        childform.Tag = iChildNumber 'set the childform's number

        childform.MdiParent = MDIForm1 'set the childform's mdi parent to mdiform1
        ' The collection key is built from the slot number, e.g. slot 4 is stored as "child4form".
        ' The same key cannot be added twice.
        MDIForm1.colDocuments.Add(childform, "child" & iChildNumber.ToString & "form") 'add the new childform to Childcollection
        System.Windows.Forms.Application.DoEvents()
        childform.F1Book1.Visible = False 'hide the F1Book1
        ' All four grids on the form point at the same per-user child file.
        childform.F1Book1.FileName = sChildFileName 'F1book1 set to the filename sChildfilename
        childform.DisplayF1Book.FileName = sChildFileName 'Set displayF1book filename to child's data file
        childform.DisplayF2book2.FileName = sChildFileName
        childform.F1Book2.FileName = sChildFileName 'F1book2 set to the filename sChildfilename

        ' When the age is a valid date and no array is used, the combo is set from the birth date.
        ' Otherwise the age text is converted straight to a combo index, so it must parse as an
        ' integer in range.
        If IsDate(sCHILDAGE) And bUseChildArray = False Then
            If DateAdd(Microsoft.VisualBasic.DateInterval.Year, 19, CDate(sCHILDAGE)) <= System.DateTime.Today Then ' show warning child is over 18
                iRes = MsgBox("The child named " & sChildName & " is over the age of 18." & vbNewLine & "No child will be " & "created in ParentingTime.", MsgBoxStyle.Information, "Chjild Age Over 18")
                Exit Sub
            End If
            setChildAgeCombo(childform.Combo1, CDate(sCHILDAGE))
        Else
            childform.Combo1.SelectedIndex = CInt(sCHILDAGE)
        End If

        System.Windows.Forms.Application.DoEvents()
        If bUseChildArray Then  'if an array was passed fill the array of the F1book1 with the array so the section screens will be loaded)
            getCellSettings(iMinCol, sMaxCol, iMinRow, iMaxCol, iMaxRow, iMinRowMON, sMaxRowMON, iMinRowTUE, iMinRowWED, iMinRowTHU, iMinRowFRI, iMinRowSAT, iMinRowSUN, sMaxRowMON3, iMaxRowMON4, iMaxRowTUE, iMaxRowWED, iMaxRowTHU, sData6Name, iMaxRowFRI, iMaxRowSAT, iMaxRowSUN)
            ' UBound gives the highest index in each dimension. The loops run from that bound
            ' minus 1 down to 0 and read element (index+1), so with a row bound of 5 array rows 5
            ' to 1 land on sheet rows 11 to 7. Row and column 0 of the array are never read.
            irownum = UBound(ChildArray, 1)
            icolnum = UBound(ChildArray, 2)
            For iCnum = icolnum - 1 To 0 Step -1
                For iRnum = irownum - 1 To 0 Step -1
                    childform.DisplayF1Book.set_TextRC(iRnum + 7, iCnum + 3, ChildArray(iRnum + 1, iCnum + 1))
                    sSummaryContents = CStr(ChildArray(iRnum + 1, iCnum + 1))
                    ' Each written cell is colored from its own text using the ranges loaded by
                    ' getCellSettings just above, so those bounds must be fetched before the loop.
                    SetCellColor(sSummaryContents, childform.DisplayF1Book, iRnum + 7, iCnum + 3, iMinCol, sMaxCol, iMinRow, iMaxCol, iMaxRow, iMinRowMON, sMaxRowMON, iMinRowTUE, iMinRowWED, iMinRowTHU, iMinRowFRI, iMinRowSAT, iMinRowSUN, sMaxRowMON3, iMaxRowMON4, iMaxRowTUE, iMaxRowWED)
                Next iRnum
            Next iCnum
            ' After all cells are filled, the color key cells are set up on the display grid and
            ' F1Book2.
            setColorKeyCells(childform.DisplayF1Book, childform.F1Book2, iMinCol, sMaxCol, iMinRow, iMaxCol, iMaxRow, iMinRowMON, sMaxRowMON, iMinRowTUE, iMinRowWED, iMinRowTHU, iMinRowFRI, iMinRowSAT, iMinRowSUN, sMaxRowMON3, iMaxRowMON4, iMaxRowTUE, iMaxRowWED)
        End If

        ' The slot is marked as used only after the form is registered and loaded. FindFirstChild
        ' and FindFirstUnusedChild read these flags.
        Select Case iChildNumber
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

        System.Windows.Forms.Application.DoEvents()
        'set the childforms size
        childform.frmPTMainForm_Resize(Nothing, New System.EventArgs())
        System.Windows.Forms.Application.DoEvents()
        childform.F1Book1.Visible = False  'hide F1book1 because the user doesn't see it
        childform.Show() 'Show the form window
        childform.frmPTMainForm_Resize(Nothing, New System.EventArgs())
        childform.WindowState = FormWindowState.Maximized

        ' The counters are reused as scratch values. They are passed in the order MinCol, MaxCol,
        ' MinRow, MaxRow of the display grid to set the visible area of F1Book1.
        iCnum = childform.DisplayF1Book.MinCol
        iRnum = childform.DisplayF1Book.MaxCol
        irownum = childform.DisplayF1Book.MinRow
        icolnum = childform.DisplayF1Book.MaxRow
        SetPTViewInF1Book1(iCnum, iRnum, irownum, icolnum, childform)
        System.Windows.Forms.Application.DoEvents()
        childform.F1Book1.Recalc()
        ' gbDataChanged is set because a new child now exists, even when no cells were filled from
        ' an array.
        gbDataChanged = True
        MDIForm1.StatusBar1.Tag = 0
        childform.F1Book1.Recalc()

    End Sub
    ''' <summary>
    ''' Checks slots from 6 down to 1 and keeps overwriting the result, so the lowest free slot
    ''' wins. If slots 1 and 2 exist but 3 does not, it returns 3. It returns 0 when all six exist.
    ''' </summary>
    Public Function FindFirstUnusedChild() As Short
        '--***************************************************************************
        '-- Purpose:      Find the first unused child so a new child can be created
        '--               Looks for a false in all 6 children
        '-- Called From:  cmdChild
        '--***************************************************************************

        writeLogItem("FindFirstUnusedChild", False)
        FindFirstUnusedChild = 0
        If gbChild6Exist = False Then
            FindFirstUnusedChild = 6
        End If
        If gbChild5Exist = False Then
            FindFirstUnusedChild = 5
        End If
        If gbChild4Exist = False Then
            FindFirstUnusedChild = 4
        End If
        If gbChild3Exist = False Then
            FindFirstUnusedChild = 3
        End If
        If gbChild2Exist = False Then
            FindFirstUnusedChild = 2
        End If
        If gbChild1Exist = False Then
            FindFirstUnusedChild = 1
        End If
    End Function
    ''' <summary>
    ''' Selects one cell and reads its pattern style, colors and cell format into local variables.
    ''' Nothing is returned or stored, and the grid's selection is left on that cell.
    ''' </summary>
    Public Sub DebugPrintACellFormat(ByRef f1Gridcontrol As AxVCF150.AxF1Book, ByRef nRow As Integer, ByRef nCol As Integer)
        Dim nStyle As Short
        Dim ForeColor As Integer
        Dim BackColor As Integer
        Dim style As VCF150.F1CellFormat

        f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)
        f1Gridcontrol.GetPattern(nStyle, ForeColor, BackColor)

        style = f1Gridcontrol.GetCellFormat()

    End Sub

    '-- Determines if there is an update to be installed
    Public Function DetermineLastUpdate(ByRef bAdviseIfNoUpdate As Boolean, ByRef myForm As System.Windows.Forms.Form, ByRef bCheckanyway As Boolean) As Boolean
        Dim iRes As Object

        Dim bShell As Boolean

        DetermineLastUpdate = False

        'exit this subroutine if user asked not to be reminded of an update
        If GetSetting(Get_sVersion, "Preferences", "AskForUpdate", 0) = 1 And bCheckanyway = False Then
            gbUpdateCheck = False
            Exit Function
        Else
            gbUpdateCheck = True
        End If

        ' From here on, a failing statement is skipped and execution continues with the next one.
        On Error Resume Next

        'exit this subroutine if user has responded that should not be checking for updates
        If gbUpdateCheck = 1 Then Exit Function

        EVTADOREgSettings.PutUpdatesToRegistry()

        Select Case gsInstallType
            Case cEVALUATIONINSTALL
                writeLogItem("DetermineLastUpdate - Eval install - doing no checks", False)

            Case cSTANDALONEINSTALL, cNETWORKINSTALL, cTHINCLIENTINSTALL
                Dim MRNum, sAppPath As String
                Dim inewRange As Object
                Dim bAMaintRelUpdateExists As Boolean
                Dim sMsgText As Object
                Dim CurMaintRel As Object
                Dim EndAppVal As Object

                ' A missing CurMaintRel setting defaults to "000", which reads as release 0, so
                ' any positive published release counts as newer.
                CurMaintRel = EVTADOREgSettings.GetBSSetting(Get_sVersion(), "Preferences", "CurMaintRel", "000")
                writeLogItem("DetermineLastUpdate - CurMaintRel=" & CurMaintRel, False)

                ' MRNum and bAMaintRelUpdateExists are filled by reference. A non-numeric MRNum
                ' leads to the "unable to check" message below.
                GetNEWMRUpdateNum(MRNum, bAMaintRelUpdateExists)

                If IsNumeric(CurMaintRel) And IsNumeric(MRNum) Then
                    'look for updates on the new version when run from the old version
                    inewRange = Left(Get_sVersion(), 2) & CStr(CInt(Right(Get_sVersion(), 2)) + 1)

                    ' A release number above 899 signals a newer version. The prompt appears only
                    ' when DisplayNewVersion is 0 and the next version's InstallType setting is
                    ' "1"; a missing setting defaults to "1".
                    If CInt(MRNum) > 899 And GetSetting(Get_sVersion(), "Preferences", "DisplayNewVersion", 0) = 0 And GetSetting(inewRange, "Preferences", "InstallType", "1") = "1" Then
                        ' The normal cursor is shown while the modal dialog waits for input, and
                        ' the wait cursor is restored after it closes.
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        VB6.ShowForm(frmUpdateVersion, VB6.FormShowConstants.Modal, myForm)
                        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        If gbVersionCheck = True Then
                            ' call checkupdate and exit
                            glNavigateTo = 2
                            ' Run the checkUpdate for the new version
                            Dim sUserVersion As String

                            Dim sUpdatePath As String
                            sUserVersion = Get_sVersion()

                            sAppPath = EVTADOREgSettings.GetAppPath()
                            ' Adds a backslash before the checker file name unless the path
                            ' already ends with a backslash or forward slash.
                            If (Right(sAppPath, 1) <> "\") And (Right(sAppPath, 1) <> "/") Then
                                sAppPath = sAppPath & "\2025ChkUpdate.exe"
                            Else
                                sAppPath = sAppPath & "2025ChkUpdate.exe"
                            End If

                            sUpdatePath = sAppPath
                            ' The checker gets the first two version characters plus " Y Y" on
                            ' this next-version path, versus " Y" on the current-version path
                            ' below.
                            bShell = ShellEx(sUpdatePath, EShellShowConstants.essSW_SHOWDEFAULT, Left(sUserVersion, 2) & " Y Y", "", "open", myForm.Handle.ToInt32)
                            ' make sure nothing else is done here
                            System.Windows.Forms.Application.DoEvents()
                            ' A successful launch ends this process at once, so nothing after End
                            ' runs. The message is shown only when the launch fails.
                            If bShell = True Then
                                End
                            Else
                                MsgBox("The update failed to load. " & Microsoft.VisualBasic.vbNewLine & "To get the latest update go to" & vbNewLine & "www.software-updates.example and look on the left for the UPDATES page.", vbOKOnly + vbExclamation + vbOKOnly, "Update Failed")
                            End If

                            System.Windows.Forms.Application.DoEvents()
                            ' glNavigateTo was set to 2 above, so this returns False only if
                            ' something run during DoEvents resets it.
                            If glNavigateTo <> 0 Then
                                ' navigate to checkupdate form so exit application
                                DetermineLastUpdate = True
                                writeLogItem("DetermineLastUpdate - Return TRUE", False)
                            Else
                                DetermineLastUpdate = False
                                writeLogItem("DetermineLastUpdate - Return FALSE", False)
                            End If
                        Else
                            'continue as normal because old update checking will work
                        End If
                    End If

                    ' Release numbers above 899 have 900 removed before comparison, so 903 becomes
                    ' 3. With the default "000" stored release, 0 < 3 means an update exists.
                    If CInt(MRNum) > 899 Then
                        MRNum = CStr(CInt(MRNum) - 900)
                    End If

                    If CInt(CurMaintRel) < CInt(MRNum) Then 'UPDATE EXISTS

                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        VB6.ShowForm(frmAskForUpdate, VB6.FormShowConstants.Modal, myForm)
                        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        ' gbUpdateCheck is read again after frmAskForUpdate closes, and its value
                        ' at that point decides whether the update runs.
                        If gbUpdateCheck = True Then
                            If gsInstallType = cSTANDALONEINSTALL Then
                                writeLogItem("DetermineLastUpdate - User chose to run update", False)
                                ' call checkupdate and exit
                                glNavigateTo = 2

                                ' Run the checkUpdate for the current version
                                Dim sUserVersion As String

                                Dim sUpdatePath As String

                                sUserVersion = Get_sVersion()

                                sAppPath = EVTADOREgSettings.GetAppPath()
                                If (Right(sAppPath, 1) <> "\") And (Right(sAppPath, 1) <> "/") Then
                                    sAppPath = sAppPath & "\2025ChkUpdate.exe"
                                Else
                                    sAppPath = sAppPath & "2025ChkUpdate.exe"
                                End If

                                sUpdatePath = sAppPath
                                bShell = ShellEx(sUpdatePath, EShellShowConstants.essSW_SHOWDEFAULT, Left(sUserVersion, 2) & " Y", "", "open", myForm.Handle.ToInt32)
                                ' make sure nothing else is done here
                                System.Windows.Forms.Application.DoEvents()
                                If bShell = True Then
                                    End
                                Else
                                    MsgBox("The update failed to load. " & Microsoft.VisualBasic.vbNewLine & "To get the latest update go to" & vbNewLine & "www.software-updates.example and look on the left for the UPDATES page.", vbOKOnly + vbExclamation + vbOKOnly, "Update Failed")
                                End If

                                System.Windows.Forms.Application.DoEvents()
                                If EndAppVal <> 0 Then
                                    End
                                End If
                                System.Windows.Forms.Application.DoEvents()
                                If glNavigateTo <> 0 Then
                                    ' navigate to checkupdate form so exit application
                                    DetermineLastUpdate = True
                                    writeLogItem("DetermineLastUpdate - Return TRUE", False)
                                Else
                                    DetermineLastUpdate = False
                                    writeLogItem("DetermineLastUpdate - Return FALSE", False)
                                End If
                            ElseIf gsInstallType = cNETWORKINSTALL Or gsInstallType = cTHINCLIENTINSTALL Then
                                sMsgText = "An important update is now available for this program." & Microsoft.VisualBasic.vbNewLine & "Contact your network administrator and have them install the latest update."
                                iRes = MsgBox(sMsgText, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Program Update")
                            End If
                        Else
                            writeLogItem("DetermineLastUpdate - User chose NOT to run update", False)

                        End If 'updatechk

                    Else
                        ' When no newer release exists, a message is shown only on request.
                        If bAdviseIfNoUpdate = True Then
                            MsgBox("No Update is needed at this time.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Check for Updates")
                        End If 'update is needed
                    End If 'UPDATE EXISTS
                Else
                    If bAdviseIfNoUpdate = True Then
                        MsgBox("Unable to check for updates at this time. Try again later", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Check for Updates")
                    End If
                End If 'not numeric or file does not exist
            Case cCASEBASEDINSTALL

            Case Else

        End Select

    End Function
    ''' <summary>
    ''' Ends the application. It restores the default printer, closes every document form, clears
    ''' the current-file and spawned settings, and terminates the process. Evaluation installs show
    ''' the farewell form and end without closing forms. If a close leaves gbCANCEL True, Cancel is
    ''' set and the routine returns instead of ending. Assigning True to the Short gives -1.
    ''' </summary>
    Public Sub Exit_The_System(ByRef Cancel As Short)
        '--***************************************************************************
        '-- Purpose:      To exit the system completely
        '-- Called From: SummaryForm's menustrip and Pusbutton cmdClose
        '--***************************************************************************

        Dim frmPTMainForm1 As frmPTMainForm
        Dim frmPTANNUAL As frmPTANNUALForm
        Dim frmPTHOURLY As frmHrlyAnnual

        ' Errors from here on are skipped so shutdown keeps going past a failing step.
        On Error Resume Next

        writeLogItem("Exit_The_System", False)

        Dim sVersion As String = Get_sVersion()
        SetDefaultPrinterFromRegistry(sVersion)

        If gsInstallType = cEVALUATIONINSTALL Then
            Dim evalform As New frmEvaluation
            evalform.lblGreeting.Visible = False
            evalform.lblSalutation.Visible = True
            VB6.ShowForm(evalform, VB6.FormShowConstants.Modal, MDIForm1)
            End
        End If

        ' gbCANCEL is cleared first so only a close during this call can stop the exit.
        gbCANCEL = False

        If glNumChildren > 0 Then   'if there is at least one child

            gbREMOVECHILD = False
            writeLogItem("Exit_The_System - unloading children forms", False)

            ' The loop variable's form type follows gbScheduleType: 1 for the main form, 2 for the
            ' annual form, 3 for the hourly form. Other values close nothing and fall through to
            ' ending.
            Select Case gbScheduleType  'set the required Display form variable by schedule type for display update from F1Book1
                Case 1

                    'for each child in mdiform1's colDocuments collection unload the frmPTMainForm form
                    For Each frmPTMainForm1 In MDIForm1.colDocuments
                        frmPTMainForm1.Close()
                    Next

                Case 2
                    'for each child in mdiform1's colDocuments collection unload the frmPTAnnualform form
                    For Each frmPTANNUAL In MDIForm1.colDocuments
                        frmPTANNUAL.Close()
                    Next
                Case 3

                    For Each frmPTHOURLY In MDIForm1.colDocuments
                        frmPTHOURLY.Close()
                    Next
            End Select
            ' gbCANCEL is checked only after all forms have been asked to close, so forms closed
            ' earlier in the loop stay closed.
            If gbCANCEL Then
                Cancel = True
                Exit Sub
            End If
        End If
        writeLogItem("Exit_The_System - resetting registry exit settings", False)
        ' Clearing the current file and the Spawned flag before End leaves the registry in its
        ' no-session state for the next start.
        SaveSetting(Get_sVersion, "FILELIST", "Currentfile", "")
        SaveSetting(Get_sVersion, "Preferences", "Spawned", CStr(False))
        End
    End Sub
    ''' <summary>
    ''' Checks slots from 6 down to 1 so the lowest existing slot wins. If only slots 2 and 5 exist,
    ''' it returns 2. It returns 0 when no child exists.
    ''' </summary>
    Public Function FindFirstChild() As Short
        '--***************************************************************************
        '-- Purpose:   This function returns the lowest numbered Child that exists
        '-- Called From: cmdChild
        '--***************************************************************************

        writeLogItem("FindFirstChild", False)
        FindFirstChild = 0
        If gbChild6Exist = True Then
            FindFirstChild = 6
        End If
        If gbChild5Exist = True Then
            FindFirstChild = 5
        End If
        If gbChild4Exist = True Then
            FindFirstChild = 4
        End If
        If gbChild3Exist = True Then
            FindFirstChild = 3
        End If
        If gbChild2Exist = True Then
            FindFirstChild = 2
        End If
        If gbChild1Exist = True Then
            FindFirstChild = 1
        End If
    End Function

End Module
