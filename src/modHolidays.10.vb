Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module modHolidays
	
    Function Extract_U_HolidaysIntoArray(ByRef HolidaySaveArray() As ModPTC.HolidaySave, ByRef UHolidays(,) As ModPTC.IncludedAHHolidays, ByRef dStartDdate As Date, ByRef dEndDate As Date) As Boolean

        ' This function takes the saved holiday array and extracts
        ' the ones with UserDefined value then strips out all dates that aren't in this report
        ' EXAMPLE
        ' Default holidays {Christmas,New Year's Day 12/28-01/02/1997,Fourth of July}

        ' Saved Holidays {Columbus Day - not included,Christmas, Washington's Birthday}
        ' UDHoldiayArray will save Christmas from 12/28-01/02/1997 excluding hols already been defined to that child
        ' in this instance Christmas will be stored for all except child 1 (Dad) for 12/21 and 12/25

        On Error GoTo ErrorEncountered
        Dim i As Integer
        Dim x As Integer
        Dim dDate As Date
        Extract_U_HolidaysIntoArray = False
        Dim Days As Integer
        Dim D As Integer
        Dim pp As Integer
        Dim j As Integer
        Dim iHolChk As Boolean

        ' ReDim Preserve can only resize the last dimension. This keeps every child row but cuts
        ' each row to column 0, which keeps its old contents. New days are appended from column 1
        ' on.
        ReDim Preserve UHolidays(VB.UBound(UHolidays, 1), 0)
        DebugPrintMainHolidayArray(HolidaySaveArray)
        DebugPrintHolidayArray(UHolidays)


        'for each of holidays
        For i = 0 To VB.UBound(HolidaySaveArray)
            ' if its a user defined holiday and marked included
            If HolidaySaveArray(i).Section = "U" And HolidaySaveArray(i).Include = ModPTC.eYesNo.Yes Then
                ' if the holiday starte before the end of this
                If CDate(HolidaySaveArray(i).EndDate) >= dStartDdate And CDate(HolidaySaveArray(i).StartDate) <= dEndDate Then


                    ' Expand the date range so that we get every
                    ' day of the holiday {and it's not in the list}
                    ' First Strip Days off of Start Date if it's
                    ' not in dEndDate - dStartDate

                    Days = DateDiff(DateInterval.Day, CDate(HolidaySaveArray(i).StartDate), CDate(HolidaySaveArray(i).EndDate))

                    For D = 0 To Days
                        ' make a holiday Date
                        dDate = DateAdd(DateInterval.Day, D, CDate(HolidaySaveArray(i).StartDate))
                        If dDate <= dEndDate And dDate >= dStartDdate Then ' and a Holiday
                            ' Does it appear in the 'saved' list?
                            ' Then it's not included
                            iHolChk = False
                            ' A day is skipped if it equals the start date of an included non-U
                            ' holiday, or if it already sits in row 1 of UHolidays. Only the start
                            ' date of those other holidays is compared, not their whole range. The
                            ' row 1 check runs only inside this branch, so it needs at least one
                            ' included non-U holiday with a valid start date.
                            For pp = 0 To VB.UBound(HolidaySaveArray)
                                ' check for dups in U-list only if any of
                                ' them exist AND if the previous one had a
                                ' valid 'included value keep that one and don't
                                ' overlay it.
                                If HolidaySaveArray(pp).Section <> "U" And HolidaySaveArray(pp).Include = ModPTC.eYesNo.Yes Then
                                    If IsDate(HolidaySaveArray(pp).StartDate) Then
                                        If CDate(HolidaySaveArray(pp).StartDate) <> dDate Then
                                            For j = 0 To UBound(UHolidays, 2)
                                                ' Every row gets the same date and name below, so
                                                ' row 1 stands for all children.
                                                If IsDate(UHolidays(1, j).HolidayDate) Then
                                                    ' Exit For leaves only the j loop. iHolChk stays
                                                    ' True, so the pp loop carries on but the day is
                                                    ' still skipped.
                                                    If CDate(UHolidays(1, j).HolidayDate) = dDate Then iHolChk = True : Exit For
                                                End If
                                            Next j
                                        Else
                                            iHolChk = True : Exit For
                                        End If
                                    End If
                                End If
                            Next pp
                            If iHolChk = False Then  ' not a previously defined from the original maybe it's a holiday already extracted?

                                ' The array grows before the write, so each new day goes into a
                                ' fresh last column and column 0 is never written by this loop.
                                ReDim Preserve UHolidays(UBound(UHolidays, 1), UBound(UHolidays, 2) + 1)
                                ' The same date and name go to every child row, row 0 included;
                                ' per-child hours are filled in later from the worksheets.
                                For x = 0 To UBound(UHolidays, 1)
                                    UHolidays(x, UBound(UHolidays, 2)).HolidayDate = CStr(dDate)
                                    UHolidays(x, UBound(UHolidays, 2)).HolidayName = HolidaySaveArray(i).Name
                                Next x
                            End If
                        End If
                    Next D
                End If
            End If
        Next i
        ' Column 0 is never filled here, so UBound above 0 means at least one day was appended.
        If UBound(UHolidays, 2) > 0 Then
            Extract_U_HolidaysIntoArray = True
        End If
        DebugPrintHolidayArray(UHolidays)
        Exit Function

