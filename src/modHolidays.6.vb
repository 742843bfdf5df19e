' Fills the printable holiday sheet of a spreadsheet control with each child's holiday dates and
' who has the child on each one. Column headings come from the captions of the open document forms
' in MDIForm1's collection, and gbScheduleType picks which form type they are read as. Each child
' record then fills 34 fixed holiday rows, 8 to 41. The date goes in column 6, and an X goes in
' the mom, dad or other column of that child's three-column block. The block for child n starts at
' column 4 + 3n, directly under that child's heading.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module modHolidays
	
	''' <summary>
	''' Both arguments are passed ByRef. TempBook is written in place, and aAllChildHolidays is only
	''' read, from index 1 through its upper bound.
	''' </summary>
	Public Sub SetHolidayPrinableSchedule(ByRef TempBook As AxVCF150.AxF1Book, ByRef aAllChildHolidays() As ModPTC.AllChildHolidays)
		Dim HolDate As String
		Dim i As Object
		Dim iChild As Object
		Dim sHoliday As String
		Dim sLabel As String
		Dim iCol As Object
		Dim iRow As Integer
		Dim iRowHeader As Integer
		Dim iRowMom As Integer
		Dim iRowDad As Integer
		Dim iRowOther As Integer
		' Indices 1 to 6 hold the heading captions; index 0 is never used.
		Dim vaChildrenNames(6) As String
		Dim cntr As Short
		Dim PTForm As frmPTMainForm
		Dim frmPTANN As frmPTANNUALForm
		Dim frmPTHour As frmHrlyAnnual
		
		On Error GoTo ErrHandler
		
		' cntr counts the captions copied so far, so after the Select it equals the number of
		' document forms read. No form type matches a gbScheduleType other than 1, 2 or 3, so cntr
		' stays 0.
		cntr = 0
		' Each case reads the same MDIForm1.colDocuments collection and differs only in the form
		' type its loop variable is declared as.
		Select Case gbScheduleType
			Case 1
				For	Each PTForm In MDIForm1.colDocuments
					cntr = cntr + 1
					vaChildrenNames(cntr) = PTForm.Text
				Next PTForm
				'UPGRADE_NOTE: Object PTForm may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				PTForm = Nothing
				
			Case 2
				For	Each frmPTANN In MDIForm1.colDocuments
					cntr = cntr + 1
					vaChildrenNames(cntr) = frmPTANN.Text
				Next frmPTANN
				'UPGRADE_NOTE: Object frmPTANN may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				frmPTANN = Nothing
				
				'8/13/2013
				'NEW TARGET HOURLY SCHEDULE
			Case 3
				
				For	Each frmPTHour In MDIForm1.colDocuments
					cntr = cntr + 1
					vaChildrenNames(cntr) = frmPTHour.Text
				Next frmPTHour
				
				'UPGRADE_NOTE: Object frmPTHour may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				frmPTHour = Nothing
				
		End Select
		
		' Blanks the unused heading slots from cntr + 1 to 6. For example, 2 forms leave cntr = 2,
		' so slots 3 to 6 become empty strings. With 0 forms, all six slots are blanked.
		If cntr < 6 Then
			cntr = cntr + 1
			For iCol = cntr To 6
				vaChildrenNames(iCol) = ""
			Next iCol
		End If
		
		' Sheet 7 is the calendar work sheet these cell writes target.
		TempBook.Sheet = 7
		'Calendar Work sheet
		iRowHeader = 6
		' iRowMom, iRowDad and iRowOther are column numbers despite their names. They start just
		' left of child 1's block and move right by 3 for each child.
		iRowMom = 4
		iRowDad = 5
		iRowOther = 6
		iRow = 7
		For iCol = 1 To 6
			' Writes the headings into row 6 at columns 7, 10, 13, 16, 19 and 22, one per slot.
			' Each lands over the mom column of the matching child block.
			TempBook.TextRC(6, iRowMom + (iCol * 3)) = vaChildrenNames(iCol)
		Next iCol
		'Dates and Events
		
		For iChild = 1 To UBound(aAllChildHolidays, 1)
			' Shifts the mom, dad and other columns to this child's block: 7, 8, 9 for child 1 and
			' 10, 11, 12 for child 2.
			iRowMom = iRowMom + 3
			iRowDad = iRowDad + 3
			iRowOther = iRowOther + 3
			sLabel = "Mothers Birthday"
			sLabel = "Fathers Birthday"
			sLabel = "Child1 Birthday"
			sLabel = "Child2 Birthday"
			sLabel = "Child3 Birthday"
			sLabel = "Child4 Birthday"
			sLabel = "Child5 Birthday"
			sLabel = "Child6 Birthday"
			' Each value of i maps to one fixed holiday field pair: the date text and the
			' assignment text. Cases 27 to 34 are the parent and child birthdays.
			For i = 1 To 34
				Select Case i
					Case 1
						HolDate = aAllChildHolidays(iChild).MothersDayDate
						sHoliday = (aAllChildHolidays(iChild).MothersDay)
						sLabel = "Mothers Day"
						
					Case 2
						HolDate = aAllChildHolidays(iChild).MemorialDayDate
						sHoliday = (aAllChildHolidays(iChild).MemorialDay)
						sLabel = "Memorial Day"
						
					Case 3
						HolDate = aAllChildHolidays(iChild).FathersDayDate
						sHoliday = (aAllChildHolidays(iChild).FathersDay)
						sLabel = "Fathers Day"
						
					Case 4
						HolDate = aAllChildHolidays(iChild).IndependencedayDate
						sHoliday = (aAllChildHolidays(iChild).Independenceday)
						sLabel = "Independence day"
						
					Case 5
						HolDate = aAllChildHolidays(iChild).LaborDayDate
						sHoliday = (aAllChildHolidays(iChild).LaborDay)
						sLabel = "Labor Day"
						
					Case 6 '"Halloween"
						HolDate = aAllChildHolidays(iChild).halloweenDate
						sHoliday = (aAllChildHolidays(iChild).halloween)
						sLabel = "Halloween"
						
					Case 7
						HolDate = aAllChildHolidays(iChild).ThanksgivingDate
						sHoliday = (aAllChildHolidays(iChild).Thanksgiving)
						sLabel = "Thanksgiving"
						
					Case 8
						HolDate = aAllChildHolidays(iChild).DayafterThanksgivingDate
						sHoliday = (aAllChildHolidays(iChild).DayafterThanksgiving)
						sLabel = "Day after Thanksgiving"
						
					Case 9
						HolDate = aAllChildHolidays(iChild).NewyearsevedayDate
						sHoliday = (aAllChildHolidays(iChild).Newyearseveday)
						sLabel = "New years eve day"
						
					Case 10
						HolDate = aAllChildHolidays(iChild).NewYearsDayDate
						sHoliday = (aAllChildHolidays(iChild).NewYearsDay)
						sLabel = "New Years Day"
						
					Case 11
						HolDate = aAllChildHolidays(iChild).PresidentsDayDate
						sHoliday = (aAllChildHolidays(iChild).PredidentsDay)
						sLabel = "Presidents Day"
						
					Case 12
						HolDate = aAllChildHolidays(iChild).MLKDayDate
						sHoliday = (aAllChildHolidays(iChild).MLKDay)
						sLabel = "Martin Luther King Day"
						
					Case 13
						HolDate = aAllChildHolidays(iChild).ColumbusDayDate
						sHoliday = (aAllChildHolidays(iChild).ColumbusDay)
						sLabel = "Columbus Day"
						
					Case 14
						HolDate = aAllChildHolidays(iChild).VeteransDayDate
						sHoliday = (aAllChildHolidays(iChild).VeteransDay)
						sLabel = "Veterans Day"
						
					Case 15
						HolDate = aAllChildHolidays(iChild).EasterSundayDate
						sHoliday = (aAllChildHolidays(iChild).EasterSunday)
						sLabel = "Easter Sunday"
						
						
					Case 16
						HolDate = aAllChildHolidays(iChild).ChristmasDayDate
						sHoliday = (aAllChildHolidays(iChild).ChristmasDay)
						sLabel = "Christmas Day"
						
					Case 17
						HolDate = aAllChildHolidays(iChild).PurimDate
						sHoliday = (aAllChildHolidays(iChild).Purim)
						sLabel = "Purim"
						
					Case 18
						HolDate = aAllChildHolidays(iChild).RoshHashanahDate
						sHoliday = (aAllChildHolidays(iChild).RoshHashanah)
						sLabel = "Rosh Hashanah"
						
						
					Case 19
						HolDate = aAllChildHolidays(iChild).YomKippurDate
						sHoliday = (aAllChildHolidays(iChild).YomKippur)
						sLabel = "Yom Kippur"
						
					Case 20
						HolDate = aAllChildHolidays(iChild).Hanukkahnight1Date
						sHoliday = (aAllChildHolidays(iChild).Hanukkahnight1)
						sLabel = "Hanukkah night 1"
						
					Case 21
						HolDate = aAllChildHolidays(iChild).PassoverDate
						sHoliday = (aAllChildHolidays(iChild).Passover)
						sLabel = "Passover"
						
					Case 22
						HolDate = aAllChildHolidays(iChild).SimhatTorahDate
						sHoliday = (aAllChildHolidays(iChild).SimhatTorah)
						sLabel = "Simhat Torah"
						
					Case 23
						HolDate = aAllChildHolidays(iChild).SukkotDate
						sHoliday = (aAllChildHolidays(iChild).Sukkot)
						sLabel = "Sukkot"
						
					Case 24
						HolDate = aAllChildHolidays(iChild).ShavuotDate
						sHoliday = (aAllChildHolidays(iChild).Shavuot)
						sLabel = "Shavuot"
						
					Case 25
						HolDate = aAllChildHolidays(iChild).EidalFitrDate
						sHoliday = (aAllChildHolidays(iChild).EidalFitr)
						sLabel = "Eid al-Fitr"
						
					Case 26
						HolDate = aAllChildHolidays(iChild).EidalHadrDate
						sHoliday = (aAllChildHolidays(iChild).EidalHadr)
						sLabel = "Eid al-Hadr"
						
					Case 27
						' The birthday cases set only HolDate and sHoliday, which are the only two
						' values written to the sheet.
						HolDate = aAllChildHolidays(iChild).MothersBirthdayDate
						sHoliday = (aAllChildHolidays(iChild).MothersBirthday)
						
					Case 28
						HolDate = aAllChildHolidays(iChild).FathersBirthdayDate
						sHoliday = (aAllChildHolidays(iChild).FathersBirthday)
						
					Case 29
						HolDate = aAllChildHolidays(iChild).Child1BirthdayDate
						sHoliday = (aAllChildHolidays(iChild).Child1Birthday)
						
						
					Case 30
						HolDate = aAllChildHolidays(iChild).Child2BirthdayDate
						sHoliday = (aAllChildHolidays(iChild).Child2Birthday)
						
					Case 31
						HolDate = aAllChildHolidays(iChild).Child3BirthdayDate
						sHoliday = (aAllChildHolidays(iChild).Child3Birthday)
						
					Case 32
						HolDate = aAllChildHolidays(iChild).Child4BirthdayDate
						sHoliday = (aAllChildHolidays(iChild).Child4Birthday)
						
					Case 33
						HolDate = aAllChildHolidays(iChild).Child5BirthdayDate
						sHoliday = (aAllChildHolidays(iChild).Child5Birthday)
					Case 34
						HolDate = aAllChildHolidays(iChild).Child6BirthdayDate
						sHoliday = (aAllChildHolidays(iChild).Child6Birthday)
				End Select
				
				
				'Dates
				TempBook.TextRC(iRow + i, iRowHeader) = HolDate
				'A/P symbol
				If sHoliday = gsMOMLABEL.Value Then
					' The X marks whose label the stored assignment matches. For example, child 2
					' with Fathers Day (i = 3) writes the date to row 10, column 6, and an X in
					' column 10, 11 or 12.
					TempBook.TextRC(iRow + i, iRowMom) = "X"
					TempBook.TextRC(iRow + i, iRowDad) = ""
					TempBook.TextRC(iRow + i, iRowOther) = ""
				ElseIf sHoliday = gsDADLABEL.Value Then 
					TempBook.TextRC(iRow + i, iRowMom) = ""
					TempBook.TextRC(iRow + i, iRowDad) = "X"
					TempBook.TextRC(iRow + i, iRowOther) = ""
				ElseIf sHoliday = gsOTHERLABEL.Value Then 
					TempBook.TextRC(iRow + i, iRowMom) = ""
					TempBook.TextRC(iRow + i, iRowDad) = ""
					TempBook.TextRC(iRow + i, iRowOther) = "X"
				Else
					' An assignment matching none of the three labels, including an empty one,
					' clears all three cells, so a sheet reused from an earlier run keeps no old
					' marks.
					TempBook.TextRC(iRow + i, iRowMom) = ""
					TempBook.TextRC(iRow + i, iRowDad) = ""
					TempBook.TextRC(iRow + i, iRowOther) = ""
				End If
				
				
			Next i 'holiday schedule  M/D
			
		Next iChild 'child
		' Leaves before the handler so that a normal run shows no message box.
		Exit Sub
ErrHandler: 
		' Any runtime error is shown as its number and description, and the method then stops.
		' Cells already written stay on the sheet, and nothing is rethrown to the caller.
		MsgBox(Err.Number & " - " & Err.Description)
		Exit Sub
		
	End Sub
End Module
