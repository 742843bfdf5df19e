Imports PT.My

''' <summary>
''' Issue 5: the overnight (annual) schedule: a new family and its calendar, a click on a day and the
''' shares, and the rules they rest on (leap years, the year's day list).
''' </summary>
Public Class OvernightTests

    ' Answers the dialogs of a new overnight family: the schedule kind (Overnights) and each child's
    ' name in turn, each form once.
    Private Shared Function Answers(ByVal names As Queue(Of String)) As DialogAnswerer
        Dim handled As New HashSet(Of Form)
        Return New DialogAnswerer(Function(f, s)
                                      If handled.Contains(f) Then Return DialogResult.None
                                      If TypeOf f Is frmScheduleType Then
                                          handled.Add(f)
                                          Dim st As frmScheduleType = f
                                          st.Option2(1).Checked = True
                                          st.Command1(0).PerformClick()
                                      ElseIf TypeOf f Is frmAddChild Then
                                          handled.Add(f)
                                          Dim ac As frmAddChild = f
                                          ac.txtChildName.Text = If(names.Count > 0, names.Dequeue(), "")
                                          ac.cmdOK.PerformClick()
                                      Else
                                          Return DialogResult.OK
                                      End If
                                      Return DialogResult.None
                                  End Function)
    End Function

    ' File > New, Overnights, with the first child; then Children > Add a Child for each further name.
    Private Shared Function NewFamily(ByVal m As MDIForm1, ByVal ParamArray names() As String) As frmPTANNUALForm()
        Using a = Answers(New Queue(Of String)(names))
            m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
            For i As Integer = 1 To names.Length - 1
                m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
            Next
        End Using
        Return names.Select(Function(s) m.MdiChildren.Cast(Of frmPTANNUALForm)().Single(Function(c) c.Text = s)).ToArray()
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

    <Theory>
    <InlineData(2024, True)>
    <InlineData(2025, False)>
    Public Sub IsLeapYearRule(ByVal iYear As Integer, ByVal bLeap As Boolean)
        OnUi(Sub() Assert.Equal(bLeap, OVModule.IsLeapYear(iYear)))
    End Sub

    <Fact>
    Public Sub GenCellDayArrayListsTheYearFromTheFirstOfJanuary()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTANNUALForm = NewFamily(m, "Anna")(0)
                     Dim iYear As Integer = Year(Now)
                     Dim cells() As ModPTC.CellDayArray = Nothing
                     OVModule.GenCellDayArray(cells)
                     ' 2026: 365 entries after the empty entry 0; 1 January a Thursday (5) at cell 7,6.
                     Dim d1 As Date = DateSerial(iYear, 1, 1)
                     Assert.Equal(If(Date.IsLeapYear(iYear), 366, 365), UBound(cells))
                     Assert.Equal(1, cells(1).Month_Renamed)
                     Assert.Equal(1, cells(1).Day_Renamed)
                     Assert.Equal(d1.DayOfWeek + 1, cells(1).DayOfWeek)
                     Assert.Equal(7, cells(1).CellRowLocation)
                     Assert.Equal(d1.DayOfWeek + 2, cells(1).CellColLocation)
                     Assert.Equal("F", cells(1).Custodian)
                     Assert.Equal(12, cells(UBound(cells)).Month_Renamed)
                     Assert.Equal(31, cells(UBound(cells)).Day_Renamed)
                     Assert.Equal(DateSerial(iYear, 12, 31).DayOfWeek + 1, cells(UBound(cells)).DayOfWeek)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub
End Class
