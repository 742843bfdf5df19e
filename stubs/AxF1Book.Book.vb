' Stand-in for the ActiveX spreadsheet control AxVCF150.AxF1Book: the workbook behind one or more
' controls (NPOI XSSF), read from the plain text template form (*.PTD) described in the README.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.Text.RegularExpressions
Imports NPOI.SS.Formula
Imports NPOI.SS.Formula.PTG
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.XSSF.UserModel.Extensions
Imports VCF150

Namespace AxVCF150

    ''' <summary>A rectangle of cells on sheet S (1-based, as the control's API).</summary>
    Friend Class F1Rng
        Public S, R1, C1, R2, C2 As Integer
        Public Sub New(ByVal s As Integer, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            Me.S = s
            Me.R1 = Math.Min(r1, r2) : Me.R2 = Math.Max(r1, r2)
            Me.C1 = Math.Min(c1, c2) : Me.C2 = Math.Max(c1, c2)
        End Sub

        Public Function ToText(ByVal bAbsolute As Boolean) As String
            Dim d As String = If(bAbsolute, "$", "")
            Dim t As String = d & ColName(C1) & d & R1
            If R2 <> R1 Or C2 <> C1 Then t &= ":" & d & ColName(C2) & d & R2
            Return t
        End Function

        Public Shared Function ColName(ByVal c As Integer) As String
            Dim s As String = ""
            Do While c > 0
                s = Chr(65 + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            Loop
            Return s
        End Function

        Public Shared Function ColNum(ByVal s As String) As Integer
            Dim n As Integer = 0
            For Each ch As Char In s.ToUpperInvariant()
                n = n * 26 + AscW(ch) - 64
            Next
            Return n
        End Function
    End Class

    Friend Class F1BookData
        Public Const TwipsPerChar As Double = 105  ' one character of column width (7 pixels)
        Private Shared ReadOnly US As New CultureInfo("en-US")
        Private Shared ReadOnly RefRx As New Regex("^\$?([A-Za-z]{1,3})\$?(\d+)(?::\$?([A-Za-z]{1,3})\$?(\d+))?$")
        Private Shared ReadOnly DateRx As New Regex("^\s*(\d{1,2})/(\d{1,2})/(\d{2}|\d{4})\s*$")
        Private Shared NextSerial As Integer

        Public Wb As XSSFWorkbook
        Public Ev As IFormulaEvaluator
        Public Fmt As New DataFormatter(US)
        Public Path As String
        Public Serial As Integer
        Public Members As New List(Of AxF1BookBase)
        Public Names As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public PrintAreas As New Dictionary(Of Integer, String)
        Public Views As New Dictionary(Of Integer, Integer())
        Private Styles As New Dictionary(Of String, ICellStyle)
        Private Fonts As New Dictionary(Of String, IFont)
        Private Reads As New Dictionary(Of Short, F1CellFormat)
        Public InRecalc As Boolean
        Private Pending As Boolean

        ' sPath "" gives an empty book of one sheet.
        Public Sub New(ByVal sPath As String)
            NextSerial += 1
            Serial = NextSerial
            Path = sPath
            Wb = New XSSFWorkbook()
            Dim f As IFont = Wb.GetFontAt(0)
            f.FontName = "Arial"
            f.FontHeightInPoints = 10
            Ev = Wb.GetCreationHelper().CreateFormulaEvaluator()
            If sPath = "" Then AddSheet("Sheet1") Else Load(sPath)
        End Sub

        Private Sub AddSheet(ByVal sName As String)
            Wb.CreateSheet(sName).DefaultRowHeight = 255
        End Sub

        Public Function Sh(ByVal nSheet As Integer) As ISheet
            Return Wb.GetSheetAt(nSheet - 1)
        End Function

        '------------------------------------------------------------- recalc notification

        ' Raises EndRecalc on every control sharing the workbook; a change made by a handler
        ' meanwhile gives one more round instead of a nested one.
        Public Sub RaiseRecalc()
            If InRecalc Then Pending = True : Exit Sub
            InRecalc = True
            Try
                Do
                    Pending = False
                    For Each m As AxF1BookBase In Members.ToArray()
                        m.FireEndRecalc()
                    Next
                Loop While Pending
            Finally
                InRecalc = False
            End Try
        End Sub

        Public Sub RedrawAll()
            For Each m As AxF1BookBase In Members.ToArray()
                m.Redraw()
            Next
        End Sub

        '------------------------------------------------------------- the text template form

        Private Sub Load(ByVal sPath As String)
            Dim lines As String() = IO.File.ReadAllLines(sPath, Text.Encoding.UTF8)
            For pass As Integer = 1 To 3
                Dim cur As Integer = 1
                Dim nSheets As Integer = 0
                For n As Integer = 0 To lines.Length - 1
                    Dim ln As String = lines(n).TrimEnd(ChrW(13))
                    If ln.Trim() = "" OrElse ln.StartsWith("#") Then Continue For
                    Dim f As String() = ln.Split(ControlChars.Tab)
                    Try
                        If f(0) = "SHEET" Then
                            nSheets += 1
                            cur = nSheets
                            If pass = 1 Then AddSheet(f(1))
                        ElseIf pass = 1 Then
                        ElseIf f(0) = "NAME" Then
                            If pass = 2 Then DefineName(f(1), RefsText(ParseRefs(f(2), cur)))
                        ElseIf pass = 2 Then
                        ElseIf f(0) = "COLW" Then
                            Dim a As String() = f(1).Split(":"c)
                            For c As Integer = F1Rng.ColNum(a(0)) To F1Rng.ColNum(a(a.Length - 1))
                                Sh(cur).SetColumnWidth(c - 1, CInt(Val(f(2)) * 256 / TwipsPerChar))
                            Next
                        ElseIf f(0) = "ROWH" Then
                            Dim a As String() = f(1).Split(":"c)
                            For r As Integer = CInt(a(0)) To CInt(a(a.Length - 1))
                                GetRow(cur, r, True).Height = CShort(Val(f(2)))
                            Next
                        ElseIf f(0) = "FMT" Then
                            Dim fm As New F1CellFormat
                            For Each kv As String In f(2).Split(";"c)
                                Dim p As Integer = kv.IndexOf("="c)
                                If p > 0 Then PtdFormat(fm, kv.Substring(0, p).Trim().ToLowerInvariant(), kv.Substring(p + 1).Trim())
                            Next
                            For Each r As F1Rng In ParseRefs(f(1), cur)
                                ApplyFormat(r, fm)
                            Next
                        ElseIf f(0) = "PRINTAREA" Then
                            PrintAreas(cur) = RefsText(ParseRefs(f(1), cur))
                        ElseIf f(0) = "VIEW" Then
                            Views(cur) = Array.ConvertAll(f(1).Split(":"c), Function(x) CInt(x))
                        Else
                            ' A cell or a range; a formula's relative references shift over the range.
                            Dim sContent As String = String.Join(ControlChars.Tab, f, 1, f.Length - 1)
                            For Each r As F1Rng In ParseRefs(f(0), cur)
                                For i As Integer = r.R1 To r.R2
                                    For j As Integer = r.C1 To r.C2
                                        If sContent.StartsWith("=") Then
                                            PutInput(r.S, i, j, "=" & ShiftFormula(sContent.Substring(1), r.S, i - r.R1, j - r.C1), True)
                                        Else
                                            PutInput(r.S, i, j, sContent, True)
                                        End If
                                    Next
                                Next
                            Next
                        End If
                    Catch ex As Exception
                        Throw New Exception(sPath & " line " & (n + 1) & ": " & ex.Message, ex)
                    End Try
                Next
            Next
            If Wb.NumberOfSheets = 0 Then AddSheet("Sheet1")
        End Sub

        Private Shared Sub PtdFormat(ByVal fm As F1CellFormat, ByVal k As String, ByVal v As String)
            Select Case k
                Case "num" : fm.SetV("NumFmt", v)
                Case "bg" : fm.SetV("PatternStyle", CShort(1)) : fm.SetV("PatternFG", Hex2Ole(v)) : fm.SetV("PatternBG", Hex2Ole(v))
                Case "fg" : fm.SetV("FontColor", Hex2Ole(v))
                Case "font" : fm.SetV("FontName", v)
                Case "size" : fm.SetV("FontSize", CShort(Val(v)))
                Case "bold" : fm.SetV("FontBold", v = "1")
                Case "underline" : fm.SetV("FontUnderline", v = "1")
                Case "align" : fm.SetV("AlignHorizontal", Array.IndexOf(New String() {"general", "left", "center", "right", "", "", "centeracross"}, v.ToLowerInvariant()))
                Case "wrap" : fm.SetV("WordWrap", v = "1")
                Case "locked" : fm.SetV("Locked", v = "1")
                Case "hidden" : fm.SetV("Hidden", v = "1")
                Case "border"
                    For i As Integer = 1 To 4
                        fm.SetV("B" & i, CShort(If(v = "medium", 2, 1)))
                        fm.SetV("C" & i, 0)
                    Next
                Case Else : Throw New Exception("unknown format key " & k)
            End Select
        End Sub

        Private Shared Function Hex2Ole(ByVal v As String) As Integer
            Dim n As Integer = Convert.ToInt32(v, 16)
            Return ((n >> 16) And 255) Or (n And &HFF00) Or ((n And 255) << 16)
        End Function

        '------------------------------------------------------------- references and names

        ' "A1", "$A$1:$B$2", "Sheet 3!A1", "'My Sheet'!A1:B2", lists with commas, or a defined name.
        ' A part without a sheet is on the sheet of the part before it (the first: nSheet).
        Public Function ParseRefs(ByVal sText As String, ByVal nSheet As Integer) As List(Of F1Rng)
            Dim l As New List(Of F1Rng)
            Dim s As String = If(sText, "").Trim()
            Dim sName As String = Nothing
            If Names.TryGetValue(s, sName) Then Return ParseRefs(sName, nSheet)
            For Each part As String In SplitList(s)
                part = part.Trim()
                Dim p As Integer = part.LastIndexOf("!"c)
                If p >= 0 Then
                    Dim sh As String = part.Substring(0, p)
                    If sh.StartsWith("'") Then sh = sh.Substring(1, sh.Length - 2).Replace("''", "'")
                    nSheet = Wb.GetSheetIndex(sh) + 1
                    If nSheet < 1 Then Throw New ArgumentException("No sheet " & sh)
                    part = part.Substring(p + 1)
                End If
                Dim m As Match = RefRx.Match(part)
                If Not m.Success Then Throw New ArgumentException("Invalid reference: " & sText)
                Dim r1 As Integer = CInt(m.Groups(2).Value), c1 As Integer = F1Rng.ColNum(m.Groups(1).Value)
                If m.Groups(3).Success Then
                    l.Add(New F1Rng(nSheet, r1, c1, CInt(m.Groups(4).Value), F1Rng.ColNum(m.Groups(3).Value)))
                Else
                    l.Add(New F1Rng(nSheet, r1, c1, r1, c1))
                End If
            Next
            If l.Count = 0 Then Throw New ArgumentException("Invalid reference: " & sText)
            Return l
        End Function

        Private Shared Function SplitList(ByVal s As String) As List(Of String)
            Dim l As New List(Of String)
            Dim q As Boolean = False, st As Integer = 0
            For i As Integer = 0 To s.Length - 1
                If s(i) = "'"c Then q = Not q
                If s(i) = ","c And Not q Then l.Add(s.Substring(st, i - st)) : st = i + 1
            Next
            If s.Length > 0 Then l.Add(s.Substring(st))
            Return l
        End Function

        ' Sheet-qualified absolute text, e.g. Sheet3!$A$1:$R$42.
        Public Function RefsText(ByVal l As List(Of F1Rng)) As String
            Dim t As New List(Of String)
            For Each r As F1Rng In l
                Dim sh As String = Wb.GetSheetName(r.S - 1)
                If Not Regex.IsMatch(sh, "^[A-Za-z_][A-Za-z0-9_.]*$") Then sh = "'" & sh.Replace("'", "''") & "'"
                t.Add(sh & "!" & r.ToText(True))
            Next
            Return String.Join(",", t)
        End Function

        ' The name is kept for Selection/DefinedName; NPOI gets it too for formulas (a name NPOI
        ' refuses is then usable only through the control).
        Public Sub DefineName(ByVal sName As String, ByVal sRef As String)
            Names(sName) = sRef
            Try
                Dim n As IName = Wb.GetName(sName)
                If n Is Nothing Then
                    n = Wb.CreateName()
                    n.NameName = sName
                End If
                n.RefersToFormula = sRef
            Catch
            End Try
        End Sub

        ' Moves the relative references of a formula by dr rows and dc columns.
        Public Function ShiftFormula(ByVal f As String, ByVal nSheet As Integer, ByVal dr As Integer, ByVal dc As Integer) As String
            If dr = 0 And dc = 0 Then Return f
            Dim ewb As XSSFEvaluationWorkbook = XSSFEvaluationWorkbook.Create(Wb)
            Dim ptgs As Ptg() = FormulaParser.Parse(f, ewb, FormulaType.Cell, nSheet - 1)
            For Each p As Ptg In ptgs
                If TypeOf p Is RefPtgBase Then
                    Dim q As RefPtgBase = p
                    If q.IsRowRelative Then q.Row += dr
                    If q.IsColRelative Then q.Column += dc
                ElseIf TypeOf p Is AreaPtgBase Then
                    Dim a As AreaPtgBase = p
                    If a.IsFirstRowRelative Then a.FirstRow += dr
                    If a.IsLastRowRelative Then a.LastRow += dr
                    If a.IsFirstColRelative Then a.FirstColumn += dc
                    If a.IsLastColRelative Then a.LastColumn += dc
                End If
            Next
            Return FormulaRenderer.ToFormulaString(ewb, ptgs)
        End Function

        '------------------------------------------------------------- cells

        Public Function GetRow(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal bCreate As Boolean) As IRow
            Dim r As IRow = Sh(nSheet).GetRow(nRow - 1)
            If r Is Nothing And bCreate Then r = Sh(nSheet).CreateRow(nRow - 1)
            Return r
        End Function

        Public Function GetCell(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer, ByVal bCreate As Boolean) As ICell
            Dim r As IRow = GetRow(nSheet, nRow, bCreate)
            If r Is Nothing Then Return Nothing
            Dim c As ICell = r.GetCell(nCol - 1)
            If c Is Nothing And bCreate Then c = r.CreateCell(nCol - 1)
            Return c
        End Function

        ' The cell ready for a new value: a formula is dropped (the style stays). The cell stays the
        ' same object, as the evaluator knows it by that.
        Private Function CellForValue(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer) As ICell
            Dim c As ICell = GetCell(nSheet, nRow, nCol, True)
            If c.CellType = CellType.Formula Then c.SetCellType(CellType.Blank)
            Return c
        End Function

        ' Tells the evaluator that a cell changed: only the results that depend on it are dropped.
        Private Sub Touch(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer)
            Ev.NotifyUpdateCell(GetCell(nSheet, nRow, nCol, True))
        End Sub

        ' Typed input (bEntry) or text: "" blank, =formula and 'text and m/d/yyyy dates only as typed
        ' input, a number when the text reads as one, else text.
        Public Sub PutInput(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer, ByVal sText As String, ByVal bEntry As Boolean)
            If sText Is Nothing Then sText = ""
            Dim d As Double
            If bEntry AndAlso sText.StartsWith("=") AndAlso sText.Length > 1 Then
                GetCell(nSheet, nRow, nCol, True).SetCellFormula(sText.Substring(1))
            ElseIf bEntry AndAlso sText.StartsWith("'") Then
                CellForValue(nSheet, nRow, nCol).SetCellValue(sText.Substring(1))
            ElseIf sText = "" Then
                CellForValue(nSheet, nRow, nCol).SetCellType(CellType.Blank)
            ElseIf IsNum(sText, d) Then
                CellForValue(nSheet, nRow, nCol).SetCellValue(d)
            ElseIf bEntry AndAlso DateRx.IsMatch(sText) Then
                Dim m As Match = DateRx.Match(sText)
                Dim y As Integer = CInt(m.Groups(3).Value)
                If y < 100 Then y += If(y < 30, 2000, 1900)
                CellForValue(nSheet, nRow, nCol).SetCellValue(New DateTime(y, CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)).ToOADate())
            Else
                CellForValue(nSheet, nRow, nCol).SetCellValue(sText)
            End If
            Touch(nSheet, nRow, nCol)
        End Sub

        Private Shared Function IsNum(ByVal s As String, ByRef d As Double) As Boolean
            Return Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) AndAlso Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d)
        End Function

        Public Sub PutNumber(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer, ByVal d As Double)
            CellForValue(nSheet, nRow, nCol).SetCellValue(d)
            Touch(nSheet, nRow, nCol)
        End Sub

        ' The formatted text of a cell (formula results evaluated), as the grid shows it.
        Public Function CellText(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer) As String
            Dim c As ICell = GetCell(nSheet, nRow, nCol, False)
            If c Is Nothing Then Return ""
            Try
                Return Fmt.FormatCellValue(c, Ev)
            Catch ex As Exception
                Return "#VALUE!"
            End Try
        End Function

        Public Function CellNumber(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer) As Double
            Dim c As ICell = GetCell(nSheet, nRow, nCol, False)
            Dim d As Double = 0
            If c Is Nothing Then Return 0
            Select Case c.CellType
                Case CellType.Numeric : Return c.NumericCellValue
                Case CellType.String : IsNum(c.StringCellValue, d)
                Case CellType.Boolean : If c.BooleanCellValue Then d = 1
                Case CellType.Formula
                    Dim v As CellValue = Ev.Evaluate(c)
                    If v.CellType = CellType.Numeric Then d = v.NumberValue
                    If v.CellType = CellType.String Then IsNum(v.StringValue, d)
                    If v.CellType = CellType.Boolean AndAlso v.BooleanValue Then d = 1
            End Select
            Return d
        End Function

        Public Function CellEntry(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer) As String
            Dim c As ICell = GetCell(nSheet, nRow, nCol, False)
            If c Is Nothing Then Return ""
            Select Case c.CellType
                Case CellType.Formula : Return "=" & c.CellFormula
                Case CellType.Numeric
                    ' A date cell re-enters as the date typed, not as its serial number.
                    If DateUtil.IsCellDateFormatted(c) Then Return DateTime.FromOADate(c.NumericCellValue).ToString("M/d/yyyy", CultureInfo.InvariantCulture)
                    Return c.NumericCellValue.ToString(CultureInfo.InvariantCulture)
                Case CellType.String : Return c.StringCellValue
                Case CellType.Boolean : Return If(c.BooleanCellValue, "TRUE", "FALSE")
            End Select
            Return ""
        End Function

        ' A copy of a cell for EditCopy/EditPaste: {entry, style, row, column}.
        Public Function Snap(ByVal c As ICell) As Object()
            Dim t As Object = Nothing
            Select Case c.CellType
                Case CellType.Formula : t = "=" & c.CellFormula
                Case CellType.Numeric : t = c.NumericCellValue
                Case CellType.String : t = c.StringCellValue
                Case CellType.Boolean : t = c.BooleanCellValue
            End Select
            Return New Object() {t, c.CellStyle, c.RowIndex + 1, c.ColumnIndex + 1}
        End Function

        Public Sub PasteSnap(ByVal o As Object(), ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer)
            Dim t As Object = o(0)
            If TypeOf t Is String AndAlso CStr(t).StartsWith("=") Then
                GetCell(nSheet, nRow, nCol, True).SetCellFormula(ShiftFormula(CStr(t).Substring(1), nSheet, nRow - o(2), nCol - o(3)))
            ElseIf t Is Nothing Then
                CellForValue(nSheet, nRow, nCol).SetCellType(CellType.Blank)
            ElseIf TypeOf t Is Double Then
                CellForValue(nSheet, nRow, nCol).SetCellValue(CDbl(t))
            ElseIf TypeOf t Is Boolean Then
                CellForValue(nSheet, nRow, nCol).SetCellValue(CBool(t))
            Else
                CellForValue(nSheet, nRow, nCol).SetCellValue(CStr(t))
            End If
            GetCell(nSheet, nRow, nCol, True).CellStyle = o(1)
            Touch(nSheet, nRow, nCol)
        End Sub

        ' Values only (bAll False) or whole cells.
        Public Sub Clear(ByVal rg As F1Rng, ByVal bAll As Boolean)
            For i As Integer = rg.R1 To rg.R2
                Dim r As IRow = GetRow(rg.S, i, False)
                If r Is Nothing Then Continue For
                For Each c As ICell In r.Cells.ToArray()
                    If c.ColumnIndex + 1 >= rg.C1 And c.ColumnIndex + 1 <= rg.C2 Then
                        If bAll Then
                            r.RemoveCell(c)
                        Else
                            CellForValue(rg.S, i, c.ColumnIndex + 1).SetCellType(CellType.Blank)
                            Touch(rg.S, i, c.ColumnIndex + 1)
                        End If
                    End If
                Next
            Next
            ' Removed cells: the evaluator forgets everything.
            If bAll Then Ev.ClearAllCachedResultValues()
        End Sub

        '------------------------------------------------------------- geometry

        Public Function ColTwips(ByVal nSheet As Integer, ByVal nCol As Integer) As Integer
            Return CInt(Sh(nSheet).GetColumnWidth(nCol - 1) * TwipsPerChar / 256)
        End Function

        Public Function RowTwips(ByVal nSheet As Integer, ByVal nRow As Integer) As Integer
            Dim r As IRow = GetRow(nSheet, nRow, False)
            If r Is Nothing Then Return Sh(nSheet).DefaultRowHeight
            Return r.Height
        End Function

        ' MinRow, MinCol, MaxRow, MaxCol of the cells in use.
        Public Function UsedView(ByVal nSheet As Integer) As Integer()
            Dim mr As Integer = 1, mc As Integer = 1
            For Each r As IRow In Sh(nSheet)
                mr = Math.Max(mr, r.RowNum + 1)
                mc = Math.Max(mc, r.LastCellNum)
            Next
            Return New Integer() {1, 1, mr, mc}
        End Function

        '------------------------------------------------------------- formats

        ' The full format of a cell (all properties, none marked as set).
        Public Function ReadFormat(ByVal nSheet As Integer, ByVal nRow As Integer, ByVal nCol As Integer) As F1CellFormat
            Dim c As ICell = GetCell(nSheet, nRow, nCol, False)
            Dim st As XSSFCellStyle = If(c Is Nothing, Wb.GetCellStyleAt(0), c.CellStyle)
            Dim f As F1CellFormat = Nothing
            If Not Reads.TryGetValue(st.Index, f) Then
                f = New F1CellFormat
                Dim fn As XSSFFont = st.GetFont()
                f.V("NumFmt") = st.GetDataFormatString()
                f.V("FontName") = fn.FontName
                f.V("FontSize") = CShort(Math.Round(fn.FontHeightInPoints))
                f.V("FontBold") = fn.IsBold
                f.V("FontUnderline") = fn.Underline <> FontUnderlineType.None
                f.V("FontColor") = Ole(fn.GetXSSFColor(), 0)
                f.V("PatternStyle") = CShort(st.FillPattern)
                f.V("PatternFG") = Ole(st.FillForegroundXSSFColor, 0)
                f.V("PatternBG") = Ole(st.FillBackgroundXSSFColor, &HFFFFFF)
                f.V("AlignHorizontal") = CInt(st.Alignment)
                f.V("WordWrap") = st.WrapText
                f.V("Locked") = st.IsLocked
                f.V("Hidden") = st.IsHidden
                Dim sides As BorderSide() = {BorderSide.LEFT, BorderSide.RIGHT, BorderSide.TOP, BorderSide.BOTTOM}
                Dim bs As BorderStyle() = {st.BorderLeft, st.BorderRight, st.BorderTop, st.BorderBottom}
                For i As Integer = 1 To 4
                    f.V("B" & i) = CShort(bs(i - 1))
                    f.V("C" & i) = Ole(st.GetBorderColor(sides(i - 1)), 0)
                Next
                Reads(st.Index) = f
            End If
            Dim g As New F1CellFormat
            g.V = New Dictionary(Of String, Object)(f.V)
            Return g
        End Function

        Private Shared Function Ole(ByVal c As XSSFColor, ByVal nDefault As Integer) As Integer
            If c Is Nothing Then Return nDefault
            Dim b As Byte() = Nothing
            Try
                b = c.RGB
            Catch
            End Try
            If b Is Nothing OrElse b.Length < 3 Then Return nDefault
            Dim k As Integer = b.Length - 3
            Return b(k) Or (CInt(b(k + 1)) << 8) Or (CInt(b(k + 2)) << 16)
        End Function

        Private Shared Function XColor(ByVal nOle As Integer) As XSSFColor
            Return New XSSFColor(New Byte() {CByte(nOle And 255), CByte((nOle >> 8) And 255), CByte((nOle >> 16) And 255)})
        End Function

        ' Applies the properties set in fm to every cell of the range; the outline (B0/C0) goes to
        ' the range's edges.
        Public Sub ApplyFormat(ByVal rg As F1Rng, ByVal fm As F1CellFormat)
            Dim memo As New Dictionary(Of String, ICellStyle)
            For i As Integer = rg.R1 To rg.R2
                For j As Integer = rg.C1 To rg.C2
                    Dim ch As New List(Of String)(fm.Changed)
                    Dim vals As New Dictionary(Of String, Object)(fm.V)
                    If ch.Remove("B0") Then
                        Dim edge As Boolean() = {False, j = rg.C1, j = rg.C2, i = rg.R1, i = rg.R2}
                        For e As Integer = 1 To 4
                            If edge(e) Then
                                vals("B" & e) = fm.V("B0") : vals("C" & e) = fm.GetV("C0")
                                If fm.GetV("C0") Is Nothing Then vals("C" & e) = 0
                                ch.Add("B" & e) : ch.Add("C" & e)
                            End If
                        Next
                    End If
                    ch.Remove("C0")
                    Dim c As ICell = GetCell(rg.S, i, j, True)
                    Dim key As String = c.CellStyle.Index & "|" & (i = rg.R1) & (i = rg.R2) & (j = rg.C1) & (j = rg.C2)
                    Dim st As ICellStyle = Nothing
                    If Not memo.TryGetValue(key, st) Then
                        Dim f As F1CellFormat = ReadFormat(rg.S, i, j)
                        For Each k As String In ch
                            f.V(k) = vals(k)
                        Next
                        st = StyleFor(f)
                        memo(key) = st
                    End If
                    c.CellStyle = st
                Next
            Next
        End Sub

        ' One style per distinct format.
        Private Function StyleFor(ByVal f As F1CellFormat) As ICellStyle
            Dim key As String = String.Join("|", Array.ConvertAll(F1CellFormat.Keys, Function(k) CStr(f.GetV(k))))
            Dim st As XSSFCellStyle = Nothing
            If Styles.TryGetValue(key, st) Then Return st
            st = Wb.CreateCellStyle()
            st.DataFormat = Wb.CreateDataFormat().GetFormat(CStr(f.GetV("NumFmt")))
            Dim fk As String = f.GetV("FontName") & "|" & f.GetV("FontSize") & "|" & f.GetV("FontBold") & "|" & f.GetV("FontUnderline") & "|" & f.GetV("FontColor")
            Dim fn As XSSFFont = Nothing
            If Not Fonts.TryGetValue(fk, fn) Then
                fn = Wb.CreateFont()
                fn.FontName = f.GetV("FontName")
                fn.FontHeightInPoints = CDbl(f.GetV("FontSize"))
                fn.IsBold = f.GetV("FontBold")
                fn.Underline = If(CBool(f.GetV("FontUnderline")), FontUnderlineType.Single, FontUnderlineType.None)
                fn.SetColor(XColor(f.GetV("FontColor")))
                Fonts(fk) = fn
            End If
            st.SetFont(fn)
            st.FillPattern = CType(CInt(f.GetV("PatternStyle")), FillPattern)
            st.SetFillForegroundColor(XColor(f.GetV("PatternFG")))
            st.SetFillBackgroundColor(XColor(f.GetV("PatternBG")))
            st.Alignment = CType(CInt(f.GetV("AlignHorizontal")), HorizontalAlignment)
            st.WrapText = f.GetV("WordWrap")
            st.IsLocked = f.GetV("Locked")
            st.IsHidden = f.GetV("Hidden")
            st.BorderLeft = CType(CInt(f.GetV("B1")), BorderStyle)
            st.BorderRight = CType(CInt(f.GetV("B2")), BorderStyle)
            st.BorderTop = CType(CInt(f.GetV("B3")), BorderStyle)
            st.BorderBottom = CType(CInt(f.GetV("B4")), BorderStyle)
            st.SetLeftBorderColor(XColor(f.GetV("C1")))
            st.SetRightBorderColor(XColor(f.GetV("C2")))
            st.SetTopBorderColor(XColor(f.GetV("C3")))
            st.SetBottomBorderColor(XColor(f.GetV("C4")))
            Styles(key) = st
            Return st
        End Function

    End Class

End Namespace
