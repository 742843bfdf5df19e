' Converts between Gregorian dates, a running day count and Hebrew dates, and finds the Gregorian
' dates of Hebrew holidays for a chosen year. Every conversion passes through the count in AD,
' where Jan 1 of year 1 is day 1. Dates become counts by adding up month and year lengths. Counts
' become dates by stepping forward with those same date-to-count functions. Every Hebrew month and
' year length comes from HebrewCalendarElapsedDays. The holiday properties read hyear, so
' GregorianYear must be set before them.
Option Explicit On
Friend Class JewishCalendar
	
	' AD represents the current date in number of days since Jan 1, 0001
	Dim AD As Integer

	''' <summary>
	''' Set turns a Date into its day count, e.g. Jan 1 2024 becomes 738886; Get splits AD back into
	''' month, day and year.
	''' </summary>
	Public Property Gregorian() As Date
		Get
            Dim month_Renamed, day_Renamed, year_Renamed As Short
			
			ADtoGregorianDate(AD, month_Renamed, day_Renamed, year_Renamed)
			Gregorian = DateSerial(year_Renamed, month_Renamed, day_Renamed)
			
		End Get
		Set(ByVal Value As Date)
            AD = GregorianDatetoAD(CShort(Month(Value)), CShort(DateAndTime.Day(Value)), CShort(Year(Value)))
		End Set
    End Property

    ''' <summary>
    ''' Stores in hyear the Hebrew year in progress on Jan 1 of the given year, dropping the month
    ''' and day. Spring holidays fall in hyear, while those counted from month 7 fall in hyear + 1,
    ''' which begins in the autumn of that same Gregorian year.
    ''' </summary>
    WriteOnly Property GregorianYear() As Short
        Set(ByVal Value As Short)
            Dim hmonth, hday As Short
            Dim temp As Integer
            gyear = Value
            temp = GregorianDatetoAD(1, 1, Value)
            ADtoHebrewDate(temp, hmonth, hday, hyear)
        End Set
    End Property
	

	Private Const HebrewEpoch As Integer = -1373429
    Dim gyear As Short
    Dim hyear As Short


    ''' <summary>
    ''' The Date only carries Hebrew month, day and year numbers, e.g. year 5784; it is not a real
    ''' calendar date.
    ''' </summary>
    Public Property Hebrew() As Date
		Get
			Dim month_Renamed, day_Renamed, year_Renamed As Short
			
			ADtoHebrewDate(AD, month_Renamed, day_Renamed, year_Renamed)
			Hebrew = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
        Set(ByVal Value As Date)
            AD = HebrewDatetoAD(CShort(Month(Value)), CShort(DateAndTime.Day(Value)), CShort(Year(Value)))
        End Set
	End Property

	''' <summary>
	''' Uses the 14th of the year's last month: month 13 in a Hebrew leap year, otherwise 12.
	''' </summary>
	Public ReadOnly Property Purim() As Date
		Get
			Dim month_Renamed, day_Renamed, year_Renamed As Short
			Dim temp As Integer
			
			temp = HebrewDatetoAD(LastMonthOfHebrewYear(hyear), 14, hyear)
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			Purim = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 


    ''' <summary>
    ''' Month 7 opens the next Hebrew year, so hyear + 1 lands in the autumn of the chosen Gregorian
    ''' year.
    ''' </summary>
    Public ReadOnly Property RoshHashanah() As Date
		Get
			Dim month_Renamed, day_Renamed, year_Renamed As Short
			Dim temp As Integer
			
			temp = HebrewDatetoAD(7, 1, hyear + 1)
			
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			
			RoshHashanah = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 


    Public ReadOnly Property YomKippur() As Date
		Get
			Dim month_Renamed, day_Renamed, year_Renamed As Short
			Dim temp As Integer
			
			temp = HebrewDatetoAD(7, 10, hyear + 1)
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			
			YomKippur = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 


    Public ReadOnly Property Chanukkah() As Date
		Get
			Dim month_Renamed, day_Renamed, year_Renamed As Short
			Dim temp As Integer
			
			temp = HebrewDatetoAD(9, 25, hyear + 1)
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			
			Chanukkah = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 


    Public ReadOnly Property Passover() As Date
		Get
            Dim month_Renamed, day_Renamed, year_Renamed As Short
            Dim temp As Integer

            temp = HebrewDatetoAD(1, 15, hyear)
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			
			Passover = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 

	Public ReadOnly Property SimhathTorah() As Date
		Get
			Dim month_Renamed, day_Renamed, year_Renamed As Short
			Dim temp As Integer
			
			temp = HebrewDatetoAD(7, 23, hyear + 1)
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			
			SimhathTorah = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 


    Public ReadOnly Property Sukkoth() As Date
		Get
			Dim month_Renamed, day_Renamed, year_Renamed As Short
			Dim temp As Integer
			
			temp = HebrewDatetoAD(7, 15, hyear + 1)
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			
			Sukkoth = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 


    Public ReadOnly Property Shabuoth() As Date
		Get
            Dim month_Renamed, day_Renamed, year_Renamed As Short
            Dim temp As Integer

            temp = HebrewDatetoAD(3, 6, hyear)
			ADtoGregorianDate(temp, month_Renamed, day_Renamed, year_Renamed)
			
			Shabuoth = DateSerial(year_Renamed, month_Renamed, day_Renamed)
        End Get
    End Property 

	
	''' <summary>
	''' Years divisible by 4 get a 29-day February unless divisible by 100 but not 400, so 2000 gets
	''' 29 and 1900 gets 28; any month other than 2, 4, 6, 9 or 11 gets 31.
	''' </summary>
	Private Function LastDayOfGregorianMonth(ByRef Month_Renamed As Short, ByRef year_Renamed As Short) As Short
		
		Select Case Month_Renamed
			Case 2
				If (year_Renamed Mod 4 = 0 And year_Renamed Mod 100 <> 0) Or (year_Renamed Mod 400 = 0) Then
					LastDayOfGregorianMonth = 29
				Else
					LastDayOfGregorianMonth = 28
				End If
			Case 4, 6, 9, 11
				LastDayOfGregorianMonth = 30
			Case Else
				LastDayOfGregorianMonth = 31
		End Select

    End Function

    Private Sub ADtoGregorianDate(ByRef d As Integer, ByRef Month_Renamed As Short, ByRef Day_Renamed As Short, ByRef year_Renamed As Short)
		' Only converts from 1/1/21 onwards... i.e. AD>=7350

		year_Renamed = d / 366
        ' d / 366 cannot exceed the true year because no year is longer than 366 days, so the loop
        ' only has to count upward.
        Do While d >= GregorianDatetoAD(CShort(1), CShort(1), CShort((year_Renamed) + 1))
            year_Renamed = year_Renamed + 1
        Loop

        Month_Renamed = 1
        ' E.g. d = 738917 in 2024 passes January, whose last day is 738916, and stops at February
        ' with day 1.
        Do While d > GregorianDatetoAD(CShort(Month_Renamed), LastDayOfGregorianMonth(Month_Renamed, year_Renamed), year_Renamed)
            Month_Renamed = Month_Renamed + 1
		Loop

        Day_Renamed = d - GregorianDatetoAD(Month_Renamed, 1, year_Renamed) + 1
		
	End Sub
	
	
    Private Function GregorianDatetoAD(ByRef Month_Renamed As Short, ByRef Day_Renamed As Short, ByRef year_Renamed As Short) As Integer
		Dim I As Short
		
		' Only works from 1/1/21 onwards i.e. AD>=7350
		
		GregorianDatetoAD = Day_Renamed
        For I = Month_Renamed - 1 To 1 Step -1
            GregorianDatetoAD = GregorianDatetoAD + LastDayOfGregorianMonth(I, year_Renamed)
        Next I
		' Adds 365 days per earlier year plus one per leap year, e.g. 2024 gives 365*2023 + 505 -
		' 20 + 5 = 738885.
		GregorianDatetoAD = GregorianDatetoAD + (365 * (year_Renamed - 1)) + ((year_Renamed - 1) \ 4) - ((year_Renamed - 1) \ 100) + ((year_Renamed - 1) \ 400)
		
	End Function

    Private Function HebrewLeapYear(ByRef year_Renamed As Short) As Boolean
        ' Makes 7 of each 19 years leap years, e.g. 5784 gives 40489 Mod 19 = 0, a leap year.
        If (7 * year_Renamed + 1) Mod 19 < 7 Then HebrewLeapYear = True Else HebrewLeapYear = False
	End Function
    Private Function LastMonthOfHebrewYear(ByRef year_Renamed As Short) As Short
		
        If HebrewLeapYear(year_Renamed) Then
            LastMonthOfHebrewYear = 13
        Else
            LastMonthOfHebrewYear = 12
        End If
		
	End Function
    Private Function HebrewCalendarElapsedDays(ByRef year_Renamed As Short) As Integer
        Dim MonthsElapsed, PartsElapsed, DaysElapsed As Integer
        Dim HoursElapsed, ConjunctionParts As Integer
        Dim temp1, temp2 As Boolean

        ' Months before this year: 235 per full 19-year cycle, then 12 per year plus the leap
        ' months so far in the cycle.
        MonthsElapsed = 235 * ((year_Renamed - 1) \ 19) + 12 * ((year_Renamed - 1) Mod 19) + (((year_Renamed - 1) Mod 19) * 7 + 1) \ 19
        ' Each month adds 29 days, 12 hours and 793 parts, at 1080 parts to the hour; 1080 months
        ' of 793 parts make exactly 793 hours, so the whole hours go straight into HoursElapsed.
        PartsElapsed = 204 + 793 * (MonthsElapsed Mod 1080)
        HoursElapsed = 5 + 12 * MonthsElapsed + 793 * (MonthsElapsed \ 1080) + PartsElapsed \ 1080
        DaysElapsed = 1 + 29 * MonthsElapsed + (HoursElapsed \ 24)
        ConjunctionParts = 1080 * (HoursElapsed Mod 24) + PartsElapsed Mod 1080

        ' Check the three exceptions to the Even To Odd rule
        ' The down grading rule
        temp1 = (ConjunctionParts >= 19440) Or (((DaysElapsed Mod 7) = 2) And ConjunctionParts >= 9924 And Not HebrewLeapYear(year_Renamed))
        ' The Rosh HaShanah Translation Exception
        temp2 = (DaysElapsed Mod 7) = 1 And ConjunctionParts >= 16789

        ' If Even To Odd rule applies then add a day
        If temp1 Or (temp2 And HebrewLeapYear(year_Renamed - 1)) Then
            HebrewCalendarElapsedDays = DaysElapsed + 1
        Else
            HebrewCalendarElapsedDays = DaysElapsed
        End If
        ' If Conjunction day is Sunday, Wednesday or Friday then add another day
        If (HebrewCalendarElapsedDays Mod 7 = 0 Or HebrewCalendarElapsedDays Mod 7 = 3 Or HebrewCalendarElapsedDays Mod 7 = 5) Then
            HebrewCalendarElapsedDays = 1 + HebrewCalendarElapsedDays
        End If

    End Function


    Private Function DaysInHebrewYear(ByRef year_Renamed As Short) As Short
		' The length is the gap between this year's start and the next year's start.
		DaysInHebrewYear = HebrewCalendarElapsedDays(CShort(year_Renamed + 1)) - HebrewCalendarElapsedDays(year_Renamed)
	End Function

    Private Function LongHeshvan(ByRef year_Renamed As Short) As Boolean
        ' Of the usual year lengths, 353 to 355 days or 383 to 385, only 355 and 385 end in 5.
        If DaysInHebrewYear(year_Renamed) Mod 10 = 5 Then LongHeshvan = True Else LongHeshvan = False
	End Function
	
    Private Function ShortKislev(ByRef year_Renamed As Short) As Boolean
        If DaysInHebrewYear(year_Renamed) Mod 10 = 3 Then ShortKislev = True Else ShortKislev = False
	End Function
	
    Private Function LastDayOfHebrewMonth(ByRef Month_Renamed As Short, ByRef year_Renamed As Short) As Short

        ' Months 2, 4, 6, 10 and 13 always have 29 days; 8 and 9 depend on year length, 12 has 29
        ' only outside leap years, and every other month has 30.
        If Month_Renamed = 2 Or Month_Renamed = 4 Or Month_Renamed = 6 Or Month_Renamed = 10 Or Month_Renamed = 13 Or (Month_Renamed = 8 And Not LongHeshvan(year_Renamed)) Or (Month_Renamed = 9 And ShortKislev(year_Renamed)) Or (Month_Renamed = 12 And Not HebrewLeapYear(year_Renamed)) Then
            LastDayOfHebrewMonth = 29
        Else
            LastDayOfHebrewMonth = 30
        End If

	End Function
    Private Sub ADtoHebrewDate(ByRef d As Integer, ByRef Month_Renamed As Short, ByRef Day_Renamed As Short, ByRef year_Renamed As Short)
		
		' Only converts from 1/1/21 onwards... i.e. AD>=7350
		
        year_Renamed = (d + HebrewEpoch) / 366
        ' Stops on the year whose successor's month 7, day 1 comes after d.
        Do While d >= HebrewDatetoAD(7, 1, year_Renamed + 1)
            year_Renamed = year_Renamed + 1
        Loop

        ' Months 7 to the last one come before months 1 to 6, so a d before month 1 is searched
        ' from month 7.
        If d < (HebrewDatetoAD(1, 1, year_Renamed)) Then
            Month_Renamed = 7
        Else
            Month_Renamed = 1
        End If

        ' When the search starts at 7 it stops before month 1, because d comes before month 1's
        ' first day.
        Do While d > HebrewDatetoAD(Month_Renamed, LastDayOfHebrewMonth(Month_Renamed, year_Renamed), year_Renamed)
            Month_Renamed = Month_Renamed + 1
        Loop
        Day_Renamed = d - HebrewDatetoAD(Month_Renamed, 1, year_Renamed) + 1

    End Sub

    Private Function HebrewDatetoAD(ByRef Month_Renamed As Short, ByRef Day_Renamed As Short, ByRef year_Renamed As Short) As Integer
        Dim I As Short

        ' Returns the number of days (AD) that has occured between
        ' the beginning of the Hebrew Calendar and the specified date
        ' Only works for dates after 1/1/21 (after the hebrew epoch)
        HebrewDatetoAD = Day_Renamed
        ' For months 1 to 6 the whole run from 7 to the last month comes first, e.g. month 1 of a
        ' non-leap year adds months 7 to 12.
        If Month_Renamed < 7 Then
            For I = 7 To LastMonthOfHebrewYear(year_Renamed)
                HebrewDatetoAD = HebrewDatetoAD + LastDayOfHebrewMonth(I, year_Renamed)
            Next I
            For I = 1 To Month_Renamed - 1
                HebrewDatetoAD = HebrewDatetoAD + LastDayOfHebrewMonth(I, year_Renamed)
            Next I
        Else
            For I = 7 To Month_Renamed - 1
                HebrewDatetoAD = HebrewDatetoAD + LastDayOfHebrewMonth(I, year_Renamed)
            Next I
        End If

        ' Adds the days up to this year's start and the epoch offset, putting the result on AD's
        ' scale.
        HebrewDatetoAD = HebrewDatetoAD + HebrewCalendarElapsedDays(year_Renamed) + HebrewEpoch

    End Function
End Class