ErrorEncountered:
        ' Any error lands here and returns False, such as CDate on a StartDate or EndDate that is
        ' not a date. UHolidays keeps whatever was appended before the error.
        Extract_U_HolidaysIntoArray = False
        Exit Function


    End Function

    Function Extract_OVUD_HolidaysIntoArray(ByRef HolidaySaveArray() As ModPTC.HolidaySave, ByRef UHolidays(,) As ModPTC.IncludedOVUDHolidays, ByRef dStartDdate As Date, ByRef dEndDate As Date) As Boolean

        ' *****************************************************************
        ' "ExtractHolidaysIntoArray" Function takes the saved holiday array and extracts
        ' the ones marked 'U' (for User Defined) then strips out all dates that aren't in this report.
        '
        ' For example:
        ' Default holidays {Christmas, New Year's Day 12/28-01/02/1997, Fourth of July}
        ' Saved Holidays {Columbus Day - not included, Christmas, Washington's Birthday}
        ' This function will save Christmas from 12/28-01/02/1997 excluding
        ' dates already been defined for a child.
        ' In this instance Christmas will be stored for all children except child 1 (Dad)
        ' for 12/21 and 12/25
        ' *****************************************************************

        On Error GoTo ErrorEncountered
        Dim i As Integer
        Dim x As Integer
        Dim dDate As Date
        Extract_OVUD_HolidaysIntoArray = False
        Dim Days As Integer
        Dim D As Integer
        Dim pp As Integer
        Dim j As Integer
        Dim iHolChk As Boolean

        ReDim Preserve UHolidays(VB.UBound(UHolidays, 1), 0)
        DebugPrintMainHolidayArray(HolidaySaveArray)
        DebugPrintOVHolidayArray(UHolidays)


        'for each of holidays
        For i = 0 To VB.UBound(HolidaySaveArray)
            ' if its a user defined holiday and marked included
            If HolidaySaveArray(i).Section = "U" And HolidaySaveArray(i).Include = ModPTC.eYesNo.Yes Then
                ' if the holiday starts before the end of this
                If CDate(HolidaySaveArray(i).EndDate) >= dStartDdate And CDate(HolidaySaveArray(i).StartDate) <= dEndDate Then


                    ' Expand the date range so that we get every
                    ' day of the holiday {and it's not in the list}
                    ' First Strip Days off of Start Date if it's
                    ' not in dEndDate - dStartDate

                    Days = DateDiff(DateInterval.Day, CDate(HolidaySaveArray(i).StartDate), CDate(HolidaySaveArray(i).EndDate))

                    For D = 0 To Days
                        ' make a holiday Date
                        dDate = DateAdd(DateInterval.Day, D, CDate(HolidaySaveArray(i).StartDate))
                        ' The holiday may start before dStartDdate, so both ends of the report
                        ' range are tested.
                        If dDate <= dEndDate And dDate >= dStartDdate Then ' and a Holiday
                            ' Does it appear in the 'saved' list?
                            ' Then it's not included
                            iHolChk = False
                            For pp = 0 To VB.UBound(HolidaySaveArray)
                                ' check for dups in U-list only if any of
                                ' them exist AND if the previous one had a
                                ' valid 'included value keep that one and don't
                                ' overlay it.
                                If HolidaySaveArray(pp).Section <> "U" And HolidaySaveArray(pp).Include = ModPTC.eYesNo.Yes Then
                                    If IsDate(HolidaySaveArray(pp).StartDate) Then
                                        If CDate(HolidaySaveArray(pp).StartDate) <> dDate Then
                                            For j = 0 To UBound(UHolidays, 2)
                                                If IsDate(UHolidays(1, j).HolidayDate) Then
                                                    If CDate(UHolidays(1, j).HolidayDate) = dDate Then iHolChk = True : Exit For
                                                End If
                                            Next j
                                        Else
                                            iHolChk = True : Exit For
                                        End If
                                    End If
                                End If
                            Next pp
                            If iHolChk = False Then  ' not a previously defined from the original maybe it's a holiday already extracted?

                                For x = 0 To UBound(UHolidays, 1)
                                    UHolidays(x, UBound(UHolidays, 2)).HolidayDate = CStr(dDate)
                                    UHolidays(x, UBound(UHolidays, 2)).HolidayName = HolidaySaveArray(i).Name
                                Next x
                                ' Unlike Extract_U_HolidaysIntoArray, the day is written into the
                                ' current last column and the array grows afterwards. Entries
                                ' therefore start at column 0, and the last column is always left
                                ' unset; the IsDate checks downstream skip it.
                                ReDim Preserve UHolidays(UBound(UHolidays, 1), UBound(UHolidays, 2) + 1)
                            End If
                        End If
                    Next D
                End If
            End If
        Next i
        ' Because of the trailing unset column, UBound above 0 still means at least one day was
        ' written.
        If UBound(UHolidays, 2) > 0 Then
            Extract_OVUD_HolidaysIntoArray = True
        End If
        DebugPrintOVHolidayArray(UHolidays)
        Exit Function

