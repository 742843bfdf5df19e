' Gathers holiday lists into HolidaySave arrays from three sources: the holiday form's controls, a
' holiday sheet inside one of two case workbooks, or a sequential text file. It also writes Jewish
' holiday dates for a year from JewishCalendar into named cells of a case workbook. Every array
' builder resets the array to a single element and grows it by one per entry, so element 0 stays
' empty and real entries start at index 1. The workbook routines switch F1Book1 to the sheet they
' need and restore the caller's sheet afterwards.
Option Strict Off
Option Explicit On

Partial Module modHolidays

    ''' <summary>
    ''' Flattens the holiday form into one array, section by section, in this fixed order: N (14
    ''' rows), CH (2), J (8), I (2), F (8), U (12). That makes 46 entries at indices 1 to 46. Number
    ''' restarts at 1 in each section, so an entry is identified by Section plus Number, not by its
    ''' array index.
    ''' </summary>
    Public Sub PutHolidayFormDataIntoArray(ByRef HolidaySaveArray() As HolidaySave)
        Dim HolName As Object
        Dim HolIndex As Integer
        Dim ArrayIndx As Integer

        ' Discards any earlier contents of the array. The single empty slot at index 0 is never
        ' filled.
        ReDim HolidaySaveArray(0)

        HolName = "N"
        For ArrayIndx = 0 To 13
            ' Grows the array by one each pass, so the new entry's index is always the last one.
            ' The first national holiday lands at 1, and the first CH entry at 15.
            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)
            HolidaySaveArray(HolIndex).Number = ArrayIndx + 1
            HolidaySaveArray(HolIndex).Section = HolName
            HolidaySaveArray(HolIndex).Name = frmHolidays.lblNatHolName(ArrayIndx).Text
            ' National, Christian, Jewish and Islamic rows show one date label each, so that text
            ' is used as both start and end date.
            HolidaySaveArray(HolIndex).StartDate = frmHolidays.lblNatHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).EndDate = frmHolidays.lblNatHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).Include = frmHolidays.chkNatHolInclude(ArrayIndx).CheckState
        Next ArrayIndx

        HolName = "CH"
        For ArrayIndx = 0 To 1
            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)
            HolidaySaveArray(HolIndex).Number = ArrayIndx + 1
            HolidaySaveArray(HolIndex).Section = HolName
            HolidaySaveArray(HolIndex).Name = frmHolidays.lblRelChriHolName(ArrayIndx).Text
            HolidaySaveArray(HolIndex).StartDate = frmHolidays.lblRelChriHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).EndDate = frmHolidays.lblRelChriHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).Include = frmHolidays.chkRelChriInclude(ArrayIndx).CheckState
        Next ArrayIndx

        HolName = "J"
        For ArrayIndx = 0 To 7
            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)
            HolidaySaveArray(HolIndex).Number = ArrayIndx + 1
            HolidaySaveArray(HolIndex).Section = HolName
            HolidaySaveArray(HolIndex).Name = frmHolidays.lblRelJewHolName(ArrayIndx).Text
            HolidaySaveArray(HolIndex).StartDate = frmHolidays.lblRelJewHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).EndDate = frmHolidays.lblRelJewHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).Include = frmHolidays.chkRelJewInclude(ArrayIndx).CheckState
        Next ArrayIndx

        HolName = "I"
        For ArrayIndx = 0 To 1
            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)
            HolidaySaveArray(HolIndex).Number = ArrayIndx + 1
            HolidaySaveArray(HolIndex).Section = HolName
            HolidaySaveArray(HolIndex).Name = frmHolidays.lblRelIslaHolName(ArrayIndx).Text
            HolidaySaveArray(HolIndex).StartDate = frmHolidays.lblRelIslaHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).EndDate = frmHolidays.lblRelIslaHolDate(ArrayIndx).Text
            HolidaySaveArray(HolIndex).Include = frmHolidays.chkRelIslaInclude(ArrayIndx).CheckState
        Next ArrayIndx

        HolName = "F"
        For ArrayIndx = 0 To 7
            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)
            HolidaySaveArray(HolIndex).Number = ArrayIndx + 1
            HolidaySaveArray(HolIndex).Section = HolName
            HolidaySaveArray(HolIndex).Name = frmHolidays.txtFamHolName(ArrayIndx).Text
            ' Family rows have only a start box, and it supplies both dates. Text that is not a
            ' valid date stores "-" in both fields, so blank rows still produce an entry.
            If IsDate(frmHolidays.gtFamStartDate(ArrayIndx).Text) Then
                HolidaySaveArray(HolIndex).StartDate = CDate(frmHolidays.gtFamStartDate(ArrayIndx).Text)
                HolidaySaveArray(HolIndex).EndDate = CDate(frmHolidays.gtFamStartDate(ArrayIndx).Text)
            Else
                HolidaySaveArray(HolIndex).StartDate = "-"
                HolidaySaveArray(HolIndex).EndDate = "-"
            End If
            HolidaySaveArray(HolIndex).Include = frmHolidays.chkFamInclude(ArrayIndx).CheckState
        Next ArrayIndx

        HolName = "U"
        For ArrayIndx = 0 To 11
            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)
            HolidaySaveArray(HolIndex).Number = ArrayIndx + 1
            HolidaySaveArray(HolIndex).Section = HolName
            HolidaySaveArray(HolIndex).Name = frmHolidays.txtUDHolName(ArrayIndx).Text
            ' User-defined rows have separate start and end boxes, each checked on its own. A
            ' valid start with a blank end stores the start date and "-" as the end.
            If IsDate(frmHolidays.gtUDStartDate(ArrayIndx).Text) Then
                HolidaySaveArray(HolIndex).StartDate = CDate(frmHolidays.gtUDStartDate(ArrayIndx).Text)
            Else
                HolidaySaveArray(HolIndex).StartDate = "-"
            End If
            If IsDate(frmHolidays.gtUDEndDate(ArrayIndx).Text) Then
                HolidaySaveArray(HolIndex).EndDate = CDate(frmHolidays.gtUDEndDate(ArrayIndx).Text)
            Else
                HolidaySaveArray(HolIndex).EndDate = "-"
            End If
            HolidaySaveArray(HolIndex).Include = frmHolidays.chkUDInclude(ArrayIndx).CheckState
        Next ArrayIndx
    End Sub
    ''' <summary>
    ''' Reads rows 3 to 48 of a holiday sheet in the annual case workbook into the array, giving 46
    ''' entries at indices 1 to 46. nType chooses the layout. Value 2 uses sheet 5 with start, end
    ''' and include in columns 4, 5 and 6. Value 3 uses sheet 9 with everything shifted one column
    ''' right, to 5, 6 and 7. Any other nType returns at once and leaves both the array and the
    ''' active sheet unchanged.
    ''' </summary>
    Public Sub PutCurrentOVHolidayCaseDataIntoArray(ByRef HolidaySaveArray() As HolidaySave, ByRef CaseForm As frmPTANNUALForm, ByRef nType As Integer)

        ' With Resume Next as the handler, a failing cell read or conversion skips only that
        ' statement. The loop keeps going and the field keeps its previous or default value.
        On Error GoTo PutCurrentOVHolidayCaseDataIntoArray_error
        Dim HolIndex As Integer, ArrayIndx As Integer, SheetIndex As Integer, lActiveSheet As Integer
        Dim strTemp As String, nSheet As Integer, nIncAddt As Integer

        ' The caller's sheet is saved before switching so it can be restored after the loop.
        If nType = 2 Then
            lActiveSheet = CaseForm.F1Book1.Sheet
            nSheet = 5 : CaseForm.F1Book1.Sheet = nSheet : nIncAddt = 0
        ElseIf nType = 3 Then
            lActiveSheet = CaseForm.F1Book1.Sheet
            nSheet = 9 : CaseForm.F1Book1.Sheet = nSheet : nIncAddt = 1
        Else
            GoTo PutCurrentOVHolidayCaseDataIntoArray_exit
        End If

        ReDim HolidaySaveArray(0)

        For ArrayIndx = 3 To 48

            ' Row and Col are set before each read so the control's current cell follows the cell
            ' being read. get_TextSRC still gets sheet, row and column explicitly.
            CaseForm.F1Book1.Row = ArrayIndx

            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)

            ' Number is assigned straight from the cell text, relying on implicit conversion with
            ' Option Strict Off. The hourly version wraps the same value in Val.
            CaseForm.F1Book1.Col = 2 : HolidaySaveArray(HolIndex).Number = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 2)
            CaseForm.F1Book1.Col = 1 : HolidaySaveArray(HolIndex).Section = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 1)
            CaseForm.F1Book1.Col = 3 : HolidaySaveArray(HolIndex).Name = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 3)

            ' nIncAddt shifts the date and include columns. For nType 3, start is read from column
            ' 4 + 1 = 5, end from 6 and include from 7.
            CaseForm.F1Book1.Col = 4 + nIncAddt : strTemp = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 4 + nIncAddt)
            ' A numeric cell text is read as an OLE Automation date serial through FromOADate.
            ' Other text that parses as a date goes through CDate. Text that is neither leaves
            ' StartDate unassigned for this entry.
            If IsNumeric(strTemp) Or IsDate(strTemp) Then HolidaySaveArray(HolIndex).StartDate = If(IsNumeric(strTemp), DateTime.FromOADate(Val(strTemp)), CDate(strTemp))
            CaseForm.F1Book1.Col = 5 + nIncAddt : strTemp = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 5 + nIncAddt)
            If IsNumeric(strTemp) Or IsDate(strTemp) Then HolidaySaveArray(HolIndex).EndDate = If(IsNumeric(strTemp), DateTime.FromOADate(Val(strTemp)), CDate(strTemp))
            CaseForm.F1Book1.Col = 6 + nIncAddt : HolidaySaveArray(HolIndex).Include = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 6 + nIncAddt)

        Next ArrayIndx

        ' Puts back the sheet that was active on entry. The early-exit path never changed the
        ' sheet, so it skips this.
        CaseForm.F1Book1.Sheet = lActiveSheet

PutCurrentOVHolidayCaseDataIntoArray_exit:
        Exit Sub

PutCurrentOVHolidayCaseDataIntoArray_error:
        Resume Next

    End Sub
    ''' <summary>
    ''' Same row, column and sheet rules as the annual case version, but reads from the hourly
    ''' annual workbook. nType 2 uses sheet 5 and columns 4 to 6. nType 3 uses sheet 9 and columns 5
    ''' to 7. Any other value leaves everything unchanged.
    ''' </summary>
    Public Sub PutCurrentHolidayCaseDataIntoArray(ByRef HolidaySaveArray() As HolidaySave, ByRef CaseForm As frmHrlyAnnual, ByRef nType As Integer)

        On Error GoTo PutCurrentHolidayCaseDataIntoArray_error
        Dim HolIndex As Integer, ArrayIndx As Integer, SheetIndex As Integer, lActiveSheet As Integer, nSheet As Integer
        Dim strTemp As String, nIncAddt As Integer

        If nType = 2 Then
            lActiveSheet = CaseForm.F1Book1.Sheet
            nSheet = 5 : CaseForm.F1Book1.Sheet = nSheet : nIncAddt = 0
        ElseIf nType = 3 Then
            lActiveSheet = CaseForm.F1Book1.Sheet
            nSheet = 9 : CaseForm.F1Book1.Sheet = nSheet : nIncAddt = 1
        Else
            GoTo PutCurrentHolidayCaseDataIntoArray_exit
        End If

        ReDim HolidaySaveArray(0)

        For ArrayIndx = 3 To 48

            CaseForm.F1Book1.Row = ArrayIndx

            HolIndex = UBound(HolidaySaveArray) + 1
            ReDim Preserve HolidaySaveArray(HolIndex)

            ' Val turns the section number text into a number and yields 0 for empty or
            ' non-numeric text, so a blank cell gives Number 0 instead of a conversion error.
            CaseForm.F1Book1.Col = 2 : HolidaySaveArray(HolIndex).Number = Val(CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 2))
            CaseForm.F1Book1.Col = 1 : HolidaySaveArray(HolIndex).Section = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 1)
            CaseForm.F1Book1.Col = 3 : HolidaySaveArray(HolIndex).Name = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 3)

            CaseForm.F1Book1.Col = 4 + nIncAddt : strTemp = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 4 + nIncAddt)
            ' Dates are parsed exactly as in the annual case version. Serial numbers go through
            ' FromOADate, date text through CDate, and anything else leaves StartDate unset.
            If IsNumeric(strTemp) Or IsDate(strTemp) Then HolidaySaveArray(HolIndex).StartDate = If(IsNumeric(strTemp), DateTime.FromOADate(Val(strTemp)), CDate(strTemp))
            CaseForm.F1Book1.Col = 5 + nIncAddt : strTemp = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 5 + nIncAddt)
            If IsNumeric(strTemp) Or IsDate(strTemp) Then HolidaySaveArray(HolIndex).EndDate = If(IsNumeric(strTemp), DateTime.FromOADate(Val(strTemp)), CDate(strTemp))
            CaseForm.F1Book1.Col = 6 + nIncAddt : HolidaySaveArray(HolIndex).Include = CaseForm.F1Book1.get_TextSRC(nSheet, ArrayIndx, 6 + nIncAddt)

        Next ArrayIndx

        CaseForm.F1Book1.Sheet = lActiveSheet

