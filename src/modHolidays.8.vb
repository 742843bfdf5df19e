' For each open document form, this reads up to 34 holiday entries from named cells in that form's
' workbook control and fills one element of the caller's array per form. Each holiday has a pair
' of defined names: one holds a date serial, the other an include flag. When the flag is 1 and
' GetCellForHoliday returns True, the calendar sheet is read at glHolidayCellRow plus two,
' glHolidayCellCol. Otherwise the stored date text is tagged as not included. Any error shows a
' message box and execution resumes at the next statement, so one bad cell does not stop the loop.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module modHolidays
	
	''' <summary>
	''' Elements are indexed from 1 by each form's position in MDIForm1.colDocuments, so the caller
	''' must size the array to at least the number of open documents; element 0 is never written.
	''' </summary>
	Public Sub GetOVParentingHolidaysAllChildren(ByRef aAllChildHolidays() As ModPTC.AllChildHolidays)
		Dim iHoliday As Object
		Dim vDate As Object
		Dim sANXSTART As String
		Dim sANXINCLUDE As String
		Dim sAnxDate As String
		Dim sAnxHoliday As String
		Dim iInclude As Integer
		' Held as Object and converted with CInt at every store, so the array index is always a
		' whole number.
		Dim lCountKids As Object
		Dim frmT As frmPTANNUALForm
		
		On Error GoTo ErrHandler
		
		' The counter starts at 0 and is incremented before any use, so the first form fills
		' element 1, the second element 2, and so on.
		lCountKids = 0
		' Sheet 7 is made active once per form, before any of that form's defined names are looked
		' up.
		For	Each frmT In MDIForm1.colDocuments
			lCountKids = lCountKids + 1
			
			'Activate the Annual sheet in Form 2 to get the anxiety date
			frmT.F1Book1.Sheet = 7
			
			'Loop through the Holiday Color Codes.
			For iHoliday = 1 To 34
				
				'Set the Name of the date and inclusion option to look up based on the Holiday color code
				Select Case iHoliday
					
					Case 1
						sANXSTART = "N1START"
						sANXINCLUDE = "N1INCLUDE"
						
					Case 2
						sANXSTART = "N2START"
						sANXINCLUDE = "N2INCLUDE"
						
					Case 3
						sANXSTART = "N3START"
						sANXINCLUDE = "N3INCLUDE"
						
					Case 4
						sANXSTART = "N4START"
						sANXINCLUDE = "N4INCLUDE"
						
					Case 5
						sANXSTART = "N5START"
						sANXINCLUDE = "N5INCLUDE"
						
					Case 6
						sANXSTART = "N6START"
						sANXINCLUDE = "N6INCLUDE"
						
					Case 7
						sANXSTART = "N7START"
						sANXINCLUDE = "N7INCLUDE"
						
					Case 8
						sANXSTART = "N8START"
						sANXINCLUDE = "N8INCLUDE"
						
					Case 9
						sANXSTART = "N9START"
						sANXINCLUDE = "N9INCLUDE"
						
					Case 10
						sANXSTART = "N10START"
						sANXINCLUDE = "N10INCLUDE"
						
					Case 11
						sANXSTART = "N11START"
						sANXINCLUDE = "N11INCLUDE"
						
					Case 12
						sANXSTART = "N12START"
						sANXINCLUDE = "N12INCLUDE"
						
					Case 13
						sANXSTART = "N13START"
						sANXINCLUDE = "N13INCLUDE"
						
					Case 14
						sANXSTART = "N14START"
						sANXINCLUDE = "N14INCLUDE"
						
					Case 15
						sANXSTART = "CH1START"
						sANXINCLUDE = "CH1INCLUDE"
						
					Case 16
						sANXSTART = "CH2START"
						sANXINCLUDE = "CH2INCLUDE"
						
					Case 17
						sANXSTART = "J1START"
						sANXINCLUDE = "J1INCLUDE"
						
					Case 18
						sANXSTART = "J2START"
						sANXINCLUDE = "J2INCLUDE"
						
					Case 19
						sANXSTART = "J3START"
						sANXINCLUDE = "J3INCLUDE"
						
					Case 20
						sANXSTART = "J4START"
						sANXINCLUDE = "J4INCLUDE"
						
					Case 21
						sANXSTART = "J5START"
						sANXINCLUDE = "J5INCLUDE"
						
					Case 22
						sANXSTART = "J6START"
						sANXINCLUDE = "J6INCLUDE"
						
					Case 23
						sANXSTART = "J7START"
						sANXINCLUDE = "J7INCLUDE"
						
					Case 24
						sANXSTART = "J8START"
						sANXINCLUDE = "J8INCLUDE"
						
					Case 25
						sANXSTART = "I1START"
						sANXINCLUDE = "I1INCLUDE"
						
					Case 26
						sANXSTART = "I2START"
						sANXINCLUDE = "I2INCLUDE"
						
					Case 27
						sANXSTART = "F1START"
						sANXINCLUDE = "F1INCLUDE"
						
					Case 28
						sANXSTART = "F2START"
						sANXINCLUDE = "F2INCLUDE"
						
					Case 29
						sANXSTART = "F3START"
						sANXINCLUDE = "F3INCLUDE"
						
					Case 30
						sANXSTART = "F4START"
						sANXINCLUDE = "F4INCLUDE"
						
					Case 31
						sANXSTART = "F5START"
						sANXINCLUDE = "F5INCLUDE"
						
					Case 32
						sANXSTART = "F6START"
						sANXINCLUDE = "F6INCLUDE"
						
					Case 33
						sANXSTART = "F7START"
						sANXINCLUDE = "F7INCLUDE"
						
					Case 34
						sANXSTART = "F8START"
						sANXINCLUDE = "F8INCLUDE"
						
				End Select
				
				'Set up the name of the date cell
				frmT.F1Book1.Selection = frmT.F1Book1.DefinedName(sANXSTART)
				
				'Get the date
				If IsNumeric(frmT.F1Book1.CtlText) Then
					' The cell text is an OLE Automation date serial. FromOADate turns it into a
					' date, and assigning the result to the String stores the date's text in the
					' current culture; a serial of 0, for instance, becomes 30 December 1899.
					sAnxDate = CDate(DateTime.FromOADate(CType(frmT.F1Book1.CtlText, Double)))
				Else
					' An empty string marks a missing or non-numeric date. IsDate("") is False, so
					' the include flag is then never read and is treated as 0.
					sAnxDate = ""
				End If
				
				If IsDate(sAnxDate) = True Then
				End If
				
				'Set up the name for the Inclusion option
				frmT.F1Book1.Selection = frmT.F1Book1.DefinedName(sANXINCLUDE)
				
				'Get the Inculsion Option Value
				If IsDate(sAnxDate) = True Then
					' The inclusion option is read only when the date is valid. Non-numeric text
					' here raises an error that the handler reports and steps past; iInclude then
					' stays 0.
					iInclude = 0
					' CInt rounds fractional text, so "0.6" becomes 1 and counts as included,
					' while "1.5" rounds to 2 and does not.
					iInclude = CInt(frmT.F1Book1.CtlText)
				Else
					iInclude = 0
				End If
				
				'Get the Include/W w/e value
				If iInclude = 1 Then
					'Activate the Calendar sheet in Form 2 to get the anxiety date
					If GetCellForHoliday(sAnxDate, frmT) = True Then
						' The calendar sheet is made active only after GetCellForHoliday returns
						' True, because TextRC reads from whichever sheet is active. The row used
						' is two below glHolidayCellRow.
						frmT.F1Book1.Sheet = 2
						
						'Get the Cell Value
						vDate = frmT.F1Book1.TextRC(glHolidayCellRow + 2, glHolidayCellCol)
					Else
						' No matching calendar cell was found, so the date text is kept and the
						' value stays empty.
						vDate = ""
					End If
				Else
					' Only text that is not a date but still looks numeric is converted here; a
					' valid date string passes through unchanged.
					If IsDate(sAnxDate) = False Then
						If IsNumeric(sAnxDate) = True Then
							sAnxDate = CDate(sAnxDate)
						End If
					End If
					' Every excluded entry gets this suffix. A missing date therefore yields "
					' <Not Included>" on its own, and a valid date is stored with the suffix
					' appended.
					sAnxDate = sAnxDate & " <Not Included>"
					vDate = ""
				End If
				
				' Strings that carry the suffix are not numeric, so this conversion affects only
				' plain numeric text.
				If IsNumeric(sAnxDate) Then sAnxDate = CDate(sAnxDate)
				' Each holiday number writes a Date field with the display text and a second field
				' with the calendar cell text or an empty string.
				Select Case iHoliday
					Case 1
						aAllChildHolidays(CInt(lCountKids)).MothersDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).MothersDay = vDate
					'**********
					Case 2
						aAllChildHolidays(CInt(lCountKids)).MemorialDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).MemorialDay = vDate
					'**********
					Case 3
						aAllChildHolidays(CInt(lCountKids)).FathersDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).FathersDay = vDate
					'**********
					Case 4
						aAllChildHolidays(CInt(lCountKids)).IndependencedayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Independenceday = vDate
					'**********
					Case 5
						aAllChildHolidays(CInt(lCountKids)).LaborDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).LaborDay = vDate
					'**********
					Case 6
						aAllChildHolidays(CInt(lCountKids)).halloweenDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).halloween = vDate
					'**********
					Case 7
						aAllChildHolidays(CInt(lCountKids)).ThanksgivingDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Thanksgiving = vDate
					'**********
					Case 8
						aAllChildHolidays(CInt(lCountKids)).DayafterThanksgivingDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).DayafterThanksgiving = vDate
					'**********
					Case 9
						aAllChildHolidays(CInt(lCountKids)).NewyearsevedayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Newyearseveday = vDate
					'**********
					Case 10
						aAllChildHolidays(CInt(lCountKids)).NewYearsDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).NewYearsDay = vDate
					'**********
					Case 11
						aAllChildHolidays(CInt(lCountKids)).PresidentsDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).PredidentsDay = vDate
					'**********
					Case 12
						aAllChildHolidays(CInt(lCountKids)).MLKDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).MLKDay = vDate
					'**********
					Case 13
						aAllChildHolidays(CInt(lCountKids)).ColumbusDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).ColumbusDay = vDate
					'**********
					Case 14
						aAllChildHolidays(CInt(lCountKids)).VeteransDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).VeteransDay = vDate
					'**********
					Case 15
						aAllChildHolidays(CInt(lCountKids)).EasterSundayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).EasterSunday = vDate
					'**********
					Case 16
						aAllChildHolidays(CInt(lCountKids)).ChristmasDayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).ChristmasDay = vDate
					'**********
					Case 17
						aAllChildHolidays(CInt(lCountKids)).PurimDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Purim = vDate
					'**********
					Case 18
						aAllChildHolidays(CInt(lCountKids)).RoshHashanahDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).RoshHashanah = vDate
					'**********
					Case 19
						aAllChildHolidays(CInt(lCountKids)).YomKippurDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).YomKippur = vDate
					'**********
					Case 20
						aAllChildHolidays(CInt(lCountKids)).Hanukkahnight1Date = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Hanukkahnight1 = vDate
					'**********
					Case 21
						aAllChildHolidays(CInt(lCountKids)).PassoverDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Passover = vDate
					'**********
					Case 22
						aAllChildHolidays(CInt(lCountKids)).SimhatTorahDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).SimhatTorah = vDate
					'**********
					Case 23
						aAllChildHolidays(CInt(lCountKids)).SukkotDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Sukkot = vDate
					'**********
					Case 24
						aAllChildHolidays(CInt(lCountKids)).ShavuotDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Shavuot = vDate
					'**********
					Case 25
						aAllChildHolidays(CInt(lCountKids)).EidalFitrDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).EidalFitr = vDate
					'**********
					Case 26
						aAllChildHolidays(CInt(lCountKids)).EidalHadrDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).EidalHadr = vDate
					'**********
					Case 27
						aAllChildHolidays(CInt(lCountKids)).MothersBirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).MothersBirthday = vDate
					'**********
					Case 28
						aAllChildHolidays(CInt(lCountKids)).FathersBirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).FathersBirthday = vDate
					'**********
					Case 29
						aAllChildHolidays(CInt(lCountKids)).Child1BirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Child1Birthday = vDate
					'**********
					Case 30
						aAllChildHolidays(CInt(lCountKids)).Child2BirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Child2Birthday = vDate
					'**********
					Case 31
						aAllChildHolidays(CInt(lCountKids)).Child3BirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Child3Birthday = vDate
					'**********
					Case 32
						aAllChildHolidays(CInt(lCountKids)).Child4BirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Child4Birthday = vDate
					'**********
					Case 33
						aAllChildHolidays(CInt(lCountKids)).Child5BirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Child5Birthday = vDate
					'**********
					Case 34
						aAllChildHolidays(CInt(lCountKids)).Child6BirthdayDate = sAnxDate
						aAllChildHolidays(CInt(lCountKids)).Child6Birthday = vDate
				End Select
			Next iHoliday
		Next 
		' Leaving here keeps the normal path from falling into the error handler.
		Exit Sub
		
ErrHandler: 
		' Resume Next continues after the failing statement. An out-of-range array index therefore
		' shows one message per store that fails and leaves that element unchanged.
		MsgBox(Err.Number & " - " & Err.Description)
		Resume Next
		
	End Sub
End Module