ErrorEncountered:
        Extract_OVUD_HolidaysIntoArray = False
        Exit Function


    End Function

    Function AddMDHoursToUDHolidayArray(ByRef UHolidays(,) As ModPTC.IncludedAHHolidays) As Boolean

        ' *****************************************************************
        ' Function AddMDHoursToUDHolidayArray provides the MDHours worksheet data to be included on the calendar
        ' If MD Hours has been blocked to reduce size, then provide the 24 hour torpedo
        ' *****************************************************************
        On Error GoTo ErrorEncountered
        AddMDHoursToUDHolidayArray = False
        Dim save_NBSP As String
        Dim iRangeDef As Integer
        Dim iSheetNum As Integer
        Dim pForm As frmHrlyAnnual
        Dim iRowOff As Integer
        Dim post_i As Integer
        Dim k As Integer
        Dim iRowOffset As Integer
        Dim iColOffset As Integer
        Dim dt As Date
        Dim iChild As Integer
        iChild = 0

        For Each pForm In MDIForm1.colDocuments
            ' Forms are numbered from 1 in collection order, and that number is the row in
            ' UHolidays, so row 0 is never filled here. More forms than rows raises an error,
            ' which returns False.
            iChild = iChild + 1

            iSheetNum = pForm.F1Book1.Sheet
            dt = pForm.sftmStDate.Contents.DateTime
            ' Hours are read from sheet 1. The form's own sheet is put back after its holidays are
            ' read.
            pForm.F1Book1.Sheet = 1
            For k = 0 To UBound(UHolidays, 2)
                If IsDate(UHolidays(iChild, k).HolidayDate) Then
                    iRowOffset = 0
                    iColOffset = 0
                    iRowOffset = DateDiff(DateInterval.Day, dt, CDate(UHolidays(iChild, k).HolidayDate))
                    post_i = Int((iRowOffset / 14))
                    ' iRowOffset / 14 is floating division, so this gives the day within a 14-day
                    ' row. Assigning to an Integer rounds off the float residue. For example, 31
                    ' days after the start date gives post_i 2 and iColOffset 3, doubled to 6, so
                    ' hours are read from row 37: Dad from column 69, Mom from column 70.
                    iColOffset = ((iRowOffset / 14) - Int(iRowOffset / 14)) * 14 ' mod arithmetic
                    iColOffset = iColOffset * 2 'multi-column back-up page; 2 user def columns for each day
                    ' Hours are laid out 14 days to a row from row 35, two columns per day from
                    ' column 63. A non-numeric cell counts as 0 hours.
                    If IsNumeric(pForm.F1Book1.NumberRC(35 + post_i, 63 + iColOffset)) Then
                        UHolidays(iChild, k).DadHours = CInt(pForm.F1Book1.NumberRC(35 + post_i, 63 + iColOffset))
                    Else
                        UHolidays(iChild, k).DadHours = 0
                    End If
                    If IsNumeric(pForm.F1Book1.NumberRC(35 + post_i, 64 + iColOffset)) Then
                        UHolidays(iChild, k).MomHours = CInt(pForm.F1Book1.NumberRC(35 + post_i, 64 + iColOffset))
                    Else
                        UHolidays(iChild, k).MomHours = 0
                    End If
                    UHolidays(iChild, k).ChildName = pForm.Text
                End If
            Next k
            pForm.F1Book1.Sheet = iSheetNum
        Next
        Return True

