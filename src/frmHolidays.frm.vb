' Lets the user choose which holidays apply and edit the user-defined and family holiday rows. It
' loads and saves these choices as comma-delimited holiday files and pushes them to the open child
' documents. Loading reads six fields per record, routes each record by its section code to one
' row of the matching control array, and turns the file's 1-based row number into a 0-based
' control index. Apply and Save run the same date validation first, and Apply then sends a holiday
' list built from the form to the child forms in the way gbScheduleType selects. The checkbox
' handlers keep a user-defined row editable only while its include box is checked, and the select
' and deselect buttons set whole checkbox groups at once.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic


Partial Friend Class frmHolidays
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Indeterminate counts as not checked here, so a row's name, start and end controls are
	''' disabled for both Unchecked and Indeterminate.
	''' </summary>
	Private Sub chkUDInclude_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUDInclude.CheckStateChanged
		' GetIndex maps the sender back to its row in the chkUDInclude control array, and the same
		' row number addresses the name and date arrays.
		Dim Index As Short = chkUDInclude.GetIndex(eventSender)
		If chkUDInclude(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
			txtUDHolName(Index).Enabled = True
			gtUDStartDate(Index).Enabled = True
			gtUDEndDate(Index).Enabled = True
		Else
			txtUDHolName(Index).Enabled = False
			gtUDStartDate(Index).Enabled = False
			gtUDEndDate(Index).Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' Loads a holiday file into the form by first gathering every record into an array and passing
	''' it to SortHolidayArray, then filling controls from that array. Errors are logged through
	''' writeLogItem with the error number and description.
	''' </summary>
	Public Function GetHolidaysFromFileAndPopulateHolForm(ByRef sFilename As String) As Boolean
		On Error GoTo BypassError
		Dim nfileno, lIndex As Integer
		' Section and index are read as Object so that Input can take the field in whatever form
		' it appears, and the index is converted with CInt afterwards.
		Dim sSection, sIndex As Object
		Dim sHolName, sStartDate, sEndDate As String
		Dim nInclude As Integer
		Dim CurrentYear As String

        CurrentYear = getCurrentYear()
        ' The result starts as False and is set to True at the end of the normal path.
        GetHolidaysFromFileAndPopulateHolForm = False

        Dim iNum, iNumholidays As Integer
        Dim aHolidayArray() As HolidayArray

        ' Nothing is read, and no control changes, when the named file does not exist or the name
        ' is empty.
        If Dir(sFilename) <> "" And sFilename <> "" Then

            iNum = 0
            ' Slot 0 is never filled and records occupy slots 1 upward, so UBound equals the
            ' record count. An empty file leaves UBound at 0, and the fill loop below then does
            ' not run.
            ReDim aHolidayArray(iNum)
            nfileno = FreeFile()
            FileOpen(nfileno, sFilename, OpenMode.Input)

            ' Each record is six comma-delimited fields in a fixed order: section code, 1-based
            ' row number, name, start date, end date and include state.
            Do While Not EOF(nfileno)
                Input(nfileno, sSection)
                Input(nfileno, sIndex)
                Input(nfileno, sHolName)
                Input(nfileno, sStartDate)
                Input(nfileno, sEndDate)
                Input(nfileno, nInclude)
                ' File rows are numbered from 1 and control arrays from 0, so a row number of 3
                ' lands on control index 2.
                lIndex = CInt(sIndex) - 1
                ' 3/23/2018 Holiday list file changed to mm/dd/yyyy start date format instead of just dd for U holidays
                '          Goal was to use U holiday file for O&M emission reports calendar year range that may span
                '          more than one year if weeks use calendar starts and ends.
                If IsDate(sStartDate) Then
                    ' A recognisable date is parsed and written back into the string by implicit
                    ' conversion, which Option Strict Off allows, so the field shows the date as
                    ' converted text.
                    sStartDate = CDate(sStartDate)
                Else
                    If IsNumeric(sStartDate) Then
                        sStartDate = CDate(sStartDate)
                    Else
                        ' Start text that is neither a date nor numeric is cleared, so that row
                        ' shows no date.
                        sStartDate = ""
                    End If
                End If
                ' End Rev 3/23/2018
                iNum = iNum + 1
                ' ReDim Preserve grows the array by one slot per record and keeps the slots
                ' already filled.
                ReDim Preserve aHolidayArray(iNum)
                aHolidayArray(iNum).sSection = CStr(sSection)
                aHolidayArray(iNum).nNumber = CInt(lIndex)
                aHolidayArray(iNum).sHolName = CStr(sHolName)
                aHolidayArray(iNum).sStartDate = CStr(sStartDate)
                aHolidayArray(iNum).sEndDate = CStr(sEndDate)
                aHolidayArray(iNum).nInclude = CInt(nInclude)
            Loop

            ' Sorting happens before any control is touched, so controls are filled in the order
            ' SortHolidayArray leaves the records.
            SortHolidayArray(aHolidayArray)


            iNumholidays = UBound(aHolidayArray)
            For iNum = 1 To iNumholidays
                sSection = aHolidayArray(iNum).sSection
                lIndex = aHolidayArray(iNum).nNumber
                sHolName = aHolidayArray(iNum).sHolName
                sStartDate = aHolidayArray(iNum).sStartDate
                sEndDate = aHolidayArray(iNum).sEndDate
                nInclude = aHolidayArray(iNum).nInclude

                ' Section codes are matched exactly, and a record with any other code is skipped.
                ' Only U rows use the end date.
                Select Case sSection
                    Case "N"
                        ' The stored include value is assigned straight to CheckState, so 0 gives
                        ' Unchecked, 1 gives Checked and 2 gives Indeterminate.
                        chkNatHolInclude(lIndex).CheckState = nInclude
                        lblNatHolName(lIndex).Text = sHolName
                        lblNatHolDate(lIndex).Text = sStartDate
                    Case "CH"
                        chkRelChriInclude(lIndex).CheckState = nInclude
                        lblRelChriHolName(lIndex).Text = sHolName
                        lblRelChriHolDate(lIndex).Text = sStartDate
                    Case "J"
                        chkRelJewInclude(lIndex).CheckState = nInclude
                        lblRelJewHolName(lIndex).Text = sHolName
                        lblRelJewHolDate(lIndex).Text = sStartDate
                    Case "I"
                        chkRelIslaInclude(lIndex).CheckState = nInclude
                        lblRelIslaHolName(lIndex).Text = sHolName
                        lblRelIslaHolDate(lIndex).Text = sStartDate
                    Case "F"
                        chkFamInclude(lIndex).CheckState = nInclude
                        txtFamHolName(lIndex).Text = sHolName
                        gtFamStartDate(lIndex).Text = sStartDate
                    Case "U"
                        chkUDInclude(lIndex).CheckState = nInclude
                        txtUDHolName(lIndex).Text = sHolName
                        gtUDStartDate(lIndex).Text = sStartDate
                        gtUDEndDate(lIndex).Text = sEndDate
                End Select
            Next
            ' The file stays open until both the read loop and the fill loop finish.
            FileClose(nfileno)
        End If


        GetHolidaysFromFileAndPopulateHolForm = True

        Exit Function
' Resume Next returns to the statement after the one that raised the error, so processing carries
' on with the next step.
BypassError:
        writeLogItem(CStr(Err.Number) & " - " & Err.Description, False)
        GetHolidaysFromFileAndPopulateHolForm = False
        Resume Next
    End Function

	''' <summary>
	''' Fills the form record by record as each one is read, with no sorting step, so controls are
	''' set in file order. It uses the same field layout, section routing and index conversion as
	''' the function above.
	''' </summary>
	Public Function OLD_GetHolidaysFromFileAndPopulateHolForm(ByRef sFilename As String) As Boolean
		
		On Error GoTo BypassError
		Dim nfileno, lIndex As Integer
		Dim sSection, sIndex As Object
		Dim sHolName, sStartDate, sEndDate As String
		Dim nInclude As Integer
		Dim CurrentYear As String

        CurrentYear = getCurrentYear()
		OLD_GetHolidaysFromFileAndPopulateHolForm = False

		If Dir(sFilename) <> "" Then
			nfileno = FreeFile
			FileOpen(nfileno, sFilename, OpenMode.Input)
			
			Do While Not EOF(nfileno)
				Input(nfileno, sSection)
				Input(nfileno, sIndex)
				Input(nfileno, sHolName)
				Input(nfileno, sStartDate)
				Input(nfileno, sEndDate)
				Input(nfileno, nInclude)
				lIndex = CInt(sIndex) - 1
				' 3/23/2018 Holiday list file changed to mm/dd/yyyy start date format instead of just dd for U holidays
				'          Goal was to use U holiday file for O&M emission reports calendar year range that may span
				'          more than one year if weeks use calendar starts and ends.
                If IsDate(sStartDate) Then
                    ' Here the converted date is turned back into text explicitly with CStr.
                    sStartDate = CStr(CDate(sStartDate))
                Else
                    If IsNumeric(sStartDate) Then
                        sStartDate = CStr(CDate(sStartDate))
                    Else
                        sStartDate = ""
                    End If
                End If
                ' End Rev 3/23/2018
				
                Select Case sSection
                    Case "N"
                        chkNatHolInclude(lIndex).CheckState = nInclude
                        lblNatHolName(lIndex).Text = sHolName
                        lblNatHolDate(lIndex).Text = sStartDate
                    Case "CH"
                        chkRelChriInclude(lIndex).CheckState = nInclude
                        lblRelChriHolName(lIndex).Text = sHolName
                        lblRelChriHolDate(lIndex).Text = sStartDate
                    Case "J"
                        chkRelJewInclude(lIndex).CheckState = nInclude
                        lblRelJewHolName(lIndex).Text = sHolName
                        lblRelJewHolDate(lIndex).Text = sStartDate
                    Case "I"
                        chkRelIslaInclude(lIndex).CheckState = nInclude
                        lblRelIslaHolName(lIndex).Text = sHolName
                        lblRelIslaHolDate(lIndex).Text = sStartDate
                    Case "F"
                        chkFamInclude(lIndex).CheckState = nInclude
                        txtFamHolName(lIndex).Text = sHolName
                        gtFamStartDate(lIndex).Text = sStartDate
                    Case "U"
                        chkUDInclude(lIndex).CheckState = nInclude
                        txtUDHolName(lIndex).Text = sHolName
                        gtUDStartDate(lIndex).Text = sStartDate
                        gtUDEndDate(lIndex).Text = sEndDate
                End Select
			Loop 
			FileClose((nfileno))
		End If

		OLD_GetHolidaysFromFileAndPopulateHolForm = True

		Exit Function
BypassError: 
		Call writeLogItem(CStr(Err.Number) & " - " & Err.Description, False)
		OLD_GetHolidaysFromFileAndPopulateHolForm = False
        Resume Next
	End Function
	
	''' <summary>
	''' Lets the user browse for a holiday file and loads it into the form. A cancelled dialog
	''' leaves the form unchanged.
	''' </summary>
	Private Sub cmdGetHolidayFName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetHolidayFName.Click
		Dim Index As Short = cmdGetHolidayFName.GetIndex(eventSender)
        Dim sTempFileName As String
        Dim stmStr As Object

		On Error GoTo Error_Renamed
        With CommonDialog1Open
            .Filter = "Holiday Settings Files (*.BHF)|*.BHF"
            .FilterIndex = 2
            ' The starting folder comes from the Def_Holiday_file preference under the section
            ' that Get_sVersion returns, with a fixed folder as the default when the setting is
            ' absent.
            .InitialDirectory = GetSetting(Get_sVersion(), "Preferences", "Def_Holiday_file", "C:\Program files\Alvotra\support\")
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        End With

        stmStr = ErrorToString(Err.Number)

        ' The load runs whenever the error number is anything other than 2, which includes the
        ' normal case of 0.
        If Err.Number = 2 Then
        Else
            sTempFileName = CommonDialog1Open.FileName()
            Call GetHolidaysFromFileAndPopulateHolForm(sTempFileName)
        End If

' Errors jump here and the handler simply ends, so a failure while browsing ends the handler
' without a message.
Error_Renamed: 
	End Sub

	''' <summary>
	''' Handles the button array. Index 0 closes the form, 1 applies the settings to the open
	''' documents, 2 saves them to a file, and 3 calls SetFamilyHolidaysToCurrentYear.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim Index As Short = Command1.GetIndex(eventSender)
		Dim sTempFileName As String, stmStr As Object
        Dim HolidayList() As HolidaySave
		Dim sstartDate As System.DateTime
        Dim sEndDate As System.DateTime
        Dim bytIndex As Short
        Dim frmHrlyAnnual1 As frmHrlyAnnual
        Dim iErrorLineNumber As Integer
        Dim iErrorStatus As Integer
        Dim iWhichControlToFocus As Integer
        Dim iShopIndex As Short
        Dim aUDHolidaysIncluded(,) As IncludedAHHolidays
        
		On Error GoTo Error_Renamed
		Select Case Index
			Case 0
                Me.Close()
			Case 1 'Apply
                iErrorStatus = 0
                iWhichControlToFocus = 0
                iErrorLineNumber = 0

                ' VerifyUSHolidayDates reports through its ByRef arguments: the failing row, the
                ' control to focus (1 name, 2 start date, 3 end date) and a status code from 1 to
                ' 4 that picks the message below.
                If Not VerifyUSHolidayDates(iErrorLineNumber, iWhichControlToFocus, iErrorStatus) Then
                    If iErrorStatus = 1 Then
                        MsgBox("Dates cannot be prior to 1/1/1930", MsgBoxStyle.Information, "Invalid Date")
                    ElseIf iErrorStatus = 2 Then
                        MsgBox("Invalid Date", MsgBoxStyle.Information, "Invalid Date")
                    ElseIf iErrorStatus = 3 Then
                        MsgBox("End Date is prior to Start Date!", MsgBoxStyle.Information, "Invalid Date")
                    ElseIf iErrorStatus = 4 Then
                        MsgBox("Enter a description for this holiday!", MsgBoxStyle.Information, "Invalid Description")
                    End If

                    If iWhichControlToFocus = 1 Then
                        txtUDHolName(CShort(iErrorLineNumber)).Focus()
                    ElseIf iWhichControlToFocus = 2 Then
                        gtUDStartDate(CShort(iErrorLineNumber)).Focus()
                    ElseIf iWhichControlToFocus = 3 Then
                        gtUDEndDate(CShort(iErrorLineNumber)).Focus()
                    End If
                    ' Leaving the Select here skips the apply steps and falls through to the
                    ' cursor reset, so the form stays open for correction.
                    Exit Select
                End If


				' HolidayList is filled from the current form contents and is the source for every
				' later apply step.
				Call PutHolidayFormDataIntoArray(HolidayList)

				If gbScheduleType = 3 Then Call SetHolidayDefNamesonAll_AH_Childforms(HolidayList) Else Call SetHolidayDefNamesonAllChildforms(HolidayList)

                ' DoEvents before and after Hide lets the form vanish and the screen repaint
                ' before the slower child-form updates run.
                System.Windows.Forms.Application.DoEvents()
				Me.Hide()
                System.Windows.Forms.Application.DoEvents()

				' Schedule type 2 refreshes holidays on all child forms, and type 3 marks
				' user-defined holidays on the annual documents. Any other type only gets the
				' names set above.
				If gbScheduleType = 2 Then
					Call SetHolidaysOnAllChildForms(False)
					setOVStatusBarPercent() ' the averages, in place of the holiday progress text
                ElseIf gbScheduleType = 3 Then

                    ' There is one row per child document, from 0 to glNumChildren, with a single
                    ' column. The array is sized here before Extract_U_HolidaysIntoArray receives
                    ' it.
                    ReDim aUDHolidaysIncluded(0 To glNumChildren, 0)

                    'If a new annual report is created this is used to see if user defined holidays should
                    'screen for blank records when populating the display in order to pick up required alerts associated with blank records
                    On Error Resume Next
                    ' Clearing first means the test below reflects only errors raised while
                    ' reading the first document's start date.
                    Err.Clear()

                    If glNumChildren > 0 Then
                        For Each frmHrlyAnnual1 In MDIForm1.colDocuments
                            ' On Error Resume Next covers this loop, so a document without a
                            ' readable start date sets Err instead of stopping the apply.
                            sstartDate = frmHrlyAnnual1.sftmStDate.Contents.DateTime
                            ' Only the first document in colDocuments sets the range: its start
                            ' date plus 364 days, which is a span of 365 days counting both ends.
                            sEndDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 364, sstartDate)
                            Exit For
                        Next

                        If CInt(Err.Number()) = 0 Then
                            'End of U Holiday error testing due to new annual report condition

                            On Error GoTo Error_Renamed
                            ' The cell formats are applied only when the extraction reports
                            ' success.
                            If Extract_U_HolidaysIntoArray(HolidayList, aUDHolidaysIncluded, sstartDate, sEndDate) Then
                                Call SetCellFormatForUDAHHolidaysAllChildforms(aUDHolidaysIncluded)
                            End If
                        End If

                        For Each frmHrlyAnnual1 In MDIForm1.colDocuments
                            ' Text1 supplies the index passed on when it holds a number; otherwise
                            ' 1 is used.
                            If IsNumeric(frmHrlyAnnual1.Text1.Text) Then
                                bytIndex = frmHrlyAnnual1.Text1.Text
                            Else
                                bytIndex = 1
                            End If

                            ' The combo's zero-based selection is offset by 2, so the first entry
                            ' gives 2 and the third gives 4.
                            iShopIndex = frmHrlyAnnual1.Combo1.SelectedIndex + 2

                            Call SetAHUDHolidayColorOnDisplay(frmHrlyAnnual1, bytIndex, iShopIndex)

                            ' Label18 is cleared on each document after its holiday colours are
                            ' set.
                            frmHrlyAnnual1.Label18.Text = ""
                        Next
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
                Me.Close()

			Case 2 'Save
                On Error GoTo Error_Renamed

                iErrorStatus = 0
                iWhichControlToFocus = 0
                iErrorLineNumber = 0

                If Not VerifyUSHolidayDates(iErrorLineNumber, iWhichControlToFocus, iErrorStatus) Then
                    If iErrorStatus = 1 Then
                        MsgBox("Dates cannot be prior to 1/1/1930", MsgBoxStyle.Information, "Invalid Date")
                    ElseIf iErrorStatus = 2 Then
                        MsgBox("Invalid Date", MsgBoxStyle.Information, "Invalid Date")
                    ElseIf iErrorStatus = 3 Then
                        MsgBox("End Date is prior to Start Date!", MsgBoxStyle.Information, "Invalid Date")
                    ElseIf iErrorStatus = 4 Then
                        MsgBox("Enter a description for this holiday!", MsgBoxStyle.Information, "Invalid Description")
                    End If

                    If iWhichControlToFocus = 1 Then
                        txtUDHolName(CShort(iErrorLineNumber)).Focus()
                    ElseIf iWhichControlToFocus = 2 Then
                        gtUDStartDate(CShort(iErrorLineNumber)).Focus()
                    ElseIf iWhichControlToFocus = 3 Then
                        gtUDEndDate(CShort(iErrorLineNumber)).Focus()
                    End If
                    Exit Select
                End If

                With CommonDialog1Save
					.Filter = "Holiday Settings Files (*.BHF)|*.BHF"
					.FilterIndex = 2
                    .InitialDirectory = GetSetting(Get_sVersion(), "Preferences", "Def_Holiday_file", "C:\Program files\Alvotra\support\")

                    ' Cancelling leaves the Select and reaches the label below, which restores the
                    ' cursor without saving.
                    If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Select
                End With

                stmStr = ErrorToString(Err.Number)

                If Err.Number = 2 Then
                End If

                ' The wait cursor stays up while SaveHolDefToFile writes, and the label below
                ' resets it.
                Cursor.Current = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()

                'Set current holiday array definitions from holiday form
                sTempFileName = CommonDialog1Save.FileName()

                Call SaveHolDefToFile(sTempFileName)
            Case 3
                Call SetFamilyHolidaysToCurrentYear()
        End Select

' Both normal completion and errors pass through this label, so the cursor returns to Default
' whichever button was pressed.
Error_Renamed:
        Cursor.Current = Cursors.Default
    End Sub
	''' <summary>
	''' Buttons 0 and 1 check or clear every chkNatHolInclude box. Buttons 2 and 3 do the same for
	''' the chkRelChriInclude, chkRelJewInclude and chkRelIslaInclude groups together.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		
		Dim Index As Short = Command2.GetIndex(eventSender)
        Dim iFrmIndex As Object

        Select Case Index
            Case 0 '// select all natl hols
                ' The UBound of a control array is its highest index, so each loop covers every
                ' box from 0 through the last.
                For iFrmIndex = 0 To chkNatHolInclude.UBound
                    chkNatHolInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Checked
                Next iFrmIndex
            Case 1 '//deselect all
                For iFrmIndex = 0 To chkNatHolInclude.UBound
                    chkNatHolInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Unchecked
                Next iFrmIndex
            Case 2 '// select all religious hols
                For iFrmIndex = 0 To chkRelChriInclude.UBound
                    chkRelChriInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Checked
                Next iFrmIndex
                For iFrmIndex = 0 To chkRelJewInclude.UBound
                    chkRelJewInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Checked
                Next iFrmIndex
                For iFrmIndex = 0 To chkRelIslaInclude.UBound
                    chkRelIslaInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Checked
                Next iFrmIndex
            Case 3 '//deselect all
                For iFrmIndex = 0 To chkRelChriInclude.UBound
                    chkRelChriInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Unchecked
                Next iFrmIndex
                For iFrmIndex = 0 To chkRelJewInclude.UBound
                    chkRelJewInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Unchecked
                Next iFrmIndex
                For iFrmIndex = 0 To chkRelIslaInclude.UBound
                    chkRelIslaInclude(CShort(iFrmIndex)).CheckState = System.Windows.Forms.CheckState.Unchecked
                Next iFrmIndex
        End Select
    End Sub
End Class
