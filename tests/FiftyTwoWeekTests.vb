Imports System.Drawing
Imports System.Reflection
Imports PT.My

''' <summary>
''' The 52-week hourly kind (frmHrlyAnnual): a new family and its children's start dates,
''' the grid's clicks and keys with the hour and share labels, the fortnight buttons, "Copy to / from"
''' and the holiday names of row 3.
''' </summary>
Public Class FiftyTwoWeekTests

    Private Const NONPUBLIC As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' Answers File > New (52-week hourly), each child's name in turn, and "not a Sunday" with Yes.
    Private Shared Function Answers(ByVal names As Queue(Of String)) As DialogAnswerer
        Return New DialogAnswerer(Function(f, s)
                                      If TypeOf f Is frmScheduleType Then
                                          Dim st As frmScheduleType = f
                                          st._Option2_2.Checked = True
                                          st._Command1_0.PerformClick()
                                      ElseIf TypeOf f Is frmAddChild Then
                                          Dim ac As frmAddChild = f
                                          ac.txtChildName.Text = If(names.Count > 0, names.Dequeue(), "")
                                          ac.dtChildAge.Text = "1/1/2015"
                                          ac.cmdOK.PerformClick()
                                      Else
                                          Return DialogResult.Yes
                                      End If
                                      Return DialogResult.None
                                  End Function)
    End Function

    ' File > New, 52-week hourly, with the first child; then Children > Add a Child for each further name.
    Private Shared Function NewFamily(ByVal m As MDIForm1, ByVal ParamArray names() As String) As frmHrlyAnnual()
        Using a = Answers(New Queue(Of String)(names))
            m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
            For i As Integer = 1 To names.Length - 1
                m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
            Next
        End Using
        Return names.Select(Function(s) m.colDocuments.Cast(Of frmHrlyAnnual)().Single(Function(c) c.Text = s)).ToArray()
    End Function

    ' Types a date into the "Sunday Start Date" box and leaves it.
    Private Shared Sub TypeStartDate(ByVal child As frmHrlyAnnual, ByVal d As Date)
        Using a = Answers(New Queue(Of String))
            child.sftmStDate.Text = d.Month & "/" & d.Day & "/" & d.Year
            GetType(Control).GetMethod("OnLeave", NONPUBLIC).Invoke(child.sftmStDate, New Object() {EventArgs.Empty})
        End Using
    End Sub

    ' A left click in the middle of a grid cell: mouse down, click, up.
    Friend Shared Sub ClickCell(ByVal grid As AxVCF150.AxF1Book, ByVal nRow As Integer, ByVal nCol As Integer)
        Dim rc As Rectangle = GetType(AxVCF150.AxF1BookBase).GetMethod("CellRect", NONPUBLIC).Invoke(grid, New Object() {nRow, nCol})
        Assert.False(rc.IsEmpty)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2, 0)
        For Each sEvent As String In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            GetType(Control).GetMethod(sEvent, NONPUBLIC).Invoke(grid, New Object() {e})
        Next
    End Sub

    ' Selects rows r1..r2, columns c1..c2 of the grid and presses a key on it.
    Private Shared Sub KeyOnSelection(ByVal grid As AxVCF150.AxF1Book, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer, ByVal key As Keys)
        grid.SetSelection(r1, c1, r2, c2)
        GetType(Control).GetMethod("OnKeyDown", NONPUBLIC).Invoke(grid, New Object() {New KeyEventArgs(key)})
    End Sub

    ' The date the program writes into C5: M/D/YYYY.
    Private Shared Function GridDate(ByVal d As Date) As String
        Return d.Month & "/" & d.Day & "/" & d.Year
    End Function

    ' The start date shows in the box, the 26 fortnight labels, STARTDATE4REPORT (Summary C17) and C5.
    Private Shared Sub AssertStartDate(ByVal child As frmHrlyAnnual, ByVal d As Date)
        Assert.Equal(d, CDate(child.sftmStDate.Text))
        Assert.Equal(d, CDate(child.lblDate(1).Text))
        Assert.Equal(d.AddDays(14), CDate(child.lblDate(2).Text))
        Assert.Equal(d.AddDays(350), CDate(child.lblDate(26).Text))
        Assert.Equal(d, CDate(child.F1Book1.TextSRC(1, 17, 3)))
        Assert.Equal(GridDate(d), child.F1Book1.TextRC(5, 3))
    End Sub

    <Fact>
    Public Sub NewFamilyOfThisKindStartsOnTheNextSunday()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmHrlyAnnual = NewFamily(m, "Anna")(0)
                     Assert.Equal(3S, ModPTC.gbScheduleType)
                     Assert.Equal(1S, ModPTC.glNumChildren)
                     Assert.Same(anna, m.colDocuments("child1form"))
                     ' The Sunday after today (a week on when today is a Sunday).
                     Dim dSunday As Date = Today.AddDays(7 - Today.DayOfWeek)
                     AssertStartDate(anna, dSunday)
                     Assert.Equal(GridDate(dSunday.AddDays(13)), anna.F1Book1.TextRC(5, 16))
                     Assert.Equal("Sun", anna.F1Book1.TextRC(6, 3))
                     Assert.False(anna.Label17.Visible)
                     ' Fortnight 1 shown, every hour the mother's: 336 a fortnight, 8736 a year.
                     Assert.Equal("1", anna.Text1.Text)
                     Assert.Equal("Week 1", anna.F1Book1.TextRC(4, 3))
                     Assert.Equal("Week 2", anna.F1Book1.TextRC(4, 10))
                     Assert.Equal("336", anna.lblMhrs(1).Text)
                     Assert.Equal("0", anna.lblFhrs(26).Text)
                     Assert.Equal("8736", anna.Label7.Text)
                     Assert.Equal("100%", anna.Label10.Text)
                     Assert.Equal("0%", anna.Label9.Text)
                     Assert.Equal("Mother Avg ParentingTime = 100%   -   Father Avg ParentingTime = 0%", m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub SecondChildTakesTheFirstChildsStartDateAndTheBoxRedatesEveryChild()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim dSunday As Date = Today.AddDays(7 - Today.DayOfWeek)
                     Dim anna As frmHrlyAnnual = NewFamily(m, "Anna")(0)
                     ' Anna starts four weeks later than a new child would: Ben takes her date.
                     TypeStartDate(anna, dSunday.AddDays(28))
                     Using a = Answers(New Queue(Of String)({"Ben"}))
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                     End Using
                     Dim ben As frmHrlyAnnual = m.colDocuments("child2form")
                     Assert.Equal("Ben", ben.Text)
                     AssertStartDate(ben, dSunday.AddDays(28))
                     ' Ben's box re-dates both children.
                     TypeStartDate(ben, dSunday.AddDays(56))
                     For Each child As frmHrlyAnnual In {anna, ben}
                         AssertStartDate(child, dSunday.AddDays(56))
                         Assert.Equal(dSunday.AddDays(56), CDate(child.F1Book1.TextSRC(1, 4, 4)))    ' Summary: fortnight 1 starts
                         Assert.Equal("1", child.Text1.Text)
                     Next
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ClicksAndTheFKeyGiveTheFatherHoursAndTheShare()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmHrlyAnnual = NewFamily(m, "Anna")(0)
                     Dim grid As AxVCF150.AxF1Book = anna.DisplayF1Book
                     ' C7 to F, D7 to F, C7 back to M: one father hour, kept in fortnight 1's array (B33...).
                     ClickCell(grid, 7, 3)
                     ClickCell(grid, 7, 4)
                     ClickCell(grid, 7, 3)
                     Assert.Equal("M", grid.TextRC(7, 3))
                     Assert.Equal("F", grid.TextRC(7, 4))
                     Assert.Equal("M", anna.F1Book1.TextSRC(1, 33, 2))
                     Assert.Equal("F", anna.F1Book1.TextSRC(1, 33, 3))
                     Assert.Equal("335", anna.lblMhrs(1).Text)
                     Assert.Equal("1", anna.lblFhrs(1).Text)
                     ' F on J7:P30: 7 days x 24 hours more, 169 father hours, 167 mother hours.
                     KeyOnSelection(grid, 7, 10, 30, 16, Keys.F)
                     Assert.Equal("M", grid.TextRC(30, 9))
                     Assert.Equal("F", grid.TextRC(30, 16))
                     Assert.Equal("F", anna.F1Book1.TextSRC(1, 56, 15))
                     Assert.Equal("M", anna.F1Book1.TextSRC(1, 56, 8))
                     Assert.Equal("167", anna.lblMhrs(1).Text)
                     Assert.Equal("169", anna.lblFhrs(1).Text)
                     Assert.Equal("0", anna.lblDSLhrs(1).Text)
                     Assert.Equal("336", anna.lblMhrs(2).Text)
                     ' The year: 167 + 25 x 336 = 8567 mother hours; 8567 / 8736 = 98.07%.
                     Assert.Equal("8567", anna.Label7.Text)
                     Assert.Equal("169", anna.Label8.Text)
                     Assert.Equal("0", anna.Label12.Text)
                     Assert.Equal("98%", anna.Label10.Text)
                     Assert.Equal("2%", anna.Label9.Text)
                     Assert.Equal("Mother Avg ParentingTime = 98%   -   Father Avg ParentingTime = 2%", m.StatusBar1.Text)
                     ' A second child, all mother's: the family's average of the two.
                     Using a = Answers(New Queue(Of String)({"Ben"}))
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                     End Using
                     Assert.Equal("Mother Avg ParentingTime = 99%   -   Father Avg ParentingTime = 1%", m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' The copy, then the fortnight buttons on the copies.
    <Fact>
    Public Sub CopiedFortnightsCountInTheShareAndTheirButtonShowsThem()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmHrlyAnnual = NewFamily(m, "Anna")(0)
                     Dim dStart As Date = CDate(anna.sftmStDate.Text)
                     ' Fortnight 1: F on J7:P29, 7 x 23 = 161 father hours, 175 mother hours.
                     KeyOnSelection(anna.DisplayF1Book, 7, 10, 29, 16, Keys.F)
                     ' Copy from "week 1 - 2" to "week 3 - 4" and "week 5 - 6".
                     Dim bClicked As Boolean = False
                     Using a As New DialogAnswerer(Function(f, s)
                                                       If TypeOf f Is frmAnHourlyCopy Then
                                                           If bClicked Then Return DialogResult.None
                                                           bClicked = True
                                                           Dim cp As frmAnHourlyCopy = f
                                                           cp.cmbCopyFrom.SelectedIndex = 0
                                                           cp.lstCopyTo.ClearSelected()
                                                           cp.lstCopyTo.SetSelected(1, True)
                                                           cp.lstCopyTo.SetSelected(2, True)
                                                           f.BeginInvoke(Sub() cp._Command1_0.PerformClick())
                                                           Return DialogResult.None
                                                       End If
                                                       Return DialogResult.OK
                                                   End Function)
                         anna._Command1_1.PerformClick()
                         Assert.Contains("Done!", a.Seen)
                     End Using
                     For n As Integer = 1 To 3
                         Assert.Equal("175", anna.lblMhrs(n).Text)
                         Assert.Equal("161", anna.lblFhrs(n).Text)
                     Next
                     Assert.Equal("0", anna.lblFhrs(4).Text)
                     ' The year: 3 x 161 = 483 father hours, 8736 - 483 = 8253 mother's; 8253 / 8736 = 94.5%.
                     Assert.Equal("8253", anna.Label7.Text)
                     Assert.Equal("483", anna.Label8.Text)
                     Assert.Equal("94%", anna.Label10.Text)
                     Assert.Equal("6%", anna.Label9.Text)
                     Assert.Equal("Mother Avg ParentingTime = 94%   -   Father Avg ParentingTime = 6%", m.StatusBar1.Text)
                     Assert.Equal("1", anna.Text1.Text)
                     ' An hour changed in the shown grid only (not yet in the array): the button saves it into
                     ' fortnight 1, then shows fortnight 3 (array from row 89) with its copied hours. F pressed
                     ' on E7:G7 while the button writes on the Summary sheet waits: fortnight 4's totals there
                     ' (E7:G7) stay.
                     anna.F1Book1.TextRC(7, 3) = "F"
                     anna.DisplayF1Book.SetSelection(7, 5, 7, 7)
                     Dim bPressed As Boolean = False
                     AddHandler anna.DisplayF1Book.EndRecalc, Sub()
                                                                   If bPressed Then Exit Sub
                                                                   bPressed = True
                                                                   Dim key As Message = Message.Create(anna.DisplayF1Book.Handle, &H100, New IntPtr(Keys.F), IntPtr.Zero)
                                                                   GetType(Control).GetMethod("WndProc", NONPUBLIC).Invoke(anna.DisplayF1Book, New Object() {key})
                                                               End Sub
                     anna._Command2_3.PerformClick()
                     Assert.Equal("3", anna.Text1.Text)
                     Assert.Equal("Week 5", anna.F1Book1.TextRC(4, 3))
                     Assert.Equal("Week 6", anna.F1Book1.TextRC(4, 10))
                     Assert.Equal(GridDate(dStart.AddDays(28)), anna.F1Book1.TextRC(5, 3))
                     Assert.Equal("M", anna.DisplayF1Book.TextRC(7, 3))
                     Assert.Equal("M", anna.DisplayF1Book.TextRC(7, 9))
                     Assert.Equal("F", anna.DisplayF1Book.TextRC(7, 10))
                     Assert.Equal("F", anna.DisplayF1Book.TextRC(29, 16))
                     Assert.Equal("M", anna.DisplayF1Book.TextRC(30, 16))
                     Assert.Equal("F", anna.F1Book1.TextSRC(1, 33, 2))
                     Assert.Equal("M", anna.F1Book1.TextSRC(1, 89, 2))
                     Assert.Equal("162", anna.lblFhrs(1).Text)
                     Assert.Equal("161", anna.lblFhrs(3).Text)
                     Assert.Equal("336", anna.lblMhrs(4).Text)
                     Assert.Equal("94%", anna.Label10.Text)
                 Finally
                     MyProject.Forms.frmAnHourlyCopy = Nothing
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ClickOnAHolidaysHShowsItsName()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmHrlyAnnual = NewFamily(m, "Anna")(0)
                     ' From Sunday 12/20/2026: Friday 12/25 is column H (8), Tuesday 12/22 column E (5).
                     TypeStartDate(anna, #12/20/2026#)
                     Assert.Equal("H", anna.DisplayF1Book.TextRC(3, 8))
                     Assert.Equal("", anna.DisplayF1Book.TextRC(3, 5))
                     ClickCell(anna.DisplayF1Book, 3, 8)
                     Assert.Equal("Christmas Day", anna.Label18.Text)
                     ClickCell(anna.DisplayF1Book, 3, 5)
                     Assert.Equal("", anna.Label18.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

End Class
