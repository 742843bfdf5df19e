Imports PT.My

''' <summary>
''' The overnight (annual) schedule: a new family and its calendar, a click on a day and the
''' shares, Children > Change Year, templates created and applied, and the rules they rest on (leap
''' years, the year's day list, the range of years Change Year takes).
''' </summary>
Public Class OvernightTests

    ' File > New, Overnights, with the first child; then Children > Add a Child for each further name.
    Private Shared Function NewFamily(ByVal m As MDIForm1, ByVal ParamArray names() As String) As frmPTANNUALForm()
        Return UiSetup.NewFamily(m, 1, names).Cast(Of frmPTANNUALForm)().ToArray()
    End Function

    ' A left click on the calendar cell, through the grid's own mouse events.
    Private Shared Sub ClickCell(ByVal child As frmPTANNUALForm, ByVal nRow As Integer, ByVal nCol As Integer)
        Dim grid As Control = child.DisplayF1Book
        Dim t As Type = grid.GetType()
        Dim mi As Reflection.MethodInfo = Nothing
        Do While mi Is Nothing
            mi = t.GetMethod("CellRect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            t = t.BaseType
        Loop
        Dim rc As Drawing.Rectangle = mi.Invoke(grid, New Object() {nRow, nCol})
        Assert.False(rc.IsEmpty, "cell " & nRow & "," & nCol & " not shown")
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2, 0)
        For Each sName As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            grid.GetType().GetMethod(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {e})
        Next
    End Sub

    ' Nights of sheet 3: row 7 father, row 8 mother, row 9 third party.
    Private Shared Function Nights(ByVal child As frmPTANNUALForm) As String
        Return child.F1Book1.TextSRC(3, 7, 4) & "/" & child.F1Book1.TextSRC(3, 8, 4) & "/" & child.F1Book1.TextSRC(3, 9, 4)
    End Function

    ' The holiday table: name, start, end and include of each of its rows 3-48.
    Private Shared Function HolidayTable(ByVal child As frmPTANNUALForm) As String
        Return String.Join("|", Enumerable.Range(3, 46).Select(Function(r) String.Join(",", Enumerable.Range(3, 4).Select(Function(c) child.F1Book1.TextSRC(5, r, c)))))
    End Function

    Private Shared Function Shares(ByVal iMother As Integer, ByVal iFather As Integer, ByVal iThird As Integer) As String
        Return "Mother Avg ParentingTime = " & iMother & "%   -   Father Avg ParentingTime = " & iFather & "%   -   Third Party Avg ParentingTime = " & iThird & "%"
    End Function

    <Fact>
    Public Sub NewFamilyIsTheCurrentYearAllFatherAndAClickCyclesFatherMotherThirdParty()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTANNUALForm = NewFamily(m, "Anna")(0)
                     Dim iYear As Integer = Year(Now)
                     Dim iDays As Integer = If(Date.IsLeapYear(iYear), 366, 365)
                     Assert.Equal(2S, ModPTC.gbScheduleType)
                     Assert.Equal(CStr(iYear), anna.F1Book1.TextSRC(1, 18, 3))
                     ' January's block starts at row 6, column 1: day numbers on row 7, Sunday in column 2
                     ' (2026: 1 January a Thursday, column 6).
                     Dim iCol1 As Integer = 2 + DateSerial(iYear, 1, 1).DayOfWeek
                     Assert.Equal("1", anna.F1Book1.TextSRC(2, 7, iCol1))
                     Assert.Equal(iDays & "/0/0", Nights(anna))
                     Assert.Equal(Shares(0, 100, 0), m.StatusBar1.Text)
                     ' 1 January's label (the row under its number): F -> M -> G -> F.
                     ClickCell(anna, 8, iCol1)
                     Assert.Equal("M", anna.F1Book1.TextSRC(2, 8, iCol1))
                     Assert.Equal((iDays - 1) & "/1/0", Nights(anna))
                     ClickCell(anna, 8, iCol1)
                     Assert.Equal("G", anna.F1Book1.TextSRC(2, 8, iCol1))
                     Assert.Equal((iDays - 1) & "/0/1", Nights(anna))
                     ClickCell(anna, 8, iCol1)
                     Assert.Equal("F", anna.F1Book1.TextSRC(2, 8, iCol1))
                     Assert.Equal(iDays & "/0/0", Nights(anna))
                     ' Ten January nights to the mother (the second week's 7 and the third week's first 3):
                     ' 10/365 = 2.7% -> 3%, 355/365 -> 97%.
                     For c As Integer = 2 To 8
                         ClickCell(anna, 10, c)
                     Next
                     For c As Integer = 2 To 4
                         ClickCell(anna, 12, c)
                     Next
                     Assert.Equal((iDays - 10) & "/10/0", Nights(anna))
                     Assert.Equal(Shares(3, 97, 0), m.StatusBar1.Text)
                     ' One of them on to the third party: mother 9/365 = 2.5% -> 2%, father 97%, third 1%.
                     ClickCell(anna, 12, 4)
                     Assert.Equal((iDays - 10) & "/9/1", Nights(anna))
                     Assert.Equal(Shares(2, 97, 1), m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' The sixth child's nights count in the shares as the others' do: its first quarter to the
    ' mother is q of the 6 x n nights (2026: 90 / 2190 = 4%).
    <Fact>
    Public Sub SixthChildCountsInTheShares()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim sixth As frmPTANNUALForm = NewFamily(m, "Anna", "Ben", "Cara", "Dan", "Eve", "Finn")(5)
                     sixth.Activate()
                     sixth.DisplayF1Book.SetSelection(7, 2, 20, 24)
                     sixth.ContextMenuStrip1.Items(1).PerformClick()    ' All to Mom
                     Dim iYear As Integer = Year(Now)
                     Dim q As Integer = DateDiff(DateInterval.Day, DateSerial(iYear, 1, 1), DateSerial(iYear, 4, 1))
                     Dim iMom As Integer = Math.Round(q / (6 * If(Date.IsLeapYear(iYear), 366, 365)) * 100)
                     Assert.Equal(Shares(iMom, 100 - iMom, 0), m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' M pressed on five days of the first child of two writes its calendar only: its holiday table
    ' (sheet 5, at the same cell addresses as the calendar's) is as it was.
    <Fact>
    Public Sub LabelKeyOnTheFirstOfTwoChildrenLeavesItsHolidayTable()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTANNUALForm = NewFamily(m, "Anna", "Ben")(0)
                     Dim iDays As Integer = If(Date.IsLeapYear(Year(Now)), 366, 365)
                     Dim sHolidays As String = HolidayTable(anna)
                     anna.DisplayF1Book.SetSelection(10, 3, 10, 7)
                     ' The keypad's 6 and minus are no letters: they leave the days as they are.
                     For Each k As Keys In {Keys.NumPad6, Keys.Subtract, Keys.M}
                         GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(anna.DisplayF1Book, New Object() {New KeyEventArgs(k)})
                         If k <> Keys.M Then Assert.Equal(iDays & "/0/0", Nights(anna))
                     Next
                     Assert.Equal((iDays - 5) & "/5/0", Nights(anna))
                     Assert.Equal(sHolidays, HolidayTable(anna))
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData(2024, True)>
    <InlineData(2025, False)>
    Public Sub IsLeapYearRule(ByVal iYear As Integer, ByVal bLeap As Boolean)
        OnUi(Sub() Assert.Equal(bLeap, OVModule.IsLeapYear(iYear)))
    End Sub

    ' Children > Change Year: the year typed in the InputBox (each InputBox answered with the next of
    ' sTyped, Nothing leaving the year it shows, or Cancel when none is left), confirm answered with
    ' the confirmation; every other message box OK. Returns what was asked: "?" for an InputBox, else
    ' the message box's text. The InputBox must be answered with its OK button: closed with OK it gives
    ' back the year it shows, "The year didn't change" follows and the InputBox comes again, endlessly.
    ' The progress windows are not modal and need no answer.
    Private Shared Function ChangeYear(ByVal m As MDIForm1, ByVal confirm As DialogResult, ByVal ParamArray sTyped() As String) As List(Of String)
        Dim typed As New Queue(Of String)(sTyped)
        Dim handled As New HashSet(Of Form)
        Dim asked As New List(Of String)
        Using a As New DialogAnswerer(Function(f, s)
                                          If handled.Contains(f) Then Return DialogResult.None
                                          handled.Add(f)
                                          asked.Add(If(f.Text = "Change Year", "?", s))
                                          If f.Text = "Change Year" Then
                                              If typed.Count = 0 Then Return DialogResult.Cancel
                                              Dim sYear As String = typed.Dequeue()
                                              If sYear IsNot Nothing Then f.Controls.OfType(Of TextBox)().Single().Text = sYear
                                              f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                                              Return DialogResult.None
                                          End If
                                          If s.StartsWith("This action will reset") Then Return confirm
                                          Return DialogResult.OK
                                      End Function)
            m.mnuchangeYear_Click(m.mnuchangeYear, EventArgs.Empty)
        End Using
        Return asked
    End Function

    Private Const sConfirm As String = "This action will reset all Notes and Exchange Times to blank." & vbCrLf & "Do you want to continue?"

    ' The value of a one-cell defined name (a holiday date) as a date.
    Friend Shared Function NamedDate(ByVal child As frmPTANNUALForm, ByVal sName As String) As Date
        child.F1Book1.Selection = sName
        Return Date.FromOADate(child.F1Book1.Number)
    End Function

    <Fact>
    Public Sub ChangeYearRedrawsTheCalendarKeepsTheNightsByDateAndClearsNotesAndTimes()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTANNUALForm = NewFamily(m, "Anna")(0)
                     Dim iCol1 As Integer = 2 + DateSerial(Year(Now), 1, 1).DayOfWeek
                     ClickCell(anna, 8, iCol1) ' 1 January to the mother
                     anna.F1Book1.set_TextSRC(8, 8, iCol1, "9:00 AM") ' its exchange time and note
                     anna.F1Book1.set_TextSRC(9, 8, iCol1, "school trip")
                     anna.txtNote.Text = "school trip"
                     Assert.Equal({"?", sConfirm}, ChangeYear(m, DialogResult.Yes, "2025"))
                     ' 2025: shown on sheet 1; 1 January a Wednesday (column 5), the Tuesday before it empty;
                     ' 31 December a Wednesday too, in December's block (row 57, column 17): its fifth week,
                     ' row 57 + 9, column 17 + 4.
                     Assert.Equal("2025", anna.F1Book1.TextSRC(1, 18, 3))
                     Assert.Equal("", anna.F1Book1.TextSRC(2, 7, 4))
                     Assert.Equal("1", anna.F1Book1.TextSRC(2, 7, 5))
                     Assert.Equal("31", anna.F1Book1.TextSRC(2, 66, 21))
                     ' The mother's night stays on 1 January: 364 to the father, 1 to the mother.
                     Assert.Equal("M", anna.F1Book1.TextSRC(2, 8, 5))
                     Assert.Equal("364/1/0", Nights(anna))
                     Assert.Equal(Shares(0, 100, 0), m.StatusBar1.Text)
                     Assert.Equal("", anna.F1Book1.TextSRC(8, 8, iCol1))
                     Assert.Equal("", anna.F1Book1.TextSRC(9, 8, iCol1))
                     Assert.Equal("", anna.txtNote.Text)
                     ' Jewish holidays of 2025: Passover (15 Nisan 5785) 13 April, Yom Kippur (10 Tishrei
                     ' 5786) 2 October.
                     Assert.Equal(#4/13/2025#, NamedDate(anna, "J5START"))
                     Assert.Equal(#10/2/2025#, NamedDate(anna, "J3START"))
                     Assert.Equal(#3/30/2025#, NamedDate(anna, "I2START"))
                     Assert.Equal(#6/7/2025#, NamedDate(anna, "I1START"))
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' Change Year takes 1950 to 2075 and asks to confirm (answered No here: nothing changes); a year
    ' out of that range, not a number, or the year shown is refused and asked again (answered Cancel).
    <Theory>
    <InlineData("1949", "Invalid year. Please retry or cancel.")>
    <InlineData("1950", Nothing)>
    <InlineData("2075", Nothing)>
    <InlineData("2076", "Invalid year. Please retry or cancel.")>
    <InlineData("20x5", "Invalid year. Please retry or cancel.")>
    <InlineData(Nothing, "The year didn't change." & vbCrLf & "Re-enter a different year or cancel")>
    Public Sub ChangeYearTakes1950To2075AndAsksAgainOtherwise(ByVal sTyped As String, ByVal sRefusal As String)
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTANNUALForm = NewFamily(m, "Anna")(0)
                     Dim asked As List(Of String) = ChangeYear(m, DialogResult.No, sTyped)
                     Assert.Equal(If(sRefusal Is Nothing, {"?", sConfirm}, {"?", sRefusal, "?"}), asked)
                     Assert.Equal(CStr(Year(Now)), anna.F1Book1.TextSRC(1, 18, 3))
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub TemplateCreatedFromOneChildAndAppliedToAnotherGivesTheSameNights()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Const sName As String = "Overnight test pattern"
                 Dim sFile As String = EVTADOREgSettings.GetAppPath() & sName & ".bpt"
                 Try
                     Dim kids() As frmPTANNUALForm = NewFamily(m, "Anna", "Ben")
                     Dim anna As frmPTANNUALForm = kids(0), ben As frmPTANNUALForm = kids(1)
                     Dim iYear As Integer = Year(Now)
                     Dim iDays As Integer = If(Date.IsLeapYear(iYear), 366, 365)
                     ' Anna: 1 January (first, part week) and the whole second week of January to the mother,
                     ' that week's Wednesday on to the third party; 31 December (last, part week) to the
                     ' third party: December's block at row 57, column 17, its week w from 0 on row
                     ' 58 + 2w, the label under it.
                     anna.Activate()
                     ClickCell(anna, 8, 2 + DateSerial(iYear, 1, 1).DayOfWeek)
                     For c As Integer = 2 To 8
                         ClickCell(anna, 10, c)
                     Next
                     ClickCell(anna, 10, 5)
                     Dim iWeek As Integer = (DateSerial(iYear, 12, 1).DayOfWeek + 30) \ 7
                     anna.F1Book1.set_TextSRC(2, 59 + 2 * iWeek, 18 + DateSerial(iYear, 12, 31).DayOfWeek, "G")
                     Assert.Equal((iDays - 9) & "/7/2", Nights(anna))
                     ' Templates > "Create Template from curent Child's calendar", named in the InputBox.
                     Dim handled As New HashSet(Of Form)
                     Using a As New DialogAnswerer(Function(f, s)
                                                       If handled.Contains(f) Then Return DialogResult.None
                                                       handled.Add(f)
                                                       If TypeOf f Is frmApplyTemplate Then
                                                           Dim t As frmApplyTemplate = f
                                                           t.BeginInvoke(Sub() t._Command1_2.PerformClick())
                                                       ElseIf f.Text = "Create Template" Then
                                                           f.Controls.OfType(Of TextBox)().Single().Text = sName
                                                           f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                                                       Else
                                                           Return DialogResult.OK
                                                       End If
                                                       Return DialogResult.None
                                                   End Function)
                         anna._Command1_3.PerformClick()
                         Assert.Equal({"frmApplyTemplate", "Create Template"}, handled.Select(Function(f) If(TypeOf f Is frmApplyTemplate, f.GetType().Name, f.Text)).ToArray())
                     End Using
                     Assert.True(IO.File.Exists(sFile))
                     ' Ben (all father): Templates, the template chosen from the list, OK; "No" to setting
                     ' the exchange times.
                     ben.Activate()
                     Dim asked As New List(Of String)
                     Using a As New DialogAnswerer(Function(f, s)
                                                       If handled.Contains(f) Then Return DialogResult.None
                                                       handled.Add(f)
                                                       asked.Add(s)
                                                       If TypeOf f Is frmApplyTemplate Then
                                                           Dim t As frmApplyTemplate = f
                                                           t.Combo1.SelectedIndex = t.Combo1.Items.IndexOf(sName)
                                                           t.BeginInvoke(Sub() t._Command1_0.PerformClick())
                                                           Return DialogResult.None
                                                       End If
                                                       Return DialogResult.No
                                                   End Function)
                         ben._Command1_3.PerformClick()
                     End Using
                     Assert.Equal({"frmApplyTemplate", "Do you wish to set the Exchange times using the default settings?" & vbCrLf & "This only proceeds if you have set the defaults."}, asked)
                     Assert.Equal((iDays - 9) & "/7/2", Nights(ben))
                     For r As Integer = 6 To 74
                         For c As Integer = 1 To 24
                             Assert.Equal(anna.F1Book1.TextSRC(2, r, c), ben.F1Book1.TextSRC(2, r, c))
                         Next
                     Next
                 Finally
                     CloseAll()
                     If IO.File.Exists(sFile) Then IO.File.Delete(sFile)
                 End Try
             End Sub)
    End Sub

End Class
