' Prints holiday schedule pages from an open annual document, asks an update web service for a
' version number, marks the installation as an evaluation copy, and sorts holiday arrays by date.
' Both print routines work the same way. They find the document in MDIForm1.colDocuments whose Tag
' equals giCoverForm and switch its workbook sheet. They have modHolidays fill the holiday arrays
' and build the extra user-defined holiday pages. They then set a comma-joined print area with one
' range per page, preview or print it, and restore the sheet the user had open. The two sort
' functions are bubble sorts that compare the parsed dates of neighbouring entries.
Option Strict Off
Option Explicit On

Partial Module ModPTC

    ''' <summary>
    ''' Compared with CDbl(UserForm.Tag) in both print routines to choose which open document gets
    ''' printed; it is assigned outside this file.
    ''' </summary>
    Public giCoverForm As Short

    ''' <summary>
    ''' Range of the first holiday page. Each extra page uses the same columns 47 rows lower, so
    ''' page 1 after it is $C$48:$Z$93, leaving row 47 out of every printed range.
    ''' </summary>
    Public Const csHOLIDAYPRINTRANGE As String = "$C$1:$Z$46"


    ''' <summary>
    ''' Prints the holiday page of the matching annual form when the argument is PAGE_SELECTED (1).
    ''' The argument is passed ByRef but is only read here. The holiday list comes from a calendar
    ''' year taken from the sheet, and user-defined holidays that do not fit on the first page get
    ''' extra 47-row pages appended to the print area.
    ''' </summary>
    Public Sub printHolidayPage(ByRef printHolidayPage As Short)


        ' With no children there is nothing to print, and the arrays below are sized from
        ' glNumChildren, so the routine returns before declaring them.
        If glNumChildren < 1 Then
            Exit Sub
        End If
        ' Sized 0 to glNumChildren. The second array starts with a single slot in its second
        ' dimension, and its upper bound after extraction is what drives the page count further
        ' down.
        Dim HolidayArray(glNumChildren) As AllChildHolidays
        Dim IncludedOVUDHolidays(glNumChildren, 0) As IncludedOVUDHolidays
        Dim sTemp As Object
        Dim vReportYear As Object
        Dim answer As Object

        'Print UserDefined Holidays Page
        'This Sub will be called to print the page
        Dim UserForm As PT.frmPTANNUALForm
        Dim Result_Renamed As Boolean
        Dim print_rangeholidays As String

        Dim savedsheet As Integer
        Dim i As String
        Dim iCurrentItem As Integer
        Dim bTextFound As Boolean
        Dim bResourceCodeFound As Boolean
        Dim children() As HolidaySave
        Dim sHolidayDesc As String
        Dim thenbr As Integer

        Dim sPageHeader As String
        Dim sPageFooter As String
        Dim useprintdialog As Object
        Dim showPreview As Boolean

        'PrintHolidayArray
        Dim HOLIDAY_COLUMN, HOLIDAY_START_ROW, HOLIDAY_FIRST_COL As Short
        Dim HOLIDAY_NAME_COL, HOLIDAY_END_ROW As Short

        'Holiday variables
        Dim dFrom As Date
        Dim dTo As Date
        Dim startDate, EndDate As Date
        Dim i2 As Integer
        Dim i3 As Double
        Dim i4 As Integer
        Dim b As Object

        Const PAGE_SELECTED As Short = 1
        Const HOLIDAYS_NOT_INCLUDED As Short = 2
        Const CREATING_SCHEDULE As Short = 3
        Dim HOLIDAY_NUMBER_FOR_HEADER As Object
        Dim NumOfHolidayPages As Integer
        Dim sPrintArea As String
        Dim p As Integer

        Dim sLdum As String
        Dim bLdum As Boolean

        'Reset print Response
        sLdum = "printHolidayPage"
        bLdum = False
        writeLogItem(sLdum, bLdum)

        ' Header, footer and the dialog flag are stored per program version, as returned by
        ' Get_sVersion. The empty defaults mean no header or footer when nothing is saved.
        sPageHeader = GetSetting(CStr(Get_sVersion()), "Preferences", "PageHeader", "")
        sPageFooter = GetSetting(CStr(Get_sVersion()), "Preferences", "PageFooter", "")

        ' A nonzero ShowPrintDialog setting sends the job to print preview instead of straight to
        ' the printer. The default "0" means direct printing.
        useprintdialog = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowPrintDialog", "0")
        If (useprintdialog <> 0) Then
            showPreview = True
        Else
            showPreview = False
        End If

        Result_Renamed = False
        ' Only the first form whose Tag matches is printed, because the PAGE_SELECTED branch ends
        ' with Exit For. With any other argument value the loop only switches each matching form's
        ' sheet and puts it back.
        For Each UserForm In MDIForm1.colDocuments
            If CDbl(UserForm.Tag) = giCoverForm Then
                ' Saved so that the user's active sheet can be restored after the holiday sheet
                ' has been selected and printed.
                savedsheet = UserForm.F1Book1.Sheet

                'Selecting only worksheet 6.
                UserForm.F1Book1.Sheet = 7
                ' Every argument value other than PAGE_SELECTED skips building and printing
                ' entirely.
                If printHolidayPage = PAGE_SELECTED Then

                    'the PAGE_SELECTED argument says that only include the selected holidays on the page
                    modHolidays.setHolidaysonSheet6()
                    ' HolidayArray is filled here and only used later by
                    ' SetHolidayPrinableSchedule. The call just before it must run first, so that
                    ' the sheet reflects the current holiday settings.
                    modHolidays.GetOVParentingHolidaysAllChildren(HolidayArray)

                    'fill in the HolidayArray with the Selected Holidays
                    'This function returns an array of holidays that are desired for printing.

                    modHolidays.PutCurrentOVHolidayCaseDataIntoArray(children, UserForm, HOLIDAYS_NOT_INCLUDED)

                    ' Selecting the YEAR4REPORT name before reading the cell text ties the read to
                    ' that area of the sheet. The text is treated as a year.
                    UserForm.F1Book1.Selection = UserForm.F1Book1.DefinedName("YEAR4REPORT")
                    sTemp = UserForm.F1Book1.get_TextSRC(1, 18, 3)

                    'Get starting and ending date
                    If IsDate("1/1/" & sTemp) Then
                        ' If the year text turns "1/1/year" into a valid date, the window starts
                        ' on the first day of that year. Otherwise it falls back to the current
                        ' year, so an empty or non-numeric cell still gives a full-year window.
                        dFrom = CDate("1/1/" & sTemp)
                    Else
                        dFrom = CDate("1/1/" & CStr(Year(Now)))
                    End If
                    ' The window ends the day before the same date one year later. From January 1
                    ' it ends on December 31.
                    dTo = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, dFrom))

                    'Extract ONLY the UD Holidays from the new holiday arrays
                    If modHolidays.Extract_OVUD_HolidaysIntoArray(children, IncludedOVUDHolidays, dFrom, dTo) Then
                        b = True
                        ' Works out how many pages beyond the first the extracted holidays need,
                        ' as the ceiling of the upper bound divided by 34. For example, an upper
                        ' bound of 40 gives 1.18 and so 2 pages, 34 gives exactly 1, and 0 gives
                        ' 0.
                        i3 = UBound(IncludedOVUDHolidays, 2) / 34
                        If (i3 - Int(i3)) > 0 Then
                            i4 = Int(i3) + 1
                        Else
                            i4 = Int(i3)
                        End If

                        'Save MDG hours in calc for then if necessary

                        modHolidays.AddMDGHoursToOVUDHolidayArray(IncludedOVUDHolidays)

                        ' Receives the same page count, i4, that the print-area loop below uses.
                        ' The pages created and the ranges printed therefore stay in step.
                        modHolidays.CreateOVUDHolidayPages(IncludedOVUDHolidays, i4, UserForm, HOLIDAYS_NOT_INCLUDED)

                    Else
                        b = False
                        ' When extraction returns False, no extra pages are built and only the
                        ' first range is printed.
                        i4 = 0
                    End If

                    modHolidays.SetHolidayPrinableSchedule(UserForm.F1Book1, HolidayArray)

                    ' An unset PrintOrientation defaults to "2", which selects landscape. Any
                    ' other stored value prints portrait.
                    If (GetSetting(CStr(Get_sVersion()), "Preferences", "PrintOrientation", CStr(2)) = CStr(2)) _
                    Then
                        UserForm.F1Book1.PrintLandscape = True
                        sLdum = "printPTCpages - print Landscape"
                        bLdum = False
                        writeLogItem(sLdum, bLdum)
                    Else
                        UserForm.F1Book1.PrintLandscape = False
                        sLdum = "printPTCpages - print Portrait"
                        bLdum = False
                        writeLogItem(sLdum, bLdum)
                    End If

                    UserForm.F1Book1.PrintHeader = sPageHeader
                    UserForm.F1Book1.PrintFooter = sPageFooter

                    'Set up print titles and set print gridlines to off
                    UserForm.F1Book1.PrintColHeading = False
                    UserForm.F1Book1.PrintRowHeading = False
                    UserForm.F1Book1.PrintGridLines = False
                    UserForm.F1Book1.PrintHCenter = True

                    ' Lets pending window messages run after the sheet has been rebuilt and before
                    ' the print area is set.
                    System.Windows.Forms.Application.DoEvents()
                    sLdum = "printHolidaypages -defining print range"
                    bLdum = False
                    writeLogItem(sLdum, bLdum)

                    UserForm.F1Book1.PrintArea = csHOLIDAYPRINTRANGE


                    ' When i4 is 0, only the first range is used. Otherwise i4 ranges are
                    ' appended, each 47 rows further down. For i4 = 2 the area becomes
                    ' $C$1:$Z$46,$C$48:$Z$93,$C$95:$Z$140.
                    If i4 = 0 Then
                        UserForm.F1Book1.PrintArea = csHOLIDAYPRINTRANGE
                    Else
                        sPrintArea = csHOLIDAYPRINTRANGE
                        For p = 1 To i4
                            sPrintArea = sPrintArea & ",$C$" & CStr(1 + (p * 47)) & ":$Z$" & CStr(46 + (p * 47))
                        Next
                        UserForm.F1Book1.PrintArea = sPrintArea
                    End If

                    sLdum = "printHolidaypages - setting print scale to fit"
                    bLdum = False
                    writeLogItem(sLdum, bLdum)
                    ' Scales every range to fit its page, so each 46-row block prints as one sheet
                    ' of paper whatever the column widths are.
                    UserForm.F1Book1.PrintScaleFitToPage = True
                    sLdum = "printHolidaypages - calling print routine"
                    bLdum = False
                    writeLogItem(sLdum, bLdum)

                    'Print One Copy
                    If showPreview Then
                        UserForm.F1Book1.FilePrintPreview()
                    Else
                        UserForm.F1Book1.FilePrint(False)
                    End If

                    System.Windows.Forms.Application.DoEvents()


                    System.Windows.Forms.Application.DoEvents()
                    ' Restores the user's sheet once printing has been handed off, then stops the
                    ' search after this first matching form.
                    UserForm.F1Book1.Sheet = savedsheet
                    System.Windows.Forms.Application.DoEvents()
                    Exit For
                Else
                    ' When nothing was printed, the sheet switch made above is undone straight
                    ' away.
                    UserForm.F1Book1.Sheet = savedsheet
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If
        Next

        sLdum = "printHolidaypages -complete"
        bLdum = False
        writeLogItem(sLdum, bLdum)
        System.Windows.Forms.Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Hourly-form version of the holiday print. It matches frmHrlyAnnual documents and builds the
    ''' window from the form's start date instead of a calendar year. It extracts user-defined
    ''' holidays in CREATING_SCHEDULE mode and prints columns C to T of sheet gcXCHSHEET, using the
    ''' same 47-row page stride.
    ''' </summary>
    Public Sub printAHHolidayPage(ByRef printHolidayPage As Short)



        If glNumChildren < 1 Then
            Exit Sub
        End If
        ' The holiday array is two-dimensional here, with 35 slots per child (0 to 34). The
        ' user-defined array starts with one slot per child and is filled by the extraction call.
        Dim HolidayArray(glNumChildren, 34) As IncludedAHHolidays
        Dim UDHolidayArray(glNumChildren, 0) As IncludedAHHolidays
        Dim sectionIndex As Short
        Dim parentIndex As Short
        Dim iSheetPos As Integer
        Dim lAboveHeading As Integer
        Dim lHolidayStartRow As Integer
        Dim l As Integer
        Dim sTemp As Object
        Dim answer As Object

        'Print UserDefined Holidays Page
        'This Sub will be called to print the page
        Dim UserForm As PT.frmHrlyAnnual
        Dim Result_Renamed As Boolean
        Dim print_rangeholidays As String

        Dim savedsheet As Integer
        Dim i As String
        Dim iCurrentItem As Integer
        Dim bTextFound As Boolean
        Dim bResourceCodeFound As Boolean
        Dim children() As HolidaySave
        Dim sHolidayDesc As String
        Dim thenbr As Integer

        Dim sPageHeader As String
        Dim sPageFooter As String
        Dim useprintdialog As Object
        Dim showPreview As Boolean

        'PrintHolidayArray
        Dim HOLIDAY_COLUMN, HOLIDAY_START_ROW, HOLIDAY_FIRST_COL As Short
        Dim HOLIDAY_NAME_COL, HOLIDAY_END_ROW As Short
        Dim colAnnualCalendar2 As Object

        'Holiday variables
        Dim dFrom As Date
        Dim dTo As Date
        Dim startDate, EndDate As Date
        Dim i2 As Integer
        Dim i3 As Double
        Dim i4 As Integer
        Dim b As Boolean

        Const PAGE_SELECTED As Short = 1
        Const HOLIDAYS_NOT_INCLUDED As Short = 2
        Const CREATING_SCHEDULE As Short = 3
        Dim HOLIDAY_NUMBER_FOR_HEADER As Object
        Dim NumOfHolidayPages As Integer
        Dim sPrintArea As String
        Dim p As Integer

        Dim sLdum As String
        Dim bLdum As Boolean

        'Reset print Response
        sLdum = "printHolidayPage"
        bLdum = False
        writeLogItem(sLdum, bLdum)

        sPageHeader = GetSetting(CStr(Get_sVersion()), "Preferences", "PageHeader", "")
        sPageFooter = GetSetting(CStr(Get_sVersion()), "Preferences", "PageFooter", "")

        useprintdialog = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowPrintDialog", "0")
        If (useprintdialog <> 0) Then
            showPreview = True
        Else
            showPreview = False
        End If

        Result_Renamed = False
        ' Set to False before the search and reset by either extraction branch, so it reflects
        ' only the last form processed.
        b = False
        For Each UserForm In MDIForm1.colDocuments
            If CDbl(UserForm.Tag) = giCoverForm Then
                savedsheet = UserForm.F1Book1.Sheet

                'Selecting only worksheet 6.
                UserForm.F1Book1.Sheet = 7
                If printHolidayPage = PAGE_SELECTED Then


                    'the PAGE_SELECTED argument says that only include the selected holidays on the page
                    GetAHHolidayArray(HolidayArray)

                    'Debug

                    If glGenLogFile Then modHolidays.DebugPrintHolidayArray(HolidayArray)

                    'fill in the HolidayArray with the Selected Holidays
                    'This function returns an array of holidays that are desired for printing.

                    modHolidays.PutCurrentHolidayCaseDataIntoArray(children, UserForm, CREATING_SCHEDULE)

                    startDate = UserForm.sftmStDate.Contents.DateTime
                    ' The window runs from the form's start date to 364 days later, inclusive,
                    ' which makes 365 days. In a span that crosses a leap day, it ends one day
                    ' before the same date the next year.
                    EndDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 364, startDate)

                    'Extract ONLY the UD Holidays from the new holiday arrays
                    If modHolidays.Extract_U_HolidaysIntoArray(children, UDHolidayArray, startDate, EndDate) Then
                        b = True
                        ' The same ceiling calculation as in printHolidayPage. For example, an
                        ' upper bound of 68 gives exactly 2 extra pages, and 69 gives 3.
                        i3 = UBound(UDHolidayArray, 2) / 34
                        If (i3 - Int(i3)) > 0 Then
                            i4 = Int(i3) + 1
                        Else
                            i4 = Int(i3)
                        End If

                        'Save MD hours in calc for then if necessary

                        modHolidays.AddMDHoursToUDHolidayArray(UDHolidayArray)

                        modHolidays.CreateAHUDHolidayPages(UDHolidayArray, i4, UserForm, CREATING_SCHEDULE)

                    Else
                        b = False
                        i4 = 0
                    End If

                    ' Lays out HolidayArray on the workbook after the user-defined pages have been
                    ' created.
                    modHolidays.SetAHHolidayPrinableSchedule(UserForm.F1Book1, HolidayArray)

                    If (GetSetting(CStr(Get_sVersion()), "Preferences", "PrintOrientation", CStr(2)) = CStr(2)) _
                    Then
                        UserForm.F1Book1.PrintLandscape = True
                        sLdum = "printPTCpages - print Landscape"
                        bLdum = False
                        writeLogItem(sLdum, bLdum)
                    Else
                        UserForm.F1Book1.PrintLandscape = False
                        sLdum = "printPTCpages - print Portrait"
                        bLdum = False
                        writeLogItem(sLdum, bLdum)
                    End If

                    UserForm.F1Book1.PrintHeader = sPageHeader
                    UserForm.F1Book1.PrintFooter = sPageFooter

                    'Set up print titles and set print gridlines to off
                    UserForm.F1Book1.PrintColHeading = False
                    UserForm.F1Book1.PrintRowHeading = False
                    UserForm.F1Book1.PrintGridLines = False
                    UserForm.F1Book1.PrintHCenter = True

                    System.Windows.Forms.Application.DoEvents()
                    sLdum = "printHolidaypages -defining print range"
                    bLdum = False
                    writeLogItem(sLdum, bLdum)

                    ' The print area is set on gcXCHSHEET, not on the sheet selected at the start
                    ' of the match. The saved sheet is still restored after printing.
                    UserForm.F1Book1.Sheet = gcXCHSHEET
                    If i4 = 0 Then
                        ' Columns C to T, narrower than the other routine's range. Extra pages
                        ' follow the same 47-row stride, for example $C$48:$T$93 for page 1.
                        UserForm.F1Book1.PrintArea = "$C$1:$T$46"
                    Else
                        sPrintArea = "$C$1:$T$46"
                        For p = 1 To i4
                            sPrintArea = sPrintArea & ",$C$" & CStr(1 + (p * 47)) & ":$T$" & CStr(46 + (p * 47))
                        Next
                        UserForm.F1Book1.PrintArea = sPrintArea
                    End If

                    sLdum = "printHolidaypages - setting print scale to fit"
                    bLdum = False
                    writeLogItem(sLdum, bLdum)
                    UserForm.F1Book1.PrintScaleFitToPage = True
                    sLdum = "printHolidaypages - calling print routine"
                    bLdum = False
                    writeLogItem(sLdum, bLdum)

                    'Print One Copy
                    If showPreview Then
                        UserForm.F1Book1.FilePrintPreview()
                    Else
                        UserForm.F1Book1.FilePrint(False)
                    End If

                    System.Windows.Forms.Application.DoEvents()


                    System.Windows.Forms.Application.DoEvents()
                    UserForm.F1Book1.Sheet = savedsheet
                    System.Windows.Forms.Application.DoEvents()
                    Exit For
                Else
                    UserForm.F1Book1.Sheet = savedsheet
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If
        Next

        sLdum = "printHolidaypages -complete"
        bLdum = False
        writeLogItem(sLdum, bLdum)
        System.Windows.Forms.Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Asks the update web service for an "mr" number for this program version. It returns that
    ''' number in sMRVersion, or "-1" if the number is missing, not numeric, or any step fails.
    ''' bNextVersionAvailable is set True only when the returned value starts with "9".
    ''' </summary>
    Public Sub GetNEWMRUpdateNum(ByRef sMRVersion As String, ByRef bNextVersionAvailable As Boolean)

        Dim sLdum As String
        Dim bLdum As Boolean

        sLdum = "Start GetNEWMRUpdateNum"
        bLdum = False
        writeLogItem(sLdum, bLdum)

        ' The default of "-1" means every early exit or failure leaves a defined answer for the
        ' caller.
        sMRVersion = "-1"

        Dim sVersion As String
        Dim response As Object
        Dim resp As String
        Dim sErr As String
        Dim objXMLDoc As MSXML2.DOMDocument60
        Dim objXMLNode As MSXML2.IXMLDOMNode
        Dim objXMLAttribute As MSXML2.IXMLDOMAttribute
        Dim oNodeList As Object

        sVersion = Get_sVersion()

        bNextVersionAvailable = False
        ' Any runtime error from here on goes to MyError, which resets the outputs and logs the
        ' step counter.
        On Error GoTo MyError

        objXMLDoc = New MSXML2.DOMDocument60Class

        Dim i As Integer

        ' i is a step counter. It serves no other purpose, and its value is written to the log on
        ' error to show how far the request and parse got.
        i = 0
        'posts the information to the web server page
        response = False
        i = i + 1
        resp = Nothing
        i = i + 1
        oNodeList = Nothing
        i = i + 1
        ' The request address carries the program version from Get_sVersion as a query value, so
        ' the service answers for this version.
        Dim sUrl As String = "https://updates.example/bs/getBSData.asp?pwd=UPDATE_SERVICE_PASSWORD&progversion=" & sVersion
        i = i + 1

        Dim sPostParameters As New Dictionary(Of String, String)
        i = i + 1
        sPostParameters.Add("var2", "pass")
        i = i + 1

        ' frmNetwork.Post sends the form fields and returns the response body as text, which is
        ' then loaded as XML.
        resp = frmNetwork.Post(sUrl, sPostParameters)

        i = i + 1
        Dim s As String = resp
        i = i + 1
        objXMLDoc.loadXML(s)
        i = i + 1

        ' A non-empty parse reason means the reply was not valid XML. The reason is kept in sErr
        ' so the error log shows it.
        If objXMLDoc.parseError.reason <> "" Then
            sErr = objXMLDoc.parseError.reason
            GoTo MyError
        Else
            ' Only the direct children of the root element are examined. If several "mr" nodes
            ' appear, the last one wins.
            For Each objXMLNode In objXMLDoc.documentElement.childNodes
                i = i + 1
                objXMLAttribute = objXMLNode.attributes.getNamedItem("vconfirm")

                Select Case objXMLNode.nodeName
                    Case "xmlversion"
                    Case "mr"
                        If IsNumeric(objXMLNode.text) Then
                            sMRVersion = objXMLNode.text
                        Else
                            ' The integer -1 is stored as the string "-1", because Option Strict
                            ' Off allows the implicit conversion.
                            sMRVersion = -1
                        End If
                    Case Else
                End Select
            Next
            ' Checks only the first character. For example, "912" sets the flag, while "-1" and
            ' "812" do not, so a missing "mr" node leaves the flag False.
            If Left(sMRVersion, 1) = "9" Then
                bNextVersionAvailable = True
            End If
        End If


MyEnd:
        Exit Sub
' The error path forces "-1" and logs the error number, description, step counter and parse
' reason. Resume MyEnd clears the error and leaves the sub normally.
MyError:
        sMRVersion = "-1"
        sLdum = "Error in GetNEWMRUpdateNum: " & Err.Number & " - " & Err.Description & " : Line=" & i & " : sErr=" & sErr
        bLdum = False
        writeLogItem(sLdum, bLdum)
        Resume MyEnd
    End Sub

    ''' <summary>
    ''' Writes cEVALUATIONINSTALL into the four preference keys for the given version, then sets
    ''' gsInstallType. It returns True only if all four saves succeed. If one fails, it returns
    ''' False, keeps any saves already made, and leaves gsInstallType unchanged.
    ''' </summary>
    Public Function SetEvaluationInstallation(ByRef sVersion As String) As Boolean
        On Error GoTo MyError

        EVTADOREgSettings.SaveBSSetting(sVersion, "Preferences", "CERTIFICATE", cEVALUATIONINSTALL)
        EVTADOREgSettings.SaveBSSetting(sVersion, "Preferences", "KEYCODE", cEVALUATIONINSTALL)
        EVTADOREgSettings.SaveBSSetting(sVersion, "Preferences", "ORDERNUMBER", cEVALUATIONINSTALL)
        EVTADOREgSettings.SaveBSSetting(sVersion, "Preferences", "INSTALLTYPE", cEVALUATIONINSTALL)
        gsInstallType = cEVALUATIONINSTALL
        SetEvaluationInstallation = True
        Exit Function
