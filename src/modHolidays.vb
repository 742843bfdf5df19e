' Writes holiday data into the spreadsheet controls of the open schedule forms and finds or marks
' holiday cells in them. SetHolidaysOnAllChildForms uses the first open form to fill a 588-slot
' array of calendar cells through genHolidayArray. It hands that array to SetHolidayInclude, then
' paints the same array onto every form through SetHolidaysonOneChild. The DefName routines copy
' each HolidaySave entry into named workbook cells, with one per-form variant for each form type
' and wrappers that loop over MDIForm1.colDocuments. Behaviour depends on the globals
' gbScheduleType and glNumChildren and on the clHOL colour settings.
Option Strict Off
Option Explicit On

Imports SftMaskLib70
Imports VCF150
Partial Module modHolidays
	''' <summary>
	''' Clears glHolidayCellRow and glHolidayCellCol to zero, then searches F1Book1 for the date
	''' text, so dDate must convert with CDate. The result is True only when Find reports a positive
	''' location in pLoc. With no child forms it returns False without searching.
	''' </summary>
	Function GetCellForHoliday(ByRef dDate As String, ByRef subcurform As frmPTANNUALForm) As Boolean
		glHolidayCellRow = 0
		glHolidayCellCol = 0
		If glNumChildren > 0 Then
			Dim pLoc As Integer
			Dim dStr As String
			dStr = CStr(CDate(dDate))
			subcurform.F1Book1.Find(dStr, 6, 1, 1, 75, 24, 2, pLoc)
			' Runs after Find, so sheet 6 is active when the function returns, whether or not the
			' date was found.
			subcurform.F1Book1.Sheet = 6
			If pLoc > 0 Then
				GetCellForHoliday = True
			Else
				GetCellForHoliday = False
			End If
		Else
			GetCellForHoliday = False
		End If
	End Function
	''' <summary>
	''' Treats every document as a frmHrlyAnnual and applies the same holiday array to each one.
	''' </summary>
	Public Sub SetHolidayDefNamesonAll_AH_Childforms(ByRef HolidaySaveArray() As HolidaySave)
		Dim curform As frmHrlyAnnual
		Dim curformsheetnum As Integer
		On Error GoTo MyErrorHandler
		MDIForm1.StatusBar1.Text = "Setting Holidays"
		For	Each curform In MDIForm1.colDocuments
			' The sheet is saved and restored because selecting defined names in the child call
			' can switch the active sheet. An error is logged and the remaining forms are still set.
			curformsheetnum = curform.F1Book1.Sheet
			SetHolidayDefNamesonOne_AH_Child(HolidaySaveArray, curform)
			curform.F1Book1.Sheet = curformsheetnum
		Next 
		Exit Sub