ErrorEncountered:
        Return False

    End Function

    Function AddMDGHoursToOVUDHolidayArray(ByRef UHolidays(,) As ModPTC.IncludedOVUDHolidays) As Boolean

        ' *****************************************************************
        ' Function AddMDHoursToOVUDHolidayArray provides the MDHours worksheet data to be included on the calendar
        ' If MD Hours has been blocked to reduce size, then provide the 24 hour torpedo
        ' *****************************************************************
        On Error GoTo ErrorEncountered
        AddMDGHoursToOVUDHolidayArray = False
        Dim iRangeDef As Integer
        Dim iSpareRange As Integer
        Dim iSheetNum As Integer
        Dim pForm As frmPTANNUALForm
        Dim iRowOff As Integer
        Dim IRowOffset As Integer
        Dim iColOffset As Integer
        Dim iChild As Integer
        Dim k As Integer
        Dim dt As Date
        Dim DayType As String
        Dim FirstDayType As String
        iChild = 0

        For Each pForm In MDIForm1.colDocuments
            iChild = iChild + 1

            iSheetNum = pForm.F1Book1.Sheet
            pForm.F1Book1.Sheet = 2
            For k = 0 To UBound(UHolidays, 2)
                If IsDate(UHolidays(iChild, k).HolidayDate) Then
                    dt = CDate(UHolidays(iChild, k).HolidayDate)
                    ' When no cell is found for the date, the hours fields keep their previous
                    ' values, but ChildName is still set.
                    If GetOVCustCellForDate(dt, pForm, IRowOffset, iColOffset) Then
                        ' The carer label is read from the row below the cell found for the date.
                        ' The matching carer gets all 24 hours and the others 0, and any other
                        ' text gives 0 to all three.
                        FirstDayType = pForm.F1Book1.TextRC(IRowOffset + 1, iColOffset)
                        Select Case FirstDayType
                            Case ModPTC.gsDADLABEL.Value
                                UHolidays(iChild, k).DadHours = 24
                                UHolidays(iChild, k).MomHours = 0
                                UHolidays(iChild, k).GPHours = 0
                            Case ModPTC.gsMOMLABEL.Value
                                UHolidays(iChild, k).DadHours = 0
                                UHolidays(iChild, k).MomHours = 24
                                UHolidays(iChild, k).GPHours = 0
                            Case ModPTC.gsOTHERLABEL.Value
                                UHolidays(iChild, k).DadHours = 0
                                UHolidays(iChild, k).MomHours = 0
                                UHolidays(iChild, k).GPHours = 24
                            Case Else
                                UHolidays(iChild, k).DadHours = 0
                                UHolidays(iChild, k).MomHours = 0
                                UHolidays(iChild, k).GPHours = 0
                        End Select
                    End If
                    UHolidays(iChild, k).ChildName = pForm.Text
                End If
            Next k
            pForm.F1Book1.Sheet = iSheetNum
        Next
        Return True

