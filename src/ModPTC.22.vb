Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module ModPTC

    ''' <summary>
    ''' Auto-save preferences, read by SetGlobalAutoSaveVars: Preferences\AutoSave ("1" is on) and
    ''' Preferences\AutoSaveMinutes (minutes between two saves, default 10).
    ''' </summary>
    Public gbAutoSave As Boolean
    Public giAutoSaveMinutes As Short
    Public gdLastAutoSave As Date

    ''' <summary>
    ''' Reads a family file written by SavePTCFile and rebuilds the family: schedule type, labels
    ''' and names, each child's window with its name, age bracket and cells, and for overnight
    ''' schedules the year, transfer times and notes, and the holiday records. The file is read
    ''' whole first; the children are made afterwards through the add-child routines for imported
    ''' or loaded children. A file this reader can't take (no schedule type 1 to 3, no child, a
    ''' record it does not know, or a read error) loads the default labels, makes no child and
    ''' sets mustdefault True.
    ''' </summary>
    Public Sub getdatafromfile(ByVal sFileName As String, ByRef mustdefault As Boolean)
        Dim iFile As Short
        Dim sKey As String
        Dim sVal As String
        Dim s1, s2, s3, s4, s5, s6 As String
        Dim sRest As String
        Dim k As Short
        Dim iSchedType As Short
        Dim sYear As String
        Dim sStartDate As String
        Dim sMomLabel, sDadLabel, sMomName, sDadName, sOtherLabel, sOtherName As String
        Dim sChildName(6) As String
        Dim sChildAge(6) As String
        ' Cells of the three kinds, indexed the way CreateChildFromInput, OVCreateChildFromInput and
        ' CreateHAChildFromInput take them: (child, hour row 1..24, day column 1..14);
        ' (child, month, day); (child, fortnight, hour row 1..24, day column 1..14).
        Dim PTCells(6, 24, 14) As Object
        Dim OVLabels(6, 12, 31) As String
        Dim OVNotes(6, 12, 31) As ChildNoteArray
        Dim HACells(6, 26, 24, 14) As Object
        Dim HolArray() As HolidaySave
        Dim HolIndex As Integer
        Dim bFoundChild As Boolean

        Dim bUseArray As Object
        Dim ChildArray(,) As Object
        Dim HAArray(,,) As Object
        Dim r, c, f As Short
        Dim iRow, iCol, iRowIndex, iColIndex, iMonth As Short
        Dim ptForm As frmPTMainForm
        Dim ovForm As frmPTANNUALForm
        Dim haForm As frmHrlyAnnual
        Dim HS(,) As IncludedAHHolidays
        Dim dStart, dEnd As Date

        writeLogItem("getdatafromfile - " & sFileName, False)

        iSchedType = 0
        sYear = ""
        sStartDate = ""
        ' Records a kind does not write keep the labels and names already set (File > Open sets
        ' the other label and name from Preferences first).
        sMomLabel = gsMOMLABEL.Value
        sDadLabel = gsDADLABEL.Value
        sMomName = gsMOMNAME.Value
        sDadName = gsDADNAME.Value
        sOtherLabel = gsOTHERLABEL.Value
        sOtherName = gsOTHERNAME.Value
        ReDim HolArray(0)

        On Error GoTo BadFile
        iFile = FreeFile()
        FileOpen(iFile, sFileName, OpenMode.Input, OpenAccess.Read)

        ' Each record is a key followed by a number of fields fixed by the key and, for the child
        ' cell records, by the schedule type, which SavePTCFile writes before any child.
        Do While Not EOF(iFile)
            Input(iFile, sKey)
            Select Case sKey
                Case "VERSION", "PROGRAM", "FOOTER", "HEADER", "NUMCHILDREN", "AVGPERCENTMOM", "AVGPERCENTDAD", "AVGPERCENTOTHER"
                    ' Kept for reference only: the children rebuild the family, and the caller
                    ' computes the shares again from their books.
                    Input(iFile, sVal)
                Case "SCHEDULETYPE"
                    Input(iFile, sVal)
                    iSchedType = CShort(sVal)
                Case "MOTHERLABEL"
                    Input(iFile, sMomLabel)
                Case "FATHERLABEL"
                    Input(iFile, sDadLabel)
                Case "MOTHERNAME"
                    Input(iFile, sMomName)
                Case "FATHERNAME"
                    Input(iFile, sDadName)
                Case "OTHERLABEL"
                    Input(iFile, sOtherLabel)
                Case "OTHERNAME"
                    Input(iFile, sOtherName)
                Case "YEAR4REPORT"
                    Input(iFile, sYear)
                Case "STARTDATE"
                    Input(iFile, sStartDate)
                Case "HOLIDAY"
                    ' Written by SaveHolidaySettingsToFile; slot 0 stays empty as in
                    ' PutCurrentHolidayCaseDataIntoArray.
                    HolIndex = UBound(HolArray) + 1
                    ReDim Preserve HolArray(HolIndex)
                    Input(iFile, HolArray(HolIndex).Section)
                    Input(iFile, HolArray(HolIndex).Number)
                    Input(iFile, HolArray(HolIndex).Name)
                    Input(iFile, HolArray(HolIndex).StartDate)
                    Input(iFile, HolArray(HolIndex).EndDate)
                    Input(iFile, HolArray(HolIndex).Include)
                Case Else
                    If Left(sKey, 7) = "HACHILD" Then
                        ' "HACHILDk", fortnight 1..26, hour row 0..23, day column 0..13, label
                        k = CShort(Mid(sKey, 8))
                        Input(iFile, s1)
                        Input(iFile, s2)
                        Input(iFile, s3)
                        Input(iFile, s4)
                        HACells(k, CShort(s1), CShort(s2) + 1, CShort(s3) + 1) = s4
                    ElseIf Left(sKey, 5) = "CHILD" Then
                        sRest = Mid(sKey, 6)
                        If Right(sRest, 4) = "NAME" Then
                            k = CShort(Left(sRest, Len(sRest) - 4))
                            Input(iFile, sChildName(k))
                            bFoundChild = True
                        ElseIf Right(sRest, 3) = "AGE" Then
                            k = CShort(Left(sRest, Len(sRest) - 3))
                            Input(iFile, sChildAge(k))
                        ElseIf iSchedType = 1 Then
                            ' "CHILDk", hour row 0..23, day column 0..13, label
                            k = CShort(sRest)
                            Input(iFile, s1)
                            Input(iFile, s2)
                            Input(iFile, s3)
                            PTCells(k, CShort(s1) + 1, CShort(s2) + 1) = s3
                        ElseIf iSchedType = 2 Then
                            ' "CHILDk", k, month, day, label, transfer time, note
                            k = CShort(sRest)
                            Input(iFile, s1)
                            Input(iFile, s2)
                            Input(iFile, s3)
                            Input(iFile, s4)
                            Input(iFile, s5)
                            Input(iFile, s6)
                            OVLabels(k, CShort(s2), CShort(s3)) = s4
                            OVNotes(k, CShort(s2), CShort(s3)).TransferTime = s5
                            OVNotes(k, CShort(s2), CShort(s3)).NoteText = s6
                        Else
                            GoTo LoadDefaults
                        End If
                    Else
                        ' A record this reader does not know: its field count is unknown too.
                        GoTo LoadDefaults
                    End If
            End Select
        Loop
        FileClose(iFile)

        If iSchedType < 1 Or iSchedType > 3 Or Not bFoundChild Then
            GoTo LoadDefaults
        End If

        ' Errors while building are logged and the next step is tried, as SavePTCFile does.
        On Error GoTo BuildError

        gsMOMLABEL.Value = sMomLabel
        gsDADLABEL.Value = sDadLabel
        gsMOMNAME.Value = sMomName
        gsDADNAME.Value = sDadName
        gsOTHERLABEL.Value = sOtherLabel
        gsOTHERNAME.Value = sOtherName
        gbScheduleType = iSchedType
        bUseArray = True

        Select Case iSchedType
            Case 1 ' two-week hourly
                For k = 1 To 6
                    If sChildName(k) <> "" Then
                        ReDim ChildArray(24, 14)
                        For r = 1 To 24
                            For c = 1 To 14
                                ChildArray(r, c) = PTCells(k, r, c)
                            Next
                        Next
                        ' The age record is the age bracket index, which CreateChildFromInput
                        ' selects as it is when it is no date.
                        CreateChildFromInput(k, sChildName(k), sChildAge(k), bUseArray, ChildArray)
                        ' CreateChildFromInput fills the display book; the data book gets the same
                        ' labels where SavePTCFile and SetToParent address them (active sheet, row
                        ' + 7, column + 3).
                        ptForm = MDIForm1.colDocuments.Item("child" & k & "form")
                        For r = 0 To 23
                            For c = 0 To 13
                                ptForm.F1Book1.set_TextRC(r + 7, c + 3, ChildArray(r + 1, c + 1))
                            Next
                        Next
                        ptForm.F1Book1.Recalc()
                    End If
                Next
                MDIForm1.GetNumberMDIChildren()

            Case 2 ' overnights
                If sYear = "" Then sYear = CStr(Year(Now))
                For k = 1 To 6
                    If sChildName(k) <> "" Then
                        OVCreateChildFromInput(k, sChildName(k), sYear, bUseArray, OVLabels, OVNotes)
                        ' OVCreateChildFromInput sets the year and labels in the display book and
                        ' the times and notes in the data book (sheets 8 and 9). The data book gets
                        ' the year and the labels too, on sheet 2 under each day number, where
                        ' GetOVChildDataArray reads them for SavePTCFile.
                        ovForm = MDIForm1.colDocuments.Item("child" & k & "form")
                        ovForm.F1Book1.set_TextSRC(2, 1, 2, sYear)
                        ovForm.F1Book1.Recalc()
                        iMonth = 1
                        For iRow = 6 To 57 Step 17
                            For iCol = 1 To 17 Step 8
                                For iRowIndex = 1 To 13 Step 2
                                    For iColIndex = 1 To 7
                                        sVal = ovForm.F1Book1.get_TextSRC(2, iRow + iRowIndex, iCol + iColIndex)
                                        If IsNumeric(sVal) Then
                                            ovForm.F1Book1.set_TextSRC(2, iRow + iRowIndex + 1, iCol + iColIndex, OVLabels(k, iMonth, CShort(sVal)))
                                        End If
                                    Next iColIndex
                                Next iRowIndex
                                iMonth = iMonth + 1
                            Next iCol
                        Next iRow
                        ovForm.F1Book1.Recalc()
                    End If
                Next
                MDIForm1.GetNumberMDIChildren()
                If UBound(HolArray) > 0 Then
                    SetHolidayDefNamesonAllChildforms(HolArray)
                End If
                SetHolidaysOnAllChildForms(False)

            Case 3 ' 52-week hourly
                For k = 1 To 6
                    If sChildName(k) <> "" Then
                        ReDim HAArray(26, 24, 14)
                        For f = 1 To 26
                            For r = 1 To 24
                                For c = 1 To 14
                                    HAArray(f, r, c) = HACells(k, f, r, c)
                                Next
                            Next
                        Next
                        ' The start date is saved once, with the first child, and holds for all.
                        HAArray(0, 0, 0) = sStartDate
                        CreateHAChildFromInput(k, HAArray, sChildName(k), sChildAge(k))
                    End If
                Next
                MDIForm1.GetNumberMDIChildren()
                If UBound(HolArray) > 0 Then
                    SetHolidayDefNamesonAll_AH_Childforms(HolArray)
                    ' User-defined holidays are coloured as MDI_AddHAChildForm_ALT does.
                    If IsDate(sStartDate) Then
                        dStart = CDate(sStartDate)
                        dEnd = DateAdd(DateInterval.Day, 364, dStart)
                        ReDim HS(glNumChildren, 0)
                        If Extract_U_HolidaysIntoArray(HolArray, HS, dStart, dEnd) Then
                            SetCellFormatForUDAHHolidaysAllChildforms(HS)
                        End If
                    End If
                    For Each haForm In MDIForm1.colDocuments
                        SetAHUDHolidayColorOnDisplay(haForm, 1, haForm.Combo1.SelectedIndex + 2)
                    Next
                End If
        End Select

        Exit Sub

BuildError:
        writeLogItem("getdatafromfile - error " & Err.Number & " - " & Err.Description, False)
        Resume Next

BadFile:
        writeLogItem("getdatafromfile - unreadable file - error " & Err.Number & " - " & Err.Description, False)
        Resume LoadDefaults

LoadDefaults:
        On Error Resume Next
        FileClose(iFile)
        ' The labels and names File > New gives a two-week hourly family.
        gsMOMLABEL.Value = "M"
        gsDADLABEL.Value = "F"
        gsMOMNAME.Value = "Mother"
        gsDADNAME.Value = "Father"
        gsOTHERLABEL.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERLABEL", "G")
        gsOTHERNAME.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERNAME", "Third Party")
        mustdefault = True
    End Sub

    ''' <summary>
    ''' Appends the family's holiday choices to the open family file iFree, one record a holiday:
    ''' "HOLIDAY", section, number, name, start date, end date, include. getdatafromfile reads them
    ''' back. bm is filled from index 1 (PutCurrent(OV)HolidayCaseDataIntoArray).
    ''' </summary>
    Public Sub SaveHolidaySettingsToFile(ByVal iFree As Short, ByRef bm() As HolidaySave)
        Dim i As Integer
        writeLogItem("SaveHolidaySettingsToFile", False)
        For i = 1 To UBound(bm)
            ' A date left unset is Nothing, which WriteLine would write as an error field; & ""
            ' writes it as an empty string.
            WriteLine(iFree, "HOLIDAY", bm(i).Section & "", bm(i).Number, bm(i).Name & "", bm(i).StartDate & "", bm(i).EndDate & "", bm(i).Include)
        Next
    End Sub

    ''' <summary>
    ''' Keeps the recent-file list: FILELIST\File1..File8 (newest first) and FILELIST\Currentfile,
    ''' the File menu items mnuFile1(1..8) and the file name in the title. An empty name clears the
    ''' current file and leaves the list as it is.
    ''' </summary>
    Public Sub PTfilelistmanage(ByVal sFileName As String, ByRef frm As MDIForm1)
        Dim sVersion As String
        Dim sList(8) As String
        Dim i, j As Short

        writeLogItem("PTfilelistmanage - " & sFileName, False)
        sVersion = Get_sVersion()
        For i = 1 To 8
            sList(i) = GetSetting(sVersion, "FILELIST", "File" & i, "")
        Next

        SaveSetting(sVersion, "FILELIST", "Currentfile", sFileName)
        If sFileName <> "" Then
            ' The file moves to the top; an older entry of it, or else the oldest entry, drops out.
            j = 8
            For i = 1 To 8
                If sList(i) = sFileName Then
                    j = i
                    Exit For
                End If
            Next
            For i = j To 2 Step -1
                sList(i) = sList(i - 1)
            Next
            sList(1) = sFileName
            For i = 1 To 8
                SaveSetting(sVersion, "FILELIST", "File" & i, sList(i))
            Next
            frm.Text = My.Application.Info.Title & "  -  " & sFileName
        Else
            frm.Text = My.Application.Info.Title
        End If

        For i = 1 To 8
            frm.mnuFile1(i).Text = "&" & i & " " & sList(i)
            frm.mnuFile1(i).Visible = (sList(i) <> "")
        Next
    End Sub

    ''' <summary>
    ''' Opens recent-file slot Index (1 to 8) as File > Open does: the open family is closed first
    ''' (its save prompt may cancel), then OpenPTfile loads the file.
    ''' </summary>
    Public Sub recallrecentfile(ByVal Index As Short)
        Dim sFileName As String
        Dim glCurrentNumChildren As Integer
        Dim chrecord As System.Windows.Forms.Form
        Dim oPTform As frmPTMainForm
        Dim oPTANNUALForm As frmPTANNUALForm
        Dim oPTAHForm As frmHrlyAnnual

        writeLogItem("recallrecentfile - index = " & Index, False)
        sFileName = GetSetting(Get_sVersion(), "FILELIST", "File" & Index, "")
        If sFileName = "" Then Exit Sub

        MDIForm1.GetNumberMDIChildren()
        glCurrentNumChildren = glNumChildren
        If glNumChildren <> 0 Or MDIForm1.MdiChildren.Length <> 0 Then
            gbREMOVECHILD = False
            On Error Resume Next
            MDIForm1.ActiveMdiChild.Close()
            For Each chrecord In MDIForm1.MdiChildren
                chrecord.Close()
            Next
            MDIForm1.GetNumberMDIChildren()
            System.Windows.Forms.Application.DoEvents()
        End If
        If gbCANCEL = True Then
            gbCANCEL = False
            Exit Sub
        End If
        If glCurrentNumChildren <> glNumChildren Or glNumChildren = 0 Then
            gsUSEOTHERNAME = True
            gsOTHERLABEL.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERLABEL", "G")
            gsOTHERNAME.Value = GetSetting(Get_sVersion(), "Preferences", "OTHERNAME", "Third Party")
            OpenPTfile(sFileName)
            MDIForm1.GetNumberMDIChildren()
            Select Case gbScheduleType
                Case 1
                    For Each oPTform In MDIForm1.colDocuments
                        oPTform.DisplayF1Book.AllowInCellEditing = False
                    Next
                Case 2
                    For Each oPTANNUALForm In MDIForm1.colDocuments
                        oPTANNUALForm.DisplayF1Book.AllowInCellEditing = False
                    Next
                Case 3
                    For Each oPTAHForm In MDIForm1.colDocuments
                        oPTAHForm.DisplayF1Book.AllowInCellEditing = False
                    Next
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reads the auto-save preferences of application sSection into the globals and runs
    ''' MDIForm1.Timer1 (every 30 seconds) while auto-save is on.
    ''' </summary>
    Public Sub SetGlobalAutoSaveVars(ByVal sSection As String)
        writeLogItem("SetGlobalAutoSaveVars", False)
        gbAutoSave = (GetSetting(sSection, "Preferences", "AutoSave", "0") = "1")
        giAutoSaveMinutes = CShort(Val(GetSetting(sSection, "Preferences", "AutoSaveMinutes", "10")))
        gdLastAutoSave = Now
        MDIForm1.Timer1.Enabled = gbAutoSave
    End Sub

    ''' <summary>
    ''' Called by Timer1: saves a changed family to its current file once AutoSaveMinutes have
    ''' passed since the last auto-save. A family never saved (no current file) and a trial install,
    ''' which cannot save, are left alone.
    ''' </summary>
    Public Sub DoAutoSave(ByVal sVersion As String)
        If Not gbAutoSave Or Not gbDataChanged Then Exit Sub
        If gsInstallType = cEVALUATIONINSTALL Then Exit Sub
        If DateDiff(DateInterval.Minute, gdLastAutoSave, Now) < giAutoSaveMinutes Then Exit Sub
        MDIForm1.GetNumberMDIChildren()
        If glNumChildren = 0 Then Exit Sub
        If GetSetting(sVersion, "FILELIST", "Currentfile", "") = "" Then Exit Sub
        writeLogItem("DoAutoSave", False)
        SavePTCFile(True)
        gdLastAutoSave = Now
    End Sub

End Module