PutCurrentHolidayCaseDataIntoArray_exit:
        Exit Sub

PutCurrentHolidayCaseDataIntoArray_error:
        Resume Next

    End Sub
    ''' <summary>
    ''' Loads a holiday list from a sequential text file. Each record holds six fields in this
    ''' order: section, number, name, start date, end date, include. Entries go to indices 1 upward
    ''' in file order. A missing file or empty name skips reading and leaves only the empty slot 0.
    ''' </summary>
    Public Function GetHolidaysFromFileAndPopulateHolArray(ByRef sFilename As String, ByRef HolidaySaveArray() As HolidaySave) As Boolean

        On Error GoTo GetHolidaysFromFileAndPopulateHolArray_error
        Dim nIndex As Object, nFileNo As Integer
        Dim arySection As Object, nNumber As Integer, sName As String, nInclude As Integer, sStartDate As String, sEndDate As String

        Dim sCurrentYear As String
        ' The current year is fetched here.
        sCurrentYear = getCurrentYear()

        nIndex = 0

        ReDim HolidaySaveArray(0)
        ' The result starts False and is set True once the read block finishes.
        GetHolidaysFromFileAndPopulateHolArray = False

        ' Dir returns an empty string when no file matches, so both a missing file and an empty
        ' name skip the read block.
        If Dir(sFilename) <> "" And sFilename <> "" Then
            nFileNo = FreeFile()
            FileOpen(nFileNo, sFilename, OpenMode.Input)
            Do While Not EOF(nFileNo)
                ' Input reads one delimited field per call, so the six calls must match the field
                ' order the file was written in. A record with fewer fields falls through to the
                ' error handler.
                Input(nFileNo, arySection)
                Input(nFileNo, nNumber)
                Input(nFileNo, sName)
                Input(nFileNo, sStartDate)
                Input(nFileNo, sEndDate)
                Input(nFileNo, nInclude)
                ' nIndex stays equal to the new upper bound, because it starts at 0 and grows in
                ' step with the ReDim. The first record goes to index 1.
                nIndex = nIndex + 1
                ReDim Preserve HolidaySaveArray(UBound(HolidaySaveArray) + 1)
                HolidaySaveArray(nIndex).Number = nNumber
                HolidaySaveArray(nIndex).Section = arySection
                HolidaySaveArray(nIndex).Name = sName
                ' Dates are stored as the raw text from the file, such as "-" for an undated
                ' entry, with no parsing here.
                HolidaySaveArray(nIndex).StartDate = sStartDate
                HolidaySaveArray(nIndex).EndDate = sEndDate
                HolidaySaveArray(nIndex).Include = nInclude
            Loop
            FileClose(nFileNo)
        End If

        GetHolidaysFromFileAndPopulateHolArray = True

GetHolidaysFromFileAndPopulateHolArray_exit:
        Exit Function

GetHolidaysFromFileAndPopulateHolArray_error:
        ' Writes the error number and description to the log and clears the result. Resume Next
        ' then carries on with the statement after the one that failed.
        writeLogItem(Err.Number & " - " & Err.Description, False)
        GetHolidaysFromFileAndPopulateHolArray = False
        Resume Next

    End Function

    ''' <summary>
    ''' Writes the Gregorian dates of eight Jewish holidays for a year into named cells of the
    ''' annual case workbook. Each holiday fills its J1 to J8 START and END cells with the same
    ''' date. With nYear left at 0, the current year is used.
    ''' </summary>
    Public Sub SetJewishHolidays(ByRef tempform As frmPTANNUALForm, Optional ByRef nYear As Short = 0)
        'UPGRADE_WARNING: Couldn't resolve default property of object tempform.F1Book1.Sheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim LastSheet As Integer, yr As Short, suffix As String
        Dim oJewishCalendar As JewishCalendar = New JewishCalendar
        ' Any error jumps to EndSub, which still restores the sheet that was active on entry.
        On Error GoTo EndSub
        LastSheet = tempform.F1Book1.Sheet
        If nYear > 0 Then
            yr = nYear
            ' suffix is empty in both branches, so the names resolve to plain forms such as
            ' J1START and J1END.
            suffix = ""
        Else
            yr = getCurrentYear
            suffix = ""
        End If
        ' The year must be set before the holiday properties are read, because every date below is
        ' taken from this calendar object.
        oJewishCalendar.GregorianYear = yr
        ' Selection picks a cell by the name built from prefix, suffix and START or END. The
        ' following Entry writes the date into that cell. The order J1 Purim through J8 Shabuoth
        ' fixes which named cell gets which holiday.
        tempform.F1Book1.Selection = "J1" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Purim
        tempform.F1Book1.Selection = "J1" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.Purim
        tempform.F1Book1.Selection = "J2" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.RoshHashanah
        tempform.F1Book1.Selection = "J2" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.RoshHashanah
        tempform.F1Book1.Selection = "J3" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.YomKippur
        tempform.F1Book1.Selection = "J3" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.YomKippur
        tempform.F1Book1.Selection = "J4" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Chanukkah
        tempform.F1Book1.Selection = "J4" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.Chanukkah
        tempform.F1Book1.Selection = "J5" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Passover
        tempform.F1Book1.Selection = "J5" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.Passover
        tempform.F1Book1.Selection = "J6" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.SimhathTorah
        tempform.F1Book1.Selection = "J6" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.SimhathTorah
        tempform.F1Book1.Selection = "J7" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Sukkoth
        tempform.F1Book1.Selection = "J7" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.Sukkoth
        tempform.F1Book1.Selection = "J8" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Shabuoth
        tempform.F1Book1.Selection = "J8" & suffix & "END"
        tempform.F1Book1.Entry = oJewishCalendar.Shabuoth
        ' The INCLUDE cells are selected one after another with no Entry written, so their
        ' contents stay as they were.
        tempform.F1Book1.Selection = "J1" & suffix & "INCLUDE"
        tempform.F1Book1.Selection = "J2" & suffix & "INCLUDE"
        tempform.F1Book1.Selection = "J3" & suffix & "INCLUDE"
        tempform.F1Book1.Selection = "J4" & suffix & "INCLUDE"
        tempform.F1Book1.Selection = "J5" & suffix & "INCLUDE"
        tempform.F1Book1.Selection = "J6" & suffix & "INCLUDE"
        tempform.F1Book1.Selection = "J7" & suffix & "INCLUDE"
        tempform.F1Book1.Selection = "J8" & suffix & "INCLUDE"
        tempform.F1Book1.Sheet = LastSheet
        Exit Sub