ErrorEncountered:
        Return False

    End Function

    Sub CreateAHUDHolidayPages(ByRef aUDAHChildHolidays(,) As ModPTC.IncludedAHHolidays, ByRef nNumUDHolidayPages As Integer, ByRef tempform As frmHrlyAnnual, ByRef nType As Integer)
        ' *****************************************************************
        ' Sub CreateAHUDHolidayPages does the following:
        ' - copies the calendar page format into the area below the
        '   parenting plan page and fills in the user defined holidays
        ' *****************************************************************

        On Error GoTo ErrorEncountered
        Dim sCopyRange As String
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer
        Dim h As Integer
        Dim fmt As VCF150.F1CellFormat
        Dim iceHld As Object
        Dim r As Integer
        Dim save_sheet As Integer

        ' current code means dailies are never in parent sheet

        save_sheet = tempform.F1Book1.Sheet
        ' With no pages the code jumps to the exit label, which still restores the sheet and
        ' clears the clipboard.
        If nNumUDHolidayPages = 0 Then GoTo Exit_CreateUDHolidayPages


        ' Only the daily layout is built here, from sheet 10 with template C1:T46. Any other nType
        ' exits without changes.
        If nType = ModPTC.eDAILY Then
            tempform.F1Book1.Sheet = 10
            sCopyRange = "$C$1:$T$46"
            ' The reset clears everything from row 47 down, so pages from an earlier run do not
            ' remain under the new ones.
            ResetHolidayPageReport(tempform, ModPTC.eDAILY)
        Else
            GoTo Exit_CreateUDHolidayPages
        End If

        For i = 1 To nNumUDHolidayPages
            ' ALWAYS copy the calendar format into the range to the right
            ' of the calendar = 'home pasture'

            ' Get the Range values into the 'copy-paste buffer'
            tempform.F1Book1.Selection = sCopyRange
            ' Pages are 47 rows apart: the 46-row template lands at rows 47, 94, 141 and so on,
            ' leaving one empty row between pages. All row numbers below are offsets from i * 47.
            tempform.F1Book1.EditCopy()

            ' Define the home pasture Range: C1 for 'first' page, C47 for
            ' second, etc.
            tempform.F1Book1.Selection = "C" & (i * 47)

            ' Copy the 'copy-paste buffer' into the home pasture cell
            ' and 'center it above the calendar
            tempform.F1Book1.EditPaste()
            fmt = tempform.F1Book1.CreateNewCellFormat
            fmt.AlignHorizontal = VCF150.F1HAlignConstants.F1AlignHCenterAcrossSel
            n = 1

            While n <= 6
                ' Define the cell(s) to the right the of
                ' horizontal alignment
                tempform.F1Book1.SetSelection(i * 47 + 5, 5 + n * 2, i * 47 + 5, 6 + n * 2)
                tempform.F1Book1.SetCellFormat(fmt)
                n = n + 1
            End While

            tempform.F1Book1.TextRC(i * 47 + 2, 5) = "Parenting Time Schedule - User Defined Holidays"


            ' Each child has two columns, Mom at 7 + (j - 1) * 2 and Dad one to the right. Six
            ' children fill columns 7 to 18, and unused slots get a space. The name is taken from
            ' column 1, the first column Extract_U_HolidaysIntoArray fills.
            For j = 1 To 6
                If j <= UBound(aUDAHChildHolidays, 1) Then
                    tempform.F1Book1.TextRC(i * 47 + 5, 7 + (j - 1) * 2) = aUDAHChildHolidays(j, 1).ChildName
                Else
                    tempform.F1Book1.TextRC(i * 47 + 5, 7 + (j - 1) * 2) = " "
                End If
            Next j
            ' iceHld is raised before each write, so the first holiday lands on row i * 47 + 7.
            ' Columns without a valid date take no row, so they leave no gaps.
            iceHld = 6 + i * 47 'starting row to put UD holidays
            For h = (i - 1) * 34 + 0 To (i - 1) * 34 + 33
                If h > UBound(aUDAHChildHolidays, 2) Then Exit For
                If IsDate(aUDAHChildHolidays(1, h).HolidayDate) Then
                    iceHld = iceHld + 1
                    tempform.F1Book1.TextRC(iceHld, 6) = aUDAHChildHolidays(1, h).HolidayDate
                    tempform.F1Book1.TextRC(iceHld, 5) = aUDAHChildHolidays(1, h).HolidayName
                    For j = 1 To UBound(aUDAHChildHolidays, 1)
                        tempform.F1Book1.NumberRC(iceHld, 7 + (j - 1) * 2) = (aUDAHChildHolidays(j, h).MomHours)
                        tempform.F1Book1.NumberRC(iceHld, 8 + (j - 1) * 2) = (aUDAHChildHolidays(j, h).DadHours)
                    Next j
                End If
            Next h

        Next i
Exit_ResetHolidays:
Exit_CreateUDHolidayPages:
        tempform.F1Book1.Sheet = save_sheet
        ' The clipboard is cleared once, after all pages have been pasted.
        My.Computer.Clipboard.Clear()

        Exit Sub

