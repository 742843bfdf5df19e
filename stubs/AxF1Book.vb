' Stand-in for the ActiveX spreadsheet control AxVCF150.AxF1Book (vcf15.ocx, interop namespaces
' AxVCF150/VCF150). A WinForms control that keeps its workbook in NPOI (XSSF) and evaluates the
' formulas with NPOI's formula evaluator. Only the members the program calls.
' Books on one form loaded from one path share one workbook (see F1BookData); each control keeps
' its own sheet, selection, view, column widths/row heights and flags.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports VCF150

Namespace VCF150

    Public Enum F1ClearTypeConstants
        F1ClearAll = 1
        F1ClearTypeAll = 1
        F1ClearTypeText = 3
    End Enum

    Public Enum F1ShowTabsConstants
        F1TabsOff = 0
        F1ShowTabsNone = 0
    End Enum

    Public Enum F1ShowOffOnAutoConstants
        F1Off = 0
    End Enum

    ' The values are NPOI's HorizontalAlignment values.
    Public Enum F1HAlignConstants
        F1HAlignGeneral = 0
        F1HAlignLeft = 1
        F1HAlignCenter = 2
        F1HAlignRight = 3
        F1AlignHCenterAcrossSel = 6
    End Enum

    Public Enum F1PatternStyleConstants
        F1PtrnSolidFill = 1
    End Enum

    ' The values are NPOI's BorderStyle values (1 thin, 2 medium, 5 thick, 6 double ...).
    Public Enum F1BorderStyleConstants
        F1BorderMedium = 2
    End Enum

    Public Enum F1BorderConstants
        F1BorderOutline = 0
        F1BorderLeft = 1
        F1BorderRight = 2
        F1BorderTop = 3
        F1BorderBottom = 4
    End Enum

    Public Enum F1ColWidthUnitsConstants
        F1ColWidthUnitsTwips = 1
    End Enum

    Public Class F1RangeRef
        Public Property StartRow As Integer
        Public Property StartCol As Integer
        Public Property EndRow As Integer
        Public Property EndCol As Integer
    End Class

    ''' <summary>
    ''' A cell format. GetCellFormat fills it from the active cell; SetCellFormat applies only the
    ''' properties set since then (CreateNewCellFormat starts with none set). Colours are OLE colours.
    ''' </summary>
    Public Class F1CellFormat
        Friend Shared ReadOnly Keys As String() = {"NumFmt", "FontName", "FontSize", "FontBold", "FontUnderline", "FontColor", "PatternStyle", "PatternFG", "PatternBG", "AlignHorizontal", "WordWrap", "Locked", "Hidden", "B1", "B2", "B3", "B4", "C1", "C2", "C3", "C4"}
        Friend V As New Dictionary(Of String, Object)
        Friend Changed As New List(Of String)

        Friend Sub SetV(ByVal k As String, ByVal v As Object)
            Me.V(k) = v
            If Not Changed.Contains(k) Then Changed.Add(k)
        End Sub

        Friend Function GetV(ByVal k As String) As Object
            If V.ContainsKey(k) Then Return V(k)
            Return Nothing
        End Function

        Public Property FontName As String
            Get
                Return GetV("FontName")
            End Get
            Set(ByVal value As String)
                SetV("FontName", value)
            End Set
        End Property

        Public Property FontSize As Short
            Get
                Return CShort(GetV("FontSize"))
            End Get
            Set(ByVal value As Short)
                SetV("FontSize", value)
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return CBool(GetV("FontBold"))
            End Get
            Set(ByVal value As Boolean)
                SetV("FontBold", value)
            End Set
        End Property

        Public Property FontUnderline As Boolean
            Get
                Return CBool(GetV("FontUnderline"))
            End Get
            Set(ByVal value As Boolean)
                SetV("FontUnderline", value)
            End Set
        End Property

        Public Property FontColor As UInteger
            Get
                Return CUInt(GetV("FontColor"))
            End Get
            Set(ByVal value As UInteger)
                SetV("FontColor", CInt(value))
            End Set
        End Property

        Public Property PatternStyle As Short
            Get
                Return CShort(GetV("PatternStyle"))
            End Get
            Set(ByVal value As Short)
                SetV("PatternStyle", value)
            End Set
        End Property

        Public Property PatternFG As UInteger
            Get
                Return CUInt(GetV("PatternFG"))
            End Get
            Set(ByVal value As UInteger)
                SetV("PatternFG", CInt(value))
            End Set
        End Property

        Public Property PatternBG As UInteger
            Get
                Return CUInt(GetV("PatternBG"))
            End Get
            Set(ByVal value As UInteger)
                SetV("PatternBG", CInt(value))
            End Set
        End Property

        Public Property AlignHorizontal As F1HAlignConstants
            Get
                Return CType(CInt(GetV("AlignHorizontal")), F1HAlignConstants)
            End Get
            Set(ByVal value As F1HAlignConstants)
                SetV("AlignHorizontal", CInt(value))
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return CBool(GetV("WordWrap"))
            End Get
            Set(ByVal value As Boolean)
                SetV("WordWrap", value)
            End Set
        End Property

        ' Outline (index 0) draws the edges of the selection; Left..Bottom the edges of every cell.
        Public Property BorderStyle(ByVal nIndex As F1BorderConstants) As F1BorderStyleConstants
            Get
                If nIndex = F1BorderConstants.F1BorderOutline Then Return CType(CInt(GetV("B3")), F1BorderStyleConstants)
                Return CType(CInt(GetV("B" & CInt(nIndex))), F1BorderStyleConstants)
            End Get
            Set(ByVal value As F1BorderStyleConstants)
                SetV("B" & CInt(nIndex), CShort(value))
            End Set
        End Property
    End Class

