Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmHolidays
   Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

   ' *******************************************************
   ' * PTCInputHolidyFrm.frm is the form used to enter the *
   ' *      holiday data for OVERNIGHTS schedules.         *
   ' *******************************************************

   Private Sub frmHolidays_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
      '===========================================================
      ' This procedure gets called when the form gets invoked.   *
      ' At this time, we want to check and see if there are any  *
      ' existing DOCUMENT FORMS up (OverNight or Annual Hourly)  *
      ' and if so, determine if we need to load the By-Yearly    *
      ' or All Years File to populate the values.                *
      '===========================================================
      Dim ndum As Object, nval As String
      Dim icount As Integer = 0

      ' =================================================================================
      '   3/31/06 - Load the default holiday file into the form.  The names of
      ' the holidays in this file were derived from the "HOLIDAY_TEMPLATE.xls" file.
      ' These names will appear on the sheet prints.
      '
      ' v9.30.4 modified order of columns to align with usage
      '==================================================================================
      Dim sDefHolFile As String
' Control returns here once after the bundled default file is copied. icount is set before this
' label, so a second missing file cannot loop forever.
check_file:

      sDefHolFile = GetSetting(Get_sVersion(), "Preferences", "Def_Holiday_file", "C:\program files\alvotra\support\DefHolidays.bhf") 'v9.30.4 28138 path changed from defholidays.txt

      ' ==================================================================================================================
      ' If an overnights is open, then we need to set the values of the Holiday grid to be that schedules holidays
      ' ==================================================================================================================

      MDIForm1.GetNumberMDIChildren() ' check to see if there are windows up

      ' And binds tighter than Or, so this means an open schedule of type 2 or type 3. Other
      ' types, or no open windows, fall to the default-file branches.
      If gbScheduleType = 2 And (glNumChildren > 0) Or gbScheduleType = 3 And (glNumChildren > 0) Then

         ndum = MsgBox("Do you want to look at the holidays in the currently open file?" & vbCrLf & "    (Click No to open the default holiday file)", vbQuestion + vbYesNo, "View current Holidays?")
         If ndum = vbNo Then

            ' A default file that exists is preferred even though the user asked for the default.
            ' Only when it is missing are the holidays read from the open schedule instead.
            If Dir(sDefHolFile) <> "" And sDefHolFile <> "" Then
               Call GetHolidaysFromFileAndPopulateHolForm(sDefHolFile)
               Command1(1).Visible = False
               Label4.Visible = False
               Label3.Visible = False
            Else
               If gbScheduleType = 2 Then
                  Dim docForm As frmPTANNUALForm ' form type for the Bookname

                  ' Only the first document in the collection is used; the loop exits after one
                  ' item.
                  For Each col As frmPTANNUALForm In MDIForm1.colDocuments
                     docForm = col
                     Exit For
                  Next col

                  Call GetOVHolidaysFromF1bookandPopulateForm(docForm)

               ElseIf gbScheduleType = 3 Then

                  Dim docForm As frmHrlyAnnual ' form type for the Bookname

                  For Each col As frmHrlyAnnual In MDIForm1.colDocuments
                     docForm = col
                     Exit For
                  Next col

                  Call GetHolidaysFromF1bookandPopulateForm(docForm)
               End If

            End If
         ElseIf ndum = vbYes Then
            If gbScheduleType = 2 Then
               Dim docForm As frmPTANNUALForm ' form type for the Bookname

               For Each col As frmPTANNUALForm In MDIForm1.colDocuments
                  docForm = col
                  Exit For
               Next col

               Call GetOVHolidaysFromF1bookandPopulateForm(docForm)

            ElseIf gbScheduleType = 3 Then

               Dim docForm As frmHrlyAnnual ' form type for the Bookname

               For Each col As frmHrlyAnnual In MDIForm1.colDocuments
                  docForm = col
                  Exit For
               Next col

               Call GetHolidaysFromF1bookandPopulateForm(docForm)
            End If
            If gbScheduleType = 3 Then
               Label3.Visible = True
               Label4.Visible = True
            Else
               Label3.Visible = False
               Label4.Visible = False
            End If
         End If
         ' Islamic holiday dates are filled in only where the label does not already hold a date.
         ' The year falls back to the calendar year when getCurrentYear returns text that is not
         ' numeric.
         nval = getCurrentYear()
         If Not IsNumeric(nval) Then
            nval = VB.Year(Now)
         End If
         ' IsDate returns a Boolean, and under Option Strict Off "= 0" is true when the text is
         ' not a date.
         If IsDate(lblRelIslaHolDate(0).Text) = 0 Then
            lblRelIslaHolDate(0).Text = GetIslamicEidAdhaDate(CShort(nval))
         End If
         If IsDate(lblRelIslaHolDate(1).Text) = 0 Then
            lblRelIslaHolDate(1).Text = GetIslamicEidFitrDate(CShort(nval))
         End If
      ElseIf Dir(sDefHolFile) <> "" Then
         Call GetHolidaysFromFileAndPopulateHolForm(sDefHolFile)
         If glNumChildren = 0 Then
            MsgBox("Default Holiday Data is being displayed.", vbInformation + vbOKOnly, "Holiday data")
         Else
            MsgBox("The currently open schedule is not an Overnights or Annual Hourly schedule. Therefore no Holiday Data can be displayed.", vbInformation + vbOKOnly, "Cannot display holiday data")
            Me.Close()
            Exit Sub
         End If
      ElseIf Dir("C:\Program files\Alvotra\PT25\default.bhf") <> "" And icount = 0 Then

         icount = 1
         ' Copies the bundled default to the configured path and stores that path, then retries
         ' the lookup so the copied file is loaded.
         FileCopy("C:\Program files\Alvotra\PT25\default.bhf", sDefHolFile)

         SaveSetting(Get_sVersion(), "Preferences", "Def_Holiday_file", sDefHolFile)
         GoTo check_file

      Else
         MsgBox("Unable to find default holiday file. " + vbCrLf + _
                "Try selecting the different default holiday file in the Options menu and try again." + vbCrLf + _
                "or contact Alvotra Software Technical Support.", vbCritical, "Default Holiday File is Missing")
         Me.Close()
         Exit Sub
      End If


      ' =================================================================
      '
      '   4/21/06
      '   Disable the   Create Holiday File   button, if a file or
      '  schedule is not open
      '
      ' =================================================================
      Dim iLoop As Object ' v9.32.1 minor cleanup for 64-bit

      ' Same test as at the top. The button is enabled only when a type 2 or type 3 schedule is
      ' open.
      If gbScheduleType = 2 And (glNumChildren > 0) Or gbScheduleType = 3 And (glNumChildren > 0) Then
         Command1(1).Enabled = True
      Else
         Command1(1).Enabled = False

         ' ==============================================================
         '
         '   4/25/06   These labels should never be invisible.
         '  They are visible only to developers to verify the routines.
         '
         ' ==============================================================
         For iLoop = 0 To 13
            lblNatHolDate(iLoop).Visible = False
         Next
         ' Labels 111 and 100 are kept visible even though the date labels above are hidden.
         lblNatHolDate(111).Visible = True ' make this one visible always
         lblNatHolDate(100).Visible = True

         ' 4/25/06
         For iLoop = 0 To lblRelChriHolDate.UBound
            lblRelChriHolDate(iLoop).Visible = False ' (saying invisible is VISIBLE)
         Next

         ' 4/25/06
         For iLoop = 0 To lblRelIslaHolDate.UBound
            lblRelIslaHolDate(iLoop).Visible = False ' (saying invisible is VISIBLE)
         Next

         ' 4/25/06
         For iLoop = 0 To lblRelJewHolDate.UBound
            lblRelJewHolDate(iLoop).Visible = False ' (saying invisible is VISIBLE)
         Next

      End If

      ' The color is stored as an OLE color integer, with red in the low byte. For example, the
      ' default RGB(173, 78, 214) is 173 + 78*256 + 214*65536 = 14044845.
      Me.Label4.BackColor = ColorTranslator.FromOle(GetSetting(Get_sVersion(), "Preferences", "UDHolidayColor", RGB(173, 78, 214))) ' 0349 ADDED DEFAULT

   End Sub

   ''' <summary>
   ''' Writes one line per holiday with six comma-separated fields: section, number, name, start,
   ''' end, include. OpenMode.Output replaces any existing file.
   ''' </summary>
   Sub SaveHolDefToFile(ByRef fName As String)

      '========================================================
      '  This procedure saves the default holiday file.      *
      '     In v9.30.4 modified to save Sec. Num. Name Start End Inc v9.30.4
      '========================================================

      Dim ii As Object
      Dim fNum As Integer
      Dim HSave() As HolidaySave

      Call PutHolidayFormDataIntoArray(HSave)

      fNum = FreeFile()

      FileOpen(fNum, fName, OpenMode.Output)

      ' Starts at index 1, so element 0 of the array is never written.
      For ii = 1 To UBound(HSave)
         PrintLine(fNum, HSave(ii).Section & "," & HSave(ii).Number & "," & HSave(ii).Name & "," & HSave(ii).StartDate & "," & HSave(ii).EndDate & "," & HSave(ii).Include)  'v9.30.4 28138
      Next ii

      FileClose(fNum)
   End Sub

   ''' <summary>
   ''' Moves each of the 8 family start dates to the current year while keeping month and day, so
   ''' 7/4/2019 becomes 7/4/2024 when the current year is 2024. Fields that do not hold a date are
   ''' left as they are.
   ''' </summary>
   Sub SetFamilyHolidaysToCurrentYear()

      '04/01/02 the Holiday chart *should* select the current year on load

      Dim ii As Object
      Dim sCurrentYear As String

      'turn off errors
      On Error Resume Next

      For ii = 0 To 7
         If IsDate(gtFamStartDate(ii).Text) Then
            sCurrentYear = getCurrentYear()
            gtFamStartDate(ii).Text = DateSerial(CInt(sCurrentYear), DateAndTime.Month(gtFamStartDate(ii).Text), DateAndTime.Day(gtFamStartDate(ii).Text))
         End If
      Next ii

   End Sub


   ''' <summary>
   ''' Gives an empty or invalid end date a starting value of today when the field gets focus.
   ''' </summary>
   Private Sub gtUDEndDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gtUDEndDate.Enter
      Dim Index As Short = gtUDEndDate.GetIndex(eventSender)
      If Not IsDate(gtUDEndDate(Index).Text) Then
         gtUDEndDate(Index).Text = Today
      End If
   End Sub

   ''' <summary>
   ''' Rules on leaving the end date: if the end is invalid, it becomes the start date, or empty if
   ''' the start is invalid too. A valid end with an invalid start is cleared. An end before the
   ''' start is raised to the start, with a warning.
   ''' </summary>
   Private Sub gtUDEndDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gtUDEndDate.Leave
      Dim Index As Short = gtUDEndDate.GetIndex(eventSender)
      If IsDate(gtUDEndDate(Index).Text) = 0 Then
         If IsDate(gtUDStartDate(Index).Text) = 0 Then
            gtUDEndDate(Index).Text = ""
         Else
            gtUDEndDate(Index).Text = gtUDStartDate(Index).Text
         End If
      Else
         If IsDate(gtUDStartDate(Index).Text) Then
            If CDate(gtUDStartDate(Index).Text) > CDate(gtUDEndDate(Index).Text) Then
               gtUDEndDate(Index).Text = gtUDStartDate(Index).Text
               MsgBox("End date cannot be before start date!", vbExclamation + vbOKOnly, "Error")
            End If

         Else
            gtUDEndDate(Index).Text = ""

         End If

      End If

   End Sub

   Private Sub gtUDStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gtUDStartDate.Enter
      Dim Index As Short = gtUDStartDate.GetIndex(eventSender)
      If Not IsDate(gtUDStartDate(Index).Text) Then
         gtUDStartDate(Index).Text = Today
      End If

   End Sub
   ''' <summary>
   ''' Keeps the end date consistent after the start changes. An invalid end becomes the start date,
   ''' or today when the start is invalid as well. A later start pulls the end forward without any
   ''' message.
   ''' </summary>
   Private Sub gtUDStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gtUDStartDate.Leave
      Dim Index As Short = gtUDStartDate.GetIndex(eventSender)

      If IsDate(gtUDEndDate(Index).Text) = 0 Then


         If IsDate(gtUDStartDate(Index).Text) = 0 Then
            gtUDEndDate(Index).Text = Today
         Else
            gtUDEndDate(Index).Text = gtUDStartDate(Index).Text
         End If
      Else
         If IsDate(gtUDStartDate(Index).Text) Then
            If CDate(gtUDStartDate(Index).Text) > CDate(gtUDEndDate(Index).Text) Then
               gtUDEndDate(Index).Text = gtUDStartDate(Index).Text
            End If
         Else
            gtUDEndDate(Index).Text = ""
         End If
      End If
   End Sub
   Private Sub Label4_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.DoubleClick

      Dim uColor As Object

      uColor = GetSetting(Get_sVersion(), "Preferences", "UDHolidayColor", RGB(173, 78, 214)) ' 0349 ADDED DEFAULT
      CommonDialog1Color.Color = ColorTranslator.FromOle(uColor)
      CommonDialog1Color.ShowDialog()
      Label4.BackColor = CommonDialog1Color.Color
      SaveSetting(Get_sVersion(), "Preferences", "UDHolidayColor", ColorTranslator.ToOle(CommonDialog1Color.Color).ToString())

   End Sub

   Private Sub lable4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lable4.Click
      Dim Index As Short = lable4.GetIndex(eventSender)

   End Sub

   Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged

      ' Monitor the tab index change for processing

      Static iLastTab As Short = SSTab1.SelectedIndex
      iLastTab = SSTab1.SelectedIndex ' save the current tab info

   End Sub

   ''' <summary>
   ''' Checks only the 12 user-defined rows whose include box is checked, and returns False at the
   ''' first failure. On failure, nControlNum is the row, ndType names the field (1 name, 2 start, 3
   ''' end) and nErrorType gives the reason (1 before 1/1/1930, 2 not a date, 3 end before start, 4
   ''' empty name).
   ''' </summary>
   Function VerifyUSHolidayDates(ByRef nControlNum As Integer, ByRef ndType As Integer, ByRef nErrorType As Integer) As Boolean

      '======================================================
      '  This function verifies the user defined holiday   *
      '  names and dates.                                   *
      '======================================================

      Dim iLoop As Integer
      Dim bData As Boolean

      On Error GoTo VerifyUSHolidayDatesError
      nControlNum = 0
      ndType = 0
      nErrorType = 0
      bData = True

      'v9.31.0 : minor code cleanup for 64-bit

      '0349 - 8/3/05 Modified to verify USER-DEFINED columns from 0 to 11
      '-----------------------------------------
      '   ---- Verify the user defined dates ----
      '-----------------------------------------
      For iLoop = 0 To 11
         If chkUDInclude(iLoop).CheckState = System.Windows.Forms.CheckState.Checked Then
            If IsDate(gtUDStartDate(iLoop).Text) = True Then
               ' This literal gives the same date whether it is read month-first or day-first.
               If CDate(gtUDStartDate(iLoop).Text) < CDate("1/1/1930") Then
                  ndType = 2
                  nErrorType = 1
                  nControlNum = iLoop
                  VerifyUSHolidayDates = False
                  Exit Function
               End If
            Else
               ndType = 2
               nErrorType = 2
               nControlNum = iLoop
               VerifyUSHolidayDates = False
               Exit Function
            End If

            '0502
            If IsDate(gtUDEndDate(iLoop).Text) = True Then
               If CDate(gtUDEndDate(iLoop).Text) < CDate("1/1/1930") Then
                  ndType = 3
                  nErrorType = 1
                  nControlNum = iLoop
                  VerifyUSHolidayDates = False
                  Exit Function
               End If
               ' Reached only after the start date has been checked, so both sides are valid dates
               ' here.
               If CDate(gtUDEndDate(iLoop).Text) < CDate(gtUDStartDate(iLoop).Text) Then
                  ndType = 3
                  nErrorType = 3
                  nControlNum = iLoop
                  VerifyUSHolidayDates = False
                  Exit Function
               End If
            Else
               ndType = 3
               nErrorType = 2
               nControlNum = iLoop
               VerifyUSHolidayDates = False
               Exit Function
            End If

            ' The name is checked only after both dates pass, so date errors are reported first.
            If txtUDHolName(iLoop).Text = "" Then ' Leave the statements as is
               ndType = 1
               nErrorType = 4
               nControlNum = iLoop
               VerifyUSHolidayDates = False
               Exit Function
            End If
         End If
      Next

' Reached when every checked row passes.
VerifyUSHolidayDatesError:
      VerifyUSHolidayDates = bData
      Exit Function


   End Function


End Class