ErrorEncountered:
        ' Resume Next skips a failed step and keeps building pages, and the exit path still
        ' restores the sheet.
        Resume Next

    End Sub

    Sub CreateOVUDHolidayPages(ByRef aUDOVChildHolidays(,) As ModPTC.IncludedOVUDHolidays, ByRef nNumUDHolidayPages As Integer, ByRef tempform As frmPTANNUALForm, ByRef nType As Integer)
        ' *****************************************************************
        ' Sub CreateOVUDHolidayPages does the following:
        ' - copies the calendar page format into the area below the
        '   parenting plan page and marks the user defined holidays
        ' *****************************************************************

        On Error GoTo ErrorEncountered
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer
        Dim h As Integer
        Dim fmt As VCF150.F1CellFormat
        Dim sCopyRange As String
        Dim iceHld As Object
        Dim r As Integer
        Dim save_sheet As Integer

        ' current code means dailies are never in parent sheet

        save_sheet = tempform.F1Book1.Sheet
        If nNumUDHolidayPages = 0 Then GoTo Exit_CreateOVUDHolidayPages


        ' Only eOVER6 builds pages, from OVERSIXSHEET with template C1:Z46.
        If nType = ModPTC.eOVER6 Then
            tempform.F1Book1.Sheet = ModPTC.OVERSIXSHEET
            sCopyRange = "$C$1:$Z$46"
            ResetHolidayOVPageReport(tempform, ModPTC.eOVER6)
        ElseIf nType = 3 Then
        Else
            GoTo Exit_CreateOVUDHolidayPages
        End If

        For i = 1 To nNumUDHolidayPages
            ' ALWAYS copy the calendar format into the range to the right
            ' of the calendar = 'home pasture'

            ' Get the Range values into the 'copy-paste buffer'
            tempform.F1Book1.Selection = sCopyRange
            tempform.F1Book1.EditCopy()

            ' Define the home pasture Range: C1 for 'first' page, C47 for
            ' second, etc.
            tempform.F1Book1.Selection = "C" & (i * 47)

            ' Copy the 'copy-paste buffer' into the home pasture cell
            ' and 'center it above the calendar
            tempform.F1Book1.EditPaste()
            ' The reset cleared the template's data rows only from column 7. Each pasted page's
            ' data rows are therefore cleared again from column 5, removing holiday names and
            ' dates copied with the template.
            tempform.F1Book1.ClearRange(6, 7, 6, 24, VCF150.F1ClearTypeConstants.F1ClearTypeText)
            tempform.F1Book1.ClearRange(i * 47 + 8, 5, i * 47 + 41, 24, VCF150.F1ClearTypeConstants.F1ClearTypeText)

            fmt = tempform.F1Book1.CreateNewCellFormat
            fmt.AlignHorizontal = VCF150.F1HAlignConstants.F1AlignHCenterAcrossSel
            n = 1

            While n <= 6
                ' Define the cell(s) to the right the of
                ' horizontal alignment
                tempform.F1Book1.SetSelection(i * 47 + 5, 4 + n * 3, i * 47 + 5, 6 + n * 3)
                tempform.F1Book1.SetCellFormat(fmt)
                n = n + 1
            End While

            tempform.F1Book1.TextRC(i * 47 + 2, 5) = "Parenting Time Schedule - User Defined Holidays"

            ' Each child has three columns: Mom at 7 + (j - 1) * 3, then Dad, then Other. Six
            ' children fill columns 7 to 24, the width cleared above.
            For j = 1 To 6
                If j <= UBound(aUDOVChildHolidays, 1) Then
                    tempform.F1Book1.TextRC(i * 47 + 5, 7 + (j - 1) * 3) = aUDOVChildHolidays(j, 0).ChildName
                Else
                    tempform.F1Book1.TextRC(i * 47 + 5, 7 + (j - 1) * 3) = " "
                End If
            Next j
            iceHld = 6 + (i * 47) 'starting row to put UD holidays
            For h = (i - 1) * 34 + 0 To (i - 1) * 34 + 33
                If h > UBound(aUDOVChildHolidays, 2) Then Exit For
                If IsDate(aUDOVChildHolidays(1, h).HolidayDate) Then
                    iceHld = iceHld + 1
                    tempform.F1Book1.TextRC(iceHld, 6) = aUDOVChildHolidays(1, h).HolidayDate
                    tempform.F1Book1.TextRC(iceHld, 5) = aUDOVChildHolidays(1, h).HolidayName
                    For j = 1 To UBound(aUDOVChildHolidays, 1)
                        ' Only presence is shown: any positive hours give an X, and zero or less
                        ' leaves the cell empty.
                        If (aUDOVChildHolidays(j, h).MomHours > 0) Then
                            tempform.F1Book1.TextRC(iceHld, 7 + (j - 1) * 3) = "X"
                        Else
                            tempform.F1Book1.TextRC(iceHld, 7 + (j - 1) * 3) = ""
                        End If
                        If (aUDOVChildHolidays(j, h).DadHours > 0) Then
                            tempform.F1Book1.TextRC(iceHld, 8 + (j - 1) * 3) = "X"
                        Else
                            tempform.F1Book1.TextRC(iceHld, 8 + (j - 1) * 3) = ""
                        End If
                        If (aUDOVChildHolidays(j, h).GPHours > 0) Then
                            tempform.F1Book1.TextRC(iceHld, 9 + (j - 1) * 3) = "X"
                        Else
                            tempform.F1Book1.TextRC(iceHld, 9 + (j - 1) * 3) = ""
                        End If
                    Next j
                End If

            Next h

        Next i
