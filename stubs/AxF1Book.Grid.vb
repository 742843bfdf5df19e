' Stand-in for the ActiveX spreadsheet control AxVCF150.AxF1Book: the painted grid, its mouse and
' keyboard events, in-cell editing, the format dialog and the designer window.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports NPOI.SS.UserModel
Imports VCF150

Namespace AxVCF150

    Partial Class AxF1BookBase

        ''' <summary>
        ''' Paints the active sheet's visible rows and columns, sized from twips scaled by the
        ''' screen DPI and ViewScale, with optional headings and a frame around the active cell. It
        ''' also turns mouse, keyboard and in-cell editing input into the control's events and
        ''' selection changes. ViewLayout rebuilds the {index, position, size} lists for each paint,
        ''' hit test and cell-rectangle lookup, so all three use the same geometry. Key messages
        ''' that arrive during recalculation are queued and replayed in order on Application.Idle.
        ''' </summary>
        Private mViewScale As Integer = 100
        Private mShowGridLines As Boolean = True
        Private mShowRowHeading As Boolean = True
        Private mShowColHeading As Boolean = True
        Private mDpi As Single = 96
        Private mFonts As New Dictionary(Of String, Font)
        Private mEdit As TextBox
        Private mDown As Boolean
        Private mAnchorRow, mAnchorCol As Integer
        Private mHeldKeys As New List(Of Message)

        ' Repaint = False holds back redrawing until it is True again.
        Public Property Repaint As Boolean
            Get
                Return mRepaint
            End Get
            Set(ByVal value As Boolean)
                mRepaint = value
                Redraw()
            End Set
        End Property

        Public Property ViewScale As Integer
            Get
                Return mViewScale
            End Get
            Set(ByVal value As Integer)
                mViewScale = value
                Redraw()
            End Set
        End Property

        Public Property ShowGridLines As Boolean
            Get
                Return mShowGridLines
            End Get
            Set(ByVal value As Boolean)
                mShowGridLines = value
                Redraw()
            End Set
        End Property

        Public Property ShowRowHeading As Boolean
            Get
                Return mShowRowHeading
            End Get
            Set(ByVal value As Boolean)
                mShowRowHeading = value
                Redraw()
            End Set
        End Property

        Public Property ShowColHeading As Boolean
            Get
                Return mShowColHeading
            End Get
            Set(ByVal value As Boolean)
                mShowColHeading = value
                Redraw()
            End Set
        End Property

        '------------------------------------------------------------- geometry

        ' Rows or columns nFrom..nTo laid out from start until limit: each {index, position, size}.
        Private Function Lay(ByVal nSheet As Integer, ByVal nFrom As Integer, ByVal nTo As Integer, ByVal start As Single, ByVal limit As Single, ByVal k As Single, ByVal bRows As Boolean) As List(Of Single())
            Dim l As New List(Of Single())
            Dim p As Single = start
            For i As Integer = nFrom To nTo
                If p >= limit Then Exit For
                Dim sz As Single = If(bRows, RowTwips(nSheet, i), ColTwips(nSheet, i)) * k
                If sz > 0 Then l.Add(New Single() {i, p, sz})
                p += sz
            Next
            Return l
        End Function

        Private Sub ViewLayout(ByRef rows As List(Of Single()), ByRef cols As List(Of Single()))
            Dim vs As Single = mViewScale / 100.0F
            Dim k As Single = mDpi / 1440 * vs
            rows = Lay(mSheet, mMinRow, mMaxRow, If(mShowColHeading, 18 * vs, 0), Height, k, True)
            cols = Lay(mSheet, mMinCol, mMaxCol, If(mShowRowHeading, 40 * vs, 0), Width, k, False)
        End Sub

        Private Function HitTest(ByVal x As Integer, ByVal y As Integer, ByRef nRow As Integer, ByRef nCol As Integer) As Boolean
            If mBook Is Nothing Then Return False
            Dim rows As List(Of Single()) = Nothing, cols As List(Of Single()) = Nothing
            ViewLayout(rows, cols)
            nRow = 0 : nCol = 0
            For Each r As Single() In rows
                If y >= r(1) And y < r(1) + r(2) Then nRow = r(0)
            Next
            For Each c As Single() In cols
                If x >= c(1) And x < c(1) + c(2) Then nCol = c(0)
            Next
            Return nRow > 0 And nCol > 0
        End Function

        Private Function CellRect(ByVal nRow As Integer, ByVal nCol As Integer) As Rectangle
            Dim rows As List(Of Single()) = Nothing, cols As List(Of Single()) = Nothing
            ViewLayout(rows, cols)
            Dim rr As Single() = rows.Find(Function(a) a(0) = nRow)
            Dim cc As Single() = cols.Find(Function(a) a(0) = nCol)
            If rr Is Nothing Or cc Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(CInt(cc(1)), CInt(rr(1)), CInt(cc(2)), CInt(rr(2)))
        End Function

        '------------------------------------------------------------- painting

        Friend Function CellFont(ByVal f As F1CellFormat, ByVal sc As Single) As Font
            Dim sz As Single = Math.Max(1.0F, CSng(f.GetV("FontSize")) * sc)
            Dim st As FontStyle = If(CBool(f.GetV("FontBold")), FontStyle.Bold, FontStyle.Regular) Or If(CBool(f.GetV("FontUnderline")), FontStyle.Underline, FontStyle.Regular)
            Dim key As String = f.GetV("FontName") & "|" & sz & "|" & st
            Dim fn As Font = Nothing
            If Not mFonts.TryGetValue(key, fn) Then
                fn = New Font(CStr(f.GetV("FontName")), sz, st, GraphicsUnit.Point)
                mFonts(key) = fn
            End If
            Return fn
        End Function

        Friend Shared Function OleColor(ByVal n As Integer) As Color
            Return Color.FromArgb(n And 255, (n >> 8) And 255, (n >> 16) And 255)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            mDpi = g.DpiX
            g.Clear(Color.White)
            If mBook Is Nothing Then Exit Sub
            Dim rows As List(Of Single()) = Nothing, cols As List(Of Single()) = Nothing
            ViewLayout(rows, cols)
            Dim vs As Single = mViewScale / 100.0F
            DrawCells(g, mSheet, rows, cols, mShowGridLines, vs)
            ' Drawing objects are disposed here: left to the finalizer, libgdiplus frees them while
            ' the UI thread draws and Mono crashes.
            Using hf As New Font("Arial", 8 * vs), sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            If mShowColHeading Then
                For Each c As Single() In cols
                    Dim rc As New RectangleF(c(1), 0, c(2), 18 * vs)
                    g.FillRectangle(SystemBrushes.Control, rc)
                    g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height)
                    g.DrawString(F1Rng.ColName(c(0)), hf, Brushes.Black, rc, sf)
                Next
            End If
            If mShowRowHeading Then
                For Each r As Single() In rows
                    Dim rc As New RectangleF(0, r(1), 40 * vs, r(2))
                    g.FillRectangle(SystemBrushes.Control, rc)
                    g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height)
                    g.DrawString(CStr(r(0)), hf, Brushes.Black, rc, sf)
                Next
            End If
            End Using
            If Focused Then
                Dim a As Rectangle = CellRect(mRow, mCol)
                If Not a.IsEmpty Then
                    Using pn As New Pen(Color.Black, 2)
                        g.DrawRectangle(pn, a)
                    End Using
                End If
            End If
        End Sub

        ' Fills, grid lines, text (left-aligned text runs on over empty cells to its right,
        ' centre-across-selection over the empty cells of the same alignment) and borders.
        ' k-independent: the positions are given; sc scales fonts.
        Friend Sub DrawCells(ByVal g As Graphics, ByVal nSheet As Integer, ByVal rows As List(Of Single()), ByVal cols As List(Of Single()), ByVal bGrid As Boolean, ByVal sc As Single)
            Dim n As Integer = rows.Count, m As Integer = cols.Count
            Dim txt(n, m) As String, fm(n, m) As F1CellFormat, num(n, m) As Boolean
            For i As Integer = 0 To n - 1
                For j As Integer = 0 To m - 1
                    Dim r As Integer = rows(i)(0), c As Integer = cols(j)(0)
                    Dim rc As New RectangleF(cols(j)(1), rows(i)(1), cols(j)(2), rows(i)(2))
                    txt(i, j) = Book.CellText(nSheet, r, c)
                    fm(i, j) = Book.ReadFormat(nSheet, r, c)
                    Dim cell As ICell = Book.GetCell(nSheet, r, c, False)
                    num(i, j) = cell IsNot Nothing AndAlso (cell.CellType = CellType.Numeric OrElse (cell.CellType = CellType.Formula AndAlso cell.CachedFormulaResultType = CellType.Numeric))
                    Dim ps As Integer = fm(i, j).PatternStyle
                    If ps = 1 Then
                        Using br As New SolidBrush(OleColor(fm(i, j).GetV("PatternFG")))
                            g.FillRectangle(br, rc)
                        End Using
                    ElseIf ps > 1 Then
                        Using br As New HatchBrush(HatchStyle.Percent50, OleColor(fm(i, j).GetV("PatternFG")), OleColor(fm(i, j).GetV("PatternBG")))
                            g.FillRectangle(br, rc)
                        End Using
                    End If
                    If bGrid Then g.DrawRectangle(Pens.LightGray, rc.X, rc.Y, rc.Width, rc.Height)
                Next
            Next
            For i As Integer = 0 To n - 1
                For j As Integer = 0 To m - 1
                    If txt(i, j) = "" Then Continue For
                    Dim f As F1CellFormat = fm(i, j)
                    Dim al As Integer = f.GetV("AlignHorizontal")
                    Dim wrap As Boolean = f.GetV("WordWrap")
                    Dim fn As Font = CellFont(f, sc)
                    Dim rc As New RectangleF(cols(j)(1), rows(i)(1), cols(j)(2), rows(i)(2))
                    If al = 6 Then
                        Dim e As Integer = j
                        Do While e + 1 < m AndAlso txt(i, e + 1) = "" AndAlso CInt(fm(i, e + 1).GetV("AlignHorizontal")) = 6
                            e += 1
                            rc.Width += cols(e)(2)
                        Loop
                    ElseIf Not wrap AndAlso Not num(i, j) AndAlso (al = 0 Or al = 1) Then
                        Dim w As Single = g.MeasureString(txt(i, j), fn).Width
                        Dim e As Integer = j
                        Do While rc.Width < w AndAlso e + 1 < m AndAlso txt(i, e + 1) = ""
                            e += 1
                            rc.Width += cols(e)(2)
                        Loop
                    End If
                    Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.None}
                    If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                    Select Case al
                        Case 2, 6 : sf.Alignment = StringAlignment.Center
                        Case 3 : sf.Alignment = StringAlignment.Far
                        Case 1 : sf.Alignment = StringAlignment.Near
                        Case Else : sf.Alignment = If(num(i, j), StringAlignment.Far, StringAlignment.Near)
                    End Select
                    rc.Inflate(-2 * sc, 0)
                    Using br As New SolidBrush(OleColor(f.GetV("FontColor")))
                        g.DrawString(txt(i, j), fn, br, rc, sf)
                    End Using
                    sf.Dispose()
                Next
            Next
            For i As Integer = 0 To n - 1
                For j As Integer = 0 To m - 1
                    Dim x As Single = cols(j)(1), y As Single = rows(i)(1), w As Single = cols(j)(2), h As Single = rows(i)(2)
                    Dim pts As Single()() = {Nothing, New Single() {x, y, x, y + h}, New Single() {x + w, y, x + w, y + h}, New Single() {x, y, x + w, y}, New Single() {x, y + h, x + w, y + h}}
                    For s As Integer = 1 To 4
                        Dim b As Integer = fm(i, j).GetV("B" & s)
                        If b > 0 Then
                            Dim p As New Pen(OleColor(fm(i, j).GetV("C" & s)), If(b = 2, 2, If(b = 5 Or b = 6, 3, 1)))
                            g.DrawLine(p, pts(s)(0), pts(s)(1), pts(s)(2), pts(s)(3))
                            p.Dispose()
                        End If
                    Next
                Next
            Next
        End Sub

        '------------------------------------------------------------- mouse and keyboard

        Private Shared Function ShiftState() As Short
            Dim k As Keys = Control.ModifierKeys
            Return CShort(If((k And Keys.Shift) <> 0, 1, 0) Or If((k And Keys.Control) <> 0, 2, 0) Or If((k And Keys.Alt) <> 0, 4, 0))
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            EndEdit()
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.X, e.Y, r, c) Then
                mSel = New List(Of F1Rng) From {New F1Rng(mSheet, r, c, r, c)}
                mRow = r : mCol = c
                mAnchorRow = r : mAnchorCol = c
                mDown = True
                Redraw()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim r, c As Integer
            If mDown AndAlso e.Button = MouseButtons.Left AndAlso HitTest(e.X, e.Y, r, c) Then
                mSel = New List(Of F1Rng) From {New F1Rng(mSheet, mAnchorRow, mAnchorCol, r, c)}
                Redraw()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            mDown = False
            Dim b As Short = If(e.Button = MouseButtons.Left, 1, If(e.Button = MouseButtons.Right, 2, If(e.Button = MouseButtons.Middle, 4, 0)))
            RaiseEvent MouseUpEvent(Me, New DF1Events_MouseUpEvent(b, ShiftState(), e.X, e.Y))
            Dim r, c As Integer
            If e.Button = MouseButtons.Right AndAlso HitTest(e.X, e.Y, r, c) Then RaiseEvent RClick(Me, New DF1Events_RClickEvent(r, c))
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.X, e.Y, r, c) Then RaiseEvent ClickEvent(Me, New DF1Events_ClickEvent(r, c))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim r, c As Integer
            If HitTest(e.X, e.Y, r, c) Then RaiseEvent DblClick(Me, New DF1Events_DblClickEvent(r, c))
        End Sub

        ' A key that comes while the workbook raises EndRecalc (a handler's DoEvents in the middle
        ' of the program's writes) waits until the program is idle, as the real control's quick
        ' recalculation left no time for one to come in between.
        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg >= &H100 AndAlso m.Msg <= &H109 AndAlso mBook IsNot Nothing AndAlso (mBook.InRecalc OrElse mHeldKeys.Count > 0) Then
                If mHeldKeys.Count = 0 Then AddHandler Application.Idle, AddressOf ReleaseKeys
                mHeldKeys.Add(m)
                Exit Sub
            End If
            MyBase.WndProc(m)
        End Sub

        Private Sub ReleaseKeys(ByVal sender As Object, ByVal e As EventArgs)
            RemoveHandler Application.Idle, AddressOf ReleaseKeys
            Dim held As Message() = mHeldKeys.ToArray()
            mHeldKeys.Clear()
            For Each m As Message In held
                If Not IsDisposed Then MyBase.WndProc(m)
            Next
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right : Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ' KeyDownEvent first; the arrow keys then move the active cell inside the view.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            RaiseEvent KeyDownEvent(Me, New DF1Events_KeyDownEvent(CShort(e.KeyCode), ShiftState()))
            If mBook Is Nothing OrElse mEdit IsNot Nothing Then Exit Sub
            Dim r As Integer = mRow, c As Integer = mCol
            ' Only the four arrow keys move the active cell here, whereas the real control also
            ' moves it with keys such as Page Up, Page Down, Home and Tab.
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Else : Exit Sub
            End Select
            If r >= mMinRow And r <= mMaxRow And c >= mMinCol And c <= mMaxCol Then
                mSel = New List(Of F1Rng) From {New F1Rng(mSheet, r, c, r, c)}
                mRow = r : mCol = c
                Redraw()
            End If
        End Sub

        ' Typing starts in-cell editing where allowed (a locked cell stays shut under protection).
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If mBook Is Nothing OrElse mEdit IsNot Nothing OrElse Not AllowInCellEditing OrElse Char.IsControl(e.KeyChar) Then Exit Sub
            If EnableProtection AndAlso CBool(GetCellFormat().GetV("Locked")) Then Exit Sub
            Dim rc As Rectangle = CellRect(mRow, mCol)
            If rc.IsEmpty Then Exit Sub
            RaiseEvent StartEditEvent(Me, New DF1Events_StartEditEvent(e.KeyChar.ToString()))
            mEdit = New TextBox With {.Bounds = rc, .Text = e.KeyChar.ToString()}
            AddHandler mEdit.KeyDown, Sub(s As Object, k As KeyEventArgs)
                                          If k.KeyCode = Keys.Enter Then EndEdit() : k.Handled = True
                                          If k.KeyCode = Keys.Escape Then CancelEdit() : k.Handled = True
                                      End Sub
            AddHandler mEdit.LostFocus, Sub() EndEdit()
            Controls.Add(mEdit)
            mEdit.Focus()
            mEdit.SelectionStart = mEdit.Text.Length
            e.Handled = True
        End Sub

        ' Ends in-cell editing: EndEditEvent, then the text goes into the cell unless the handler
        ' called CancelEdit.
        Public Sub EndEdit()
            If mEdit Is Nothing Then Exit Sub
            Dim t As String = mEdit.Text
            RaiseEvent EndEditEvent(Me, New DF1Events_EndEditEvent(t))
            If mEdit Is Nothing Then Exit Sub
            CancelEdit()
            set_EntryRC(mRow, mCol, t)
        End Sub

        Public Sub CancelEdit()
            Dim tb As TextBox = mEdit
            mEdit = Nothing
            If tb IsNot Nothing Then Controls.Remove(tb)
        End Sub

        '------------------------------------------------------------- dialogs

        ' A small Format Cells dialog: font (with colour) and fill colour for the selection.
        ' Cancel raises error 20023.
        Public Sub FormatCellsDlg(ByVal nTab As Integer)
            ' nTab is ignored in this stub, which always shows its single font-and-fill dialog,
            ' unlike the real control, where the argument selects which tabs of its multi-tab
            ' Format Cells dialog appear.
            Dim cur As F1CellFormat = GetCellFormat()
            Dim chg As New F1CellFormat
            Using dlg As New Form With {.Text = "Format Cells", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(250, 90), .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim bFont As New Button With {.Text = "Font...", .Bounds = New Rectangle(10, 10, 110, 28)}
                Dim bFill As New Button With {.Text = "Fill colour...", .Bounds = New Rectangle(130, 10, 110, 28)}
                Dim bOK As New Button With {.Text = "OK", .Bounds = New Rectangle(10, 52, 110, 28), .DialogResult = DialogResult.OK}
                Dim bCancel As New Button With {.Text = "Cancel", .Bounds = New Rectangle(130, 52, 110, 28), .DialogResult = DialogResult.Cancel}
                AddHandler bFont.Click, Sub()
                                            Using fd As New FontDialog With {.ShowColor = True, .Font = CellFont(cur, 1), .Color = OleColor(cur.GetV("FontColor"))}
                                                If fd.ShowDialog(dlg) = DialogResult.OK Then
                                                    chg.FontName = fd.Font.Name
                                                    chg.FontSize = CShort(Math.Round(fd.Font.SizeInPoints))
                                                    chg.FontBold = fd.Font.Bold
                                                    chg.FontUnderline = fd.Font.Underline
                                                    chg.FontColor = CUInt(ColorTranslator.ToOle(fd.Color) And &HFFFFFF)
                                                End If
                                            End Using
                                        End Sub
                AddHandler bFill.Click, Sub()
                                            Using cd As New ColorDialog With {.Color = OleColor(cur.GetV("PatternFG"))}
                                                If cd.ShowDialog(dlg) = DialogResult.OK Then
                                                    chg.PatternStyle = 1
                                                    chg.PatternFG = CUInt(ColorTranslator.ToOle(cd.Color) And &HFFFFFF)
                                                    chg.PatternBG = chg.PatternFG
                                                End If
                                            End Using
                                        End Sub
                dlg.Controls.AddRange(New Control() {bFont, bFill, bOK, bCancel})
                dlg.AcceptButton = bOK
                dlg.CancelButton = bCancel
                If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Err.Raise(20023)
            End Using
            SetCellFormat(chg)
        End Sub

        ' A plain window showing the active sheet of this workbook.
        Public Sub LaunchDesigner()
            ' The real control opens its full workbook designer for editing here, while this stub
            ' only shows the sheet in a modal window.
            Using f As New Form With {.Text = mFileName, .Size = New Size(800, 600)}
                Dim g As AxF1BookBase = New AxF1Book With {.Dock = DockStyle.Fill}
                f.Controls.Add(g)
                g.Join(Book)
                g.ResetView()
                g.Sheet = mSheet
                Dim v As Integer() = Book.UsedView(mSheet)
                g.MaxRow = v(2)
                g.MaxCol = v(3)
                f.ShowDialog(FindForm())
            End Using
        End Sub

    End Class

End Namespace
