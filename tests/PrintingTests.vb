Imports System.Drawing
Imports System.Drawing.Printing
Imports PT.My

''' <summary>
''' Issue 8: File > Print (frmPrinting) and its reports, and File > Page Setup. No printer is
''' needed: with Preferences/ShowPrintDialog "1" every report opens the print preview, whose
''' document is rendered here through a PreviewPrintController and read.
''' </summary>
Public Class PrintingTests

    Private Const ATTORNEY As String = "Jane Roe"
    Private Const FIRM As String = "Roe & Partners"

    ' One preview the Print dialog opened: its document, the pages it renders, and what the test
    ' read from the program while the preview was open.
    Private Class Preview
        Public Document As PrintDocument
        Public Pages As PreviewPageInfo()
        Public Seen As String
    End Class

    ' File > New of a kind (1 two-week hourly, 2 overnight, 3 52-week hourly) with the first
    ' child, then Children > Add a Child for each further name.
    Private Shared Function NewFamily(ByVal m As MDIForm1, ByVal kind As Integer, ByVal ParamArray names() As String) As Form()
        Dim q As New Queue(Of String)(names)
        Using a As New DialogAnswerer(Function(f, s)
                                          If TypeOf f Is frmScheduleType Then
                                              Dim st As frmScheduleType = f
                                              st.Option2(kind - 1).Checked = True
                                              st.Command1(0).PerformClick()
                                          ElseIf TypeOf f Is frmAddChild Then
                                              Dim ac As frmAddChild = f
                                              ac.txtChildName.Text = q.Dequeue()
                                              ac.dtChildAge.Text = "1/1/2015"
                                              ac.cmdOK.PerformClick()
                                          Else
                                              Return DialogResult.OK
                                          End If
                                          Return DialogResult.None
                                      End Function)
            m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
            For i As Integer = 1 To names.Length - 1
                m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
            Next
        End Using
        Return names.Select(Function(s) m.MdiChildren.Single(Function(c) c.Text = s)).ToArray()
    End Function

    ' File > Print: once frmPrinting has loaded, setup sets its boxes, then the button is clicked
    ' (0 Print, 2 Print Blank Schedule; 1 only closes it with Cancel). Each preview is rendered and
    ' closed; readOpen reads the program while the preview is open. Message boxes go to seen.
    Private Shared Function PrintDialog(ByVal m As MDIForm1, ByVal setup As Action(Of frmPrinting), ByVal button As Integer, Optional ByVal readOpen As Func(Of String) = Nothing, Optional ByVal seen As List(Of String) = Nothing) As List(Of Preview)
        Dim previews As New List(Of Preview)
        Dim started As Boolean = False
        Using a As New DialogAnswerer(Function(f, s)
                                          If TypeOf f Is frmPrinting Then
                                              Dim fp As frmPrinting = f
                                              ' Load ends by showing the printer's name.
                                              If started OrElse fp.lblPrinterName.Text = "Not specified" Then Return DialogResult.None
                                              started = True
                                              fp.BeginInvoke(Sub()
                                                                 setup(fp)
                                                                 If button <> 1 Then fp.Command1(button).PerformClick()
                                                                 If fp.DialogResult = DialogResult.None Then fp.Command1(1).PerformClick()
                                                             End Sub)
                                              Return DialogResult.None
                                          ElseIf TypeOf f Is PrintPreviewDialog Then
                                              Dim doc As PrintDocument = CType(f, PrintPreviewDialog).Document
                                              Dim pc As New PreviewPrintController
                                              Dim p As New Preview With {.Document = doc}
                                              If readOpen IsNot Nothing Then p.Seen = readOpen()
                                              doc.PrintController = pc
                                              doc.Print()
                                              p.Pages = pc.GetPreviewPageInfo()
                                              previews.Add(p)
                                          End If
                                          Return DialogResult.OK
                                      End Function)
            m.mnuPrint_Click(m.mnuPrint, EventArgs.Empty)
            Console.WriteLine("PREVIEWS: " & String.Join(" | ", previews.Select(Function(x) x.Document.DocumentName & ":" & x.Pages.Length & ":" & x.Seen)) & " SEEN: " & String.Join(" | ", a.Seen.Distinct()))
            If seen IsNot Nothing Then seen.AddRange(a.Seen)
        End Using
        Return previews
    End Function

    Private Shared Function Render(ByVal doc As PrintDocument) As PreviewPageInfo()
        Dim pc As New PreviewPrintController
        doc.PrintController = pc
        doc.Print()
        Return pc.GetPreviewPageInfo()
    End Function

    ' Dark pixels in the top inch of a page (the header's band: the text starts below it).
    Private Shared Function InkInTopInch(ByVal page As PreviewPageInfo) As Integer
        Dim n As Integer = 0
        Using b As New Bitmap(page.Image)
            For y As Integer = 0 To Math.Min(b.Height, 100) - 1
                For x As Integer = 0 To b.Width - 1
                    If b.GetPixel(x, y).GetBrightness() < 0.5 Then n += 1
                Next
            Next
        End Using
        Return n
    End Function

    Private Shared Function Ticks(ByVal ParamArray boxes() As Integer) As Action(Of frmPrinting)
        Return Sub(fp)
                   For i As Short = 0 To 7
                       If fp.Check1(i).Visible Then fp.Check1(i).CheckState = If(boxes.Contains(i), CheckState.Checked, CheckState.Unchecked)
                   Next
               End Sub
    End Function

    Private Shared Sub PrintSettings()
        ClearSettings()
        Dim sVersion As String = ModPTC.Get_sVersion()
        SaveSetting(sVersion, "Preferences", "Attorney", ATTORNEY)
        SaveSetting(sVersion, "Preferences", "Firm", FIRM)
        SaveSetting(sVersion, "Preferences", "ShowPrintDialog", "1")
    End Sub

    <Theory>
    <InlineData(1, "Schedule type: Hourly - Two Weeks", "Mother,Father", "Anna,Ben")>
    <InlineData(2, "Schedule type: Overnights", "Mother,Father,Third Party", "Anna")>
    <InlineData(3, "Schedule type: Hourly - 52 Weeks", "Mother,Father", "Anna,Ben")>
    Public Sub CoverSheetHoldsTheOptionsParentsChildrenAndShare(ByVal kind As Integer, ByVal sKind As String, ByVal sParents As String, ByVal sNames As String)
        OnUi(Sub()
                 PrintSettings()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, kind, sNames.Split(","c))
                     Dim d As PTPrintDocument = ModPTC.CoverPageDocument(CShort(kind))
                     Assert.Single(Render(d))
                     Dim l As List(Of String) = d.Pages.Single().ToList()
                     Assert.Equal(sKind, l(1))
                     Assert.Equal(vbTab & ATTORNEY, l(l.IndexOf("Prepared by:") + 1))
                     Assert.Equal(vbTab & FIRM, l(l.IndexOf("Prepared by:") + 2))
                     Dim iParents As Integer = l.IndexOf("Parents:") + 1
                     Assert.Equal(sParents.Split(","c).Select(Function(s) vbTab & s), l.Skip(iParents).TakeWhile(Function(s) s <> ""))
                     Dim iChildren As Integer = l.IndexOf("Children:") + 1
                     Assert.Equal(sNames.Split(","c).Select(Function(s) vbTab & s), l.Skip(iChildren).TakeWhile(Function(s) s <> ""))
                     Assert.StartsWith("Mother Avg ParentingTime = ", l.Last())
                     Assert.Equal(m.StatusBar1.Text, l.Last())
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub PageSetupHeaderIsPrintedAtTheTopOfThePages()
        Const HEADER As String = "Doe v. Doe - Proposed Schedule"
        OnUi(Sub()
                 PrintSettings()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     NewFamily(m, 1, "Anna")
                     Assert.Equal(0, InkInTopInch(Render(ModPTC.CoverPageDocument(1))(0)))
                     Using a As New DialogAnswerer(Function(f, s)
                                                       Dim ps As frmPageSetup = f
                                                       ps.txtHeader.Text = HEADER
                                                       ps.cmdOK.PerformClick()
                                                       Return DialogResult.None
                                                   End Function)
                         m.mnuPageSetup_Click(m.mnuPageSetup, EventArgs.Empty)
                         Assert.Equal({"frmPageSetup"}, a.Seen)
                     End Using
                     Assert.Equal(HEADER, GetSetting(ModPTC.Get_sVersion(), "Preferences", "PageHeader", ""))
                     Dim p = PrintDialog(m, Ticks(0, 1), 0)
                     Assert.Equal(2, p.Count)
                     Assert.Equal(HEADER, CType(p(0).Document, PTPrintDocument).PageHeader)
                     Assert.True(InkInTopInch(p(0).Pages(0)) > 0)
                     Assert.True(InkInTopInch(p(1).Pages(0)) > 0)
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

End Class
