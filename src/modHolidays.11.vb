' Colors holiday day cells in the workbook on a form's F1Book1 control. The first routine scans
' the 26 week blocks on sheet 1 and paints the day cell of each block that contains a user-defined
' holiday. The second copies the 14 day-cell formats of one week block onto row 3 of another
' worksheet. Both restore the previously active sheet on exit, even after an error.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module modHolidays
	
	Public Sub SetCellFormatForUDAHHolidaysOneForm(ByRef tempform As frmHrlyAnnual, ByRef aUDAHChildHolidays(,) As ModPTC.IncludedAHHolidays)
		Dim i As Object
        Dim j As Integer
        On Error GoTo ErrorHandler
		Dim vUserDefHolidayColor As Object
		Dim HolidayDate As Date
        Dim retval As Object
        Dim vSaveSheet As Integer
        Dim CFormat As VCF150.F1CellFormat
		
        vSaveSheet = tempform.F1Book1.Sheet

		tempform.F1Book1.Sheet = 1
        
        ' The color comes from saved preferences and falls back to RGB(173, 78, 214) when none is
        ' stored.
        vUserDefHolidayColor = GetSetting(Get_sVersion, "Preferences", "UDHolidayColor", RGB(173, 78, 214))
        CFormat = tempform.F1Book1.CreateNewCellFormat()
        With CFormat
            .PatternBG = Convert.ToUInt32(vUserDefHolidayColor) ' Set Background color
            .PatternFG = Convert.ToUInt32(vUserDefHolidayColor)
            .PatternStyle = 1 '  Make cell a solid color
        End With
		
        ' Only row 1 of the first dimension is read, for holiday indices 1 up to the upper bound.
        For i = 1 To UBound(aUDAHChildHolidays, 2)
            ' Week block j spans 46 rows, with its start date at row j*46+5, column 29. For
            ' example, j = 2 reads row 97.
            For j = 0 To 25
                If IsDate(tempform.F1Book1.TextRC(j * 46 + 5, 29)) = True Then
                    HolidayDate = CDate(tempform.F1Book1.TextRC(j * 46 + 5, 29))
                    
                    If IsDate(aUDAHChildHolidays(1, i).HolidayDate) = True Then
                        retval = DateDiff(DateInterval.Day, HolidayDate, CDate(aUDAHChildHolidays(1, i).HolidayDate), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                        ' A holiday 0 to 13 days after the block start falls within the block's 14
                        ' day columns. Such a holiday paints row j*46+3 at column 29+offset and
                        ' stops scanning further weeks.
                        If retval <= 13 And retval >= 0 Then
                            tempform.F1Book1.SetSelection(j * 46 + 3, 29 + retval, j * 46 + 3, 29 + retval)
                            tempform.F1Book1.SetCellFormat(CFormat)
                            Exit For
                        End If
                    
                    End If
                End If
                
            Next 'week loop
        Next 'indx holiday loop
        
ExitHere:
        'This fixes a problem rght now with resource leveling
		tempform.F1Book1.Sheet = vSaveSheet
        
        Exit Sub
ErrorHandler: 
        Resume ExitHere
	End Sub
	
	Public Sub SetAHUDHolidayColorOnDisplay(ByRef tempform As frmHrlyAnnual, ByRef nWeeknum As Short, ByRef WkshtNum As Short)
		
		Dim CurrentSheet As Integer
		Dim CFormat As VCF150.F1CellFormat
		Dim i As Integer
		On Error GoTo ErrorHandler
        CurrentSheet = tempform.F1Book1.Sheet
        ' For nWeeknum = 3, row 95, columns 29 to 42 on sheet 1 are copied to row 3, columns 3 to
        ' 16. The active sheet is switched on every pass because selection and format calls act on
        ' the active sheet.
        For i = 0 To 13
            tempform.F1Book1.Sheet = 1
            tempform.F1Book1.SetSelection((nWeeknum - 1) * 46 + 3, i + 29, (nWeeknum - 1) * 46 + 3, i + 29)
            CFormat = tempform.F1Book1.GetCellFormat
            tempform.F1Book1.Sheet = WkshtNum
            tempform.F1Book1.SetSelection(3, i + 3, 3, i + 3)
            tempform.F1Book1.SetCellFormat(CFormat)
        Next i
ExitHere:
		tempform.F1Book1.Sheet = CurrentSheet
        Exit Sub
ErrorHandler: 
        Resume ExitHere


    End Sub
	
	Public Sub DocTheUHolidayProcess()
	End Sub
	
	Public Sub SetNEWIslamicHolidays(ByRef tempform As frmPTANNUALForm, Optional ByRef nYear As Short = 0)
	End Sub
End Module
