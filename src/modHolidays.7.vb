' Fills worksheet 10 of the given workbook with a printable holiday schedule, one pair of hour
' columns per child. A header row of up to six child names is written first. Then each child's
' holidays fill rows downward, with the name, date, mom hours and dad hours for each. The caller's
' active sheet is saved first and selected again at the end.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module modHolidays

    Public Sub SetAHHolidayPrinableSchedule(ByRef TempBook As AxVCF150.AxF1Book, ByRef aAllChildHolidays(,) As ModPTC.IncludedAHHolidays)

        Dim ACount As Object
        Dim BCount As Object

        Dim strStringDate As String

        Dim iPreviousSheet As Integer

        Dim iNextTitleRow As Integer
        Dim iNextNameColumn As Integer
        Dim iNextHoursColumn As Integer
        Dim iNextDadHoursColumn As Integer

        Dim iNextPrintRow As Integer

        Dim ChildNames(6) As String

        On Error GoTo ErrHandler

        strStringDate = ""

        ' Saved so the active sheet the caller had can be restored once sheet 10 has been filled.
        iPreviousSheet = TempBook.Sheet

        TempBook.Sheet = 10
        ' These values are used as a mix of rows and columns: 5 is the holiday-name column, and 6
        ' is both the child-name row and the date column.
        iNextTitleRow = 5
        iNextNameColumn = 6
        iNextHoursColumn = 5
        iNextDadHoursColumn = 6
        iNextPrintRow = 7

        ' Child n's name goes in row 6, column 5+2n, so child 3 lands in column 11. Header slots
        ' beyond the array's bound, up to six, are cleared.
        For ACount = 1 To 6
            If ACount <= UBound(aAllChildHolidays) Then
                TempBook.set_TextRC(iNextNameColumn, iNextHoursColumn + ACount * 2, aAllChildHolidays(ACount, 1).ChildName)
            Else
                TempBook.set_TextRC(iNextNameColumn, iNextHoursColumn + ACount * 2, "")
            End If
        Next ACount

        For ACount = 1 To UBound(aAllChildHolidays)
            iNextPrintRow = 7
            ' Child 1 gets mom column 7 and dad column 8, and child 2 gets 9 and 10, lining up
            ' under each name header.
            iNextHoursColumn = iNextHoursColumn + 2
            iNextDadHoursColumn = iNextDadHoursColumn + 2
            For BCount = 1 To UBound(aAllChildHolidays, 2)
                ' Holiday BCount goes in row 7+BCount. Column 5 is rewritten for every child, so
                ' it ends up holding the last child's holiday names.
                TempBook.set_TextRC(iNextPrintRow + BCount, iNextTitleRow, aAllChildHolidays(ACount, BCount).HolidayName)
                If aAllChildHolidays(ACount, BCount).HolidayName <> "" Then
                    If IsNumeric(aAllChildHolidays(ACount, BCount).HolidayDate) Then
                        ' HolidayDate is read as an OLE Automation serial number and stored as
                        ' locale-formatted date text.
                        strStringDate = CStr(Date.FromOADate(CDbl(aAllChildHolidays(ACount, BCount).HolidayDate)))
                        TempBook.set_EntryRC(iNextPrintRow + BCount, iNextNameColumn, strStringDate)
                    End If
                    If IsNumeric(aAllChildHolidays(ACount, BCount).MomHours) Then
                        TempBook.set_NumberRC(iNextPrintRow + BCount, iNextHoursColumn, aAllChildHolidays(ACount, BCount).MomHours)
                    Else
                        ' Non-numeric hours are written as 0 so the hours cells always hold
                        ' numbers.
                        TempBook.set_NumberRC(iNextPrintRow + BCount, iNextHoursColumn, 0)
                    End If

                    If IsNumeric(aAllChildHolidays(ACount, BCount).DadHours) Then
                        TempBook.set_NumberRC(iNextPrintRow + BCount, iNextDadHoursColumn, aAllChildHolidays(ACount, BCount).DadHours)
                    Else
                        TempBook.set_NumberRC(iNextPrintRow + BCount, iNextDadHoursColumn, 0)
                    End If
                Else
                    ' A blank holiday name clears the date and zeroes both hour cells for that
                    ' row.
                    TempBook.set_TextRC(iNextPrintRow + BCount, iNextNameColumn, "")
                    TempBook.set_NumberRC(iNextPrintRow + BCount, iNextHoursColumn, 0)
                    TempBook.set_NumberRC(iNextPrintRow + BCount, iNextDadHoursColumn, 0)
                End If
            Next BCount
        Next ACount
        TempBook.Sheet = iPreviousSheet

        Exit Sub

ErrHandler:

        MsgBox(CStr(Err.Number) & " - " & Err.Description)
        ' After the message, execution continues with the next statement, so the remaining cells
        ' are still written and the saved sheet is selected again.
        Resume Next
    End Sub


End Module