EndSub:
        tempform.F1Book1.Sheet = LastSheet
        Exit Sub

    End Sub
    ''' <summary>
    ''' Hourly workbook version of the Jewish holiday writer. The names depend on gbScheduleType.
    ''' When it is 3, only START cells are written, using suffix A for the current year (nYear 0) or
    ''' B for an explicit year. For example, nYear 0 selects J1ASTART. For any other schedule type,
    ''' plain START and END cells both get the date.
    ''' </summary>
    Public Sub SetAHJewishHolidays(ByRef tempform As frmHrlyAnnual, Optional ByRef nYear As Short = 0)
        'UPGRADE_WARNING: Couldn't resolve default property of object tempform.F1Book1.Sheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim LastSheet As Integer, yr As Short, suffix As String
        Dim oJewishCalendar As JewishCalendar = New JewishCalendar
        LastSheet = tempform.F1Book1.Sheet
        ' The sheet is captured before the handler is installed, and EndSub puts it back on any
        ' later error.
        On Error GoTo EndSub
        If nYear > 0 Then
            yr = nYear
            If gbScheduleType = 3 Then
                suffix = "B"
            Else
                suffix = ""
            End If
        Else
            yr = getCurrentYear
            If gbScheduleType = 3 Then
                suffix = "A"
            Else
                suffix = ""
            End If
        End If
        ' The Gregorian year must be set before reading holiday dates from the calendar.
        oJewishCalendar.GregorianYear = yr
        tempform.F1Book1.Selection = "J1" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Purim
        ' For schedule types other than 3, the END cell gets the same date as START. For type 3,
        ' END cells are never written here.
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J1END"
            tempform.F1Book1.Entry = oJewishCalendar.Purim
        End If
        tempform.F1Book1.Selection = "J2" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.RoshHashanah
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J2END"
            tempform.F1Book1.Entry = oJewishCalendar.RoshHashanah
        End If
        tempform.F1Book1.Selection = "J3" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.YomKippur
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J3END"
            tempform.F1Book1.Entry = oJewishCalendar.YomKippur
        End If
        tempform.F1Book1.Selection = "J4" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Chanukkah
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J4END"
            tempform.F1Book1.Entry = oJewishCalendar.Chanukkah
        End If
        tempform.F1Book1.Selection = "J5" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Passover
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J5END"
            tempform.F1Book1.Entry = oJewishCalendar.Passover
        End If
        tempform.F1Book1.Selection = "J6" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.SimhathTorah
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J6END"
            tempform.F1Book1.Entry = oJewishCalendar.SimhathTorah
        End If
        tempform.F1Book1.Selection = "J7" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Sukkoth
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J7END"
            tempform.F1Book1.Entry = oJewishCalendar.Sukkoth
        End If
        tempform.F1Book1.Selection = "J8" & suffix & "START"
        tempform.F1Book1.Entry = oJewishCalendar.Shabuoth
        If gbScheduleType <> 3 Then
            tempform.F1Book1.Selection = "J8END"
            tempform.F1Book1.Entry = oJewishCalendar.Shabuoth
        End If
        ' Restores the caller's sheet on the normal path. EndSub does the same after an error.
        tempform.F1Book1.Sheet = LastSheet
        Exit Sub
EndSub:
        tempform.F1Book1.Sheet = LastSheet
        Exit Sub

    End Sub

End Module
