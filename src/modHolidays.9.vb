' Converts dates between the Gregorian and Hijri calendars and uses them to write two Islamic
' holidays into named ranges of an F1Book1 spreadsheet on annual forms. The two holidays are month
' 12 day 11 and month 10 day 1 of a Hijri year. Gregorian to Hijri goes through ParseGregorianDate
' and ConvertDateCalendar, which yield dd/MM/yyyy text whose last four characters the callers take
' as the Hijri year. Hijri to Gregorian parses the text with the ar-SA culture. Dates pass between
' steps as strings, so CDate and the implicit Date-to-String conversions read and write them in
' the current culture. The holiday setters save and restore the active sheet, and a separate
' routine fills date text from serial numbers on sheet 6 of every open document.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports Microsoft.VisualBasic.Compatibility

Partial Module modHolidays

    ''' <summary>
    ''' For each form in MDIForm1.colDocuments, switches F1Book1 to sheet 6 and, for second index 2
    ''' through 24, reads four bands of first indices (7-19, 24-36, 41-53, 58-70, step 2). A numeric
    ''' cell is taken as an OLE Automation date serial, and its date text goes into the cell at the
    ''' previous first index, so a cell holding 2 writes 1 January 1900 one position before.
    ''' Anything else clears that cell. Resume Next carries on past any failing statement, and the
    ''' sheet is left on 6.
    ''' </summary>
    Public Sub setHolidaysonSheet6()
        'THIS IS TO SET HOLDIDAY LISTS ON HIDDEN SH6
        On Error GoTo PROC_ERR
        Dim CurrCol As Object
        Dim hrcnt As Object
        Dim tempform As frmPTANNUALForm
        For Each tempform In MDIForm1.colDocuments
            With tempform
                .F1Book1.Sheet = 6
                For hrcnt = 2 To 24 Step 1
                    For CurrCol = 7 To 19 Step 2
                        If IsNumeric(.F1Book1.TextRC(CurrCol, hrcnt)) Then
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = CStr(DateTime.FromOADate(.F1Book1.TextRC(CurrCol, hrcnt)))
                        Else
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = ""
                        End If
                    Next CurrCol
                    For CurrCol = 24 To 36 Step 2
                        If IsNumeric(.F1Book1.TextRC(CurrCol, hrcnt)) Then
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = CStr(DateTime.FromOADate(.F1Book1.TextRC(CurrCol, hrcnt)))
                        Else
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = ""
                        End If
                    Next CurrCol
                    For CurrCol = 41 To 53 Step 2
                        If IsNumeric(.F1Book1.TextRC(CurrCol, hrcnt)) Then
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = CStr(DateTime.FromOADate(.F1Book1.TextRC(CurrCol, hrcnt)))
                        Else
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = ""
                        End If
                    Next CurrCol
                    For CurrCol = 58 To 70 Step 2
                        If IsNumeric(.F1Book1.TextRC(CurrCol, hrcnt)) Then
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = CStr(DateTime.FromOADate(.F1Book1.TextRC(CurrCol, hrcnt)))
                        Else
                            .F1Book1.TextRC(CurrCol - 1, hrcnt) = ""
                        End If
                    Next CurrCol
                Next hrcnt
            End With
        Next tempform
        Exit Sub
