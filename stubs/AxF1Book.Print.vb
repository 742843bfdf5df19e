' Stand-in for the ActiveX spreadsheet control AxVCF150.AxF1Book: printing of the print area
' through System.Drawing.Printing (PrintDocument; preview through PrintPreviewDialog).
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Namespace AxVCF150

    Partial Class AxF1BookBase

        ' One printed page: a sheet, its rows (title rows first) and columns, and the scale.
        Private Class PrintPage
            Public S As Integer
            Public Rows As New List(Of Integer)
            Public C1, C2 As Integer
            Public Scale As Single
        End Class

        Public Sub FilePrint(ByVal bShowPrintDlg As Boolean)
            Using doc As PrintDocument = MakeDocument()
                If bShowPrintDlg Then
                    Using pd As New PrintDialog With {.Document = doc}
                        If pd.ShowDialog() <> DialogResult.OK Then Exit Sub
                    End Using
                End If
                doc.Print()
            End Using
        End Sub

        Public Sub FilePrintPreview()
            Using doc As PrintDocument = MakeDocument(), dlg As New PrintPreviewDialog With {.Document = doc}
                dlg.ShowDialog()
            End Using
        End Sub

        Private Function MakeDocument() As PrintDocument
            Dim doc As New PrintDocument
            Dim pages As List(Of PrintPage) = Nothing
            Dim idx As Integer = 0
            doc.DocumentName = IO.Path.GetFileName(mFileName)
            Dim sPrinter As String = New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer().DeviceName
            If sPrinter <> "" Then doc.PrinterSettings.PrinterName = sPrinter
            doc.DefaultPageSettings.Landscape = PrintLandscape
            AddHandler doc.BeginPrint, Sub()
                                           pages = Nothing
                                           idx = 0
                                       End Sub
            AddHandler doc.PrintPage, Sub(s As Object, e As PrintPageEventArgs)
                                          Dim l As Single = PrintLeftMargin * 100, t As Single = PrintTopMargin * 100
                                          Dim w As Single = e.PageBounds.Width - l - PrintRightMargin * 100
                                          Dim h As Single = e.PageBounds.Height - t - PrintBottomMargin * 100
                                          If pages Is Nothing Then pages = PrintPages(w, h)
                                          Dim fk As Single = 1
                                          If Not doc.PrintController.IsPreview Then
                                              ' Mono places text on a printer page as if its units were points:
                                              ' draw in points, 0.72 of them to 1/100 inch, with fonts to match.
                                              e.Graphics.PageUnit = GraphicsUnit.Point
                                              e.Graphics.ScaleTransform(0.72F, 0.72F)
                                              fk = 1 / 0.72F
                                              If idx = 0 Then JobTitle(doc)
                                          End If
                                          Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                                          Dim hf As New Font("Arial", 10 * fk)
                                          If PrintHeader <> "" Then e.Graphics.DrawString(PrintHeader, hf, Brushes.Black, New RectangleF(l, 0, w, t), sf)
                                          If PrintFooter <> "" Then e.Graphics.DrawString(PrintFooter, hf, Brushes.Black, New RectangleF(l, t + h, w, PrintBottomMargin * 100), sf)
                                          hf.Dispose() : sf.Dispose()
                                          If idx < pages.Count Then DrawPage(e.Graphics, pages(idx), l, t, w, fk)
                                          idx += 1
                                          e.HasMorePages = idx < pages.Count
                                      End Sub
            Return doc
        End Function

        ' Mono's printing to CUPS drops the document name (its StartDoc sets the title on a copy of
        ' the job's record), so every job, and the PDF printer's file and title, is "Untitled": the
        ' name is set on the record of the job being printed. The program's own reports call it too.
        Public Shared Sub JobTitle(ByVal doc As PrintDocument)
            Dim t As Type = GetType(PrintDocument).Assembly.GetType("System.Drawing.Printing.PrintingServicesUnix")
            If t Is Nothing Then Exit Sub
            Dim jobs As Collections.Hashtable = t.GetField("doc_info", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
            For Each k As Object In jobs.Keys
                ' The record is a structure, boxed: held as ValueType, Visual Basic changes the box itself.
                Dim j As ValueType = jobs(k)
                If j.GetType().GetField("title").GetValue(j) Is Nothing Then j.GetType().GetField("title").SetValue(j, doc.DocumentName)
            Next
        End Sub

        ' The print area (or the file's, or the cells in use), each range fitted to the page when
        ' asked (on as many pages tall as SetPrintScale said), else at PrintScale, cut into pages by
        ' rows; the print title rows head every page that starts below them.
        Private Function PrintPages(ByVal w As Single, ByVal h As Single) As List(Of PrintPage)
            Dim l As New List(Of PrintPage)
            Dim area As String = mPrintArea
            If area = "" AndAlso Not Book.PrintAreas.TryGetValue(mSheet, area) Then
                Dim v As Integer() = Book.UsedView(mSheet)
                area = Book.RefsText(New List(Of F1Rng) From {New F1Rng(mSheet, 1, 1, v(2), v(3))})
            End If
            Const U As Single = 100.0F / 1440  ' print units (1/100 inch) per twip
            For Each rg As F1Rng In Book.ParseRefs(area, mSheet)
                Dim tw As Single = 0, th As Single = 0, tt As Single = 0
                For c As Integer = rg.C1 To rg.C2
                    tw += ColTwips(rg.S, c)
                Next
                For r As Integer = rg.R1 To rg.R2
                    th += RowTwips(rg.S, r)
                Next
                Dim sc As Single = PrintScale / 100.0F
                If PrintScaleFitToPage AndAlso tw > 0 AndAlso th > 0 Then sc = Math.Min(w / (tw * U), mPrintPagesTall * h / (th * U))
                Dim bTitles As Boolean = mTitles IsNot Nothing AndAlso mTitles.S = rg.S
                If bTitles Then
                    For r As Integer = mTitles.R1 To mTitles.R2
                        tt += RowTwips(rg.S, r) * U * sc
                    Next
                End If
                Dim pg As PrintPage = Nothing
                Dim used As Single = 0
                For r As Integer = rg.R1 To rg.R2
                    Dim rh As Single = RowTwips(rg.S, r) * U * sc
                    If pg Is Nothing OrElse (used + rh > h AndAlso used > 0) Then
                        pg = New PrintPage With {.S = rg.S, .C1 = rg.C1, .C2 = rg.C2, .Scale = sc}
                        l.Add(pg)
                        used = 0
                        If bTitles AndAlso r > mTitles.R2 Then
                            For t As Integer = mTitles.R1 To mTitles.R2
                                pg.Rows.Add(t)
                            Next
                            used = tt
                        End If
                    End If
                    pg.Rows.Add(r)
                    used += rh
                Next
            Next
            Return l
        End Function

        Private Sub DrawPage(ByVal g As Graphics, ByVal pg As PrintPage, ByVal l As Single, ByVal t As Single, ByVal w As Single, ByVal fk As Single)
            Dim k As Single = 100.0F / 1440 * pg.Scale
            Dim rows As New List(Of Single()), cols As New List(Of Single())
            Dim y As Single = t, x As Single = 0
            For Each r As Integer In pg.Rows
                Dim rh As Single = RowTwips(pg.S, r) * k
                If rh > 0 Then rows.Add(New Single() {r, y, rh})
                y += rh
            Next
            For c As Integer = pg.C1 To pg.C2
                Dim cw As Single = ColTwips(pg.S, c) * k
                If cw > 0 Then cols.Add(New Single() {c, x, cw})
                x += cw
            Next
            Dim x0 As Single = If(PrintHCenter, l + Math.Max(0, (w - x) / 2), l)
            For Each c As Single() In cols
                c(1) += x0
            Next
            ' Text shrinks with a page fitted smaller but isn't blown up with one fitted larger (the
            ' overnight month and quarter pages, whose columns are narrowed): it keeps the size it has
            ' beside the cells on screen.
            DrawCells(g, pg.S, rows, cols, PrintGridLines, Math.Min(pg.Scale, 1) * fk)
        End Sub

    End Class

End Namespace