MyError:
        Exit Function
    End Function

    ''' <summary>
    ''' Bubble-sorts the array in place into ascending order by parsed start date and returns True
    ''' when it finishes. Each outer pass moves the latest date toward the top of the range still
    ''' unsorted. Equal dates are never swapped, so their order is kept.
    ''' </summary>
    Public Function SortHolidayArray(ByRef MyHolidayArray() As HolidayArray) As Boolean
        On Error GoTo MyError

        Dim iLastUpper As Object
        Dim i As Integer
        Dim i2 As Integer

        Dim sTempSection As String
        Dim nTempNumber As Integer
        Dim sTempName As String
        Dim sTempStartDate As String
        Dim sTempEndDate As String
        Dim nTempInclude As Integer
        Dim skippedone As Boolean
        Dim curItem As Integer
        Dim TimeAdded, TimeAdded2 As Object
        Dim difftime As Object
        Dim sLdum As String
        Dim bLdum As Boolean

        sLdum = "Entering SortHolidayArray"
        bLdum = False
        writeLogItem(sLdum, bLdum)

        SortHolidayArray = False
        curItem = 0
        TimeAdded = TimeOfDay

        ' An array of one entry is left as it is and still returns True.
        If (UBound(MyHolidayArray) > LBound(MyHolidayArray)) Then
            'this comparision only works if there are at least 2 people in the array
            For i = UBound(MyHolidayArray) To LBound(MyHolidayArray) + 1 Step -1

                For i2 = LBound(MyHolidayArray) + 1 To i

                    ' A pair where either start date does not parse is skipped, so such an entry
                    ' stays where it is and can block moves across it. For example, starts of day
                    ' 3, a bad value and day 1 are never reordered.
                    If Not IsDate(MyHolidayArray(i2).sStartDate) Or Not IsDate(MyHolidayArray(i2 - 1).sStartDate) Then
                        Continue For
                    End If
                    ' Only the six fields named below are exchanged when two entries swap. A field
                    ' not in this list would stay behind with its original slot.
                    If (CDate(MyHolidayArray(i2 - 1).sStartDate) > CDate(MyHolidayArray(i2).sStartDate)) Then
                        'swap them

                        sTempSection = MyHolidayArray(i2 - 1).sSection
                        nTempNumber = MyHolidayArray(i2 - 1).nNumber
                        sTempName = MyHolidayArray(i2 - 1).sHolName
                        sTempStartDate = MyHolidayArray(i2 - 1).sStartDate
                        sTempEndDate = MyHolidayArray(i2 - 1).sEndDate
                        nTempInclude = MyHolidayArray(i2 - 1).nInclude

                        MyHolidayArray(i2 - 1).sSection = MyHolidayArray(i2).sSection
                        MyHolidayArray(i2 - 1).nNumber = MyHolidayArray(i2).nNumber
                        MyHolidayArray(i2 - 1).sHolName = MyHolidayArray(i2).sHolName
                        MyHolidayArray(i2 - 1).sStartDate = MyHolidayArray(i2).sStartDate
                        MyHolidayArray(i2 - 1).sEndDate = MyHolidayArray(i2).sEndDate
                        MyHolidayArray(i2 - 1).nInclude = MyHolidayArray(i2).nInclude

                        MyHolidayArray(i2).sSection = sTempSection
                        MyHolidayArray(i2).nNumber = nTempNumber
                        MyHolidayArray(i2).sHolName = sTempName
                        MyHolidayArray(i2).sStartDate = sTempStartDate
                        MyHolidayArray(i2).sEndDate = sTempEndDate
                        MyHolidayArray(i2).nInclude = nTempInclude
                    End If
                Next i2

            Next i
        End If

        TimeAdded2 = TimeOfDay
        difftime = TimeAdded2 - TimeAdded

        SortHolidayArray = True

        Exit Function

MyError:
        ' Any runtime error shows its description in a message box and returns False, and the
        ' array may be left partly sorted.
        MsgBox(Err.Description)
        Exit Function
    End Function

    ''' <summary>
    ''' Same bubble sort as SortHolidayArray, ordered by HolidayDate and exchanging five fields. It
    ''' skips pairs with unparsable dates and returns False without a message if an error occurs.
    ''' </summary>
    Public Function SortIncludedAHHolidayArray(ByRef MyHolidayArray() As IncludedAHHolidays) As Boolean
        On Error GoTo MyError

        Dim iLastUpper As Object
        Dim i As Integer
        Dim i2 As Integer
        Dim sTempName As String
        Dim iTempDadHours As Integer
        Dim sTempDate As String
        Dim sTempHoliday As String
        Dim iTempMomHours As String
        Dim skippedone As Boolean
        Dim curItem As Integer
        Dim TimeAdded, TimeAdded2 As Object
        Dim difftime As Object

        Dim sLdum As String
        Dim bLdum As Boolean

        sLdum = "Entering SortIncludedAHHolidayArray"
        bLdum = False
        writeLogItem(sLdum, bLdum)

        SortIncludedAHHolidayArray = False
        curItem = 0
        TimeAdded = TimeOfDay
        ' An array of one entry is left as it is and still returns True.
        If (UBound(MyHolidayArray) > LBound(MyHolidayArray)) Then
            'this comparision only works if there are at least 2 people in the array
            For i = UBound(MyHolidayArray) To LBound(MyHolidayArray) + 1 Step -1

                For i2 = LBound(MyHolidayArray) + 1 To i

                    ' Entries whose HolidayDate does not parse as a date are never moved by a
                    ' comparison with a neighbour.
                    If Not IsDate(MyHolidayArray(i2).HolidayDate) Or Not IsDate(MyHolidayArray(i2 - 1).HolidayDate) Then
                        Continue For
                    End If
                    If (CDate(MyHolidayArray(i2 - 1).HolidayDate) > CDate(MyHolidayArray(i2).HolidayDate)) Then
                        'swap them

                        sTempName = MyHolidayArray(i2 - 1).ChildName
                        ' DadHours goes through an Integer temporary and MomHours through a String
                        ' temporary. Each value is converted implicitly on the way out and back
                        ' during the swap.
                        iTempDadHours = MyHolidayArray(i2 - 1).DadHours
                        sTempDate = MyHolidayArray(i2 - 1).HolidayDate
                        sTempHoliday = MyHolidayArray(i2 - 1).HolidayName
                        iTempMomHours = MyHolidayArray(i2 - 1).MomHours

                        MyHolidayArray(i2 - 1).ChildName = MyHolidayArray(i2).ChildName
                        MyHolidayArray(i2 - 1).DadHours = MyHolidayArray(i2).DadHours
                        MyHolidayArray(i2 - 1).HolidayDate = MyHolidayArray(i2).HolidayDate
                        MyHolidayArray(i2 - 1).HolidayName = MyHolidayArray(i2).HolidayName
                        MyHolidayArray(i2 - 1).MomHours = MyHolidayArray(i2).MomHours

                        MyHolidayArray(i2).ChildName = sTempName
                        MyHolidayArray(i2).DadHours = iTempDadHours
                        MyHolidayArray(i2).HolidayDate = sTempDate
                        MyHolidayArray(i2).HolidayName = sTempHoliday
                        MyHolidayArray(i2).MomHours = iTempMomHours
                    End If
                Next i2

            Next i
        End If

        TimeAdded2 = TimeOfDay
        SortIncludedAHHolidayArray = True
        difftime = TimeAdded2 - TimeAdded

        Exit Function
' Errors are dropped silently. The function returns the False set at entry, and the array may be
' left partly sorted.
MyError:
        Exit Function
    End Function

End Module
