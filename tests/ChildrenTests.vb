Imports PT.My

''' <summary>
''' Adding and removing children, cloning, and the bulk custody changes of the child
''' windows' right-click menu, on the 2-week hourly kind.
''' </summary>
Public Class ChildrenTests

    ''' <summary>
    ''' Status bar text when Mother has 224 of 336 hours: 224 / 336 = 0.667, shown as 67%, and
    ''' Father the remaining 33%.
    ''' </summary>
    Private Const MOTHER_67 As String = "Mother Avg ParentingTime = 67%   -   Father Avg ParentingTime = 33%"

    ' Answers the dialogs of the children jobs: the schedule kind (2-week hourly), each child's name
    ' in turn (typed, then OK, or Cancel when cancelName), the clone source, and the remove confirmation.
    Private Shared Function Answers(ByVal names As Queue(Of String), Optional ByVal removeAnswer As DialogResult = DialogResult.Yes, Optional ByVal cloneFrom As String = "", Optional ByVal cancelName As Boolean = False) As DialogAnswerer
        ' Both flags are captured by the lambda below, so they persist across every call to one
        ' answerer; each call to Answers starts them afresh as False.
        Dim cloneClicked As Boolean = False
        Dim cloneDone As Boolean = False
        ' The lambda receives the form shown and the message text s. The branches that act on a
        ' form by clicking its buttons fall through to return None at the end, while message texts
        ' get an answer returned directly.
        Return New DialogAnswerer(Function(f, s)
                                      If TypeOf f Is frmScheduleType Then
                                          Dim st As frmScheduleType = f
                                          ' Option2(0) picks the 2-week hourly kind for every
                                          ' family these tests make.
                                          st.Option2(0).Checked = True
                                          st.Command1(0).PerformClick()
                                      ElseIf TypeOf f Is frmAddChild Then
                                          Dim ac As frmAddChild = f
                                          ' When the queue runs dry the name is left empty, so an
                                          ' Add asked for more children than names given types "".
                                          ac.txtChildName.Text = If(names.Count > 0, names.Dequeue(), "")
                                          ac.dtChildAge.Text = "1/1/2015"
                                          ' With cancelName the next queued name is still dequeued
                                          ' and typed, but Cancel is clicked instead of OK.
                                          If cancelName Then ac.cmdCancel.PerformClick() Else ac.cmdOK.PerformClick()
                                      ElseIf TypeOf f Is frmCloneFrom Then
                                          ' The clone lets the timer tick again while the dialog is still open;
                                          ' a dialog left open after OK (no such child) is cancelled.
                                          Dim cf As frmCloneFrom = f
                                          ' A call that comes after the deferred OK has run finds
                                          ' the dialog still open, which happens when no child
                                          ' matches cloneFrom, and closes it with Command1(1).
                                          If cloneDone Then cf.Command1(1).PerformClick()
                                          ' Calls made while the dialog is open, after the first
                                          ' one, leave it alone; only the first call sets the
                                          ' source and queues OK.
                                          If cloneClicked Then Return DialogResult.None
                                          cloneClicked = True
                                          cf.cmbclonefrom.Text = cloneFrom
                                          ' The OK click is posted through BeginInvoke instead of
                                          ' being performed inside this call, and cloneDone turns
                                          ' True only after that click has run.
                                          f.BeginInvoke(Sub()
                                                            cf.Command1(0).PerformClick()
                                                            cloneDone = True
                                                        End Sub)
                                      ElseIf s.StartsWith("This removes the child") Then
                                          Return removeAnswer
                                      Else
                                          ' Every other message is answered OK, including the
                                          ' "There are no children left" message that follows the
                                          ' last removal.
                                          Return DialogResult.OK
                                      End If
                                      Return DialogResult.None
                                  End Function)
    End Function

    ' File > New, 2-week hourly, with the first child; then Children > Add a Child for each further name.
    Private Shared Function NewFamily(ByVal m As MDIForm1, ByVal ParamArray names() As String) As frmPTMainForm()
        ' One answerer serves the New and every Add, and the queue hands the names out in order,
        ' so names(0) goes to the child mnuNew creates.
        Using a = Answers(New Queue(Of String)(names))
            m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
            ' The loop starts at 1 because mnuNew has already made the child for names(0).
            For i As Integer = 1 To names.Length - 1
                m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
            Next
        End Using
        ' Each window is looked up by its title, so the array follows the order of names rather
        ' than MdiChildren. Single throws if no child or two children carry a name, so the names
        ' passed must be distinct.
        Return names.Select(Function(s) m.MdiChildren.Cast(Of frmPTMainForm)().Single(Function(c) c.Text = s)).ToArray()
    End Function

    ' Setup: the first 8 hours of the 14 days to Father, so Mother has 224 of 336 hours (2/3).
    Private Shared Sub FirstEightHoursToFather(ByVal child As frmPTMainForm)
        ' Rows 7-14 are 8 hours and columns 3-16 are the 14 days, which gives Father 8 x 14 = 112
        ' of the 24 x 14 = 336 hours.
        For r As Integer = 7 To 14
            For c As Integer = 3 To 16
                child.DisplayF1Book.TextRC(r, c) = "F"
            Next
        Next
    End Sub

    <Fact>
    Public Sub AddedChildTakesTheFreedSlotAndRemovingTheLastClearsTheFamily()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 ' CloseAll runs in Finally, so windows left by a failed assertion are closed as
                 ' well.
                 Try
                     Dim kids = NewFamily(m, "Anna", "Ben")
                     ' The second child is stored under the key "child2form" in colDocuments, and
                     ' its Tag holds slot number 2.
                     Assert.Equal(2, CInt(m.colDocuments("child2form").Tag))
                     Assert.True(ModPTC.gbChild2Exist)
                     Assert.Equal(2S, ModPTC.glNumChildren)
                     ' Anna's Remove button frees slot 1 and leaves Ben's share; the next child added takes the slot.
                     FirstEightHoursToFather(kids(0))
                     Using a = Answers(New Queue(Of String)({"Cleo"}))
                         ' Command1(0) is Anna's Remove button, answered Yes by default. Ben alone
                         ' is left and is all Mother, so the status bar shows 100% / 0%.
                         kids(0).Command1(0).PerformClick()
                         Assert.Equal("Mother Avg ParentingTime = 100%   -   Father Avg ParentingTime = 0%", m.StatusBar1.Text)
                         Assert.False(ModPTC.gbChild1Exist)
                         Assert.Equal(1S, ModPTC.glNumChildren)
                         Assert.Equal(1, m.colDocuments.Count)
                         ' The Add runs inside the Using so that "Cleo" is dequeued. The asserts
                         ' after it show she takes the freed key child1form with Tag 1.
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                     End Using
                     Assert.Equal("Cleo", m.colDocuments("child1form").Text)
                     Assert.Equal(1, CInt(m.colDocuments("child1form").Tag))
                     Assert.Equal(2S, ModPTC.glNumChildren)
                     ' Cleo 2/3 Mother, Ben all Mother: (2/3 + 1) / 2 = 83%.
                     FirstEightHoursToFather(m.colDocuments("child1form"))
                     Assert.Equal("Mother Avg ParentingTime = 83%   -   Father Avg ParentingTime = 17%", m.StatusBar1.Text)
                     ' F9 on each child in turn: Ben's share alone is left on the status bar, then
                     ' the last one clears the family.
                     Using a = Answers(New Queue(Of String))
                         ' Each child is activated before the menu click, so the removal goes to
                         ' that child.
                         For Each sName As String In {"Cleo", "Ben"}
                             m.MdiChildren.Single(Function(c) c.Text = sName).Activate()
                             m.mnuRemoveChild_Click(m.mnuRemoveChild, EventArgs.Empty)
                             If sName = "Cleo" Then Assert.Equal("Mother Avg ParentingTime = 100%   -   Father Avg ParentingTime = 0%", m.StatusBar1.Text)
                         Next
                         ' The message after the last removal is answered OK by the answerer's
                         ' default branch.
                         Assert.Contains(a.Seen, Function(s) s.StartsWith("There are no children left"))
                     End Using
                     Assert.Equal(0S, ModPTC.glNumChildren)
                     Assert.Equal(0, m.colDocuments.Count)
                     Assert.Equal(0, m.MdiChildren.Length)
                     ' With no family left the schedule kind returns to 0; a 2-week family holds
                     ' 1, as the next test checks.
                     Assert.Equal(0S, ModPTC.gbScheduleType)
                     Assert.Equal("", m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub RemoveAnsweredNoKeepsTheChildOpen()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(m, "Anna")(0)
                     ' No to the confirmation: every count and flag below must match a family with
                     ' Anna still in it.
                     Using a = Answers(New Queue(Of String), DialogResult.No)
                         anna.Command1(0).PerformClick()
                         Assert.Contains(a.Seen, Function(s) s.StartsWith("This removes the child named Anna"))
                     End Using
                     Assert.False(anna.IsDisposed)
                     Assert.True(anna.Visible)
                     Assert.Contains(anna, m.MdiChildren)
                     Assert.True(ModPTC.gbChild1Exist)
                     Assert.Equal(1S, ModPTC.glNumChildren)
                     Assert.Equal(1, m.colDocuments.Count)
                     Assert.Equal(1S, ModPTC.gbScheduleType)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CloneGivesTheSameCellsAndShare()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim kids = NewFamily(m, "Anna", "Ben")
                     FirstEightHoursToFather(kids(0))
                     ' Before the clone Ben still has "M" where Anna has "F", so the equal grids
                     ' checked after it can only come from the copy.
                     Assert.Equal("M", kids(1).DisplayF1Book.TextRC(7, 3))
                     ' Ben is activated and his Command1(1) starts the clone; the answerer chooses
                     ' Anna as the source.
                     kids(1).Activate()
                     Using a = Answers(New Queue(Of String), cloneFrom:="Anna")
                         kids(1).Command1(1).PerformClick()
                     End Using
                     ' The whole 24 x 14 grid, rows 7-30 and columns 3-16, is compared cell by
                     ' cell.
                     For r As Integer = 7 To 30
                         For c As Integer = 3 To 16
                             Assert.Equal(kids(0).DisplayF1Book.TextRC(r, c), kids(1).DisplayF1Book.TextRC(r, c))
                         Next
                     Next
                     ' 224 Mother hours of 336: 2/3, and Father 33.3%.
                     Assert.Equal(2 / 3, CDbl(kids(1).F1Book1.TextSRC(1, 21, 3)), 6)
                     ' On sheet 1, row 21 column 3 holds Mother's fraction and row 22 Father's
                     ' percent: 100 / 3 = 33.33, compared to 6 decimal places.
                     Assert.Equal(100 / 3, CDbl(kids(1).F1Book1.TextSRC(1, 22, 3)), 6)
                     Assert.Equal(MOTHER_67, m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ReverseTurnsAShareOfPInto100MinusP()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(m, "Anna")(0)
                     FirstEightHoursToFather(anna)
                     Assert.Equal(MOTHER_67, m.StatusBar1.Text)
                     ' The selection is the full grid, so every F becomes M and every M becomes F.
                     anna.DisplayF1Book.SetSelection(7, 3, 30, 16)
                     anna.ContextMenuStrip1.Items(0).PerformClick()    ' Reverse(M=>F and F=> M)
                     Assert.Equal("M", anna.DisplayF1Book.TextRC(7, 3))
                     Assert.Equal("F", anna.DisplayF1Book.TextRC(15, 16))
                     ' 112 Mother hours of 336: 1/3, Father 66.7%.
                     Assert.Equal(1 / 3, CDbl(anna.F1Book1.TextSRC(1, 21, 3)), 6)
                     ' Father now has 224 of 336 hours: 200 / 3 = 66.67 percent.
                     Assert.Equal(200 / 3, CDbl(anna.F1Book1.TextSRC(1, 22, 3)), 6)
                     Assert.Equal("Mother Avg ParentingTime = 33%   -   Father Avg ParentingTime = 67%", m.StatusBar1.Text)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData(3, "M", 336, 0)>
    <InlineData(4, "F", 324, 12)>
    Public Sub DslToAParentFromTheContextMenu(ByVal iItem As Integer, ByVal sLabel As String, ByVal iMomHours As Integer, ByVal iDadHours As Integer)
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(m, "Anna")(0)
                     ' 4 hours x 3 days.
                     anna.DisplayF1Book.SetSelection(7, 3, 10, 5)
                     ' Items(5) marks the 12 selected hours D-S-L. They drop out of Mother's count
                     ' on sheet 1, row 24, so it falls to 324.
                     anna.ContextMenuStrip1.Items(5).PerformClick()    ' to D-S-L
                     Assert.Equal("D-S-L", anna.DisplayF1Book.TextRC(10, 5))
                     Assert.Equal("324", anna.F1Book1.TextSRC(1, 24, 3))
                     ' The same block is selected again before the second menu item is clicked.
                     anna.DisplayF1Book.SetSelection(7, 3, 10, 5)
                     anna.ContextMenuStrip1.Items(iItem).PerformClick()    ' D-S-L to Mom / to Father
                     For r As Integer = 7 To 10
                         For c As Integer = 3 To 5
                             Assert.Equal(sLabel, anna.DisplayF1Book.TextRC(r, c))
                         Next
                     Next
                     Assert.Equal(CStr(iMomHours), anna.F1Book1.TextSRC(1, 24, 3))
                     Assert.Equal(CStr(iDadHours), anna.F1Book1.TextSRC(1, 25, 3))
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' Cancel in frmAddChild blanks the name: the empty-name path.
    <Fact>
    Public Sub CancelledChildNameIsRefused()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, "Anna")
                     ' "Dora" is dequeued, but Cancel is clicked in frmAddChild.
                     Using a = Answers(New Queue(Of String)({"Dora"}), cancelName:=True)
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                         Assert.Contains("frmAddChild", a.Seen)
                     End Using
                     ' The cancel flag is left set, and nothing is added: slot 2 stays empty and
                     ' the count stays 1.
                     Assert.True(ModPTC.gbCANCEL)
                     Assert.Equal(1, m.colDocuments.Count)
                     Assert.Equal(1, m.MdiChildren.Length)
                     Assert.Equal(1S, ModPTC.glNumChildren)
                     Assert.False(ModPTC.gbChild2Exist)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' Arrange > Cascade: four children, each placed down and right of the one before.
    <Fact>
    Public Sub CascadeStaggersTheChildren()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, "Anna", "Ben", "Cleo", "Dan")
                     m.mnuCascade_Click(m.mnuCascade, EventArgs.Empty)
                     ' Positions are sorted by X so that each child is compared with the one
                     ' placed before it, which must be strictly right of and below it. On failure
                     ' the message lists every position.
                     Dim places = m.MdiChildren.Select(Function(c) c.Location).OrderBy(Function(p) p.X).ToList()
                     For i As Integer = 1 To 3
                         Assert.True(places(i).X > places(i - 1).X AndAlso places(i).Y > places(i - 1).Y, String.Join(" ", places))
                     Next
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    ' F7 (Resize all same as active) from the maximised child the last Add leaves active: every
    ' child gets its width and height.
    <Fact>
    Public Sub ResizeAllSameAsActiveCopiesWidthAndHeight()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Dim kids = NewFamily(m, "Anna", "Ben", "Cleo", "Dan")
                     ' The size is read before the menu click; the last Add leaves the active
                     ' child maximised.
                     Assert.Equal(FormWindowState.Maximized, m.ActiveMdiChild.WindowState)
                     Dim active As Drawing.Size = m.ActiveMdiChild.Size
                     m.mnuResizeMatching_Click(m.mnuResizeMatching, EventArgs.Empty)
                     ' Every child, the active one included, must end with exactly that width and
                     ' height.
                     Assert.All(kids, Sub(k) Assert.Equal(active, k.Size))
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub
End Class