PROC_ERR:
        Resume Next
    End Sub
    ''' <summary>
    ''' Returns DateConv as day/month/year text in the named calendar. "Hijri" builds the text from
    ''' HijriCalendar's day, month and year; "Gregorian" formats through the culture's date format
    ''' with a Gregorian calendar; any other name returns an empty string. The calendar name is
    ''' matched case-sensitively, while the culture name is lower-cased first.
    ''' </summary>
    Public Function ConvertDateCalendar(ByVal DateConv As Date, ByVal [Calendar] As String, ByVal DateLangCulture As String) As String

        DateLangCulture = DateLangCulture.ToLower
        ' The culture is built before the Select, so an unknown culture name throws even on the
        ' Hijri and unknown-calendar paths.
        If Calendar = "Hijri" AndAlso DateLangCulture.StartsWith("en-") = True Then DateLangCulture = "ar-sa"
        Dim mydf As DateTimeFormatInfo = (New CultureInfo(DateLangCulture, False)).DateTimeFormat

        Select Case Calendar
            Case "Hijri"
                Dim oHijri As New HijriCalendar
                ' Only day and month are padded to two digits and the year goes out as its number,
                ' so day 5, month 9 of year 1445 gives 05/09/1445; the culture format plays no
                ' part on this path.
                Return Format(oHijri.GetDayOfMonth(DateConv), "00") & "/" & Format(oHijri.GetMonth(DateConv), "00") & "/" & oHijri.GetYear(DateConv)
            Case "Gregorian"
                mydf.Calendar = New GregorianCalendar
            Case Else
                Return ""
        End Select

        ' The / in this pattern becomes the culture's date separator, and the "d" specifier below
        ' uses this short pattern, so 5 March 2024 in en-US gives 05/03/2024.
        mydf.ShortDatePattern = "dd/MM/yyyy"

        Return DateConv.Date.ToString("d", mydf)

    End Function
    ''' <summary>
    ''' Native ar-SA digits and AM/PM designators are swapped for ASCII first. The text is then
    ''' parsed with ar-SA, so it is read in that culture's calendar, when AsGregorianDate is True,
    ''' or with the invariant culture otherwise. Parse failures throw to the caller;
    ''' SetIslamicHolidays passes year-first text such as 1445/12/11.
    ''' </summary>
    Private Function ParseHijriDate(ByVal HijriDate As String, ByVal AsGregorianDate As Boolean) As Date
        Dim ar As CultureInfo = CultureInfo.CreateSpecificCulture("ar-SA")
        ' Hijri calendar uses digits
        ' specific to Arabic cultures (0 to 9)
        ' we need to replace these to
        ' their English equivalent to
        ' be able to parse the date
        For Each kvp As KeyValuePair(Of String, String) In GetCultureDigitsMap(ar)
            HijriDate = HijriDate.Replace(kvp.Key, kvp.Value)
        Next
        If AsGregorianDate Then Return Date.Parse(HijriDate, ar)
        Return Date.Parse(HijriDate, CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Keys are the culture's ten NativeDigits in order, each mapped to the ASCII digit of the same
    ''' index, so the fourth native digit maps to "3". Dictionary.Add throws if two keys match, for
    ''' example identical non-empty AM and PM designators.
    ''' </summary>
    Private Function GetCultureDigitsMap(ByVal culture As CultureInfo) As Dictionary(Of String, String)
        ' return an associative array which maps a culture's
        ' native digits to their English equivalant
        ' useful to parse date strings (which contain digits
        ' specific to the culture) to DateTime structures
        Dim nd As String() = culture.NumberFormat.NativeDigits
        Dim map As New Dictionary(Of String, String)

        For i As Integer = 0 To 9
            map.Add(nd(i), i.ToString)
        Next
        ' we need to also map AM/PM tokens
        ' for cultures which use them
        If culture.DateTimeFormat.AMDesignator <> "" Then map.Add(culture.DateTimeFormat.AMDesignator, "AM")

        If culture.DateTimeFormat.PMDesignator <> "" Then map.Add(culture.DateTimeFormat.PMDesignator, "PM")

        Return map
    End Function
    ''' <summary>
    ''' Reads hijridate as day/month/year in the ar-SA culture and hands back the Gregorian date
    ''' through GregorianDate as current-culture text, which callers later read back with CDate or
    ''' VB6.Format.
    ''' </summary>
    Public Sub ConvertDateFromHijriToGregorian(ByRef GregorianDate As String, ByRef hijridate As String)
        Dim SystemTokenDate As String = "Short Date"

        ' CDate reads hijridate in the current culture here, so text that is not a date there
        ' raises an error before the ar-SA parse; the string produced is replaced on the next
        ' step.
        GregorianDate = ConvertDateCalendar(CDate(hijridate), "Gregorian", "en-US")

        'Parse the date with the Arabic culture (Hijri calendar) to get the Gregorian date
        Dim ar As CultureInfo = CultureInfo.CreateSpecificCulture("ar-SA")
        GregorianDate = Date.Parse(hijridate, ar)

    End Sub
    ''' <summary>
    ''' Fills hijridate with dd/MM/yyyy Hijri text for the Gregorian date text in GregorianDate.
    ''' </summary>
    Public Sub ConvertDateFromGregorianToHijri(ByRef GregorianDate As String, ByRef hijridate As String)
        hijridate = ParseGregorianDate(GregorianDate, False)

    End Sub
    ''' <summary>
    ''' HijriDate holds Gregorian text here. With AsGregorianDate False, CDate reads it in the
    ''' current culture and it is converted to Hijri dd/MM/yyyy; native digits are swapped for ASCII
    ''' and the first ten characters are kept. With True, it is parsed with the invariant culture
    ''' and the Date comes back as current-culture text.
    ''' </summary>
    Private Function ParseGregorianDate(ByVal HijriDate As String, ByVal AsGregorianDate As Boolean) As String
        Dim ar As CultureInfo = CultureInfo.CreateSpecificCulture("ar-sa")
        ' Hijri calendar uses digits
        ' specific to Arabic cultures (0 to 9)
        ' we need to replace these to
        ' their English equivalent to
        ' be able to parse the date
        If AsGregorianDate = False Then
            ParseGregorianDate = ConvertDateCalendar(CDate(HijriDate), "Hijri", "ar-sa")
            For Each kvp As KeyValuePair(Of String, String) In GetCultureDigitsMap(ar)
                ParseGregorianDate = ParseGregorianDate.Replace(kvp.Key, kvp.Value)
            Next
            ' Return only the Date, not the Time
            ParseGregorianDate = Left(ParseGregorianDate, 10)
            Return ParseGregorianDate
        Else
            Return Date.Parse(HijriDate, CultureInfo.InvariantCulture)
        End If
    End Function

    ''' <summary>
    ''' Finds the Hijri year containing 1 January of nYear, or of OVModule.getCurrentYear() when
    ''' nYear is 0 or less. It writes the Gregorian dates of that year's 12/11 and 10/1 as
    ''' MM/DD/YYYY, the same date into each START and END pair. The sheet active on entry is put
    ''' back on success and on error; an error skips the remaining writes.
    ''' </summary>
    Public Sub SetIslamicHolidays(ByRef tempform As frmPTANNUALForm, Optional ByRef nYear As Short = 0)
        'Function call to set the Islamic holidays on Hidden sheet 2 for 43151 sheet
        On Error GoTo proc_err
        Dim strCurrdate, strhijridate As String
        Dim strhijridate1, strhijridate2 As String
        Dim strIslamicYear As String
        Dim xyear As String
        Dim yrforcal As Short
        Dim Sheetnumber As Integer
        Sheetnumber = tempform.F1Book1.Sheet

        If nYear > 0 Then
            yrforcal = nYear
            xyear = ""
            ' Year-first text such as 2024/1/1, read later by CDate in the current culture.
            strCurrdate = (CStr(yrforcal) & "/1/1")
        Else
            yrforcal = OVModule.getCurrentYear()
            xyear = ""
            strCurrdate = (CStr(yrforcal) & "/1/1")
        End If
        '*************************************************************
        'STEP 1 - GET CURRENT HIJRI YEAR. 
        ConvertDateFromGregorianToHijri(strCurrdate, strhijridate)
        ' The Hijri text is dd/MM/yyyy, so 05/09/1445 gives 1445.
        strIslamicYear = Right(strhijridate, 4)

        strhijridate = (strIslamicYear & "/12/11")  'Eid al Adha Hijri date

        ' ParseHijriDate returns a Date that the string variable holds as current-culture text;
        ' VB6.Format below reads it back as a date and rewrites it as MM/DD/YYYY.
        strhijridate1 = ParseHijriDate(strhijridate, True)
        ' xyear is always empty here, so the names are I1START, I1END, I2START and I2END.
        tempform.F1Book1.Selection = ("I1" & xyear & "START")
        tempform.F1Book1.Entry = VB6.Format(strhijridate1, "MM/DD/YYYY")
        tempform.F1Book1.Selection = "I1" & xyear & "END"
        tempform.F1Book1.Entry = VB6.Format(strhijridate1, "MM/DD/YYYY")

        strhijridate = (strIslamicYear & "/10/1")  'Eid al Fitr Hijri date
        strhijridate2 = ParseHijriDate(strhijridate, True)
        tempform.F1Book1.Selection = ("I2" & xyear & "START")
        tempform.F1Book1.Entry = VB6.Format(strhijridate2, "MM/DD/YYYY")
        tempform.F1Book1.Selection = "I2" & xyear & "END"
        tempform.F1Book1.Entry = VB6.Format(strhijridate2, "MM/DD/YYYY")
        tempform.F1Book1.Selection = "I1" & xyear & "INCLUDE"
        tempform.F1Book1.Selection = "I2" & xyear & "INCLUDE"

        tempform.F1Book1.Sheet = Sheetnumber
        Exit Sub
proc_err:
        tempform.F1Book1.Sheet = Sheetnumber
    End Sub
    ''' <summary>
    ''' Works like SetIslamicHolidays for hourly forms, but the holidays are built as day-first text
    ''' and converted by ConvertDateFromHijriToGregorian. Non-rotational schedules base the Hijri
    ''' year on 1 January of nYear or the current year. Rotational schedules base it on the form's
    ''' start date and write only START names with a suffix letter.
    ''' </summary>
    Public Sub SetAHIslamicHolidays(ByRef tempform As frmHrlyAnnual, Optional ByRef nYear As Short = 0)
        'Function call to set the Islamic holidays on Hidden sheet 2 for 43151 sheet
        On Error GoTo proc_err
        Dim strCurrdate As String
        Dim strhijridate1, strhijridate2 As String
        Dim strIslamicYear As String
        Dim xyear As String
        Dim yrforcal As Short
        Dim Sheetnumber As Integer
        Sheetnumber = tempform.F1Book1.Sheet

        If nYear > 0 Then
            yrforcal = nYear
            ' A rotational schedule keeps the start date's month and day but takes nYear, so a 15
            ' March start with nYear 2025 gives month-first 3/15/2025 and the names I1BSTART and
            ' I2BSTART.
            If gbScheduleType = ScheduleType.RotationalBased Then
                strIslamicYear = CStr(Month(tempform.sftmStDate.Contents.DateTime)) & "/" & CStr(DateAndTime.Day(tempform.sftmStDate.Contents.DateTime)) & "/" & CStr(yrforcal)
                xyear = "B"
            Else
                xyear = ""
                strIslamicYear = ("1/1/" & CStr(yrforcal))
            End If
        Else
            yrforcal = OVModule.getCurrentYear()
            If gbScheduleType = ScheduleType.RotationalBased Then
                ' Without a year the start date itself is used, as current-culture text, with
                ' suffix A.
                strIslamicYear = tempform.sftmStDate.Contents.DateTime
                xyear = "A"
            Else
                xyear = ""
                strIslamicYear = ("1/1/" & CStr(yrforcal))
            End If
        End If
        '*************************************************************
        'STEP 1 - GET CURRENT HIJRI YEAR. 
        ConvertDateFromGregorianToHijri(strIslamicYear, strCurrdate)
        strIslamicYear = Right(strCurrdate, 4)

        ' Unlike SetIslamicHolidays, this is not year-first: ar-SA parsing reads day/month/year,
        ' so 11/12 is the 11th of month 12 and 1/10 the 1st of month 10, as SetIslamicHolidays gives.
        strCurrdate = ("11/12/" & CStr(strIslamicYear))
        ' The first argument receives the Gregorian date text; the second supplies the Hijri text.
        ConvertDateFromHijriToGregorian(strhijridate1, strCurrdate)
        tempform.F1Book1.Selection = ("I1" & xyear & "START")
        tempform.F1Book1.Entry = VB6.Format(strhijridate1, "MM/DD/YYYY")
        ' END names carry no suffix letter and are written only outside rotational schedules.
        If gbScheduleType <> ScheduleType.RotationalBased Then
            tempform.F1Book1.Selection = "I1END"
            tempform.F1Book1.Entry = VB6.Format(strhijridate1, "MM/DD/YYYY")
        End If


        strCurrdate = ("1/10/" & CStr(strIslamicYear))
        ConvertDateFromHijriToGregorian(strhijridate2, strCurrdate)
        tempform.F1Book1.Selection = ("I2" & xyear & "START")
        tempform.F1Book1.Entry = VB6.Format(strhijridate2, "MM/DD/YYYY")
        If gbScheduleType <> ScheduleType.RotationalBased Then
            tempform.F1Book1.Selection = "I2END"
            tempform.F1Book1.Entry = VB6.Format(strhijridate2, "MM/DD/YYYY")
        End If

        ' Restores the sheet saved on entry; the error path below does the same.
        tempform.F1Book1.Sheet = Sheetnumber

        Exit Sub
proc_err:
        tempform.F1Book1.Sheet = Sheetnumber

    End Sub

    ''' <summary>
    ''' Returns the Gregorian date of 11 Dhu al-Hijjah (11/12, day first as ar-SA reads) in the
    ''' Hijri year containing 1 January of nYear. Any error returns the default Date, 1 January 0001.
    ''' </summary>
    Public Function GetIslamicEidAdhaDate(ByRef nYear As Short) As Date
        On Error GoTo proc_err
        Dim strCurrdate, strhijridate As String
        Dim strIslamicYear As String
        Dim yrforcal As Short
        yrforcal = nYear
        ' Month-first text such as 1/1/2024, read by CDate in the current culture inside
        ' ParseGregorianDate.
        strCurrdate = ("1/1/" & yrforcal)
        ConvertDateFromGregorianToHijri(strCurrdate, strhijridate)
        strIslamicYear = Right(strhijridate, 4)
        strhijridate = ("11/12/" & strIslamicYear)
        ' strIslamicYear is reused here to receive the Gregorian date text, which CDate then turns
        ' back into a Date in the current culture.
        ConvertDateFromHijriToGregorian(strIslamicYear, strhijridate)
        GetIslamicEidAdhaDate = CDate(strIslamicYear)
        Exit Function

proc_err:
    End Function
    ''' <summary>
    ''' The same as GetIslamicEidAdhaDate but for 1 Shawwal (1/10). Errors likewise return 1 January 0001.
    ''' </summary>
    Public Function GetIslamicEidFitrDate(ByRef nYear As Short) As Date

        Dim strCurrdate As String
        Dim strIslamicYear As String
        Dim yrforcal As Short

        On Error GoTo proc_err
        yrforcal = nYear
        strCurrdate = ("1/1/" & CStr(yrforcal))
        ' strIslamicYear holds in turn the Hijri date text, its last four characters, and then the
        ' day-first 1/10/year text. strCurrdate is reused to receive the Gregorian result.
        ConvertDateFromGregorianToHijri(strCurrdate, strIslamicYear)
        strIslamicYear = Right(strIslamicYear, 4)
        strIslamicYear = ("1/10/" & strIslamicYear)
        ConvertDateFromHijriToGregorian(strCurrdate, strIslamicYear)
        GetIslamicEidFitrDate = CDate(strCurrdate)
        Exit Function

proc_err:
    End Function
    ''' <summary>
    ''' Calls SetAHJewishHolidays and then SetAHIslamicHolidays with no year, so the Islamic setter
    ''' falls back to the current year or, for rotational schedules, the form's start date. An error
    ''' raised out of either call jumps to the end and skips what remains.
    ''' </summary>
    Public Function ResetAnHrlyHolidays(ByRef ChildFormObject As frmHrlyAnnual)
        On Error GoTo ERR_LINE

        SetAHJewishHolidays(ChildFormObject)
        SetAHIslamicHolidays(ChildFormObject)

        If ChildFormObject.F1Book1.Sheet = ChildFormObject.Combo1.SelectedIndex + 2 Then

        End If

        Exit Function
ERR_LINE:
    End Function
    ''' <summary>
    ''' Builds a text line per holiday for indices 1 through each upper bound, so index 0 in either
    ''' dimension is not visited. Each line replaces the previous one in STR, and On Error Resume
    ''' Next carries on past any failing statement.
    ''' </summary>
    Public Sub DebugPrintOVHolidayArray(ByRef aAllChildHolidays(,) As ModPTC.IncludedOVUDHolidays)
        On Error Resume Next
        Dim I, K As Integer
        Dim STR As String
        For I = 1 To UBound(aAllChildHolidays, 1)
            For K = 1 To UBound(aAllChildHolidays, 2)
                STR = "i&k=" & CStr(I) & " & " & CStr(K) & " - Holiday = " & aAllChildHolidays(I, K).HolidayName & " - Date = " & aAllChildHolidays(I, K).HolidayDate & " - Momhrs = " & CStr(aAllChildHolidays(I, K).MomHours) & " - Dadhrs = " & aAllChildHolidays(I, K).DadHours & " - GPhrs = " & aAllChildHolidays(I, K).GPHours
            Next K
        Next I
    End Sub
    ''' <summary>
    ''' The same walk as DebugPrintOVHolidayArray, without the GP hours.
    ''' </summary>
    Public Sub DebugPrintHolidayArray(ByRef aAllChildHolidays(,) As ModPTC.IncludedAHHolidays)
        On Error Resume Next
        Dim I, K As Integer
        Dim STR As String
        For I = 1 To UBound(aAllChildHolidays, 1)
            For K = 1 To UBound(aAllChildHolidays, 2)
                STR = "i&k=" & CStr(I) & " & " & CStr(K) & " - Holiday = " & aAllChildHolidays(I, K).HolidayName & " - Date = " & aAllChildHolidays(I, K).HolidayDate & " - Momhrs = " & CStr(aAllChildHolidays(I, K).MomHours) & " - Dadhrs = " & aAllChildHolidays(I, K).DadHours
            Next K
        Next I
    End Sub
    ''' <summary>
    ''' Walks one dimension from index 1; K is never assigned here, so the text always shows 0 for
    ''' it.
    ''' </summary>
    Public Sub DebugPrintMainHolidayArray(ByRef aAllChildHolidays() As ModPTC.HolidaySave)
        On Error Resume Next
        Dim I, K As Integer
        Dim STR As String
        For I = 1 To UBound(aAllChildHolidays, 1)
            STR = "i&k=" & CStr(I) & " & " & CStr(K) & " - Section = " & aAllChildHolidays(I).Section & " - Number = " & CStr(aAllChildHolidays(I).Number) & " - NAME = " & aAllChildHolidays(I).Name & " - DATE = " & aAllChildHolidays(I).StartDate
        Next I
    End Sub

End Module
