Imports System.Drawing
Imports System.Globalization
Imports System.Reflection
Imports PT.My

''' <summary>
''' The 2-week hourly schedule (frmPTMainForm, templates PTH14DATA1..6.PTD), driven through
''' the main window's menus, the child window's grid, combo box and buttons, behind the licence gate.
''' Each child's grid is 24 hours x 14 days = 336 cells, all M in a fresh bracket; Summary C21 is the
''' mother's fraction and C22 the father's percent of the active bracket; the status bar's panel shows the
''' mother's and father's average over the children.
''' </summary>
Public Class TwoWeekTests

    <Fact>
    Public Sub NewTwoWeekFamilyOpensItsFirstChild()
        ' OnUi runs the whole body on the single STA test thread and rethrows any failure there,
        ' while the Finally calls Forget so the next test starts with no windows and no saved
        ' settings even after a failed assertion.
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     Dim ben As frmPTMainForm = NewFamily(frmMDI, "Ben", BornYearsAgo(14))
                     ' NewFamily chose Option2(0) in the schedule dialog; the program is expected
                     ' to record that choice as schedule type 1.
                     Assert.Equal(1, CInt(ModPTC.gbScheduleType))
                     Assert.Equal(1, frmMDI.colDocuments.Count())
                     Assert.Equal(1, ModPTC.glNumChildren)
                     Assert.Equal("1", CStr(ben.Tag))
                     Assert.Equal("Ben", ben.Text)
                     ' 14 years old: bracket 13-15 (index 3), its grid on sheet 5, ActiveSheetNum 4.
                     Assert.Equal(3, ben.Combo1.SelectedIndex)
                     ' Both books must show the same sheet, because clicks and keys go to
                     ' DisplayF1Book while the tests read the data back from F1Book1.
                     Assert.Equal(5, ben.F1Book1.Sheet)
                     Assert.Equal(5, ben.DisplayF1Book.Sheet)
                     ' TextSRC takes sheet, row and column, so this reads C20 of the summary
                     ' sheet, which holds the active-sheet number as text.
                     Assert.Equal("4", ben.F1Book1.TextSRC(1, 20, 3))
                     ' Row 7, column 3 is the grid's first cell; CountInGrid treats rows 7-30 by
                     ' columns 3-16 as the whole 336-cell grid.
                     Assert.Equal("M", ben.DisplayF1Book.TextRC(7, 3))
                     ' With every cell M, the mother has 336/336 = 1, and the father's percent is
                     ' 0.
                     Assert.Equal(1.0, Share(ben, 21), 6)
                     Assert.Equal(0.0, Share(ben, 22), 6)
                     ' With only one child, the status bar average equals that child's own shares.
                     Assert.Equal(StatusText(100, 0), frmMDI._StatusBar1_Panel1.Text)
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    ' A birth date that is not a date is refused and the dialog asked again; an empty name adds no child.
    <Theory>
    <InlineData("Ben", "2/30/2012", True)>
    <InlineData("", "3/1/2012", False)>
    Public Sub AddChildRefusesABadDateAndTakesAnEmptyNameAsCancel(ByVal sName As String, ByVal sBirth As String, ByVal bAskedAgain As Boolean)
        ' The main window comes up first and then a first child, so the child added here would be
        ' the family's second.
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     NewFamily(frmMDI, "Anna", BornYearsAgo(2))
                     ' nAsked counts how often the Add Child dialog appears: the first time it
                     ' gets the data under test, and any later time a valid 14-year-old Ben, so a
                     ' repeated question ends.
                     Dim nAsked As Integer = 0
                     Using answers As New DialogAnswerer(Function(f, s)
                                                             If TypeOf f Is frmAddChild Then
                                                                 nAsked += 1
                                                                 ' FillAddChild clicks OK itself and returns None, so
                                                                 ' the answerer leaves the dialog's result alone.
                                                                 If nAsked = 1 Then Return FillAddChild(f, sName, sBirth)
                                                                 Return FillAddChild(f, "Ben", BornYearsAgo(14))
                                                             End If
                                                             Return DialogResult.OK
                                                         End Function)
                         ' The menu handler is called directly; the modal dialogs it opens are
                         ' answered by the answerer's timer, whose ticks run on this thread inside
                         ' their modal loops.
                         frmMDI.mnuAddChild_Click(frmMDI.mnuAddChild, EventArgs.Empty)
                         ' Seen holds the text of every message box. February 30 gives "Invalid
                         ' Date", but an empty name with a good date gives no such message.
                         Assert.Equal(bAskedAgain, answers.Seen.Contains("Invalid Date"))
                     End Using
                     If bAskedAgain Then
                         ' Bad date case: one refusal, then the second answer adds Ben.
                         Assert.Equal(2, nAsked)
                         Assert.Equal(2, frmMDI.colDocuments.Count())
                         ' colDocuments is 1-based (NewFamily reads its last item at index Count),
                         ' so index 2 is the added child.
                         Dim ben As frmPTMainForm = frmMDI.colDocuments(2)
                         Assert.Equal("2", CStr(ben.Tag))
                         Assert.Equal("Ben", ben.Text)
                         Assert.Equal(3, ben.Combo1.SelectedIndex)
                     Else
                         ' Empty name case: the dialog appears once, and the document list, the
                         ' MDI children and the child count all still hold only Anna.
                         Assert.Equal(1, nAsked)
                         Assert.Equal(1, frmMDI.colDocuments.Count())
                         Assert.Equal(1, frmMDI.MdiChildren.Length)
                         Assert.Equal(1, ModPTC.glNumChildren)
                     End If
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    ' Four clicks turn four cells to F in the grid of each bracket: 332 M of 336 = 0.988095 for the
    ' mother, 4/336 = 1.19% for the father, status 99% / 1%. A fifth click on one of them turns it
    ' back to M: 333/336.
    <Theory>
    <InlineData(2, 0)>
    <InlineData(5, 1)>
    <InlineData(10, 2)>
    <InlineData(14, 3)>
    <InlineData(17, 4)>
    Public Sub ClicksToggleCellsAndGiveTheShares(ByVal nYears As Integer, ByVal nBracket As Integer)
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(frmMDI, "Anna", BornYearsAgo(nYears))
                     ' The ages 2, 5, 10, 14 and 17 land in bracket indexes 0 to 4, so each case
                     ' tests a different bracket's grid.
                     Assert.Equal(nBracket, anna.Combo1.SelectedIndex)
                     ' The cells include both corners of the grid, (8,3) near the top left and
                     ' (30,16) at the bottom right. Each click goes to the display book and is
                     ' read back from F1Book1.
                     For Each rc As Integer() In {New Integer() {8, 3}, New Integer() {15, 5}, New Integer() {20, 10}, New Integer() {30, 16}}
                         ClickCell(anna.DisplayF1Book, rc(0), rc(1))
                         Assert.Equal("F", anna.F1Book1.TextRC(rc(0), rc(1)))
                     Next
                     ' (15,4) is next to the clicked (15,5) and stays M, so a click changes only
                     ' its own cell.
                     Assert.Equal("M", anna.F1Book1.TextRC(15, 4))
                     Assert.Equal(332 / 336, Share(anna, 21), 6)
                     ' 4/336 × 100 = 1.190476… percent for the father.
                     Assert.Equal(4 / 336 * 100, Share(anna, 22), 6)
                     ' The panel shows whole percents: 98.81 as 99 and 1.19 as 1.
                     Assert.Equal(StatusText(99, 1), frmMDI._StatusBar1_Panel1.Text)

                     ' Clicking an F cell again turns it back to M, which leaves 3 F and 333 M.
                     ClickCell(anna.DisplayF1Book, 15, 5)
                     Assert.Equal("M", anna.F1Book1.TextRC(15, 5))
                     Assert.Equal(333 / 336, Share(anna, 21), 6)
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    ' Born 18 calendar years ago, with the 18th birthday still to come: 17, the 16-17 bracket.
    <Fact>
    Public Sub ChildTheDayBeforeTheEighteenthBirthdayIsInTheOldestBracket()
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     ' The birth date is one day after the date 18 years back, so the child has
                     ' not yet turned 18 and is 17.
                     Dim sBirth As String = Today.AddYears(-18).AddDays(1).ToString("M/d/yyyy", CultureInfo.InvariantCulture)
                     Assert.Equal(4, NewFamily(frmMDI, "Anna", sBirth).Combo1.SelectedIndex)
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    ' F on C7:P18 of Anna (0-3) gives 168 F of 336: 0.5; Ben (13-15) stays 1; average 0.75 -> 75% / 25%.
    ' M on C7:P12 then gives back 84: Anna 252/336 = 0.75; average 0.875 -> 87.5 -> 88% / 12%.
    <Fact>
    Public Sub FAndMKeysSetTheSelectionAndTheStatusBarAveragesTheChildren()
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(frmMDI, "Anna", BornYearsAgo(2))
                     Dim ben As frmPTMainForm = AddChild(frmMDI, "Ben", BornYearsAgo(14))

                     ' Rows 7-18 are 12 rows and columns 3-16 are 14 columns: 12 × 14 = 168 cells.
                     anna.DisplayF1Book.SetSelection(7, 3, 18, 16)
                     ' PressKey raises only a key-down with F, which is enough for the grid to
                     ' fill the selection.
                     PressKey(anna.DisplayF1Book, Keys.F)
                     Assert.Equal(168, CountInGrid(anna, "F"))
                     Assert.Equal("F", anna.F1Book1.TextRC(18, 16))
                     ' Row 19 lies just below the selection and stays M, so the fill does not go
                     ' past it.
                     Assert.Equal("M", anna.F1Book1.TextRC(19, 3))
                     Assert.Equal(0.5, Share(anna, 21), 6)
                     Assert.Equal(50.0, Share(anna, 22), 6)
                     ' Ben's grid is untouched; a key changes only the child whose book received
                     ' it.
                     Assert.Equal(1.0, Share(ben, 21), 6)
                     ' The average of Anna's 0.5 and Ben's 1 is 0.75, shown as 75% for the mother
                     ' and 25% for the father.
                     Assert.Equal(StatusText(75, 25), frmMDI._StatusBar1_Panel1.Text)

                     ' Rows 7-12 are 6 × 14 = 84 cells, which set back to M leaves 168 − 84 = 84
                     ' F.
                     anna.DisplayF1Book.SetSelection(7, 3, 12, 16)
                     PressKey(anna.DisplayF1Book, Keys.M)
                     Assert.Equal(84, CountInGrid(anna, "F"))
                     Assert.Equal(0.75, Share(anna, 21), 6)
                     Assert.Equal(StatusText(88, 12), frmMDI._StatusBar1_Panel1.Text)
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    ' Anna (0-3) has 168 F (50%). Switching to 7-12 asks first: Yes shows the fresh 7-12 grid (sheet 4,
    ' ActiveSheetNum 3, all M: 100%); No keeps 0-3 (sheet 2, 50%) and says "Action Canceled".
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub AgeBracketSwitchAsksFirst(ByVal bYes As Boolean)
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(frmMDI, "Anna", BornYearsAgo(2))
                     ' This gives Anna 168 F, so switching brackets has something to lose.
                     anna.DisplayF1Book.SetSelection(7, 3, 18, 16)
                     PressKey(anna.DisplayF1Book, Keys.F)
                     Assert.Equal(StatusText(50, 50), frmMDI._StatusBar1_Panel1.Text)

                     Using answers As New DialogAnswerer(Function(f, s)
                                                             ' The confirmation is matched by how its text begins
                                                             ' and gets Yes or No for this case; any other
                                                             ' message, such as "Action Canceled", is closed with
                                                             ' OK.
                                                             If s.StartsWith("Changing the age group") Then Return If(bYes, DialogResult.Yes, DialogResult.No)
                                                             Return DialogResult.OK
                                                         End Function)
                         ' Setting SelectedIndex raises the combo's change handler, which asks its
                         ' question before this line returns.
                         anna.Combo1.SelectedIndex = 2
                         Assert.Contains(answers.Seen, Function(s) s.StartsWith("Changing the age group"))
                         Assert.Equal(Not bYes, answers.Seen.Contains("Action Canceled"))
                     End Using
                     If bYes Then
                         Assert.Equal(2, anna.Combo1.SelectedIndex)
                         ' Yes case: the 7-12 grid is on sheet 4, and C20 on the summary sheet
                         ' reads "3".
                         Assert.Equal(4, anna.F1Book1.Sheet)
                         Assert.Equal(4, anna.DisplayF1Book.Sheet)
                         Assert.Equal("3", anna.F1Book1.TextSRC(1, 20, 3))
                         Assert.Equal(0, CountInGrid(anna, "F"))
                         Assert.Equal(1.0, Share(anna, 21), 6)
                         Assert.Equal(StatusText(100, 0), frmMDI._StatusBar1_Panel1.Text)
                     Else
                         ' No case: the combo goes back to index 0, and the 0-3 grid on sheet 2
                         ' keeps its 168 F.
                         Assert.Equal(0, anna.Combo1.SelectedIndex)
                         Assert.Equal(2, anna.F1Book1.Sheet)
                         Assert.Equal("1", anna.F1Book1.TextSRC(1, 20, 3))
                         Assert.Equal(168, CountInGrid(anna, "F"))
                         Assert.Equal(0.5, Share(anna, 21), 6)
                         Assert.Equal(StatusText(50, 50), frmMDI._StatusBar1_Panel1.Text)
                     End If
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    ' A double-click on the mother's legend cell (row 44) opens Format Cells; a yellow fill (OLE
    ' &H00FFFF = 65535) is saved to Preferences and applied to the M cells of every child.
    <Fact>
    Public Sub LegendColourIsSavedAndAppliedToEveryChild()
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(frmMDI, "Anna", BornYearsAgo(2))
                     AddChild(frmMDI, "Ben", BornYearsAgo(14))
                     ' Format Cells: "Fill colour..." once; its colour dialog: yellow, OK; then Format Cells: OK.
                     Dim bFillClicked, bFillAnswered, bColourChosen As Boolean
                     Using answers As New DialogAnswerer(Function(f, s)
                                                             ' Format Cells is seen on every tick while it is
                                                             ' open, so the flags decide what each tick does with
                                                             ' it.
                                                             If f.Text = "Format Cells" Then
                                                                 If Not bFillClicked Then
                                                                     bFillClicked = True
                                                                     Dim bFill As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Fill colour...")
                                                                     ' If the button is missing, Cancel closes the form
                                                                     ' and bColourChosen stays False, so the assertion
                                                                     ' below fails.
                                                                     If bFill Is Nothing Then Return DialogResult.Cancel
                                                                     ' BeginInvoke posts the click so this tick can
                                                                     ' return first. The colour dialog then opens from
                                                                     ' the posted click, and later ticks find it as a
                                                                     ' separate modal form.
                                                                     f.BeginInvoke(New Action(AddressOf bFill.PerformClick))
                                                                 ElseIf bFillAnswered AndAlso Not OtherDialogOpen(f) Then
                                                                     Return DialogResult.OK
                                                                 End If
                                                                 ' None leaves Format Cells open for a later tick.
                                                                 Return DialogResult.None
                                                             End If
                                                             ' After the fill click, any other modal form is
                                                             ' taken to be the colour dialog's form.
                                                             If bFillClicked Then
                                                                 bFillAnswered = True
                                                                 Dim cd As ColorDialog = ColourDialogOf(f)
                                                                 If cd IsNot Nothing Then
                                                                     ' Setting Color and then returning OK closes the
                                                                     ' colour form with yellow chosen.
                                                                     cd.Color = Color.Yellow
                                                                     bColourChosen = True
                                                                 End If
                                                             End If
                                                             Return DialogResult.OK
                                                         End Function)
                         ' F1Book2 holds the legend; the double-click on row 44, column 4 opens
                         ' Format Cells, which this test answers.
                         DoubleClickCell(anna.F1Book2, 44, 4)
                         Assert.True(bColourChosen)
                     End Using
                     ' The preference is read under the program's version key, where the chosen
                     ' fill is stored as the OLE number.
                     Assert.Equal("65535", GetSetting(ModPTC.Get_sVersion(), "Preferences", "MOMPatternFG"))
                     ' Each document is checked, so both Anna and Ben must have taken the new
                     ' colour.
                     For Each child As frmPTMainForm In frmMDI.colDocuments
                         ' Row 15 (2 PM) is a day row: an M cell there takes the mother's colour.
                         child.DisplayF1Book.SetSelection(15, 3, 15, 3)
                         Assert.Equal(&HFFFFUI, child.DisplayF1Book.GetCellFormat().PatternFG)
                     Next
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    ' OK takes the typed name; Cancel (InputBox gives "", as for an empty entry) keeps the old one.
    <Theory>
    <InlineData("Annie", True, "Annie")>
    <InlineData("Annie", False, "Anna")>
    Public Sub ChangeNameRenamesTheChild(ByVal sTyped As String, ByVal bOK As Boolean, ByVal sExpected As String)
        OnUi(Sub()
                 Dim frmMDI As MDIForm1 = Start()
                 Try
                     Dim anna As frmPTMainForm = NewFamily(frmMDI, "Anna", BornYearsAgo(2))
                     Dim bAsked As Boolean
                     Using answers As New DialogAnswerer(Function(f, s)
                                                             ' The rename dialog is found by its title.
                                                             If f.Text = "Change Child Name" Then
                                                                 bAsked = True
                                                                 Dim txt As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                                 ' The button to click is chosen by the case: OK to
                                                                 ' accept or Cancel to drop the typed text.
                                                                 Dim btn As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = If(bOK, "OK", "Cancel"))
                                                                 If txt Is Nothing Or btn Is Nothing Then Return DialogResult.Cancel
                                                                 ' The name is typed in both cases, so the Cancel
                                                                 ' case shows that a typed name is thrown away.
                                                                 txt.Text = sTyped
                                                                 btn.PerformClick()
                                                                 ' None because the button click closes the dialog
                                                                 ' itself.
                                                                 Return DialogResult.None
                                                             End If
                                                             Return DialogResult.OK
                                                         End Function)
                         ' The click must open the Change Child Name dialog, which bAsked records.
                         anna._Command1_2.PerformClick()
                     End Using
                     Assert.True(bAsked)
                     Assert.Equal(sExpected, anna.Text)
                 Finally
                     Forget()
                 End Try
             End Sub)
    End Sub

    '------------------------------------------------------------------ helpers

    Private Shared Function Start() As MDIForm1
        ' Settings are cleared before the main window opens, so it starts as a first run.
        ClearSettings()
        Return OpenMain()
    End Function

    ' Closes the family and removes the settings the jobs saved (window sizes, current file, legend).
    Private Shared Sub Forget()
        ' CloseAll runs before ClearSettings, so any settings written up to and during the close
        ' are removed as well.
        CloseAll()
        ClearSettings()
    End Sub

    Private Shared Function BornYearsAgo(ByVal nYears As Integer) As String
        ' Invariant M/d/yyyy gives the same text on any machine culture; being exactly n years
        ' back, the child is n years old today.
        Return Today.AddYears(-nYears).ToString("M/d/yyyy", CultureInfo.InvariantCulture)
    End Function

    Private Shared Function StatusText(ByVal nMother As Integer, ByVal nFather As Integer) As String
        ' The text must match the panel exactly, including the three spaces on each side of the
        ' dash.
        Return "Mother Avg ParentingTime = " & nMother & "%   -   Father Avg ParentingTime = " & nFather & "%"
    End Function

    ' Summary C21 (mother's fraction) or C22 (father's percent) of the child's workbook.
    Private Shared Function Share(ByVal child As frmPTMainForm, ByVal nRow As Integer) As Double
        ' Invariant parsing reads a decimal point such as "0.988095" whatever the machine culture.
        Return Double.Parse(child.F1Book1.TextSRC(1, nRow, 3), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' 24 rows × 14 columns = 336 cells, read from F1Book1 on its current sheet.
    ''' </summary>
    Private Shared Function CountInGrid(ByVal child As frmPTMainForm, ByVal sLabel As String) As Integer
        Dim n As Integer = 0
        For r As Integer = 7 To 30
            For c As Integer = 3 To 16
                If child.F1Book1.TextRC(r, c) = sLabel Then n += 1
            Next
        Next
        Return n
    End Function

    Private Shared Function FillAddChild(ByVal f As Form, ByVal sName As String, ByVal sBirth As String) As DialogResult
        ' The Form is converted to frmAddChild without an explicit cast.
        Dim dlg As frmAddChild = f
        dlg.txtChildName.Text = sName
        dlg.dtChildAge.Text = sBirth
        dlg.cmdOK.PerformClick()
        ' None leaves closing the dialog to its own OK handler.
        Return DialogResult.None
    End Function

    ' File > New, "2-week hourly", and the first child.
    Private Shared Function NewFamily(ByVal frmMDI As MDIForm1, ByVal sName As String, ByVal sBirth As String) As frmPTMainForm
        Using answers As New DialogAnswerer(Function(f, s)
                                                If TypeOf f Is frmScheduleType Then
                                                    Dim dlg As frmScheduleType = f
                                                    ' Option2(0) is the 2-week hourly kind, and
                                                    ' Command1(0) confirms the choice.
                                                    dlg.Option2(0).Checked = True
                                                    dlg.Command1(0).PerformClick()
                                                    Return DialogResult.None
                                                End If
                                                If TypeOf f Is frmAddChild Then Return FillAddChild(f, sName, sBirth)
                                                Return DialogResult.OK
                                            End Function)
            frmMDI.mnuNew_Click(frmMDI.mnuNew, EventArgs.Empty)
        End Using
        ' The new child is the last document, at index Count of the 1-based collection.
        Return frmMDI.colDocuments(frmMDI.colDocuments.Count())
    End Function

    ' Children > Add child.
    Private Shared Function AddChild(ByVal frmMDI As MDIForm1, ByVal sName As String, ByVal sBirth As String) As frmPTMainForm
        Using answers As New DialogAnswerer(Function(f, s)
                                                If TypeOf f Is frmAddChild Then Return FillAddChild(f, sName, sBirth)
                                                Return DialogResult.OK
                                            End Function)
            frmMDI.mnuAddChild_Click(frmMDI.mnuAddChild, EventArgs.Empty)
        End Using
        ' As in NewFamily, the child just added is the last document.
        Return frmMDI.colDocuments(frmMDI.colDocuments.Count())
    End Function

    ' What a user's left click on the cell raises: mouse down (selects it), click, mouse up.
    Private Shared Sub ClickCell(ByVal book As AxVCF150.AxF1BookBase, ByVal nRow As Integer, ByVal nCol As Integer)
        Dim e As MouseEventArgs = MouseAt(book, nRow, nCol, 1)
        ' The protected mouse handlers are called by reflection, which raises the grid's events in
        ' a real click's order without moving the mouse.
        CallMember(book, "OnMouseDown", e)
        CallMember(book, "OnMouseClick", e)
        CallMember(book, "OnMouseUp", e)
    End Sub

    Private Shared Sub DoubleClickCell(ByVal book As AxVCF150.AxF1BookBase, ByVal nRow As Integer, ByVal nCol As Integer)
        ' A click count of 2 marks the event arguments as a double-click.
        Dim e As MouseEventArgs = MouseAt(book, nRow, nCol, 2)
        CallMember(book, "OnMouseDown", e)
        CallMember(book, "OnMouseDoubleClick", e)
        CallMember(book, "OnMouseUp", e)
    End Sub

    Private Shared Sub PressKey(ByVal book As AxVCF150.AxF1BookBase, ByVal key As Keys)
        ' Only the key-down is raised; there is no key-press or key-up.
        CallMember(book, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Private Shared Function MouseAt(ByVal book As AxVCF150.AxF1BookBase, ByVal nRow As Integer, ByVal nCol As Integer, ByVal nClicks As Integer) As MouseEventArgs
        ' An empty rectangle means the cell is scrolled out of view, and the assertion fails with
        ' its row and column.
        Dim rc As Rectangle = CType(CallMember(book, "CellRect", nRow, nCol), Rectangle)
        Assert.False(rc.IsEmpty, "cell " & nRow & "," & nCol & " is not in view")
        ' The point is the cell's centre with integer division; for example, a rectangle at x 40
        ' with width 64 gives x 72.
        Return New MouseEventArgs(MouseButtons.Left, nClicks, rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2, 0)
    End Function

    Private Shared Function CallMember(ByVal book As AxVCF150.AxF1BookBase, ByVal sMethod As String, ByVal ParamArray args As Object()) As Object
        ' The method is looked up by name among AxF1BookBase's non-public instance members and
        ' invoked on the given book.
        Return GetType(AxVCF150.AxF1BookBase).GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(book, args)
    End Function

    ' Mono shows a ColorDialog in a form of its own (CommonDialog.DialogForm, whose owner is the dialog).
    Private Shared Function ColourDialogOf(ByVal f As Form) As ColorDialog
        ' The colour form's private owner field holds the ColorDialog. On a runtime or form
        ' without that field, the function returns Nothing and the caller does not set a colour.
        Dim fld As FieldInfo = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fld Is Nothing Then Return Nothing
        Return TryCast(fld.GetValue(f), ColorDialog)
    End Function

    Private Shared Function OtherDialogOpen(ByVal f As Form) As Boolean
        ' Any other modal, visible form means a nested dialog is still open above f.
        Return System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Any(Function(o) o IsNot f AndAlso o.Modal AndAlso o.Visible)
    End Function

End Class