Exit_ResetHolidays:
Exit_CreateOVUDHolidayPages:
        tempform.F1Book1.Sheet = save_sheet
        My.Computer.Clipboard.Clear()

        Exit Sub

ErrorEncountered:
        Resume Next

    End Sub

    Sub ResetHolidayOVPageReport(ByRef tempform As frmPTANNUALForm, ByRef nType As Integer)
        ' *****************************************************************
        ' Sub ResetHolidayOVPageReport deletes the data for holidays
        ' on the user defined holiday page
        ' Input
        ' - nType determines which part of the parenting time sheet is
        '   being reset
        ' *****************************************************************
        Dim var As Integer

        var = tempform.F1Book1.Sheet
        If nType = ModPTC.eOVER6 Then
            tempform.F1Book1.Sheet = ModPTC.OVERSIXSHEET
            tempform.F1Book1.ClearRange(6, 7, 6, 24, VCF150.F1ClearTypeConstants.F1ClearTypeText)
            tempform.F1Book1.ClearRange(8, 7, 41, 24, VCF150.F1ClearTypeConstants.F1ClearTypeText)
        Else
            ' Any other nType exits before anything is cleared.
            Exit Sub
        End If
        'necessary to use CLEARTYPEALL to remove the cell format information
        tempform.F1Book1.ClearRange(47, 1, tempform.F1Book1.MaxRow, tempform.F1Book1.MaxCol, VCF150.F1ClearTypeConstants.F1ClearTypeAll)
    End Sub

    Sub ResetHolidayPageReport(ByRef tempform As frmHrlyAnnual, ByRef nType As Integer)

        ' *****************************************************************
        ' Sub ResetHolidayPageReport deletes the data for holidays
        ' on the user defined holiday page
        ' Input
        ' - nType determines which part of the parenting time sheet is
        '   being reset
        ' *****************************************************************
        Dim var As Integer

        var = tempform.F1Book1.Sheet
        If nType = ModPTC.eOVER6 Then
            tempform.F1Book1.Sheet = ModPTC.OVERSIXSHEET
            tempform.F1Book1.ClearRange(6, 7, 6, 24, VCF150.F1ClearTypeConstants.F1ClearTypeText)
            tempform.F1Book1.ClearRange(8, 7, 41, 24, VCF150.F1ClearTypeConstants.F1ClearTypeText)
        ElseIf nType = ModPTC.eDAILY Then
            tempform.F1Book1.Sheet = 10
            ' Daily columns end at 18, six children times two columns. Unlike eOVER6, the data
            ' rows are cleared from column 5, so holiday names and dates go too.
            tempform.F1Book1.ClearRange(6, 7, 6, 18, VCF150.F1ClearTypeConstants.F1ClearTypeText)
            tempform.F1Book1.ClearRange(8, 5, 41, 18, VCF150.F1ClearTypeConstants.F1ClearTypeText)
        Else
            Exit Sub
        End If
        'necessary to use CLEARTYPEALL to remove the cell format information
        tempform.F1Book1.ClearRange(47, 1, tempform.F1Book1.MaxRow, tempform.F1Book1.MaxCol, VCF150.F1ClearTypeConstants.F1ClearTypeAll)

    End Sub

    Sub SetCellFormatForUDAHHolidaysAllChildforms(ByRef aUDAHChildHolidays(,) As ModPTC.IncludedAHHolidays)

        ' *****************************************************************
        ' Sub SetCellFormatForHolidays check if CELLS are white and sets them
        ' to white/white to hide any date
        ' Input
        ' - aUDAHChildHolidays the user defined holidays of all children
        ' *****************************************************************
        On Error GoTo ErrorEncountered

        Dim cform As frmHrlyAnnual
        For Each cform In MDIForm1.colDocuments
            ' Each form is cleared before its holidays are formatted, so marks from an earlier run
            ' are painted over first. An error on one form ends the loop for the forms after it.
            ClearAHHolidayformatOneChild(cform)
            SetCellFormatForUDAHHolidaysOneForm(cform, aUDAHChildHolidays)
        Next