MyErrorHandler: 
		Call writeLogItem(Err.Number & " - " & Err.Description, False)
		Resume Next
	End Sub
	''' <summary>
	''' Does the same job as the hourly-annual wrapper for frmPTANNUALForm documents. The active
	''' sheet is saved and restored around the child call, and errors are logged before the loop
	''' continues.
	''' </summary>
	Public Sub SetHolidayDefNamesonAllChildforms(ByRef HolidaySaveArray() As HolidaySave)
		Dim curform As frmPTANNUALForm
		Dim curformsheetnum As Integer
		On Error GoTo MyErrorHandler
		MDIForm1.StatusBar1.Text = "Setting Holidays"
		For	Each curform In MDIForm1.colDocuments
			curformsheetnum = curform.F1Book1.Sheet
			SetHolidayDefNamesonOneChild(HolidaySaveArray, curform)
			curform.F1Book1.Sheet = curformsheetnum
		Next 
		Exit Sub
MyErrorHandler: 
		Call writeLogItem(Err.Number & " - " & Err.Description, False)
		Resume Next
	End Sub
	'*************  Manual - Checked     ***********
	'            November 11, 2009 (Revision b)
	Public Sub SetHolidayDefNamesonOne_AH_Child(ByRef HolidaySaveArray() As HolidaySave, ByRef tempform As frmHrlyAnnual)
		Dim k As Integer
		Dim HoliArraySize As Integer
		Dim YearDefIndex As Short
		On Error GoTo ErrorHandler
		HoliArraySize = UBound(HolidaySaveArray)
		For k = 1 To HoliArraySize
			Select Case HolidaySaveArray(k).Section
				Case "F"
					' When gbScheduleType is 3, each valid "F" start date fills the A cell with
					' the date as given and the B cell with the same date one year later. For
					' example, 1/1/2023 gives 1/1/2024.
					If gbScheduleType = 3 Then
						If IsDate(HolidaySaveArray(k).StartDate) Then
							tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "ASTART")
							tempform.F1Book1.Entry = HolidaySaveArray(k).StartDate
							tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "BSTART")
							tempform.F1Book1.Entry = CStr(DateAdd(DateInterval.Year, 1, CDate(HolidaySaveArray(k).StartDate)))
						End If
					End If
				Case "U"
					If gbScheduleType = 3 Then
						If IsDate(HolidaySaveArray(k).StartDate) Then
							tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "START")
							tempform.F1Book1.Entry = HolidaySaveArray(k).StartDate
							tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "END")
							tempform.F1Book1.Entry = HolidaySaveArray(k).EndDate
						End If
					End If
			End Select
			' The name and include flag are written for every section, even when the date branch
			' above was skipped.
			tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "TEXT")
			tempform.F1Book1.Entry = HolidaySaveArray(k).Name
			tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "INCLUDE")
			' Any include value other than 0 or 1 is written as 0.
			If HolidaySaveArray(k).Include = 1 Or HolidaySaveArray(k).Include = 0 Then
				tempform.F1Book1.Entry = CStr(HolidaySaveArray(k).Include)
			Else
				tempform.F1Book1.Entry = CStr(0)
			End If
		Next 
		SetAHJewishHolidays(tempform, 0)
		SetAHIslamicHolidays(tempform, 0)
		'if super set from annual form, set the Year AFTER the Last Year of Annual period for holidays
		If gbScheduleType = 3 Then
			' The year after the year of sftmStDate becomes the second index. For example, a start
			' date in 2023 gives 2024.
			YearDefIndex = CShort(Year(DateAdd(DateInterval.Year, 1, tempform.sftmStDate.Contents.DateTime)))
			SetAHJewishHolidays(tempform, YearDefIndex)
			SetAHIslamicHolidays(tempform, YearDefIndex)
		End If
		Exit Sub
ErrorHandler: 
		Call writeLogItem(Err.Number & " - " & Err.Description, False)
	End Sub
	'No longer using this function for Annual Hourly forms
	'Using new function SetHolidayDefNamesonOne_AH_Child
	'Date of Oct 19, 2009
	Public Sub SetHolidayDefNamesonOneChild(ByRef HolidaySaveArray() As HolidaySave, ByRef tempform As frmPTANNUALForm)
		Dim k As Integer
		Dim HoliArraySize As Integer
		On Error GoTo ErrorHandler
		HoliArraySize = UBound(HolidaySaveArray)
NextHoliday: 
		' k starts at 0, so the first pass begins at 1. After an error, the jump to NextHoliday
		' restarts the loop at k + 1, which leaves the failing entry unfinished.
		For k = k + 1 To HoliArraySize
			Select Case HolidaySaveArray(k).Section
				Case "F"
					' In this variant, "F" and "U" dates are written only when gbScheduleType is
					' not 3. Both sections write to START and END names.
					If gbScheduleType <> 3 Then
						tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "START")
						tempform.F1Book1.Entry = HolidaySaveArray(k).StartDate
						tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "END")
						tempform.F1Book1.Entry = HolidaySaveArray(k).EndDate
					Else
					End If
				Case "U"
					If gbScheduleType <> 3 Then
						tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "START")
						tempform.F1Book1.Entry = HolidaySaveArray(k).StartDate
						tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "END")
						tempform.F1Book1.Entry = HolidaySaveArray(k).EndDate
					Else
					End If
			End Select
			tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "TEXT")
			tempform.F1Book1.Entry = HolidaySaveArray(k).Name
			tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName(HolidaySaveArray(k).Section & HolidaySaveArray(k).Number & "INCLUDE")
			If HolidaySaveArray(k).Include = 1 Or HolidaySaveArray(k).Include = 0 Then
				tempform.F1Book1.Entry = CStr(HolidaySaveArray(k).Include)
			Else
				tempform.F1Book1.Entry = CStr(0)
			End If
		Next 
		SetJewishHolidays(tempform, 0)
		SetIslamicHolidays(tempform, 0)
		Exit Sub
ErrorHandler: 
		Call writeLogItem(Err.Number & " - " & Err.Description, False)
		' A bad entry is logged and the rest of it is skipped; the loop continues with the next
		' entry. Other errors are logged and the next statement runs.
		If k >= 1 And k <= HoliArraySize Then Resume NextHoliday
		Resume Next
	End Sub
	''' <summary>
	''' Runs only when gbScheduleType is 2; any other value just resets the cursor. Every path,
	''' including errors, ends at CloseProgress, which closes the progress form when one was
	''' created.
	''' </summary>
	Public Sub SetHolidaysOnAllChildForms(ByRef bcheckToUseDefault As Boolean)
		On Error GoTo MyErrorHandler

		Dim curform As frmPTANNUALForm
		Dim ctr As Integer
		Dim HolidayArray() As aHolidayArray
		Dim DefHoliFileFlg As Boolean
		Dim tempform As frmPTANNUALForm
		Dim redFormat As F1CellFormat
		Dim progressRatio As Object
		Dim progressbar As frmProgress
		Dim numChildren As Integer
		If gbScheduleType = 2 Then
			'Only for Level/Annual Type (Annual Wage Budget)
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			System.Windows.Forms.Application.DoEvents()
			progressbar = New frmProgress
			progressbar.ProgressBar1.Maximum = 100
			progressbar.ProgressBar1.Minimum = 0
			progressbar.ProgressBar1.Value = 0
			progressbar.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
			progressbar.BringToFront()
			progressbar.Show()
			progressbar.Label1.Text = ""

			numChildren = glNumChildren
			If numChildren = 0 Then
				'No real children to attach
				GoTo CloseProgress
			End If
			progressRatio = 20


			ctr = 0
			' Exit For makes this loop handle only the first document. That form alone supplies
			' the array and the cell format used for all forms. With one pass and 4 children, the
			' bar shows 1 / 4 * 20 = 5.
			For	Each tempform In MDIForm1.colDocuments
				ctr = ctr + 1
				progressbar.Label1.Text = "Setting Holidays"
				progressbar.ProgressBar1.Value = (ctr / numChildren) * progressRatio
				'for now setting selection (in YELLOW on AnnSheet) to Level/Annual Form HOURS Header cell
				System.Windows.Forms.Application.DoEvents()
				MDIForm1.StatusBar1.Text = "Setting Holidays"
				curform = tempform
				If gbScheduleType = 2 Then
					'set text pattern back to default so we don't copy that format to Holidays Defined Names
					tempform.F1Book2.SetSelection(19, 11, 19, 11)
					' Each colour comes from the registry under Preferences, and the literal
					' values are used when a key is absent.
					clHOLPatternStyleCS = CInt(GetSetting(Get_sVersion(), "Preferences", "clHOLPatternStyleCS", CStr(1)))
					clHOLFontcolorCS = CInt(GetSetting(Get_sVersion(), "Preferences", "clHOLFontcolorCS", CStr(RGB(255, 255, 255))))
					clHOLPatternBGCS = CInt(GetSetting(Get_sVersion(), "Preferences", "clHOLPatternBGCS", CStr(RGB(255, 255, 255))))
					clHOLPatternFGCS = CInt(GetSetting(Get_sVersion(), "Preferences", "clHOLPatternFGCS", CStr(RGB(102, 102, 153))))
					redFormat = tempform.F1Book2.GetCellFormat
					With redFormat
						.PatternStyle = clHOLPatternStyleCS
						.FontColor = CUInt(clHOLFontcolorCS)
						.PatternFG = CUInt(clHOLPatternFGCS)
						.PatternBG = CUInt(clHOLPatternBGCS)
					End With
					tempform.F1Book2.SetCellFormat(redFormat)
				End If
				Exit For
			Next

			progressbar.ProgressBar1.Value = 30
			System.Windows.Forms.Application.DoEvents()

			'Will be comparing ONLY for Annual Holiday schedule
			Call genHolidayArray(HolidayArray, curform)

			progressbar.ProgressBar1.Value = 40
			System.Windows.Forms.Application.DoEvents()

			' SetHolidayInclude is called only when ShowHolidays reads "1", which is the default.
			' The flag is True only when the caller allows it and UseDefHolidayFile reads "1",
			' whose default is "0".
			If GetSetting(Get_sVersion(), "Preferences", "ShowHolidays", CStr(1)) = CStr(1) Then
				If bcheckToUseDefault Then
					If GetSetting(Get_sVersion(), "Preferences", "UseDefHolidayFile", CStr(0)) = CStr(1) Then
						DefHoliFileFlg = True
					Else
						DefHoliFileFlg = False
					End If
				Else
					DefHoliFileFlg = False
				End If
				Call SetHolidayInclude(HolidayArray, curform, DefHoliFileFlg)

				progressbar.ProgressBar1.Value = 50
				curform = Nothing
			End If

			progressRatio = 50
			ctr = 0

			' Every form is painted from the one array built above. The second half of the bar is
			' filled as 50 + ctr / numChildren * 50, so the 2nd of 4 forms shows 75.
			For Each tempform In MDIForm1.colDocuments
				ctr = ctr + 1
				progressbar.Label1.Text = "Setting Holidays on " & tempform.Text
				progressbar.ProgressBar1.Value = 50 + (ctr / numChildren) * progressRatio
				MDIForm1.StatusBar1.Text = "Setting Holidays on " & tempform.Text
				System.Windows.Forms.Application.DoEvents()
				Call SetHolidaysonOneChild(tempform, HolidayArray)
				If gbScheduleType = 2 Then
					' redFormat comes from the first form's F1Book2 cell format, so every form's
					' button gets the same pattern colour.
					tempform.Command2.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(redFormat.PatternFG))
					tempform.Label5.Text = ""
				End If
			Next 
		End If