End Namespace

Namespace AxVCF150

    Public Class DF1Events_ClickEvent
        Public nRow As Integer
        Public nCol As Integer
        Public Sub New(ByVal nRow As Integer, ByVal nCol As Integer)
            Me.nRow = nRow
            Me.nCol = nCol
        End Sub
    End Class

    Public Class DF1Events_DblClickEvent
        Public nRow As Integer
        Public nCol As Integer
        Public Sub New(ByVal nRow As Integer, ByVal nCol As Integer)
            Me.nRow = nRow
            Me.nCol = nCol
        End Sub
    End Class

    Public Class DF1Events_RClickEvent
        Public nRow As Integer
        Public nCol As Integer
        Public Sub New(ByVal nRow As Integer, ByVal nCol As Integer)
            Me.nRow = nRow
            Me.nCol = nCol
        End Sub
    End Class

    Public Class DF1Events_FoundEvent
        Public nRow As Integer
        Public nCol As Integer
        Public Sub New(ByVal nRow As Integer, ByVal nCol As Integer)
            Me.nRow = nRow
            Me.nCol = nCol
        End Sub
    End Class

    Public Class DF1Events_KeyDownEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    Public Class DF1Events_MouseUpEvent
        Public button As Short
        Public shift As Short
        Public x As Integer
        Public y As Integer
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Class DF1Events_StartEditEvent
        Public editString As String
        Public Sub New(ByVal editString As String)
            Me.editString = editString
        End Sub
    End Class

    Public Class DF1Events_EndEditEvent
        Public editString As String
        Public Sub New(ByVal editString As String)
            Me.editString = editString
        End Sub
    End Class

    ''' <summary>
    ''' The control as the program types it. The parameterized properties are declared here over
    ''' the get_X/set_X methods of the base class, so both spellings compile (warning BC40012 only).
    ''' </summary>
    Public Class AxF1Book
        Inherits AxF1BookBase

        Public Property TextRC(ByVal nRow As Integer, ByVal nCol As Integer) As String
            Get
                Return MyBase.get_TextRC(nRow, nCol)
            End Get
            Set(ByVal value As String)
                MyBase.set_TextRC(nRow, nCol, value)
            End Set
        End Property

        Public Property TextSRC(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer) As String
            Get
                Return MyBase.get_TextSRC(nSheet, nRow, nCol)
            End Get
            Set(ByVal value As String)
                MyBase.set_TextSRC(nSheet, nRow, nCol, value)
            End Set
        End Property

        Public Property NumberRC(ByVal nRow As Integer, ByVal nCol As Integer) As Double
            Get
                Return MyBase.get_NumberRC(nRow, nCol)
            End Get
            Set(ByVal value As Double)
                MyBase.set_NumberRC(nRow, nCol, value)
            End Set
        End Property

        Public Property EntryRC(ByVal nRow As Integer, ByVal nCol As Integer) As String
            Get
                Return MyBase.get_EntryRC(nRow, nCol)
            End Get
            Set(ByVal value As String)
                MyBase.set_EntryRC(nRow, nCol, value)
            End Set
        End Property

        Public Property DefinedName(ByVal Name As String) As String
            Get
                Return MyBase.get_DefinedName(Name)
            End Get
            Set(ByVal value As String)
                MyBase.set_DefinedName(Name, value)
            End Set
        End Property

        Public ReadOnly Property SelectionEx(ByVal nSelection As Short) As F1RangeRef
            Get
                Return MyBase.get_SelectionEx(nSelection)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The control's state and the members without parameters; get_X/set_X of the parameterized ones.
    ''' </summary>
    Partial Public Class AxF1BookBase
        Inherits Control
        Implements ISupportInitialize

        Public Event ClickEvent(ByVal sender As Object, ByVal e As DF1Events_ClickEvent)
        Public Event DblClick(ByVal sender As Object, ByVal e As DF1Events_DblClickEvent)
        Public Event RClick(ByVal sender As Object, ByVal e As DF1Events_RClickEvent)
        Public Event Found(ByVal sender As Object, ByVal e As DF1Events_FoundEvent)
        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As DF1Events_KeyDownEvent)
        Public Event MouseUpEvent(ByVal sender As Object, ByVal e As DF1Events_MouseUpEvent)
        Public Event StartEditEvent(ByVal sender As Object, ByVal e As DF1Events_StartEditEvent)
        Public Event EndEditEvent(ByVal sender As Object, ByVal e As DF1Events_EndEditEvent)
        Public Event EndRecalc(ByVal sender As Object, ByVal e As EventArgs)

        Private mBook As F1BookData
        Private mFileName As String = ""
        Private mSheet As Integer = 1
        Private mSel As New List(Of F1Rng)
        Private mRow As Integer = 1
        Private mCol As Integer = 1
        Private mMinRow As Integer = 1
        Private mMinCol As Integer = 1
        Private mMaxRow As Integer = 1
        Private mMaxCol As Integer = 1
        Private mRepaint As Boolean = True
        Private mPaintPending As Boolean
        Private mColW As New Dictionary(Of Long, Integer)
        Private mRowH As New Dictionary(Of Long, Integer)
        Private mPrintArea As String = ""
        Private mTitles As F1Rng = Nothing
        Private Shared mClip As List(Of Object())

        Public Property AutoRecalc As Boolean = True
        Public Property Modified As Boolean
        Public Property DoClick As Boolean = True
        Public Property AllowInCellEditing As Boolean = True
        Public Property EnableProtection As Boolean
        Public Property ShowTabs As F1ShowTabsConstants
        Public Property ShowEditBar As Boolean
        Public Property ShowHScrollBar As F1ShowOffOnAutoConstants
        Public Property ShowVScrollBar As F1ShowOffOnAutoConstants
        Public Property ScrollToLastRC As Boolean
        Public Property ColWidthUnits As F1ColWidthUnitsConstants
        Public Property PrintHeader As String = ""
        Public Property PrintFooter As String = ""
        Public Property PrintLandscape As Boolean
        Public Property PrintColHeading As Boolean
        Public Property PrintRowHeading As Boolean
        Public Property PrintGridLines As Boolean
        Public Property PrintHCenter As Boolean
        Public Property PrintScaleFitToPage As Boolean
        Public Property PrintScale As Integer = 100
        Public Property PrintTopMargin As Double = 0.75
        Public Property PrintBottomMargin As Double = 0.75
        Public Property PrintLeftMargin As Double = 0.7
        Public Property PrintRightMargin As Double = 0.7
        Private mPrintPagesTall As Integer = 1

        Public Sub New()
            SetStyle(ControlStyles.Selectable Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' The ActiveX state from the designer's resources: accepted and ignored (may be Nothing).
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Friend ReadOnly Property Book As F1BookData
            Get
                If mBook Is Nothing Then Join(New F1BookData(""))
                Return mBook
            End Get
        End Property

        Friend Sub Join(ByVal b As F1BookData)
            If mBook IsNot Nothing Then mBook.Members.Remove(Me)
            mBook = b
            b.Members.Add(Me)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If mBook IsNot Nothing Then mBook.Members.Remove(Me)
            If mPaintPending Then RemoveHandler Application.Idle, AddressOf PaintWhenIdle
            If mHeldKeys.Count > 0 Then RemoveHandler Application.Idle, AddressOf ReleaseKeys
            If disposing Then
                For Each fn As Font In mFonts.Values
                    fn.Dispose()
                Next
                mFonts.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub

        ' Loads the workbook from the plain text template form. Another book on the same form that
        ' loaded the same path is joined instead, unless this control is already in that workbook
        ' (then the file is read afresh, and the others join the new one when they load it).
        Public Property FileName As String
            Get
                Return mFileName
            End Get
            Set(ByVal value As String)
                Dim sPath As String = IO.Path.GetFullPath(value.Replace("\", "/"))
                Dim oNewest As F1BookData = Nothing
                Dim frm As Form = FindForm()
                If frm IsNot Nothing Then
                    For Each b As AxF1BookBase In BooksOn(frm)
                        If b IsNot Me AndAlso b.mBook IsNot Nothing AndAlso String.Equals(b.mBook.Path, sPath, StringComparison.OrdinalIgnoreCase) Then
                            If oNewest Is Nothing OrElse b.mBook.Serial > oNewest.Serial Then oNewest = b.mBook
                        End If
                    Next
                End If
                If oNewest Is Nothing OrElse oNewest Is mBook Then oNewest = New F1BookData(sPath)
                Join(oNewest)
                mFileName = value
                Modified = False
                ResetView()
            End Set
        End Property

        Private Shared Function BooksOn(ByVal c As Control) As List(Of AxF1BookBase)
            Dim l As New List(Of AxF1BookBase)
            For Each ch As Control In c.Controls
                If TypeOf ch Is AxF1BookBase Then l.Add(ch)
                l.AddRange(BooksOn(ch))
            Next
            Return l
        End Function

        ' Shares the workbook of the book with this name on the same form.
        Public Sub Attach(ByVal Title As String)
            For Each b As AxF1BookBase In BooksOn(FindForm())
                If b.Name = Title AndAlso b IsNot Me Then Join(b.Book)
            Next
            ResetView()
        End Sub

        Private Sub ResetView()
            mSheet = 1
            mSel.Clear()
            mSel.Add(New F1Rng(1, 1, 1, 1, 1))
            mRow = 1
            mCol = 1
            mColW.Clear()
            mRowH.Clear()
            Dim v As Integer() = Nothing
            If Not Book.Views.TryGetValue(1, v) Then v = Book.UsedView(1)
            mMinRow = v(0) : mMinCol = v(1) : mMaxRow = v(2) : mMaxCol = v(3)
            Redraw()
        End Sub

        ' The grid is painted once the program's message loop is idle, not after every change
        ' (DoEvents in a handler does not raise Idle).
        Friend Sub Redraw()
            If mRepaint AndAlso Not mPaintPending Then
                mPaintPending = True
                AddHandler Application.Idle, AddressOf PaintWhenIdle
            End If
        End Sub

        Private Sub PaintWhenIdle(ByVal sender As Object, ByVal e As EventArgs)
            RemoveHandler Application.Idle, AddressOf PaintWhenIdle
            mPaintPending = False
            If mRepaint Then Invalidate()
        End Sub

        ' After any change to the values (the workbook has dropped the results that depend on the
        ' changed cells): with AutoRecalc, every book sharing the workbook raises EndRecalc.
        Private Sub Changed()
            Modified = True
            If AutoRecalc Then Book.RaiseRecalc() Else Book.RedrawAll()
        End Sub

        Public Sub Recalc()
            Book.Ev.ClearAllCachedResultValues()
            Book.RaiseRecalc()
        End Sub

        Friend Sub FireEndRecalc()
            RaiseEvent EndRecalc(Me, EventArgs.Empty)
            Redraw()
        End Sub

        '----------------------------------------------------------------- sheet and selection

        Public Property Sheet As Integer
            Get
                Return mSheet
            End Get
            Set(ByVal value As Integer)
                If value < 1 Or value > Book.Wb.NumberOfSheets Then Err.Raise(20001, , "Invalid sheet number")
                mSheet = value
                Redraw()
            End Set
        End Property

        Private Sub SelectRanges(ByVal l As List(Of F1Rng))
            If l.Count = 0 Then Err.Raise(20002, , "Invalid reference")
            mSheet = l(0).S
            mSel = l
            mRow = l(0).R1
            mCol = l(0).C1
            Redraw()
        End Sub

        ' A1 references (with or without $, ranges, lists), a sheet-qualified reference (which makes
        ' that sheet active) or a defined name.
        Public Property Selection As String
            Get
                Dim s As New List(Of String)
                For Each r As F1Rng In mSel
                    s.Add(r.ToText(False))
                Next
                Return String.Join(",", s)
            End Get
            Set(ByVal value As String)
                SelectRanges(Book.ParseRefs(value, mSheet))
            End Set
        End Property

        Public Sub SetSelection(ByVal nRow1 As Integer, ByVal nCol1 As Integer, ByVal nRow2 As Integer, ByVal nCol2 As Integer)
            SelectRanges(New List(Of F1Rng) From {New F1Rng(mSheet, nRow1, nCol1, nRow2, nCol2)})
        End Sub

        Public Function get_SelectionEx(ByVal nSelection As Short) As F1RangeRef
            Dim r As F1Rng = mSel(nSelection)
            Return New F1RangeRef With {.StartRow = r.R1, .StartCol = r.C1, .EndRow = r.R2, .EndCol = r.C2}
        End Function

        Public ReadOnly Property SelStartRow As Integer
            Get
                Return mSel(0).R1
            End Get
        End Property

        Public ReadOnly Property SelEndRow As Integer
            Get
                Return mSel(0).R2
            End Get
        End Property

        Public ReadOnly Property SelStartCol As Integer
            Get
                Return mSel(0).C1
            End Get
        End Property

        Public ReadOnly Property SelEndCol As Integer
            Get
                Return mSel(0).C2
            End Get
        End Property

        ' The active cell moves; the selection stays when it holds the cell, else becomes the cell.
        Public Sub SetActiveCell(ByVal nRow As Integer, ByVal nCol As Integer)
            Dim r As F1Rng = mSel(0)
            If nRow < r.R1 Or nRow > r.R2 Or nCol < r.C1 Or nCol > r.C2 Then
                mSel = New List(Of F1Rng) From {New F1Rng(mSheet, nRow, nCol, nRow, nCol)}
            End If
            mRow = nRow
            mCol = nCol
            Redraw()
        End Sub

        Public Sub GetActiveCell(ByRef pRow As Integer, ByRef pCol As Integer)
            pRow = mRow
            pCol = mCol
        End Sub

        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(value, mCol)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(mRow, value)
            End Set
        End Property

        ''' <summary>
        ''' The body is empty, so the view does not move here. In the ActiveX control, this method
        ''' scrolls the sheet until the active cell is visible.
        ''' </summary>
        Public Sub ShowActiveCell()
        End Sub

        Public Property MinRow As Integer
            Get
                Return mMinRow
            End Get
            Set(ByVal value As Integer)
                mMinRow = value
                Redraw()
            End Set
        End Property

        Public Property MinCol As Integer
            Get
                Return mMinCol
            End Get
            Set(ByVal value As Integer)
                mMinCol = value
                Redraw()
            End Set
        End Property

        Public Property MaxRow As Integer
            Get
                Return mMaxRow
            End Get
            Set(ByVal value As Integer)
                mMaxRow = value
                Redraw()
            End Set
        End Property

        Public Property MaxCol As Integer
            Get
                Return mMaxCol
            End Get
            Set(ByVal value As Integer)
                mMaxCol = value
                Redraw()
            End Set
        End Property

        ' A name's reference text (sheet-qualified); "" when the name is not defined.
        Public Function get_DefinedName(ByVal Name As String) As String
            Dim s As String = Nothing
            If Book.Names.TryGetValue(Name, s) Then Return s
            If String.Equals(Name, "Print_Area", StringComparison.OrdinalIgnoreCase) AndAlso Book.PrintAreas.TryGetValue(mSheet, s) Then Return s
            Return ""
        End Function

        ' A reference without a sheet refers to the active sheet.
        Public Sub set_DefinedName(ByVal Name As String, ByVal value As String)
            Book.DefineName(Name, Book.RefsText(Book.ParseRefs(value, mSheet)))
            Book.Ev.ClearAllCachedResultValues()
        End Sub

        '----------------------------------------------------------------- values

        Public Function get_TextSRC(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer) As String
            Return Book.CellText(nSheet, nRow, nCol)
        End Function

        ' Text is stored as typed input would be, without formulas: a number when it reads as one.
        Public Sub set_TextSRC(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer, ByVal value As String)
            Book.PutInput(nSheet, nRow, nCol, value, False)
            Changed()
        End Sub

        Public Function get_TextRC(ByVal nRow As Integer, ByVal nCol As Integer) As String
            Return get_TextSRC(mSheet, nRow, nCol)
        End Function

        Public Sub set_TextRC(ByVal nRow As Integer, ByVal nCol As Integer, ByVal value As String)
            set_TextSRC(mSheet, nRow, nCol, value)
        End Sub

        Public Sub SetTextRC(ByVal nRow As Integer, ByVal nCol As Integer, ByVal value As String)
            set_TextRC(nRow, nCol, value)
        End Sub

        Public Function get_NumberRC(ByVal nRow As Integer, ByVal nCol As Integer) As Double
            Return Book.CellNumber(mSheet, nRow, nCol)
        End Function

        Public Sub set_NumberRC(ByVal nRow As Integer, ByVal nCol As Integer, ByVal value As Double)
            Book.PutNumber(mSheet, nRow, nCol, value)
            Changed()
        End Sub

        ' Entry reads back what would re-enter the cell: "=formula" or the raw value.
        Public Function get_EntryRC(ByVal nRow As Integer, ByVal nCol As Integer) As String
            Return Book.CellEntry(mSheet, nRow, nCol)
        End Function

        ' Entry is parsed like typed input: =formula, number, US m/d/yyyy date (to a serial), text.
        Public Sub set_EntryRC(ByVal nRow As Integer, ByVal nCol As Integer, ByVal value As String)
            Book.PutInput(mSheet, nRow, nCol, value, True)
            Changed()
        End Sub

        Public Property Entry As String
            Get
                Return get_EntryRC(mRow, mCol)
            End Get
            Set(ByVal value As String)
                set_EntryRC(mRow, mCol, value)
            End Set
        End Property

        Public Property CtlText As String
            Get
                Return get_TextRC(mRow, mCol)
            End Get
            Set(ByVal value As String)
                set_TextRC(mRow, mCol, value)
            End Set
        End Property

        ' The program reads Text as the active cell's text (as CtlText).
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Overrides Property Text As String
            Get
                If mBook Is Nothing Then Return ""
                Return CtlText
            End Get
            Set(ByVal value As String)
                If mBook IsNot Nothing Then CtlText = value
            End Set
        End Property

        Public Property Number As Double
            Get
                Return get_NumberRC(mRow, mCol)
            End Get
            Set(ByVal value As Double)
                set_NumberRC(mRow, mCol, value)
            End Set
        End Property

        ' ClearRange/EditClear: F1ClearTypeText clears values and formulas, the others whole cells.
        Public Sub ClearRange(ByVal nRow1 As Integer, ByVal nCol1 As Integer, ByVal nRow2 As Integer, ByVal nCol2 As Integer, ByVal ClearType As F1ClearTypeConstants)
            Book.Clear(New F1Rng(mSheet, nRow1, nCol1, nRow2, nCol2), ClearType <> F1ClearTypeConstants.F1ClearTypeText)
            Changed()
        End Sub

        Public Sub EditClear(ByVal ClearType As F1ClearTypeConstants)
            For Each r As F1Rng In mSel
                Book.Clear(r, ClearType <> F1ClearTypeConstants.F1ClearTypeText)
            Next
            Changed()
        End Sub

        ' Copy and paste of a block with formats; relative references in formulas move with it.
        Public Sub EditCopy()
            Dim r As F1Rng = mSel(0)
            ' The copied block is held in mClip, which is Shared. Any book in this process can
            ' therefore paste it, and nothing is placed on the system clipboard. The ActiveX
            ' control's EditCopy puts the selection on the Windows clipboard. Only the first range
            ' of the selection, mSel(0), is copied.
            mClip = New List(Of Object())
            For i As Integer = r.R1 To r.R2
                For j As Integer = r.C1 To r.C2
                    Dim c As NPOI.SS.UserModel.ICell = Book.GetCell(mSheet, i, j, False)
                    If c IsNot Nothing Then mClip.Add(New Object() {Book.Snap(c), i - r.R1, j - r.C1})
                Next
            Next
        End Sub

        Public Sub EditPaste()
            If mClip Is Nothing Then Exit Sub
            For Each o As Object() In mClip
                ' The block is pasted with its top-left corner at the active cell. Each snapshot's
                ' offset from the copied range's first row and column is added to mRow and mCol.
                Book.PasteSnap(o(0), mSheet, mRow + o(1), mCol + o(2))
            Next
            Changed()
        End Sub

        ' Searches the formatted text of the range (flag 2: the whole text must match) and raises Found.
        Public Sub Find(ByVal FindWhat As String, ByVal nSheet As Integer, ByVal nRow1 As Integer, ByVal nCol1 As Integer, ByVal nRow2 As Integer, ByVal nCol2 As Integer, ByVal Flags As Integer, ByRef pFound As Integer)
            pFound = 0
            For i As Integer = nRow1 To nRow2
                For j As Integer = nCol1 To nCol2
                    Dim t As String = Book.CellText(nSheet, i, j)
                    Dim p As Integer = InStr(1, t, FindWhat, CompareMethod.Text)
                    If p > 0 AndAlso ((Flags And 2) = 0 OrElse Len(t) = Len(FindWhat)) Then
                        pFound = p
                        RaiseEvent Found(Me, New DF1Events_FoundEvent(i, j))
                        Exit Sub
                    End If
                Next
            Next
        End Sub

        '----------------------------------------------------------------- column widths / row heights

        Private Function WKey(ByVal i As Integer) As Long
            Return CLng(mSheet) * 10000000L + i
        End Function

        Friend Function ColTwips(ByVal nSheet As Integer, ByVal nCol As Integer) As Integer
            Dim w As Integer
            If mColW.TryGetValue(CLng(nSheet) * 10000000L + nCol, w) Then Return w
            Return Book.ColTwips(nSheet, nCol)
        End Function

        Friend Function RowTwips(ByVal nSheet As Integer, ByVal nRow As Integer) As Integer
            Dim h As Integer
            If mRowH.TryGetValue(CLng(nSheet) * 10000000L + nRow, h) Then Return h
            Return Book.RowTwips(nSheet, nRow)
        End Function

        Public Function get_ColWidthTwips(ByVal nCol As Integer) As Integer
            Return ColTwips(mSheet, nCol)
        End Function

        Public Sub set_ColWidthTwips(ByVal nCol As Integer, ByVal value As Integer)
            mColW(WKey(nCol)) = value
            Redraw()
        End Sub

        Public Sub SetColWidthTwips(ByVal nCol1 As Integer, ByVal nCol2 As Integer, ByVal nWidth As Integer, ByVal bDefColWidth As Boolean)
            For c As Integer = nCol1 To nCol2
                set_ColWidthTwips(c, nWidth)
            Next
        End Sub

        ' In twips with F1ColWidthUnitsTwips, else in 1/256 of a character.
        Public Function get_ColWidth(ByVal nCol As Integer) As Integer
            If ColWidthUnits = F1ColWidthUnitsConstants.F1ColWidthUnitsTwips Then Return get_ColWidthTwips(nCol)
            Return CInt(get_ColWidthTwips(nCol) * 256 / F1BookData.TwipsPerChar)
        End Function

        Public Sub set_ColWidth(ByVal nCol As Integer, ByVal value As Integer)
            If ColWidthUnits = F1ColWidthUnitsConstants.F1ColWidthUnitsTwips Then set_ColWidthTwips(nCol, value) Else set_ColWidthTwips(nCol, CInt(value * F1BookData.TwipsPerChar / 256))
        End Sub

        Public Function get_RowHeight(ByVal nRow As Integer) As Integer
            Return RowTwips(mSheet, nRow)
        End Function

        Public Sub set_RowHeight(ByVal nRow As Integer, ByVal value As Integer)
            mRowH(WKey(nRow)) = value
            Redraw()
        End Sub

        ' Widest text of the columns (nRow1 = -1: all rows).
        Public Sub SetColWidthAuto(ByVal nRow1 As Integer, ByVal nCol1 As Integer, ByVal nRow2 As Integer, ByVal nCol2 As Integer, ByVal bSetDefaults As Boolean)
            If nRow1 < 1 Then nRow1 = 1 : nRow2 = Book.Sh(mSheet).LastRowNum + 1
            For c As Integer = nCol1 To nCol2
                Dim w As Integer = 0
                For r As Integer = nRow1 To nRow2
                    Dim t As String = Book.CellText(mSheet, r, c)
                    If t <> "" Then w = Math.Max(w, TextRenderer.MeasureText(t, CellFont(Book.ReadFormat(mSheet, r, c), 1)).Width * 15 + 60)
                Next
                If w > 0 Then set_ColWidthTwips(c, w)
            Next
        End Sub

        ' Tallest text of the rows, at least the sheet's default height.
        Public Sub SetRowHeightAuto(ByVal nRow1 As Integer, ByVal nCol1 As Integer, ByVal nRow2 As Integer, ByVal nCol2 As Integer, ByVal bSetDefaults As Boolean)
            For r As Integer = nRow1 To nRow2
                Dim h As Integer = Book.Sh(mSheet).DefaultRowHeight
                For c As Integer = nCol1 To nCol2
                    Dim t As String = Book.CellText(mSheet, r, c)
                    If t <> "" Then
                        Dim f As F1CellFormat = Book.ReadFormat(mSheet, r, c)
                        Dim fl As TextFormatFlags = If(CBool(f.GetV("WordWrap")), TextFormatFlags.WordBreak, TextFormatFlags.Default)
                        h = Math.Max(h, TextRenderer.MeasureText(t, CellFont(f, 1), New Size(ColTwips(mSheet, c) \ 15, 0), fl).Height * 15 + 30)
                    End If
                Next
                set_RowHeight(r, h)
            Next
        End Sub

        '----------------------------------------------------------------- formats on the selection

        Public Function CreateNewCellFormat() As F1CellFormat
            Return New F1CellFormat
        End Function

        ' The format read carries every property of the cell: SetCellFormat applies them all.
        Public Function GetCellFormat() As F1CellFormat
            GetCellFormat = Book.ReadFormat(mSheet, mSel(0).R1, mSel(0).C1)
            GetCellFormat.Changed.AddRange(GetCellFormat.V.Keys)
        End Function

        Public Sub SetCellFormat(ByVal pCellFormat As F1CellFormat)
            For Each r As F1Rng In mSel
                Book.ApplyFormat(r, pCellFormat)
            Next
            Book.RedrawAll()
        End Sub

        Public Sub GetPattern(ByRef pPattern As Short, ByRef pcrFG As UInteger, ByRef pcrBG As UInteger)
            Dim f As F1CellFormat = GetCellFormat()
            pPattern = f.PatternStyle
            pcrFG = f.PatternFG
            pcrBG = f.PatternBG
        End Sub

        Public Sub GetBorder(ByRef pLeft As Short, ByRef pRight As Short, ByRef pTop As Short, ByRef pBottom As Short, ByRef pShade As Short, ByRef pcrLeft As UInteger, ByRef pcrRight As UInteger, ByRef pcrTop As UInteger, ByRef pcrBottom As UInteger)
            Dim f As F1CellFormat = GetCellFormat()
            pLeft = f.GetV("B1") : pRight = f.GetV("B2") : pTop = f.GetV("B3") : pBottom = f.GetV("B4")
            pShade = 0
            pcrLeft = CUInt(f.GetV("C1")) : pcrRight = CUInt(f.GetV("C2")) : pcrTop = CUInt(f.GetV("C3")) : pcrBottom = CUInt(f.GetV("C4"))
        End Sub

        ' Styles: -1 leaves a side as it is. Outline draws the edges of the selection.
        Public Sub SetBorder(ByVal nOutline As Short, ByVal nLeft As Short, ByVal nRight As Short, ByVal nTop As Short, ByVal nBottom As Short, ByVal nShade As Short, ByVal crOutline As UInteger, ByVal crLeft As UInteger, ByVal crRight As UInteger, ByVal crTop As UInteger, ByVal crBottom As UInteger)
            Dim f As New F1CellFormat
            Dim st As Short() = {nOutline, nLeft, nRight, nTop, nBottom}
            Dim cr As UInteger() = {crOutline, crLeft, crRight, crTop, crBottom}
            For i As Integer = 0 To 4
                If st(i) >= 0 Then
                    f.SetV("B" & i, st(i))
                    f.SetV("C" & i, CInt(cr(i)))
                End If
            Next
            SetCellFormat(f)
        End Sub

        Public Sub SetProtection(ByVal bLocked As Boolean, ByVal bHidden As Boolean)
            Dim f As New F1CellFormat
            f.SetV("Locked", bLocked)
            f.SetV("Hidden", bHidden)
            SetCellFormat(f)
        End Sub

        Public Sub FormatMdyy()
            Dim f As New F1CellFormat
            f.SetV("NumFmt", "m/d/yy")
            SetCellFormat(f)
        End Sub

        '----------------------------------------------------------------- printing settings

        ' A reference without a sheet refers to the active sheet.
        Public Property PrintArea As String
            Get
                Return mPrintArea
            End Get
            Set(ByVal value As String)
                mPrintArea = Book.RefsText(Book.ParseRefs(value, mSheet))
            End Set
        End Property

        Public Sub SetPrintAreaFromSelection()
            mPrintArea = Book.RefsText(mSel)
        End Sub

        Public Sub SetPrintTitlesFromSelection()
            mTitles = mSel(0)
        End Sub

        Public Sub SetPrintScale(ByVal nScale As Integer, ByVal bFitToPage As Boolean, ByVal nVPages As Integer, ByVal nHPages As Integer)
            PrintScale = nScale
            PrintScaleFitToPage = bFitToPage
            ' nHPages is ignored here. The fitted scale is always taken from a single page width,
            ' and only nVPages sets how many pages tall the fitted area may be. The ActiveX
            ' control fits the print area to nHPages pages wide as well as nVPages pages tall.
            mPrintPagesTall = Math.Max(1, nVPages)
        End Sub

    End Class

End Namespace