Exit_SetCellFormatForHolidaysAllChildforms:
        Exit Sub
ErrorEncountered:
        Resume Exit_SetCellFormatForHolidaysAllChildforms
    End Sub

    Sub ClearAHHolidayformatOneChild(ByRef tempform As frmHrlyAnnual)

        ' *****************************************************************
        ' Sub ClearAHHolidayformatOneChild check if CELLS are white and sets them
        ' to white/white to hide any date
        ' Input
        ' - one child form
        ' *****************************************************************
        On Error GoTo ErrorEncountered

        Dim fmt As VCF150.F1CellFormat
        Dim iaDay As Integer
        Dim iOldPage As Integer

        iOldPage = tempform.F1Book1.Sheet
        tempform.F1Book1.Sheet = 1
        fmt = tempform.F1Book1.CreateNewCellFormat
        With fmt
            ' Painting foreground and background the same colour with a solid fill hides whatever
            ' the cells show.
            .PatternBG = Convert.ToUInt32(ColorTranslator.ToOle(Color.White))
            .PatternFG = Convert.ToUInt32(ColorTranslator.ToOle(Color.White))
            .PatternStyle = VCF150.F1PatternStyleConstants.F1PtrnSolidFill
        End With

        ' This covers 26 blocks 46 rows apart on sheet 1, at rows 3, 49 and so on up to 1153,
        ' columns 29 to 42 in each.
        For iaDay = 0 To 25      ' hide unused : whole left side of all months
            tempform.F1Book1.SetSelection(iaDay * 46 + 3, 29, iaDay * 46 + 3, 42)
            tempform.F1Book1.SetCellFormat(fmt)
        Next iaDay
Exit_ClearAHHolidayformatOneChild:

        ' The error handler resumes at this label, so the original sheet is restored on both the
        ' normal and the error path.
        tempform.F1Book1.Sheet = iOldPage
        Exit Sub
ErrorEncountered:
        Resume Exit_ClearAHHolidayformatOneChild


    End Sub

    Sub ClearAHHolidayformat2Weeks(ByRef tempform As frmHrlyAnnual)

        ' *****************************************************************
        ' Sub ClearAHHolidayformat2Weeks check if CELLS are white and sets them
        ' to white/white to hide any date
        ' Input
        ' - one child form
        ' *****************************************************************
        On Error GoTo ErrorEncountered

        Dim fmt As VCF150.F1CellFormat
        Dim iaDay As Integer
        Dim iOldPage As Integer

        iOldPage = tempform.F1Book1.Sheet
        tempform.F1Book1.Sheet = 1
        fmt = tempform.F1Book1.CreateNewCellFormat
        With fmt
            .PatternBG = Convert.ToUInt32(ColorTranslator.ToOle(Color.White))
            .PatternFG = Convert.ToUInt32(ColorTranslator.ToOle(Color.White))
            .PatternStyle = VCF150.F1PatternStyleConstants.F1PtrnSolidFill
        End With

        ' These are the same blocks and colours as in ClearAHHolidayformatOneChild.
        For iaDay = 0 To 25      ' hide unused : whole left side of all months
            tempform.F1Book1.SetSelection(iaDay * 46 + 3, 29, iaDay * 46 + 3, 42)
            tempform.F1Book1.SetCellFormat(fmt)
        Next iaDay
Exit_ClearAHHolidayformat2Weeks:

        tempform.F1Book1.Sheet = iOldPage
        Exit Sub
ErrorEncountered:
        Resume Exit_ClearAHHolidayformat2Weeks


    End Sub

End Module
