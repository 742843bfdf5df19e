Imports System.IO
Imports PT.My

''' <summary>
''' The holiday window of an overnight family (toolbar Holidays, frmHolidays): the year's
''' dates, holiday files (.BHF), Apply onto every child, and the checks on user-defined dates.
''' </summary>
Public Class HolidayTests

    ''' <summary>
    ''' Collects every control below c, depth first, each parent ahead of its own children; c itself
    ''' is left out. Dialog controls sit inside panels, so the lookups below search the whole tree
    ''' and not just the top-level Controls.
    ''' </summary>
    Private Shared Function Descend(ByVal c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each x As Control In c.Controls
            l.Add(x)
            l.AddRange(Descend(x))
        Next
        Return l
    End Function

    ' Children > Change Year: the year typed into its input box, and Yes to resetting the notes.
    Friend Shared Sub ChangeYear(ByVal m As MDIForm1, ByVal sYear As String)
        ' Three kinds of dialog come up: the reset question gets Yes; any dialog whose type is not
        ' exactly Form gets OK; the plain Form is the year input box, which is filled in and
        ' closed here through its own OK button, so it returns None.
        Using a As New DialogAnswerer(Function(f, s)
                                          If s.StartsWith("This action will reset") Then Return DialogResult.Yes
                                          If f.GetType() IsNot GetType(Form) Then Return DialogResult.OK
                                          ' Single throws unless the box has exactly one text box,
                                          ' so a change in the box's layout fails the test at this
                                          ' point.
                                          Descend(f).OfType(Of TextBox)().Single().Text = sYear
                                          Descend(f).OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                                          Return DialogResult.None
                                      End Function)
            ' The whole dialog sequence runs inside this call, so the answerer has to be in place
            ' before it.
            m.mnuchangeYear_Click(m.mnuchangeYear, EventArgs.Empty)
        End Using
    End Sub

    ' The toolbar's Holidays button, Yes to showing the open family's holidays; once the window is
    ' filled, work runs on it (posted, so the dialogs its clicks open are answered: each file dialog
    ' gets the next of sFiles typed into its name box, or Cancel for Nothing; a message box OK).
    ' The window is closed after work if still open.
    Friend Shared Function OpenHolidays(ByVal m As MDIForm1, ByVal work As Action(Of frmHolidays), ByVal ParamArray sFiles() As String) As List(Of String)
        ' Each Mono file dialog takes the next entry in order. A Nothing entry means Cancel.
        ' Queue.Dequeue throws if more file dialogs open than names were given.
        Dim qFiles As New Queue(Of String)(sFiles)
        Dim bAsked As Boolean = False
        ' Guards the posting of work so that it happens once, even if the answerer sees the
        ' holiday window more than once.
        Dim bStarted As Boolean = False
        ' work runs later in a posted callback, outside this method's stack, so its exception is
        ' stored here and rethrown after the toolbar click returns.
        Dim failure As Exception = Nothing
        Using a As New DialogAnswerer(Function(f, s)
                                          If s.StartsWith("Do you want to look at the holidays in the currently open file?") Then
                                              bAsked = True
                                              Return DialogResult.Yes
                                          ElseIf TypeOf f Is frmHolidays Then
                                              ' Only the window opened after the question about
                                              ' the open family was answered, and only the first
                                              ' time.
                                              If bAsked AndAlso Not bStarted Then
                                                  bStarted = True
                                                  Dim h As frmHolidays = f
                                                  ' BeginInvoke queues work on the UI thread instead
                                                  ' of running it inside the answerer. It then runs
                                                  ' while the window's message loop is pumping, so the
                                                  ' dialogs its clicks open come back to this same
                                                  ' answerer.
                                                  h.BeginInvoke(Sub()
                                                                    Try
                                                                        work(h)
                                                                    Catch ex As Exception
                                                                        failure = ex
                                                                    Finally
                                                                        ' Command1(0) is the window's Close. A successful
                                                                        ' Apply has usually closed the window already, and
                                                                        ' the check stops a click on a hidden or disposed
                                                                        ' form.
                                                                        If Not h.IsDisposed AndAlso h.Visible Then h.Command1(0).PerformClick()
                                                                    End Try
                                                                End Sub)
                                              End If
                                          ElseIf f.GetType().Name = "DialogForm" Then    ' Mono's open/save file dialog
                                              ' For example, the Cancel test passes sFile,
                                              ' Nothing, sFile, Nothing. These go in turn to its
                                              ' Save, Save, Open and Open dialogs.
                                              Dim sFile As String = qFiles.Dequeue()
                                              If sFile Is Nothing Then
                                                  Descend(f).OfType(Of Button)().Single(Function(b) b.Text = "Cancel").PerformClick()
                                              Else
                                                  ' The name box is the one ComboBox of exactly that
                                                  ' type with the editable DropDown style. If more
                                                  ' than one combo box meets both tests, or none does,
                                                  ' Single throws.
                                                  Descend(f).OfType(Of ComboBox)().Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = sFile
                                                  ' A save dialog's button reads Save and an open
                                                  ' dialog's reads Open, so exactly one of them
                                                  ' matches.
                                                  Descend(f).OfType(Of Button)().Single(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                              End If
                                          Else
                                              ' Any other dialog, such as the message box shown
                                              ' for a refused date, is given OK.
                                              Return DialogResult.OK
                                          End If
                                          ' None leaves the holiday window on screen so that the
                                          ' posted work can run on it.
                                          Return DialogResult.None
                                      End Function)
            ' The Holidays button is found by its item name on the single ToolStrip inside
            ' Toolbar1.
            m.Toolbar1.Controls.OfType(Of ToolStrip)().Single().Items("Holidays").PerformClick()
            ' The exception is wrapped with the original kept as its inner exception, so the test
            ' fails with work's own message.
            If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
            ' If the question never came, or the window never appeared after it, work did not run
            ' and the test fails here.
            Assert.True(bStarted, "the holiday window did not open")
            ' These are the texts of the dialogs the answerer handled. WrongUserDateIsRefused
            ' looks among them for the refusal message.
            Return a.Seen
        End Using
    End Function

    ' Each day of 13 to 17 July in the child's calendar, as the day number its cell shows = the cell's fill colour.
    Private Shared Function JulyColours(ByVal child As frmPTANNUALForm, ByVal iYear As Integer) As String
        ' Builds one " day=colour" entry per day, so the result starts with a space.
        Dim s As String = ""
        For iDay As Integer = 13 To 17
            Dim r, c As Integer
            Dim iStyle As Short, fg, bg As UInteger
            ' Finds the row and column of the date in the child's calendar grid, returned through
            ' r and c.
            modHolidays.GetOVCustCellForDate(DateSerial(iYear, 7, iDay), child, r, c)
            child.DisplayF1Book.SetSelection(r, c, r, c)
            ' GetPattern reads the pattern of the current selection, so the single cell is
            ' selected first. Hex prints the colour red-last: RGB(255, 255, 153) becomes 99FFFF
            ' and RGB(102, 102, 153) becomes 996666.
            child.DisplayF1Book.GetPattern(iStyle, fg, bg)
            s &= " " & child.DisplayF1Book.TextRC(r, c) & "=" & Hex(fg)
        Next
        Return s
    End Function

    ' User-defined row i (U1 for 0) included, with its name and dates.
    Friend Shared Sub EnterUserHoliday(ByVal h As frmHolidays, ByVal sStart As String, ByVal sEnd As String, Optional ByVal i As Short = 0)
        ' Index 0 is row U1 and 11 is U12. The name is always "Camp week", which the assertions
        ' look for.
        h.chkUDInclude(i).CheckState = CheckState.Checked
        h.txtUDHolName(i).Text = "Camp week"
        h.gtUDStartDate(i).Text = sStart
        h.gtUDEndDate(i).Text = sEnd
    End Sub

    <Fact>
    Public Sub WindowShowsTheDatesOfTheChosenYear()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, 1, "Anna")
                     ' The year is set before the window opens, because the window fills its dates
                     ' from the year.
                     ChangeYear(m, "2025")
                     Dim shown As New List(Of String)
                     ' The indices pick out the rows whose names the assertion below expects:
                     ' national 6, Christian 0, Jewish 4 and Islamic 1.
                     OpenHolidays(m, Sub(h)
                                         shown.Add(h.lblNatHolName(6).Text & " " & h.lblNatHolDate(6).Text)
                                         shown.Add(h.lblRelChriHolName(0).Text & " " & h.lblRelChriHolDate(0).Text)
                                         shown.Add(h.lblRelJewHolName(4).Text & " " & h.lblRelJewHolDate(4).Text)
                                         shown.Add(h.lblRelIslaHolName(1).Text & " " & h.lblRelIslaHolDate(1).Text)
                                     End Sub)
                     ' Fourth Thursday of November; Easter; 15 Nisan 5785; 1 Shawwal 1446.
                     Assert.Equal({"Thanksgiving 11/27/2025", "Easter Sunday 4/20/2025", "Passover 4/13/2025", "Eid al-Fitr 3/30/2025"}, shown)
                     ' 5784 is a leap year: Purim is 14 Adar II, a month after 14 Adar I.
                     ChangeYear(m, "2024")
                     ' The list is cleared so that only the 2024 window's row is compared.
                     shown.Clear()
                     OpenHolidays(m, Sub(h) shown.Add(h.lblRelJewHolName(0).Text & " " & h.lblRelJewHolDate(0).Text))
                     Assert.Equal({"Purim 3/24/2024"}, shown)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub HolidayFileSavedThenOpenedGivesTheSameHolidays()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 ' Each run gets a folder of its own, which is deleted in Finally.
                 Dim sDir As String = Path.Combine(Path.GetTempPath(), "hol" & Guid.NewGuid().ToString("N"))
                 Directory.CreateDirectory(sDir)
                 Dim sFile As String = Path.Combine(sDir, "camp.bhf")
                 ' The rows the test changes: Thanksgiving, the mother's birthday and user-defined row 0.
                 Dim RowsText = Function(h As frmHolidays) String.Join(";", h.lblNatHolName(6).Text, h.chkNatHolInclude(6).CheckState,
                                                                         h.txtFamHolName(0).Text, h.gtFamStartDate(0).Text, h.chkFamInclude(0).CheckState,
                                                                         h.txtUDHolName(0).Text, h.gtUDStartDate(0).Text, h.gtUDEndDate(0).Text, h.chkUDInclude(0).CheckState)
                 Try
                     NewFamily(m, 1, "Anna")
                     Dim sSaved As String = "", sBefore As String = "", sOpened As String = ""
                     OpenHolidays(m, Sub(h)
                                         ' Unchecks Thanksgiving, which a fresh window shows
                                         ' checked, as sBefore shows.
                                         h.chkNatHolInclude(6).CheckState = CheckState.Unchecked
                                         h.gtFamStartDate(0).Text = "3/2/1980"
                                         h.chkFamInclude(0).CheckState = CheckState.Checked
                                         EnterUserHoliday(h, "7/14/2025", "7/16/2025")
                                         sSaved = RowsText(h)
                                         ' The save dialog that opens is given sFile from the
                                         ' parameters.
                                         h.Command1(2).PerformClick()    ' Save Holiday File...
                                     End Sub, sFile)
                     Assert.True(File.Exists(sFile))
                     ' Another window, where the same rows read otherwise, opens the file.
                     OpenHolidays(m, Sub(h)
                                         ' Command2(0) sets every national holiday to included, so
                                         ' Thanksgiving must come back unchecked from the file.
                                         h.Command2(0).PerformClick()    ' all national holidays included
                                         h.gtFamStartDate(0).Text = ""
                                         h.chkFamInclude(0).CheckState = CheckState.Unchecked
                                         h.chkUDInclude(0).CheckState = CheckState.Unchecked
                                         h.txtUDHolName(0).Text = "Ski trip"
                                         h.gtUDStartDate(0).Text = "1/5/2025"
                                         h.gtUDEndDate(0).Text = "1/6/2025"
                                         sBefore = RowsText(h)
                                         ' The open dialog is given sFile. Every field that
                                         ' RowsText reads must then take its value from the file.
                                         h.cmdGetHolidayFName(3).PerformClick()    ' Open Holiday File...
                                         sOpened = RowsText(h)
                                     End Sub, sFile)
                     Assert.Equal("Thanksgiving;Unchecked;Mother's Birthday;3/2/1980;Checked;Camp week;7/14/2025;7/16/2025;Checked", sSaved)
                     ' Every field except the fixed rows' names differs from sSaved, so equality
                     ' on the next line can only come from the file.
                     Assert.Equal("Thanksgiving;Checked;Mother's Birthday;;Unchecked;Ski trip;1/5/2025;1/6/2025;Unchecked", sBefore)
                     Assert.Equal(sSaved, sOpened)
                 Finally
                     CloseAll()
                     ' The folder is deleted only after CloseAll, once no window is still using
                     ' it.
                     Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyColoursTheHolidayOnEveryChild()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, 1, "Anna", "Ben")
                     ' The typed dates use the calendars' own year, so that they fall inside the
                     ' grid that JulyColours reads.
                     Dim iYear As Integer = CInt(OVModule.getCurrentYear())
                     Dim sEid As String = ""
                     OpenHolidays(m, Sub(h)
                                         ' The Islamic dates are read before Apply, so that they
                                         ' can be compared with what the calendars received.
                                         sEid = h.lblRelIslaHolDate(0).Text & " " & h.lblRelIslaHolDate(1).Text
                                         EnterUserHoliday(h, "7/14/" & iYear, "7/16/" & iYear)
                                         h.Command1(1).PerformClick()    ' Apply
                                     End Sub)
                     ' Two children give two documents, and the loop checks that Apply reached
                     ' each of them.
                     Assert.Equal(2, m.colDocuments.Count)
                     For Each child As frmPTANNUALForm In m.colDocuments
                         ' 14 to 16 July in the holiday colour RGB(102, 102, 153), the days either side in a plain day's RGB(255, 255, 153).
                         Assert.Equal(child.Text & " 13=99FFFF 14=996666 15=996666 16=996666 17=99FFFF", child.Text & JulyColours(child, iYear))
                         ' Kept in the child's workbook (row U1 of the holiday sheet), which the family file saves.
                         Assert.Equal("Camp week", child.F1Book1.TextSRC(5, 37, 3))
                         ' Sheet 5, row 37 is U1. Column 3 holds the name and column 6 reads 1
                         ' once the row is applied. WrongUserDateIsRefused expects column 3 to be
                         ' empty when Apply is refused.
                         Assert.Equal("1", child.F1Book1.TextSRC(5, 37, 6))
                         ' The Islamic dates the window showed before this first Apply are those the calendars get.
                         Assert.Equal(OvernightTests.NamedDate(child, "I1START") & " " & OvernightTests.NamedDate(child, "I2START"), sEid)
                     Next
                     ' After Apply the status bar shows the mother's average parenting time.
                     Assert.StartsWith("Mother Avg ParentingTime = ", m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Two cases are tested: a start date that cannot be read, and an end date before the start
    ''' date. Each message must be among the dialog texts seen.
    ''' </summary>
    <Theory>
    <InlineData("x", "7/16/2025", "Invalid Date")>
    <InlineData("7/16/2025", "7/14/2025", "End Date is prior to Start Date!")>
    Public Sub WrongUserDateIsRefused(ByVal sStart As String, ByVal sEnd As String, ByVal sMessage As String)
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, 1, "Anna")
                     ' This is read right after Apply, inside work. A refused Apply leaves the
                     ' window visible, and OpenHolidays then closes it.
                     Dim bStillOpen As Boolean = False
                     Dim seen = OpenHolidays(m, Sub(h)
                                                    EnterUserHoliday(h, sStart, sEnd)
                                                    h.Command1(1).PerformClick()    ' Apply
                                                    bStillOpen = h.Visible
                                                End Sub)
                     Assert.Contains(sMessage, seen)
                     Assert.True(bStillOpen)
                     ' Nothing applied: the child's workbook has no user-defined holiday.
                     Dim anna As frmPTANNUALForm = m.colDocuments("child1form")
                     ' An empty name in column 3 means no user-defined row reached the workbook.
                     Assert.Equal("", anna.F1Book1.TextSRC(5, 37, 3))
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub LastUserDefinedRowIsAppliedAndShownAgainAndDatesNotAppliedAreGone()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, 1, "Anna")
                     Dim iYear As Integer = CInt(OVModule.getCurrentYear())
                     OpenHolidays(m, Sub(h)
                                         ' Index 11 is U12, the last user-defined row.
                                         EnterUserHoliday(h, "7/14/" & iYear, "7/16/" & iYear, 11)    ' U12
                                         h.Command1(1).PerformClick()    ' Apply
                                         ' U1 is typed after Apply and then dropped by
                                         ' OpenHolidays's Close without another Apply.
                                         EnterUserHoliday(h, "8/14/" & iYear, "8/16/" & iYear)        ' U1, then Close
                                     End Sub)
                     Dim anna As frmPTANNUALForm = m.colDocuments("child1form")
                     ' Only U12's days, 14 to 16 July, carry the holiday colour.
                     Assert.Equal(" 13=99FFFF 14=996666 15=996666 16=996666 17=99FFFF", JulyColours(anna, iYear))
                     Dim sShown As String = ""
                     ' A second window is opened to read back both rows as stored.
                     OpenHolidays(m, Sub(h) sShown = String.Join(";", h.txtUDHolName(0).Text, h.gtUDStartDate(0).Text, h.gtUDEndDate(0).Text, h.chkUDInclude(0).CheckState,
                                                                 h.txtUDHolName(11).Text, h.gtUDStartDate(11).Text, h.gtUDEndDate(11).Text, h.chkUDInclude(11).CheckState))
                     ' U1 is empty and unchecked because it was never applied. U12's dates come
                     ' back in the form CStr gives a Date, not as they were typed.
                     Assert.Equal(";;;Unchecked;Camp week;" & CStr(DateSerial(iYear, 7, 14)) & ";" & CStr(DateSerial(iYear, 7, 16)) & ";Checked", sShown)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' 52-week family: a user-defined holiday in the first fortnight is coloured on that fortnight's
    ' grid, on the days it covers.
    <Fact>
    Public Sub FiftyTwoWeekUserHolidayIsColouredOnItsFortnight()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, 2, "Anna")
                     Dim anna As frmHrlyAnnual = m.colDocuments("child1form")
                     ' The first fortnight is counted from the child's start date.
                     Dim dStart As Date = anna.sftmStDate.Contents.DateTime
                     OpenHolidays(m, Sub(h)
                                         ' Covers days 2 and 3 after the start. In the check below
                                         ' these are grid columns 5 and 6, because column 3 is the
                                         ' start date.
                                         EnterUserHoliday(h, CStr(dStart.AddDays(2)), CStr(dStart.AddDays(3)))
                                         ' A second one in U3, after the empty U2.
                                         EnterUserHoliday(h, CStr(dStart.AddDays(9)), CStr(dStart.AddDays(9)), 2)
                                         h.Command1(1).PerformClick()    ' Apply
                                     End Sub)
                     Dim sColours As String = ""
                     ' Row 3, columns 3 to 8 are the first six days. The expected string therefore
                     ' has D64EAD only at columns 5 and 6.
                     For c As Integer = 3 To 8
                         Dim iStyle As Short, fg, bg As UInteger
                         anna.DisplayF1Book.SetSelection(3, c, 3, c)
                         anna.DisplayF1Book.GetPattern(iStyle, fg, bg)
                         sColours &= " " & Hex(fg)
                     Next
                     Assert.Equal(" FFFFFF FFFFFF D64EAD D64EAD FFFFFF FFFFFF", sColours)
                     ' Column 12 is day 9 after the start (3 + 9), the U3 holiday's day. Clicking
                     ' it shows the holiday's name.
                     FiftyTwoWeekTests.ClickCell(anna.DisplayF1Book, 3, 12)
                     Assert.Equal("Camp week", anna.Label18.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CancelInTheFileDialogsLeavesWithoutSavingOrOpening()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Dim sDir As String = Path.Combine(Path.GetTempPath(), "hol" & Guid.NewGuid().ToString("N"))
                 Directory.CreateDirectory(sDir)
                 ' One file name is used for both saves and both opens, matched in order against
                 ' the four entries passed to OpenHolidays.
                 Dim sFile As String = Path.Combine(sDir, "camp.bhf")
                 Try
                     NewFamily(m, 1, "Anna")
                     Dim sAfterSave As String = "", sAfterOpen As String = ""
                     OpenHolidays(m, Sub(h)
                                         EnterUserHoliday(h, "7/14/2025", "7/16/2025")
                                         ' The first save dialog gets sFile, so the file holds U1
                                         ' as "Camp week".
                                         h.Command1(2).PerformClick()              ' Save Holiday File... to sFile
                                         h.txtUDHolName(0).Text = "Ski trip"
                                         ' This save dialog is cancelled, so "Ski trip" never
                                         ' reaches the file.
                                         h.Command1(2).PerformClick()              ' Save Holiday File..., Cancel
                                         ' The file is read while the window is still open. Its U1
                                         ' line must still carry the first save.
                                         sAfterSave = File.ReadAllLines(sFile).Single(Function(l) l.StartsWith("U,1,"))
                                         h.cmdGetHolidayFName(3).PerformClick()    ' Open Holiday File... sFile
                                         h.txtUDHolName(0).Text = "Lake trip"
                                         ' The open is cancelled, so "Lake trip" typed just before
                                         ' stays in the box.
                                         h.cmdGetHolidayFName(3).PerformClick()    ' Open Holiday File..., Cancel
                                         sAfterOpen = h.txtUDHolName(0).Text
                                     End Sub, sFile, Nothing, sFile, Nothing)
                     Assert.Equal("U,1,Camp week,7/14/2025,7/16/2025,1", sAfterSave)
                     Assert.Equal("Lake trip", sAfterOpen)
                 Finally
                     CloseAll()
                     ' The temp folder goes only after every window is closed.
                     Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub
End Class
