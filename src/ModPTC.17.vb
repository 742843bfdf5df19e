' Adds a child window to the MDI parent and copies fortnight grid text between sheets of a child's
' workbook. AddHAChildForm stops at six children, then takes a start date and holiday data from an
' existing child form, or else defaults to the coming Sunday. It asks for a name and birthdate,
' copies any missing per-child data files into a per-version folder under the user's application
' data, then builds and configures one frmHrlyAnnual for the slot returned by
' FindFirstUnusedChild. It keeps global state in step: glNumChildren, the gbChildNExist flags,
' gbINITIALFORMLOAD, gbCANCEL and gbDataChanged. SetCurrentFortnightArray copies a 24-row by
' 14-column block for one fortnight from sheet 1 of F1Book1 into fixed rows of the current sheet,
' then restores the sheet.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module ModPTC

    ''' <summary>
    ''' Every exit, including the six-child limit and a cancelled dialog, passes through
    ''' SHORT_CIRCUIT. On those early exits iChildNum is still 0, so no Recalc case matches there
    ''' and only the status bar, PDF state and child count are refreshed.
    ''' </summary>
    Public Sub AddHAChildForm()
        Dim sChildName As String
        Dim sChildBirthdate As System.DateTime
        Dim sdtS As System.DateTime
        Dim sdtE As System.DateTime
        ' Filled only when an existing child form is found below, and then used to copy its
        ' holidays onto every form after the new one is added.
        Dim dHolidays() As HolidaySave
        Dim aIncludedHolidays(,) As IncludedAHHolidays
        Dim sHAProgDir As String = ""

        Dim sCurHAProgFile1 As String = ""
        Dim sCurHAProgFile2 As String = ""
        Dim sCurHAProgFile3 As String = ""
        Dim sCurHAProgFile4 As String = ""
        Dim sCurHAProgFile5 As String = ""
        Dim sCurHAProgFile6 As String = ""

        Dim sCurProgFile1 As String = ""
        Dim sCurProgFile2 As String = ""
        Dim sCurProgFile3 As String = ""
        Dim sCurProgFile4 As String = ""
        Dim sCurProgFile5 As String = ""
        Dim sCurProgFile6 As String = ""

        Dim iChildNum As Short
        Dim bSHHolExist As Boolean
        Dim oPtHAChildFrm As frmHrlyAnnual

        writeLogItem("", False)
        writeLogItem("AddHAChildForm", False)
        ' One data folder per program version, so each version keeps its own copies of the
        ' per-child files.
        sHAProgDir = (System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)) & "\Alvotra\" & Get_sVersion()
        ' Dir$ returns an empty string when the folder does not exist, so the folder is created
        ' only on first use.
        If Dir$(sHAProgDir, FileAttribute.Directory) = "" Then MkDir(sHAProgDir)

        bSHHolExist = False
        ' glNumChildren is the running count of open children, and it rises by one later in this
        ' method once a child is committed.
        If glNumChildren = 6 Then
            MsgBox("A maximum of 6 children are allowed in a family", MsgBoxStyle.Information, "Maximum number of children")
            GoTo SHORT_CIRCUIT
        End If
        'Set Start date 
        ' get the minimum start date from a child just to get things started
        If glNumChildren > 0 Then

            ' The first form in colDocuments supplies the start date, and the end date is that
            ' date plus 364 days, a 365-day window counting both ends. If reading the form throws,
            ' the start falls back to 8 minus the Sunday-based weekday of today: a Sunday (weekday
            ' 1) moves 7 days ahead, and a Saturday (7) moves 1 day ahead.
            Try
                Dim frmHrlyAnForm As frmHrlyAnnual
                For Each frmHrlyAnForm In MDIForm1.colDocuments
                    sdtS = frmHrlyAnForm.sftmStDate.Contents.DateTime
                    sdtE = DateAdd(DateInterval.Day, 364, sdtS)
                    ' Pulls the existing form's holiday data into dHolidays. bSHHolExist records
                    ' that it exists, so it is applied after the new form is created.
                    Call PutCurrentHolidayCaseDataIntoArray(dHolidays, frmHrlyAnForm, 3)
                    bSHHolExist = True
                    Exit For
                Next
            Catch ex As Exception
                ' change to Sunday of this week to start
                sdtS = DateAdd(DateInterval.Day, (8 - Weekday(Today, FirstDayOfWeek.Sunday)), Today)
            End Try
        Else
            ' change to Sunday of this week to start
            sdtS = DateAdd(DateInterval.Day, (8 - Weekday(Today, FirstDayOfWeek.Sunday)), Today)
        End If

        Dim frmAddChild1 As frmAddChild
        frmAddChild1 = New frmAddChild
        frmAddChild1.dtChildAge.Visible = True
        frmAddChild1.Label1(1).Visible = True
        ' Loops until the user either clears the name, which counts as a cancel, or enters a
        ' birthdate that IsDate accepts.
        Do While 1
            frmAddChild1.ShowDialog()
            sChildName = frmAddChild1.txtChildName.Text
            ' An empty name sets the global gbCANCEL flag so callers can tell that no child was
            ' added.
            If sChildName = "" Then
                gbCANCEL = True
                frmAddChild1.Dispose()
                GoTo SHORT_CIRCUIT
            End If
            If IsDate(frmAddChild1.dtChildAge.Text) Then
                sChildBirthdate = CDate(frmAddChild1.dtChildAge.Text)
                Exit Do
            Else
                ' On a bad date the loop shows the same dialog instance again.
                MsgBox("Invalid date", MsgBoxStyle.Exclamation, "Invalid Birthdate")
            End If
        Loop

        ' Shows a wait cursor, and DoEvents lets it paint before the slower file copies and form
        ' setup start.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        frmAddChild1.Close()
        frmAddChild1.Dispose()
        ' *** set the Current child program data file names
        ' first get the name from the applicastion start-up from which we will copy
        sCurHAProgFile1 = My.Application.Info.DirectoryPath & "\" & "PTHADATA1.PTD"
        sCurHAProgFile2 = My.Application.Info.DirectoryPath & "\" & "PTHADATA2.PTD"
        sCurHAProgFile3 = My.Application.Info.DirectoryPath & "\" & "PTHADATA3.PTD"
        sCurHAProgFile4 = My.Application.Info.DirectoryPath & "\" & "PTHADATA4.PTD"
        sCurHAProgFile5 = My.Application.Info.DirectoryPath & "\" & "PTHADATA5.PTD"
        sCurHAProgFile6 = My.Application.Info.DirectoryPath & "\" & "PTHADATA6.PTD"

        ' set the file names for the current user's application program and data directories
        sCurProgFile1 = sHAProgDir & "\" & "PTHADATA1.PTD"
        ' These targets sit in the per-version user folder and mirror the template names shipped
        ' beside the executable.
        sCurProgFile2 = sHAProgDir & "\" & "PTHADATA2.PTD"
        sCurProgFile3 = sHAProgDir & "\" & "PTHADATA3.PTD"
        sCurProgFile4 = sHAProgDir & "\" & "PTHADATA4.PTD"
        sCurProgFile5 = sHAProgDir & "\" & "PTHADATA5.PTD"
        sCurProgFile6 = sHAProgDir & "\" & "PTHADATA6.PTD"
        ' check if there is a current data file for this
        ' program version in the users directory. If there is one then there is no need to copy
        ' as we are currently working with that file
        If Dir$(sCurProgFile1) = "" Then
            ' Each of the six files is copied only when absent, so a file the user has already
            ' worked on is never overwritten. All six are checked whichever slot is used.
            FileCopy(sCurHAProgFile1, sCurProgFile1)
        End If

        If Dir$(sCurProgFile2) = "" Then
            FileCopy(sCurHAProgFile2, sCurProgFile2)
        End If
        If Dir$(sCurProgFile3) = "" Then
            FileCopy(sCurHAProgFile3, sCurProgFile3)
        End If
        If Dir$(sCurProgFile4) = "" Then
            FileCopy(sCurHAProgFile4, sCurProgFile4)
        End If
        If Dir$(sCurProgFile5) = "" Then
            FileCopy(sCurHAProgFile5, sCurProgFile5)
        End If
        If Dir$(sCurProgFile6) = "" Then
            FileCopy(sCurHAProgFile6, sCurProgFile6)
        End If
        ' The count goes up before the slot is chosen and before the holiday array is sized from
        ' it.
        glNumChildren = glNumChildren + 1

        ' The returned slot picks which form variable, data file, gbChildNExist flag and
        ' collection key are used. Only values 1 to 6 match a case below.
        iChildNum = FindFirstUnusedChild()
        ' The status bar Tag is 1 while a child is being added and goes back to 0 at
        ' SHORT_CIRCUIT.
        MDIForm1.StatusBar1.Tag = 1
        MDIForm1.StatusBar1.Text = sChildName & " is being added."
        System.Windows.Forms.Application.DoEvents()
        ' gbINITIALFORMLOAD is True only while the form is constructed, and it is cleared straight
        ' after.
        gbINITIALFORMLOAD = True
        ' Only the form matching iChildNum is constructed, set up and shown.
        Dim oPTChild1Frm As frmHrlyAnnual
        Dim oPTChild2Frm As frmHrlyAnnual
        Dim oPTChild3Frm As frmHrlyAnnual
        Dim oPTChild4Frm As frmHrlyAnnual
        Dim oPTChild5Frm As frmHrlyAnnual
        Dim oPTChild6Frm As frmHrlyAnnual
        Select Case iChildNum
            Case 1 : oPTChild1Frm = New frmHrlyAnnual
            Case 2 : oPTChild2Frm = New frmHrlyAnnual
            Case 3 : oPTChild3Frm = New frmHrlyAnnual
            Case 4 : oPTChild4Frm = New frmHrlyAnnual
            Case 5 : oPTChild5Frm = New frmHrlyAnnual
            Case 6 : oPTChild6Frm = New frmHrlyAnnual
        End Select

        gbINITIALFORMLOAD = False
        Dim IFortnightIndex As Short
        Select Case iChildNum
            ' Each slot follows the same order: attach to the MDI parent, point every workbook at
            ' the slot's data file, restore its size, set dates and name, register it, show it,
            ' then recalculate.
            Case 1
                oPTChild1Frm.MdiParent = MDIForm1
                oPTChild1Frm.Text = sChildName
                ' Tag is 1 for every slot, so each child reads its size from the same "HAChild1"
                ' settings section.
                oPTChild1Frm.Tag = 1
                oPTChild1Frm.F1Book1.Visible = False
                Application.DoEvents()
                gbChild1Exist = True
                Application.DoEvents()
                ' All four workbooks on the form load the same per-slot data file.
                oPTChild1Frm.F1Book1.FileName = sCurProgFile1
                oPTChild1Frm.DisplayF1Book.FileName = sCurProgFile1
                oPTChild1Frm.DisplayF2book2.FileName = sCurProgFile1
                oPTChild1Frm.F1Book2.FileName = sCurProgFile1
                setChildAgeCombo(oPTChild1Frm.Combo1, sChildBirthdate)

                ' GetSetting returns a saved height in twips, which is converted back to pixels.
                ' With no saved value, the default is the current height turned into twips, so the
                ' round trip leaves the height as it was.
                oPTChild1Frm.Height = CInt(VB6.TwipsToPixelsY(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild1Frm.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTChild1Frm.Height))))))
                oPTChild1Frm.Width = CInt(VB6.TwipsToPixelsX(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild1Frm.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTChild1Frm.Width))))))
                Application.DoEvents()
                ' The start date goes into the date control first, and then into the workbook's
                ' date cells.
                oPTChild1Frm.sftmStDate.Text = FormatDateTime(sdtS, DateFormat.ShortDate)
                ReSetAnHrlyDateinF1book(oPTChild1Frm, sdtS)
                ' New children always open on fortnight 1.
                IFortnightIndex = 1
                SetDateInGrid(oPTChild1Frm, IFortnightIndex)
                ResetDateLabels(oPTChild1Frm)
                SetAHChildNameinF1(oPTChild1Frm, sChildName)
                ' The key names the slot in colDocuments. A VB Collection throws if the same key
                ' is added twice.
                MDIForm1.colDocuments.Add(oPTChild1Frm, "child1form")
                oPTChild1Frm.WindowState = FormWindowState.Maximized
                oPTChild1Frm.Show()
                Application.DoEvents()
                ' Recalculates after the form is shown, once its files and dates are in place.
                oPTChild1Frm.F1Book1.Recalc()

                If oPTChild1Frm.F1Book1.Sheet <> oPTChild1Frm.Combo1.SelectedIndex + 2 Then
                End If
                ' The display workbook is made read-only for in-cell typing.
                oPTChild1Frm.DisplayF1Book.AllowInCellEditing = False

            Case 2
                oPTChild2Frm.MdiParent = MDIForm1
                oPTChild2Frm.Text = sChildName
                oPTChild2Frm.Tag = 1
                oPTChild2Frm.F1Book1.Visible = False

                Application.DoEvents()
                gbChild2Exist = True
                Application.DoEvents()
                oPTChild2Frm.F1Book1.FileName = sCurProgFile2
                oPTChild2Frm.DisplayF1Book.FileName = sCurProgFile2
                oPTChild2Frm.DisplayF2book2.FileName = sCurProgFile2
                oPTChild2Frm.F1Book2.FileName = sCurProgFile2
                setChildAgeCombo(oPTChild2Frm.Combo1, sChildBirthdate)

                oPTChild2Frm.Height = CInt(VB6.TwipsToPixelsY(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild2Frm.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTChild2Frm.Height))))))
                oPTChild2Frm.Width = CInt(VB6.TwipsToPixelsX(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild2Frm.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTChild2Frm.Width))))))
                Application.DoEvents()
                oPTChild2Frm.sftmStDate.Text = FormatDateTime(sdtS, DateFormat.ShortDate)
                ReSetAnHrlyDateinF1book(oPTChild2Frm, sdtS)
                IFortnightIndex = 1
                SetDateInGrid(oPTChild2Frm, IFortnightIndex)
                ResetDateLabels(oPTChild2Frm)
                SetAHChildNameinF1(oPTChild2Frm, sChildName)
                MDIForm1.colDocuments.Add(oPTChild2Frm, "Child2form")
                oPTChild2Frm.WindowState = FormWindowState.Maximized
                oPTChild2Frm.Show()
                Application.DoEvents()
                oPTChild2Frm.F1Book1.Recalc()

                If oPTChild2Frm.F1Book1.Sheet <> oPTChild2Frm.Combo1.SelectedIndex + 2 Then
                End If
                oPTChild2Frm.DisplayF1Book.AllowInCellEditing = False

            Case 3
                oPTChild3Frm.MdiParent = MDIForm1
                oPTChild3Frm.Text = sChildName
                oPTChild3Frm.Tag = 1
                oPTChild3Frm.F1Book1.Visible = False

                Application.DoEvents()
                gbChild3Exist = True
                Application.DoEvents()
                oPTChild3Frm.F1Book1.FileName = sCurProgFile3
                oPTChild3Frm.DisplayF1Book.FileName = sCurProgFile3
                oPTChild3Frm.DisplayF2book2.FileName = sCurProgFile3
                oPTChild3Frm.F1Book2.FileName = sCurProgFile3
                setChildAgeCombo(oPTChild3Frm.Combo1, sChildBirthdate)

                oPTChild3Frm.Height = CInt(VB6.TwipsToPixelsY(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild3Frm.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTChild3Frm.Height))))))
                oPTChild3Frm.Width = CInt(VB6.TwipsToPixelsX(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild3Frm.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTChild3Frm.Width))))))
                Application.DoEvents()
                oPTChild3Frm.sftmStDate.Text = FormatDateTime(sdtS, DateFormat.ShortDate)
                ReSetAnHrlyDateinF1book(oPTChild3Frm, sdtS)
                IFortnightIndex = 1
                SetDateInGrid(oPTChild3Frm, IFortnightIndex)
                ResetDateLabels(oPTChild3Frm)
                SetAHChildNameinF1(oPTChild3Frm, sChildName)
                MDIForm1.colDocuments.Add(oPTChild3Frm, "child3form")
                oPTChild3Frm.WindowState = FormWindowState.Maximized
                oPTChild3Frm.Show()
                Application.DoEvents()
                oPTChild3Frm.F1Book1.Recalc()

                If oPTChild3Frm.F1Book1.Sheet <> oPTChild3Frm.Combo1.SelectedIndex + 2 Then
                End If
                oPTChild3Frm.DisplayF1Book.AllowInCellEditing = False
            Case 4
                oPTChild4Frm.MdiParent = MDIForm1
                oPTChild4Frm.Text = sChildName
                oPTChild4Frm.Tag = 1
                oPTChild4Frm.F1Book1.Visible = False

                ' In slots 4 to 6 the form is shown before its workbooks are loaded, and then
                ' shown again after it is added to colDocuments.
                oPTChild4Frm.Show()
                Application.DoEvents()
                gbChild4Exist = True
                Application.DoEvents()
                oPTChild4Frm.F1Book1.FileName = sCurProgFile4
                oPTChild4Frm.DisplayF1Book.FileName = sCurProgFile4
                oPTChild4Frm.DisplayF2book2.FileName = sCurProgFile4
                oPTChild4Frm.F1Book2.FileName = sCurProgFile4
                setChildAgeCombo(oPTChild4Frm.Combo1, sChildBirthdate)

                oPTChild4Frm.Height = CInt(VB6.TwipsToPixelsY(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild4Frm.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTChild4Frm.Height))))))
                oPTChild4Frm.Width = CInt(VB6.TwipsToPixelsX(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild4Frm.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTChild4Frm.Width))))))
                Application.DoEvents()
                oPTChild4Frm.sftmStDate.Text = FormatDateTime(sdtS, DateFormat.ShortDate)
                ReSetAnHrlyDateinF1book(oPTChild4Frm, sdtS)
                IFortnightIndex = 1
                SetDateInGrid(oPTChild4Frm, IFortnightIndex)
                ResetDateLabels(oPTChild4Frm)
                SetAHChildNameinF1(oPTChild4Frm, sChildName)
                MDIForm1.colDocuments.Add(oPTChild4Frm, "child4form")
                oPTChild4Frm.WindowState = FormWindowState.Maximized
                oPTChild4Frm.Show()
                Application.DoEvents()
                oPTChild4Frm.F1Book1.Recalc()
                oPTChild4Frm.DisplayF1Book.AllowInCellEditing = False

            Case 5
                oPTChild5Frm.MdiParent = MDIForm1
                oPTChild5Frm.Text = sChildName
                oPTChild5Frm.Tag = 1
                oPTChild5Frm.F1Book1.Visible = False

                ' As with slot 4, the form is shown here first and again after registration.
                oPTChild5Frm.Show()
                Application.DoEvents()
                gbChild5Exist = True
                Application.DoEvents()
                oPTChild5Frm.F1Book1.FileName = sCurProgFile5
                oPTChild5Frm.DisplayF1Book.FileName = sCurProgFile5
                oPTChild5Frm.DisplayF2book2.FileName = sCurProgFile5
                oPTChild5Frm.F1Book2.FileName = sCurProgFile5
                setChildAgeCombo(oPTChild5Frm.Combo1, sChildBirthdate)

                oPTChild5Frm.Height = CInt(VB6.TwipsToPixelsY(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild5Frm.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTChild5Frm.Height))))))
                oPTChild5Frm.Width = CInt(VB6.TwipsToPixelsX(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild5Frm.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTChild5Frm.Width))))))
                Application.DoEvents()
                oPTChild5Frm.sftmStDate.Text = FormatDateTime(sdtS, DateFormat.ShortDate)
                ReSetAnHrlyDateinF1book(oPTChild5Frm, sdtS)
                IFortnightIndex = 1
                SetDateInGrid(oPTChild5Frm, IFortnightIndex)
                ResetDateLabels(oPTChild5Frm)
                SetAHChildNameinF1(oPTChild5Frm, sChildName)
                MDIForm1.colDocuments.Add(oPTChild5Frm, "child5form")
                oPTChild5Frm.WindowState = FormWindowState.Maximized
                oPTChild5Frm.Show()
                Application.DoEvents()
                oPTChild5Frm.F1Book1.Recalc()
                oPTChild5Frm.DisplayF1Book.AllowInCellEditing = False

            Case 6
                oPTChild6Frm.MdiParent = MDIForm1
                oPTChild6Frm.Text = sChildName
                oPTChild6Frm.Tag = 1
                oPTChild6Frm.F1Book1.Visible = False

                ' As with slots 4 and 5, the form is shown both here and after registration.
                oPTChild6Frm.Show()
                Application.DoEvents()
                gbChild6Exist = True
                Application.DoEvents()
                oPTChild6Frm.F1Book1.FileName = sCurProgFile6
                oPTChild6Frm.DisplayF1Book.FileName = sCurProgFile6
                oPTChild6Frm.DisplayF2book2.FileName = sCurProgFile6
                oPTChild6Frm.F1Book2.FileName = sCurProgFile6
                setChildAgeCombo(oPTChild6Frm.Combo1, sChildBirthdate)

                oPTChild6Frm.Height = CInt(VB6.TwipsToPixelsY(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild6Frm.Tag, "Height", CStr(VB6.PixelsToTwipsY(oPTChild6Frm.Height))))))
                oPTChild6Frm.Width = CInt(VB6.TwipsToPixelsX(CSng(GetSetting(Get_sVersion(), "HAChild" & oPTChild6Frm.Tag, "Width", CStr(VB6.PixelsToTwipsX(oPTChild6Frm.Width))))))
                Application.DoEvents()
                oPTChild6Frm.sftmStDate.Text = FormatDateTime(sdtS, DateFormat.ShortDate)
                ReSetAnHrlyDateinF1book(oPTChild6Frm, sdtS)
                IFortnightIndex = 1
                SetDateInGrid(oPTChild6Frm, IFortnightIndex)
                ResetDateLabels(oPTChild6Frm)
                SetAHChildNameinF1(oPTChild6Frm, sChildName)
                MDIForm1.colDocuments.Add(oPTChild6Frm, "child6form")
                oPTChild6Frm.WindowState = FormWindowState.Maximized
                oPTChild6Frm.Show()
                Application.DoEvents()
                oPTChild6Frm.F1Book1.Recalc()
                oPTChild6Frm.DisplayF1Book.AllowInCellEditing = False

        End Select
        MDIForm1.GetNumberMDIChildren()
        ' Runs only when holiday data was read from an existing form at the start.
        If bSHHolExist = True Then
            ' glNumChildren has already been incremented, so with 3 children the first dimension
            ' holds indices 0 to 3, and the second holds only index 0.
            ReDim aIncludedHolidays(glNumChildren, 0)
            ' Cell formats are applied to all child forms only when the extraction reports True.
            If Extract_U_HolidaysIntoArray(dHolidays, aIncludedHolidays, sdtS, sdtE) Then
                SetCellFormatForUDAHHolidaysAllChildforms(aIncludedHolidays)
            End If
            For Each oPtHAChildFrm In MDIForm1.colDocuments
                Dim iCurrFNum As Short
                Dim ichart As Short
                ' The combo's index plus 2 gives the fortnight number, so index 0 maps to 2. The
                ' same mapping is compared against F1Book1.Sheet earlier in this method.
                iCurrFNum = oPtHAChildFrm.Combo1.SelectedIndex + 2
                ichart = 1
                SetAHUDHolidayColorOnDisplay(oPtHAChildFrm, ichart, iCurrFNum)
            Next
        End If
        ' Marks the family data as changed, so the new child counts as unsaved work.
        gbDataChanged = True

        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
' Reached by the six-child limit, by a cancelled dialog and by normal completion alike.
SHORT_CIRCUIT:
        MDIForm1.StatusBar1.Tag = 0
        Select Case iChildNum
            Case 1
                oPTChild1Frm.F1Book1.Recalc()
            Case 2
                oPTChild2Frm.F1Book1.Recalc()
            Case 3
                oPTChild3Frm.F1Book1.Recalc()
            Case 4
                oPTChild4Frm.F1Book1.Recalc()
            Case 5
                oPTChild5Frm.F1Book1.Recalc()
            Case 6
                oPTChild6Frm.F1Book1.Recalc()
        End Select
        ' Refreshes PDF availability now that the number of child forms may have changed.
        SetPDFEnabled()
        Dim oPtHrlyFrm As frmHrlyAnnual
        For Each oPtHrlyFrm In MDIForm1.colDocuments
        Next
        MDIForm1.GetNumberMDIChildren()
    End Sub
    ''' <summary>
    ''' Reads the fortnight block from sheet 1 into a local array, then writes it into rows 7 to 30
    ''' of whichever sheet was current, one column further right.
    ''' </summary>
    Public Sub SetCurrentFortnightArray(ByRef frmHrlyAnForm As frmHrlyAnnual, ByRef nFortNightNum As Short)
        Dim sText As Object
        Dim iUpLeftR As Integer
        ' Declared as 0 to 24 by 0 to 14, but only rows 0 to 23 and columns 1 to 14 are filled.
        Dim dFNArray(24, 14) As String
        ' Any error jumps to the label, which still restores the sheet the caller had selected.
        On Error GoTo ABORT_MODULE
        Dim x As Integer
        Dim y As Integer
        Dim iCurrentSheet As Integer
        ' The current sheet is both the target of the copy and the sheet restored at the end.
        iCurrentSheet = frmHrlyAnForm.F1Book1.Sheet
        ' The top row of the source block depends on the fortnight number. Each fortnight spans 24
        ' rows from that point.
        iUpLeftR = GetHAArrayUpperLeftCell(nFortNightNum)
        frmHrlyAnForm.F1Book1.Sheet = 1
        For y = 1 To 14
            For x = 0 To 23
                ' Chr(65 + y) for y from 1 to 14 gives columns B to O, matching column index y + 1
                ' (2 to 15) in get_TextSRC. For example, y = 1 and x = 0 select $B$ at row
                ' iUpLeftR.
                sText = "$" & Chr(65 + y) & "$" & CStr(x + iUpLeftR)
                frmHrlyAnForm.F1Book1.Selection = CStr(sText)
                dFNArray(x, y) = CStr(frmHrlyAnForm.F1Book1.get_TextSRC(1, x + iUpLeftR, y + 1))
            Next
        Next
        frmHrlyAnForm.F1Book1.Sheet = iCurrentSheet
        For y = 1 To 14
            For x = 0 To 23
                ' Chr(66 + y) gives columns C to P, matching column index y + 2 (3 to 16). Each
                ' source cell lands one column right, at fixed rows 7 to 30.
                sText = "$" & Chr(66 + y) & "$" & CStr(x + 7)
                ' The selection is moved to each cell before it is written, just as it is during
                ' the read.
                frmHrlyAnForm.F1Book1.Selection = CStr(sText)
                frmHrlyAnForm.F1Book1.set_TextSRC(iCurrentSheet, x + 7, y + 2, dFNArray(x, y))
            Next
        Next
' Also reached on normal completion, so the original sheet is restored on both paths.
ABORT_MODULE:
        frmHrlyAnForm.F1Book1.Sheet = iCurrentSheet
    End Sub

End Module