CloseProgress: 
		If progressbar IsNot Nothing Then
			progressbar.Close()
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
MyErrorHandler: 
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox(Err.Description)
		Resume CloseProgress
	End Sub

	''' <summary>
	''' Paints each slot from index 1 into DisplayF1Book at its stored row and column, and the
	''' isHoliday flag decides the background. The first error shows a message and stops the
	''' remaining cells.
	''' </summary>
	Public Sub SetHolidaysonOneChild(ByRef subcurform As frmPTANNUALForm, ByRef holarray() As PT.aHolidayArray)
		Dim i As Object
		On Error GoTo MyErrorHandler
		For i = 1 To UBound(holarray)
			Call setHolidayCellBackground(holarray(i).isHoliday, subcurform.DisplayF1Book, holarray(i).nRow, holarray(i).nCol)
		Next 
		Exit Sub
MyErrorHandler: 
		MsgBox(Err.Description)
	End Sub

	Public Sub genHolidayArray(ByRef holarray() As aHolidayArray, ByRef subcurform As frmPTANNUALForm)
		Dim i As Integer
		Dim k As Integer
		Dim nDaysRow As Integer
		Dim nRowBase As Object
		Dim nDaysCol As Integer
		Dim str As String
		Dim schyear As String
		' Slots 1 to 588 are filled, and slot 0 is left empty.
		ReDim holarray(588) 'this is the highest array value; will start at 0
		On Error GoTo MyErrorHandler
		nDaysRow = 7
		nDaysCol = 1
		Dim x As Integer
		Dim y As Integer
		Dim z As Integer
		schyear = OVModule.getCurrentYear
		' Walks a 4 by 3 grid of blocks, 12 in all. Each block has 7 rows taken at every second
		' sheet row and 7 day columns, so each block has 49 cells. Blocks sit 17 rows and 8
		' columns apart.
		For i = 1 To 4
			For k = 1 To 3
				For j As Object = 1 To 13 Step 2
					For nRowBase = 1 To 7
						str = ""
						' Worked case for i=2, k=3, j=5 and nRowBase=4. Row x is 7 + 17 + 4 = 28,
						' column y is 1 + 16 + 4 = 21, and slot z is 147 + 98 + 14 + 4 = 263. The
						' leading number is 6.
						x = CInt(nDaysRow + ((i - 1) * 17) + (j - 1))
						y = CInt(nDaysCol + ((k - 1) * 8) + (nRowBase))
						z = CInt(((i - 1) * 3 * 49) + ((k - 1) * 49) + ((j - 1) / 2) * 7 + (nRowBase))
						subcurform.F1Book1.Sheet = 2
						subcurform.F1Book1.SetSelection(x, y, x, y)
						str = subcurform.F1Book1.TextSRC(2, x, y)
						' A blank cell gets an empty date but still records its day text and
						' position, so every slot keeps its cell coordinates.
						If Trim(str) <> "" Then
							' The date text is built in month/day/year order: the block number
							' from 1 to 12, then the cell text, then the year from
							' OVModule.getCurrentYear.
							holarray(z).Date_Renamed = CStr(((i - 1) * 3) + k) & "/" & str & "/" & schyear
						Else
							holarray(z).Date_Renamed = ""
						End If
						holarray(z).DayNumber = str
						holarray(z).isHoliday = False
						holarray(z).nCol = y
						holarray(z).nRow = x
					Next 
				Next 
			Next 
		Next 
		Exit Sub
' Resume Next means a failing cell shows a message box and the loop goes on with the next cell.
MyErrorHandler: 
		MsgBox(Err.Description)
		Resume Next
	End Sub
	'Manual - 3/14/2008
	Public Sub genHAHolidayArray(ByRef holarray() As aHolidayArray, ByRef subcurform As frmHrlyAnnual)
		Dim i As Integer
		Dim k As Integer
		Dim nDaysRow As Integer
		Dim nRowBase As Object
		Dim nDaysCol As Integer
		Dim schyear As String
		ReDim holarray(588) 'this is the highest array value; will start at 0
		On Error GoTo MyErrorHandler
		nDaysRow = 7
		nDaysCol = 1
		Dim x As Integer
		Dim y As Integer
		Dim z As Integer
		schyear = OVModule.getCurrentYear
		For i = 1 To 4
			For k = 1 To 3
				For j As Object = 1 To 13 Step 2
					' The sheet is set to 2 before each selection, because Text reads the selected
					' cell of the active sheet.
					For nRowBase = 1 To 7
						x = CInt(nDaysRow + ((i - 1) * 17) + (j - 1))
						y = CInt(nDaysCol + ((k - 1) * 8) + (nRowBase))
						z = CInt(((i - 1) * 3 * 49) + ((k - 1) * 49) + ((j - 1) / 2) * 7 + (nRowBase))
						subcurform.F1Book1.Sheet = 2
						subcurform.F1Book1.SetSelection(x, y, x, y)
						If Trim(subcurform.F1Book1.Text) <> "" Then
							holarray(z).Date_Renamed = CStr(((i - 1) * 3) + k) & "/" & subcurform.F1Book1.Text & "/" & schyear
						Else
							holarray(z).Date_Renamed = ""
						End If
						holarray(z).DayNumber = subcurform.F1Book1.Text
						holarray(z).isHoliday = False
						holarray(z).nCol = y
						holarray(z).nRow = x
					Next 
				Next 
			Next 
		Next 
		Exit Sub
' As in genHolidayArray, each failing cell shows a message and the loops keep going.
MyErrorHandler: 
		MsgBox(Err.Description)
		Resume Next
	End Sub
End Module
