Imports System.Drawing
Imports System.Drawing.Printing
Imports PT.My

''' <summary>
''' File > Print (frmPrinting) and its reports, and File > Page Setup. Nothing goes to the
''' printer: with Preferences/ShowPrintDialog "1" every report opens the print preview, whose
''' document is rendered here through a PreviewPrintController and read. Mono still needs an
''' installed printer (the PDF printer) to lay out any page.
''' </summary>
Public Class PrintingTests

    ''' <summary>
    ''' These are saved by PrintSettings and read back from the cover sheet's "Prepared by:" lines.
    ''' </summary>
    Private Const ATTORNEY As String = "Jane Roe"
    Private Const FIRM As String = "Roe & Partners"

    ' One preview the Print dialog opened: its document, the pages it renders, and what the test
    ' read from the program while the preview was open.
    Private Class Preview
        ''' <summary>
        ''' This is the document the preview dialog showed; Render prints it again to get the pages.
        ''' </summary>
        Public Document As PrintDocument
        Public Pages As PreviewPageInfo()
        ''' <summary>
        ''' This holds what readOpen returned while the preview was open, or Nothing when no
        ''' readOpen was given.
        ''' </summary>
        Public Seen As String
    End Class

    ' File > Print: once frmPrinting has loaded, setup sets its boxes, then the button is clicked
    ' (0 Print, 2 Print Blank Schedule; 1 only closes it with Cancel). Each preview is rendered and
    ' closed; readOpen reads the program while the preview is open. Message boxes go to seen.
    Private Shared Function PrintThroughDialog(ByVal m As MDIForm1, ByVal setup As Action(Of frmPrinting), ByVal button As Integer, Optional ByVal readOpen As Func(Of String) = Nothing, Optional ByVal seen As List(Of String) = Nothing) As List(Of Preview)
        ' There is one Preview for each preview dialog shown, in the order they opened.
        Dim previews As New List(Of Preview)
        ' This keeps setup and the click to a single run, however often frmPrinting comes back to
        ' the answerer.
        Dim started As Boolean = False
        ' An exception caught inside the answerer or the posted action is kept here and rethrown
        ' after the answerer is disposed.
        Dim failure As Exception = Nothing
        Using a As New DialogAnswerer(Function(f, s)
                                          If TypeOf f Is frmPrinting Then
                                              Dim fp As frmPrinting = f
                                              ' Load ends by showing the printer's name.
                                              If started OrElse fp.lblPrinterName.Text = "Not specified" Then Return DialogResult.None
                                              started = True
                                              ' BeginInvoke posts setup and the click to run after
                                              ' the answerer returns, once the dialog is running
                                              ' on its own.
                                              fp.BeginInvoke(Sub()
                                                                 Try
                                                                     setup(fp)
                                                                     ' Button 1 is not clicked here, because the Visible
                                                                     ' check below cancels the dialog anyway.
                                                                     If button <> 1 Then fp.Command1(button).PerformClick()
                                                                 Catch ex As Exception
                                                                     ' The exception is kept rather than thrown from the
                                                                     ' posted action, so it reaches the test through the
                                                                     ' rethrow after the Using block.
                                                                     failure = ex
                                                                 End Try
                                                                 ' Left open (an error, or only boxes set): Cancel.
                                                                 If fp.Visible Then fp.Command1(1).PerformClick()
                                                             End Sub)
                                              Return DialogResult.None
                                          ElseIf TypeOf f Is PrintPreviewDialog Then
                                              Try
                                                  Dim doc As PrintDocument = CType(f, PrintPreviewDialog).Document
                                                  Dim p As New Preview With {.Document = doc}
                                                  ' readOpen runs before Render and before OK closes
                                                  ' the preview, so it sees the program's state while
                                                  ' the report is open.
                                                  If readOpen IsNot Nothing Then p.Seen = readOpen()
                                                  p.Pages = Render(doc)
                                                  previews.Add(p)
                                              Catch ex As Exception
                                                  failure = ex
                                              End Try
                                          End If
                                          ' OK closes the preview dialog and any message box.
                                          Return DialogResult.OK
                                      End Function)
            m.mnuPrint_Click(m.mnuPrint, EventArgs.Empty)
            ' a.Seen is copied before the Using block disposes the answerer.
            If seen IsNot Nothing Then seen.AddRange(a.Seen)
        End Using
        ' A failure in setup, a click or a render fails the test here, after every dialog has been
        ' answered.
        If failure IsNot Nothing Then Throw failure
        Return previews
    End Function

    Private Shared Function Render(ByVal doc As PrintDocument) As PreviewPageInfo()
        ' With a PreviewPrintController, Print draws each page to an image rather than to the
        ' printer; GetPreviewPageInfo returns one entry per page.
        Dim pc As New PreviewPrintController
        doc.PrintController = pc
        doc.Print()
        Return pc.GetPreviewPageInfo()
    End Function

    ' Dark pixels in the top inch of a page (the header's band: the text starts below it).
    Private Shared Function InkInTopInch(ByVal page As PreviewPageInfo) As Integer
        Dim n As Integer = 0
        Using b As New Bitmap(page.Image)
            ' Math.Min keeps the scan inside an image shorter than 100 rows.
            For y As Integer = 0 To Math.Min(b.Height, 100) - 1
                For x As Integer = 0 To b.Width - 1
                    ' A pixel with brightness below 0.5 counts as ink, so a blank white band gives
                    ' 0.
                    If b.GetPixel(x, y).GetBrightness() < 0.5 Then n += 1
                Next
            Next
        End Using
        Return n
    End Function

    ''' <summary>
    ''' Ticks returns a setup action that checks the listed boxes and unchecks every other visible
    ''' box from 0 to 7; for example, Ticks(0, 1, 3) leaves 0, 1 and 3 checked, and Ticks() unchecks
    ''' them all.
    ''' </summary>
    Private Shared Function Ticks(ByVal ParamArray boxes() As Integer) As Action(Of frmPrinting)
        Return Sub(fp)
                   For i As Short = 0 To 7
                       If fp.Check1(i).Visible Then fp.Check1(i).CheckState = If(boxes.Contains(i), CheckState.Checked, CheckState.Unchecked)
                   Next
               End Sub
    End Function

    ' Mono renders no page, not even a preview, while no printer is installed (PreviewPrintController
    ' and PageSettings.PaperSize raise InvalidPrinterException, and the preview dialog waits on a
    ' message box): the PDF printer has to be running.
    Private Shared Sub NeedPrinter()
        ' This runs before OnUi, so a machine without a printer fails at once with this message.
        Assert.True(PrinterSettings.InstalledPrinters.Count > 0, "No printer is installed: start CUPS with the PDF printer (cups, printer-driver-cups-pdf).")
    End Sub

    Private Shared Sub PrintSettings()
        ' Settings are cleared first, then the three preferences that the cover sheet and the
        ' preview path read are written.
        ClearSettings()
        Dim sVersion As String = ModPTC.Get_sVersion()
        SaveSetting(sVersion, "Preferences", "Attorney", ATTORNEY)
        SaveSetting(sVersion, "Preferences", "Firm", FIRM)
        SaveSetting(sVersion, "Preferences", "ShowPrintDialog", "1")
    End Sub

    <Fact>
    Public Sub PrintButtonPrintsTheCoverAndTheTickedChildrensCalendars()
        NeedPrinter()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     ' Family kind 0 gives the two-week hourly calendar that the cover sheet
                     ' names.
                     Dim kids As frmPTMainForm() = NewFamily(m, 0, "Anna", "Ben", "Cleo").Cast(Of frmPTMainForm)().ToArray()
                     ' Anna's first 8 hours of the 14 days to Father.
                     For r As Integer = 7 To 14
                         For c As Integer = 3 To 16
                             ' Rows 7 to 14 and columns 3 to 16 make 8 hours over 14 days; row 7
                             ' column 3 becomes "F" while row 15 column 3 keeps its "M".
                             kids(0).DisplayF1Book.TextRC(r, c) = "F"
                         Next
                     Next
                     ' While a calendar's preview is open: the name printed in its area, the area and
                     ' two of its schedule cells.
                     Dim p = PrintThroughDialog(m, Ticks(0, 1, 3), 0, Function()
                                                                   ' Only the child whose calendar is being printed has
                                                                   ' its name in row 40 column 12, so that cell
                                                                   ' identifies the child.
                                                                   Dim k = kids.SingleOrDefault(Function(c) c.F1Book1.TextRC(40, 12) <> "")
                                                                   If k Is Nothing Then Return ""
                                                                   Return k.F1Book1.TextRC(40, 12) & "|" & k.F1Book1.PrintArea & "|" & k.F1Book1.TextRC(7, 3) & k.F1Book1.TextRC(15, 3)
                                                               End Function)
                     ' Boxes 0, 1 and 3 give three previews: the cover sheet, the first child and
                     ' the third child; the second child's box 2 is unticked.
                     Assert.Equal(3, p.Count)
                     Assert.Equal("Cover Sheet", p(0).Document.DocumentName)
                     Assert.Single(p(0).Pages)
                     ' The cover sheet: the kind, who prepared it, parents, children and the share.
                     Dim l As List(Of String) = CType(p(0).Document, PTPrintDocument).Pages.Single().ToList()
                     Assert.Equal("Schedule type: Hourly - Two Weeks", l(1))
                     ' The two lines after "Prepared by:" are the attorney and the firm saved by
                     ' PrintSettings, each tab-indented.
                     Assert.Equal({vbTab & ATTORNEY, vbTab & FIRM}, l.Skip(l.IndexOf("Prepared by:") + 1).Take(2))
                     Assert.Equal({vbTab & "Mother", vbTab & "Father", ""}, l.Skip(l.IndexOf("Parents:") + 1).Take(3))
                     Assert.Equal({vbTab & "Anna", vbTab & "Ben", vbTab & "Cleo", ""}, l.Skip(l.IndexOf("Children:") + 1).Take(4))
                     Assert.StartsWith("Mother Avg ParentingTime = ", l.Last())
                     Assert.Equal(m.StatusBar1.Text, l.Last())
                     Assert.Equal(1, p(1).Pages.Length)
                     ' "FM" is row 7 (set to F) followed by row 15 (left at M) of column 3; the
                     ' print area covers A1:R46 of the child's sheet.
                     Assert.Matches("^Child Name:  Anna\|\w+!\$A\$1:\$R\$46\|FM$", p(1).Seen)
                     Assert.Equal(1, p(2).Pages.Length)
                     ' The third child was never changed, so both of its cells read M.
                     Assert.Matches("^Child Name:  Cleo\|\w+!\$A\$1:\$R\$46\|MM$", p(2).Seen)
                     ' The name is only in the printout.
                     Assert.All(kids, Sub(k) Assert.Equal("", k.F1Book1.TextRC(40, 12)))
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintDialogShowsTheFamilyAsItIsAtEachOpening()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     Dim kids = NewFamily(m, 0, "Anna", "Ben")
                     ' The children's rows shown, each time the dialog opens; Cancel closes it.
                     Dim rows As New List(Of String)
                     ' For each opening, the visible child rows from 1 to 6 are recorded as one
                     ' comma-joined list of their labels.
                     Dim readRows As Action(Of frmPrinting) = Sub(fp) rows.Add(String.Join(",", Enumerable.Range(1, 6).Where(Function(i) fp.Check1(i).Visible).Select(Function(i) fp.Label3(i).Text)))
                     ' Button 1 only records the rows, and the dialog is cancelled.
                     PrintThroughDialog(m, readRows, 1)
                     ' Children > Remove Child of Ben, answered Yes.
                     kids(1).Activate()
                     ' The removal's confirmation is answered Yes.
                     Using a As New DialogAnswerer(Function(f, s) DialogResult.Yes)
                         m.mnuRemoveChild_Click(m.mnuRemoveChild, EventArgs.Empty)
                     End Using
                     PrintThroughDialog(m, readRows, 1)
                     ' The second opening lists only the remaining child, so the rows are rebuilt
                     ' each time the dialog loads.
                     Assert.Equal({"Anna,Ben", "Anna"}, rows)
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub PageSetupHeaderIsPrintedAtTheTopOfThePages()
        Const HEADER As String = "Doe v. Doe - Proposed Schedule"
        NeedPrinter()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     NewFamily(m, 0, "Anna")
                     ' Before Page Setup, the cover page has no ink in its top inch.
                     Assert.Equal(0, InkInTopInch(Render(ModPTC.CoverPageDocument(1))(0)))
                     Using a As New DialogAnswerer(Function(f, s)
                                                       If Not TypeOf f Is frmPageSetup Then Return DialogResult.OK
                                                       Dim ps As frmPageSetup = f
                                                       ps.txtHeader.Text = HEADER
                                                       ' The header is typed and the form's own OK is
                                                       ' clicked; None is returned so the answerer sets no
                                                       ' result.
                                                       ps.cmdOK.PerformClick()
                                                       Return DialogResult.None
                                                   End Function)
                         m.mnuPageSetup_Click(m.mnuPageSetup, EventArgs.Empty)
                         ' Only frmPageSetup was shown, with no message box after it.
                         Assert.Equal({"frmPageSetup"}, a.Seen)
                     End Using
                     Assert.Equal(HEADER, GetSetting(ModPTC.Get_sVersion(), "Preferences", "PageHeader", ""))
                     ' Boxes 0 and 1 print the cover sheet and the one child, which gives two
                     ' previews.
                     Dim p = PrintThroughDialog(m, Ticks(0, 1), 0)
                     Assert.Equal(2, p.Count)
                     Assert.Equal(HEADER, CType(p(0).Document, PTPrintDocument).PageHeader)
                     Assert.True(InkInTopInch(p(0).Pages(0)) > 0)
                     ' Both the cover sheet and the child's calendar carry the header band.
                     Assert.True(InkInTopInch(p(1).Pages(0)) > 0)
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub OvernightPageOptionIsSavedAndSetsTheCalendarsPageCount()
        NeedPrinter()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     NewFamily(m, 1, "Anna")
                     ' A month a page: the 12 month ranges of the year, each fitted to a page.
                     Dim p = PrintThroughDialog(m, Sub(fp)
                                                Ticks(1)(fp)
                                                ' Option 0 prints one month per page, which is saved
                                                ' as PrintPageOption "0" and gives 12 pages.
                                                fp.Option1(0).Checked = True
                                            End Sub, 0)
                     Assert.Equal("0", GetSetting(ModPTC.Get_sVersion(), "Preferences", "PrintPageOption", ""))
                     Assert.Equal(12, p.Single().Pages.Length)
                     ' Read back on the next opening; then the year on one page.
                     Dim bMonthShown As Boolean = False
                     p = PrintThroughDialog(m, Sub(fp)
                                            ' The option is read before anything is set, so this
                                            ' shows the saved "0" was restored on the second
                                            ' opening.
                                            bMonthShown = fp.Option1(0).Checked
                                            Ticks(1)(fp)
                                            ' Option 2 prints the year on one page, which is saved
                                            ' as "2".
                                            fp.Option1(2).Checked = True
                                        End Sub, 0)
                     Assert.True(bMonthShown)
                     Assert.Equal("2", GetSetting(ModPTC.Get_sVersion(), "Preferences", "PrintPageOption", ""))
                     Assert.Equal(1, p.Single().Pages.Length)
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    ' The holiday sheet of an overnight family set to last year: the user-defined holiday of that
    ' year is listed on a page of its own.
    <Fact>
    Public Sub HolidaySheetListsTheUserHolidaysOfTheFamilysYear()
        NeedPrinter()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     NewFamily(m, 1, "Anna")
                     ' The family is moved to last year before the holiday is entered in that
                     ' year.
                     Dim iYear As Integer = Today.Year - 1
                     HolidayTests.ChangeYear(m, CStr(iYear))
                     HolidayTests.OpenHolidays(m, Sub(h)
                                                      HolidayTests.EnterUserHoliday(h, "7/14/" & iYear, "7/16/" & iYear)
                                                      h.Command1(1).PerformClick()    ' Apply
                                                  End Sub)
                     ' Box 7 alone prints the holiday sheet; its second page holds the user
                     ' holiday.
                     Assert.Equal(2, PrintThroughDialog(m, Ticks(7), 0).Single().Pages.Length)
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub HoursSummaryPagesHoldEachChildsFortnights()
        NeedPrinter()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     ' Family kind 2 gives frmHrlyAnnual children.
                     Dim kids = NewFamily(m, 2, "Anna", "Ben")
                     Dim anna As frmHrlyAnnual = kids(0)
                     ' The first 8 hours of fortnight 1's 14 days to Father: 112 of its 336 hours.
                     anna.Activate()
                     ' Rows 7 to 14 over columns 3 to 16 select 8 hours on each of the 14 days,
                     ' 112 cells.
                     anna.DisplayF1Book.SetSelection(7, 3, 14, 16)
                     anna.ContextMenuStrip1.Items(2).PerformClick()    ' All to Father
                     Dim p = PrintThroughDialog(m, Sub(fp)
                                                ' Every Check1 box is unchecked; the two Check2
                                                ' boxes ticked here give one Hours Summary page per
                                                ' child.
                                                Ticks()(fp)
                                                fp.Check2(1).CheckState = CheckState.Checked
                                                fp.Check2(2).CheckState = CheckState.Checked
                                            End Sub, 0)
                     Dim doc As PTPrintDocument = p.Single().Document
                     Assert.Equal(2, p.Single().Pages.Length)
                     ' Weekday counts Sunday as 1, so this is the next Sunday after today: on a
                     ' Wednesday (4) it adds 4 days, and on a Sunday it adds 7.
                     Dim sStart As String = Today.AddDays(8 - Weekday(Today)).ToString("M/d/yyyy", Globalization.CultureInfo.InvariantCulture)
                     ' Year: 26 x 336 = 8736 hours; Anna's Father 112 (1.3%), Mother 8624 (98.7%).
                     Assert.Equal("Hours Summary - Child Name:  Anna", doc.Pages(0)(0))
                     ' In fortnight 1, the mother has 336 - 112 = 224 hours and the father 112.
                     Assert.Equal("Week 1 - 2" & vbTab & sStart & vbTab & "224" & vbTab & "112" & vbTab & "0", doc.Pages(0)(3))
                     ' The last fortnight starts 25 × 14 = 350 days after the first.
                     Assert.Equal("Week 51 - 52" & vbTab & CDate(sStart).AddDays(350).ToString("M/d/yyyy", Globalization.CultureInfo.InvariantCulture) & vbTab & "336" & vbTab & "0" & vbTab & "0", doc.Pages(0)(28))
                     ' The mother's total is 8736 - 112 = 8624 hours.
                     Assert.Equal("Total Hours =>" & vbTab & vbTab & "8624" & vbTab & "112" & vbTab & "0", doc.Pages(0)(30))
                     ' The shares are rounded to whole percents: 98.7 becomes 99% and 1.3 becomes
                     ' 1%.
                     Assert.Equal(vbTab & vbTab & "99%" & vbTab & "1%", doc.Pages(0)(31))
                     Assert.Equal("Hours Summary - Child Name:  Ben", doc.Pages(1)(0))
                     Assert.Equal("Week 1 - 2" & vbTab & sStart & vbTab & "336" & vbTab & "0" & vbTab & "0", doc.Pages(1)(3))
                     ' The second child's hours all fall in one column: 26 fortnights × 336 hours.
                     Assert.Equal("Total Hours =>" & vbTab & vbTab & "8736" & vbTab & "0" & vbTab & "0", doc.Pages(1)(30))
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub FiftyTwoWeekChildWithoutAFortnightTickedIsRefused()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     Dim kids = NewFamily(m, 2, "Anna", "Ben")
                     ' The second child's own Check1(5) is ticked before the dialog opens.
                     CType(kids(1), frmHrlyAnnual).Check1(5).Checked = True
                     Dim states(2) As CheckState
                     Dim seen As New List(Of String)
                     PrintThroughDialog(m, Sub(fp)
                                        fp.Check1(2).CheckState = CheckState.Checked
                                        fp.Check1(1).CheckState = CheckState.Checked
                                        ' The states are read after both boxes are set: box 1 has
                                        ' already been turned back to Unchecked, while box 2 keeps
                                        ' its tick.
                                        states(1) = fp.Check1(1).CheckState
                                        states(2) = fp.Check1(2).CheckState
                                    End Sub, 1, seen:=seen)
                     ' Distinct collapses repeated entries; only the frmPrinting form and the
                     ' refusal message were shown.
                     Assert.Equal({"frmPrinting", "There are no calendars selected to print on this child." & vbNewLine & "Close this window and select the calendars to print"}, seen.Distinct())
                     Assert.Equal(CheckState.Unchecked, states(1))
                     Assert.Equal(CheckState.Checked, states(2))
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintBlankScheduleOfA52WeekFamilyPrintsItsBlankSheet()
        NeedPrinter()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 PrintSettings()
                 Try
                     Dim anna As frmHrlyAnnual = NewFamily(m, 2, "Anna")(0)
                     Dim seen As New List(Of String)
                     ' No boxes are set; button 2 is Print Blank Schedule, and readOpen reads the
                     ' child's print area while the preview is open.
                     Dim p = PrintThroughDialog(m, Sub(fp)
                                            End Sub, 2, Function() anna.F1Book1.PrintArea, seen)
                     Assert.Equal({"frmPrinting", "PrintPreviewDialog"}, seen.Distinct())
                     ' The blank schedule prints A1:R42 of the sheet named Blank.
                     Assert.Equal("Blank!$A$1:$R$42", p.Single().Seen)
                     Assert.Single(p.Single().Pages)
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub
End Class
