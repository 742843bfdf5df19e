' Writes a label into every cell of the user's grid selection and restyles those cells. It also
' narrows a form's display grid to a named range and locks it as a report view, and averages
' per-document hour figures into a percentage split shown on the status bar. The routines act on
' forms with two grids: F1Book1 receives label text and supplies defined names, and DisplayF1Book
' is the grid whose selection, bounds and display options are driven. The module-level flag
' gbScheduleType picks the branches that run; each view routine finishes its setup only when the
' flag matches its form type (1, 2 or 3). The labelling routines set gbDataChanged once they
' finish.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Net.Mail
Imports RestSharp
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports VCF150
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.Common


Partial Module ModPTC

    ''' <summary>
    ''' Puts sLabel into each cell of DisplayF1Book's current selection and restyles it. Row and
    ''' column bounds come from DisplayF1Book, but the text is written into F1Book1 at the same
    ''' coordinates, so both grids must share one cell layout.
    ''' </summary>
    Public Sub SetToDaySchoolLunch(ByRef frmCurForm As frmPTMainForm, ByRef sLabel As String)
        Dim lStartCol As Integer
        Dim lEndCol As Integer
        Dim lStartRow As Integer
        Dim lEndRow As Integer
        Dim col As Integer
        Dim row As Integer

        Dim CellFontBold As Integer
        Dim CellTextRotation As Integer
        Dim CellTextType As String
        Dim CellBackColor As Integer
        Dim CellFontColor As Integer
        Dim xLock As Integer
        Dim CellHAlign As Integer
        Dim CellVAlign As Integer
        Dim CellIntColor As Integer
        Dim CellColorName As String
        Dim CellFontSize As Integer
        Dim CellFontName As String
        Dim xFontStyle As Integer

        Dim CellBorderBottomType As Integer
        Dim CellBorderBottomColor As Integer
        Dim CellBorderBottomColorName As String

        Dim CellBorderTopType As Integer
        Dim CellBorderTopColor As Integer

        Dim CellBorderLeftType As Integer
        Dim CellBorderLeftColor As Integer

        Dim CellBorderRightType As Integer
        Dim CellBorderRightColor As Integer

        Dim iDrawState As Short

        Dim sColor As Color
        Dim sBackColor As Color
        Dim sString As String

        Dim lPayPeriod As Short

        sString = "SetToDaySchoolLunch -selection = " & frmCurForm.F1Book1.Selection
        writeLogItem(sString, False)

        ' Repaint and DoClick stay off for the whole loop and are restored only at the end, so the
        ' grid is not redrawn and click handling does not run for each cell written.
        frmCurForm.DisplayF1Book.Repaint = False

        frmCurForm.DisplayF1Book.DoClick = False
        ' The formatting values are read once here, before any cell changes, and the same set goes
        ' to SetCellColor for every cell in the loop.
        getCellSettings(CellFontBold, CellTextType, CellHAlign, CellVAlign, CellTextRotation, CellBackColor, CellBorderBottomColorName, CellBorderBottomType, CellBorderBottomColor, CellBorderLeftType, CellBorderRightType, CellBorderTopType, CellIntColor, CellColorName, xLock, CellBorderRightColor, CellBorderTopColor, CellBorderLeftColor, CellFontName, CellFontColor, CellFontSize, xFontStyle)


        lStartRow = frmCurForm.DisplayF1Book.SelStartRow
        lEndRow = frmCurForm.DisplayF1Book.SelEndRow
        lStartCol = frmCurForm.DisplayF1Book.SelStartCol
        lEndCol = frmCurForm.DisplayF1Book.SelEndCol

        ' The progress form only carries a message; its bar is hidden because the loop never
        ' reports progress.
        Dim frmProgressBar As New frmProgress
        frmProgressBar.ProgressBar1.Visible = False
        frmProgressBar.Label1.Text = "Resetting Custody on Selection, please wait..."
        frmProgressBar.StartPosition = FormStartPosition.CenterScreen
        frmProgressBar.BringToFront()
        ' The span product counts gaps rather than cells. For rows 5 to 14 and columns 3 to 6 it
        ' gives 9 * 3 = 27, which is compared with gcXCHSHEET. A single-row or single-column
        ' selection gives 0, so the form is not shown.
        If ((lEndRow - lStartRow) * (lEndCol - lStartCol)) > gcXCHSHEET Then
            frmProgressBar.Show()
        End If

        For row = lStartRow To lEndRow
            For col = lStartCol To lEndCol
                ' Bounds are inclusive. A one-cell selection runs the body once.
                frmCurForm.F1Book1.set_TextRC(row, col, sLabel)

                SetCellColor(sLabel, frmCurForm.DisplayF1Book, row, col, CellFontBold, CellTextType, CellHAlign, CellVAlign, CellTextRotation, CellBackColor, CellBorderBottomColorName, CellBorderBottomType, CellBorderBottomColor, CellBorderLeftType, CellBorderRightType, CellBorderTopType, CellIntColor, CellColorName, xLock, CellBorderRightColor, CellBorderTopColor)

            Next col
        Next row

        ' Close runs whether or not Show ran, so the form built above is always disposed of here.
        frmProgressBar.Close()
        gbDataChanged = True

        frmCurForm.DisplayF1Book.DoClick = True
        frmCurForm.DisplayF1Book.Repaint = True

    End Sub
    ''' <summary>
    ''' Same flow as SetToDaySchoolLunch, but for frmHrlyAnnual. When gbScheduleType is 3, each
    ''' written cell is also passed on to ReSetCurrentCellFortnightArray.
    ''' </summary>
    Public Sub SetAHToDaySchoolLunch(ByRef frmCurForm As frmHrlyAnnual, ByRef sLabel As String)
        Dim lStartCol As Integer
        Dim lEndCol As Integer
        Dim lStartRow As Integer
        Dim lEndRow As Integer
        Dim col As Integer
        Dim row As Integer

        Dim CellFontBold As Integer
        Dim CellTextRotation As Integer
        Dim CellTextType As String
        Dim CellBackColor As Integer
        Dim CellFontColor As Integer
        Dim xLock As Integer
        Dim CellHAlign As Integer
        Dim CellVAlign As Integer
        Dim CellIntColor As Integer
        Dim CellColorName As String
        Dim CellFontSize As Integer
        Dim CellFontName As String
        Dim xFontStyle As Integer

        Dim CellBorderBottomType As Integer
        Dim CellBorderBottomColor As Integer
        Dim CellBorderBottomColorName As String

        Dim CellBorderTopType As Integer
        Dim CellBorderTopColor As Integer

        Dim CellBorderLeftType As Integer
        Dim CellBorderLeftColor As Integer

        Dim CellBorderRightType As Integer
        Dim CellBorderRightColor As Integer

        Dim iDrawState As Short

        Dim sColor As Color
        Dim sBackColor As Color
        Dim sString As String

        Dim lPayPeriod As Short

        sString = "SetToDaySchoolLunch -selection = " & frmCurForm.F1Book1.Selection
        writeLogItem(sString, False)

        frmCurForm.DisplayF1Book.Repaint = False

        frmCurForm.DisplayF1Book.DoClick = False
        getCellSettings(CellFontBold, CellTextType, CellHAlign, CellVAlign, CellTextRotation, CellBackColor, CellBorderBottomColorName, CellBorderBottomType, CellBorderBottomColor, CellBorderLeftType, CellBorderRightType, CellBorderTopType, CellIntColor, CellColorName, xLock, CellBorderRightColor, CellBorderTopColor, CellBorderLeftColor, CellFontName, CellFontColor, CellFontSize, xFontStyle)


        lStartRow = frmCurForm.DisplayF1Book.SelStartRow
        lEndRow = frmCurForm.DisplayF1Book.SelEndRow
        lStartCol = frmCurForm.DisplayF1Book.SelStartCol
        lEndCol = frmCurForm.DisplayF1Book.SelEndCol

        Dim frmProgressBar As New frmProgress
        frmProgressBar.ProgressBar1.Visible = False
        frmProgressBar.Label1.Text = "Resetting Custody on Selection, please wait..."
        frmProgressBar.StartPosition = FormStartPosition.CenterScreen
        ' BringToFront is called only when the form is about to be shown, which is where this
        ' differs from SetToDaySchoolLunch.
        If ((lEndRow - lStartRow) * (lEndCol - lStartCol)) > gcXCHSHEET Then
            frmProgressBar.BringToFront()
            frmProgressBar.Show()
        End If

        For row = lStartRow To lEndRow
            For col = lStartCol To lEndCol
                frmCurForm.F1Book1.set_TextRC(row, col, sLabel)

                SetCellColor(sLabel, frmCurForm.DisplayF1Book, row, col, CellFontBold, CellTextType, CellHAlign, CellVAlign, CellTextRotation, CellBackColor, CellBorderBottomColorName, CellBorderBottomType, CellBorderBottomColor, CellBorderLeftType, CellBorderRightType, CellBorderTopType, CellIntColor, CellColorName, xLock, CellBorderRightColor, CellBorderTopColor)
                ' The pay period is parsed again for every cell from the form's Text1 box. The
                ' text must be a whole number within Short range, or CShort throws and leaves
                ' Repaint and DoClick switched off. The label goes over in upper case, so the
                ' array update does not depend on the case the caller used.
                If gbScheduleType = 3 Then
                    lPayPeriod = CShort(frmCurForm.Text1.Text)
                    ReSetCurrentCellFortnightArray(frmCurForm, lPayPeriod, row, col, UCase(sLabel))
                End If

            Next col
        Next row

        frmProgressBar.Close()

        gbDataChanged = True

        frmCurForm.DisplayF1Book.DoClick = True
        frmCurForm.DisplayF1Book.Repaint = True

    End Sub
    ''' <summary>
    ''' Turns DisplayF1Book into a view of the range named ViewName. The name is resolved through
    ''' F1Book1, the display grid is limited to that range, and for schedule type 1 it is made a
    ''' protected, headerless report.
    ''' </summary>
    Public Sub setReportView(ByRef ViewName As String, ByRef currentForm As frmPTMainForm)
        Dim iDrawState As Short
        Dim ar As F1RangeRef
        Dim bRepaint As Boolean

        Dim sString As String

        sString = "setReportView"
        writeLogItem(sString, False)
        currentForm.DisplayF1Book.ShowTabs = VCF150.F1ShowTabsConstants.F1ShowTabsNone
        currentForm.DisplayF1Book.ShowEditBar = False
        ' Records whether Repaint was on at entry, so it is switched back on at the end only if
        ' this routine turned it off.
        If currentForm.DisplayF1Book.Repaint = False Then
            bRepaint = False
        Else
            bRepaint = True
            currentForm.DisplayF1Book.Repaint = False
        End If
        ' get_DefinedName returns the range text for the name. Assigning it to Selection is how
        ' the range is resolved into coordinates, which get_SelectionEx(0) then reads from the
        ' first selected block.
        currentForm.DisplayF1Book.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
        ar = currentForm.DisplayF1Book.get_SelectionEx(0)

        ' The bounds are first widened to rows 1 to 600 and columns 1 to 50. Each narrowing
        ' assignment below then starts from the same limits, whatever view was set before.
        currentForm.DisplayF1Book.MinCol = 1
        currentForm.DisplayF1Book.MinRow = 1
        currentForm.DisplayF1Book.MaxRow = 600
        currentForm.DisplayF1Book.MaxCol = 50


        ' For a named range covering B3:H40, this leaves columns 2 to 8 and rows 3 to 40
        ' reachable.
        currentForm.DisplayF1Book.MinCol = ar.StartCol
        currentForm.DisplayF1Book.MinRow = ar.StartRow
        currentForm.DisplayF1Book.MaxRow = ar.EndRow
        currentForm.DisplayF1Book.MaxCol = ar.EndCol

        ' The active cell is set before and after SetSelection, which leaves the cursor at the
        ' top-left corner of the new bounds with the whole view selected.
        currentForm.DisplayF1Book.SetActiveCell(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol)
        currentForm.DisplayF1Book.ShowActiveCell()
        currentForm.DisplayF1Book.SetSelection(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol, currentForm.DisplayF1Book.MaxRow, currentForm.DisplayF1Book.MaxCol)
        currentForm.DisplayF1Book.SetActiveCell(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol)


        ' Headings, grid lines and scrolling past the range are turned off and protection is
        ' enabled only for this schedule type. For other types the method returns with the bounds
        ' narrowed, and with Repaint still off if it was on at entry.
        If gbScheduleType = 1 Then
            SetPTViewInF1Book1(currentForm.DisplayF1Book.MinCol, currentForm.DisplayF1Book.MaxCol, currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MaxRow, currentForm)

            ' Moves the selection to C7 and lets pending window messages run before the display
            ' options change.
            currentForm.DisplayF1Book.Selection = "$C$7"
            System.Windows.Forms.Application.DoEvents()
            currentForm.DisplayF1Book.ShowRowHeading = False
            currentForm.DisplayF1Book.ShowGridLines = False
            currentForm.DisplayF1Book.ShowColHeading = False


            currentForm.DisplayF1Book.ScrollToLastRC = False
            currentForm.DisplayF1Book.EnableProtection = True

            If bRepaint Then
                currentForm.DisplayF1Book.Repaint = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Mirrors setReportView for frmPTANNUALForm. It finishes the report setup only when
    ''' gbScheduleType is 2, through OVSetPTViewInF1Book1.
    ''' </summary>
    Public Sub OVsetReportView(ByRef ViewName As String, ByRef currentForm As frmPTANNUALForm)
        Dim iDrawState As Short
        Dim ar As F1RangeRef
        Dim bRepaint As Boolean

        Dim sString As String

        sString = "setReportView"
        writeLogItem(sString, False)
        currentForm.DisplayF1Book.ShowTabs = VCF150.F1ShowTabsConstants.F1ShowTabsNone
        currentForm.DisplayF1Book.ShowEditBar = False
        If currentForm.DisplayF1Book.Repaint = False Then
            bRepaint = False
        Else
            bRepaint = True
            currentForm.DisplayF1Book.Repaint = False
        End If
        currentForm.DisplayF1Book.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
        ar = currentForm.DisplayF1Book.get_SelectionEx(0)

        currentForm.DisplayF1Book.MinCol = 1
        currentForm.DisplayF1Book.MinRow = 1
        currentForm.DisplayF1Book.MaxRow = 600
        currentForm.DisplayF1Book.MaxCol = 50


        currentForm.DisplayF1Book.MinCol = ar.StartCol
        currentForm.DisplayF1Book.MinRow = ar.StartRow
        currentForm.DisplayF1Book.MaxRow = ar.EndRow
        currentForm.DisplayF1Book.MaxCol = ar.EndCol

        currentForm.DisplayF1Book.SetActiveCell(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol)
        currentForm.DisplayF1Book.ShowActiveCell()
        currentForm.DisplayF1Book.SetSelection(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol, currentForm.DisplayF1Book.MaxRow, currentForm.DisplayF1Book.MaxCol)
        currentForm.DisplayF1Book.SetActiveCell(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol)


        If gbScheduleType = 2 Then
            OVSetPTViewInF1Book1(currentForm.DisplayF1Book.MinCol, currentForm.DisplayF1Book.MaxCol, currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MaxRow, currentForm)

            currentForm.DisplayF1Book.Selection = "$C$7"
            System.Windows.Forms.Application.DoEvents()
            currentForm.DisplayF1Book.ShowRowHeading = False
            currentForm.DisplayF1Book.ShowGridLines = False
            currentForm.DisplayF1Book.ShowColHeading = False


            currentForm.DisplayF1Book.ScrollToLastRC = False
            currentForm.DisplayF1Book.EnableProtection = True

            If bRepaint Then
                currentForm.DisplayF1Book.Repaint = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Mirrors setReportView for frmHrlyAnnual. It finishes the report setup only when
    ''' gbScheduleType is 3, through SetAHPTViewInF1Book1.
    ''' </summary>
    Public Sub AHsetReportView(ByRef ViewName As String, ByRef currentForm As frmHrlyAnnual)
        Dim iDrawState As Short
        Dim ar As F1RangeRef
        Dim bRepaint As Boolean

        Dim sString As String

        sString = "setReportView"
        writeLogItem(sString, False)
        currentForm.DisplayF1Book.ShowTabs = VCF150.F1ShowTabsConstants.F1ShowTabsNone
        currentForm.DisplayF1Book.ShowEditBar = False
        If currentForm.DisplayF1Book.Repaint = False Then
            bRepaint = False
        Else
            bRepaint = True
            currentForm.DisplayF1Book.Repaint = False
        End If
        currentForm.DisplayF1Book.Selection = currentForm.F1Book1.get_DefinedName(ViewName)
        ar = currentForm.DisplayF1Book.get_SelectionEx(0)

        currentForm.DisplayF1Book.MinCol = 1
        currentForm.DisplayF1Book.MinRow = 1
        currentForm.DisplayF1Book.MaxRow = 600
        currentForm.DisplayF1Book.MaxCol = 50


        currentForm.DisplayF1Book.MinCol = ar.StartCol
        currentForm.DisplayF1Book.MinRow = ar.StartRow
        currentForm.DisplayF1Book.MaxRow = ar.EndRow
        currentForm.DisplayF1Book.MaxCol = ar.EndCol

        currentForm.DisplayF1Book.SetActiveCell(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol)
        currentForm.DisplayF1Book.ShowActiveCell()
        currentForm.DisplayF1Book.SetSelection(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol, currentForm.DisplayF1Book.MaxRow, currentForm.DisplayF1Book.MaxCol)
        currentForm.DisplayF1Book.SetActiveCell(currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MinCol)


        If gbScheduleType = 3 Then
            SetAHPTViewInF1Book1(currentForm.DisplayF1Book.MinCol, currentForm.DisplayF1Book.MaxCol, currentForm.DisplayF1Book.MinRow, currentForm.DisplayF1Book.MaxRow, currentForm)

            currentForm.DisplayF1Book.Selection = "$C$7"
            System.Windows.Forms.Application.DoEvents()
            currentForm.DisplayF1Book.ShowRowHeading = False
            currentForm.DisplayF1Book.ShowGridLines = False
            currentForm.DisplayF1Book.ShowColHeading = False


            currentForm.DisplayF1Book.ScrollToLastRC = False
            currentForm.DisplayF1Book.EnableProtection = True

            If bRepaint Then
                currentForm.DisplayF1Book.Repaint = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Averages the hour figures of each open document whose child flag is set, and shows the
    ''' result as a mother/father percentage on MDIForm1's status bar. The percentages are
    ''' calculated only for schedule type 1.
    ''' </summary>
    Public Sub setStatusBarPercent()

        ' The handler at the end uses Resume Next, so any runtime error skips only the failing
        ' statement and the routine carries on.
        On Error GoTo setStatusBarPercent_Error

        Dim currentForm As frmPTMainForm

        Dim count As Short, iMotherPercent As Single, iFatherPercent As Single
        Dim iDadHoursAverage As Single

        Dim iMomHours1 As Single, iMomHours2 As Single, iMomHours3 As Single
        Dim iMomHours4 As Single, iMomHours5 As Single, iMomHours6 As Single
        Dim iDadHours1 As Single, iDadHours2 As Single, iDadHours3 As Single
        Dim iDadHours4 As Single, iDadHours5 As Single, iDadHours6 As Single
        Dim iglPercent1 As Single, iglPercent2 As Single, iglPercent3 As Single
        Dim iglPercent4 As Single, iglPercent5 As Single, iglPercent6 As Single

        Dim iMomHoursTotal As Single
        Dim iDadHoursTotal As Single
        Dim iglPercentTotal As Single
        Dim value As Object

        Dim lLocation As Long

        Dim sString As String

        sString = "setStatusBarPercent"
        writeLogItem(sString, False)

        System.Windows.Forms.Application.DoEvents()

        lLocation = 1
        count = 0
        ' Each document's Tag (1 to 6) picks which set of per-slot variables it fills. A tag
        ' outside 1 to 6 contributes nothing, and two documents with the same tag leave the later
        ' one's values in that slot.
        For Each currentForm In MDIForm1.colDocuments
            Select Case currentForm.Tag
                Case 1
                    lLocation = 2
                    ' Cell row 21, column 3 on sheet 1 gives the first hour figure and row 22
                    ' gives the second. A blank or non-numeric cell counts as 0 but still raises
                    ' count.
                    If gbChild1Exist Then
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 21, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iMomHours1 = CSng(value)
                        Else
                            iMomHours1 = 0
                        End If

                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 22, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iDadHours1 = CSng(value)
                        Else
                            iDadHours1 = 0
                        End If

                        If gbScheduleType = 1 Then
                        Else
                        End If
                        If IsNumeric(value) Then
                            iglPercent1 = CSng(value)
                        Else
                            iglPercent1 = 0
                        End If
                        ' count is the number of slots with the child flag set. It is the divisor
                        ' for the averages, so slots without the flag are left out of the average
                        ' rather than counted as zeros.
                        count = count + 1
                    Else
                        iMomHours1 = 0
                        iDadHours1 = 0
                        iglPercent1 = 0
                    End If


                Case 2
                    lLocation = 3
                    If gbChild2Exist Then
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 21, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iMomHours2 = CSng(value)
                        Else
                            iMomHours2 = 0
                        End If
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 22, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iDadHours2 = CSng(value)
                        Else
                            iDadHours2 = 0
                        End If

                        If gbScheduleType = 1 Then
                        Else
                        End If
                        If IsNumeric(value) Then
                            iglPercent2 = CSng(value)
                        Else
                            iglPercent2 = 0
                        End If
                        count = count + 1
                    Else
                        iMomHours2 = 0
                        iDadHours2 = 0
                        iglPercent2 = 0
                    End If

                Case 3
                    lLocation = 4
                    If gbChild3Exist Then
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 21, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iMomHours3 = CSng(value)
                        Else
                            iMomHours3 = 0
                        End If

                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 22, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iDadHours3 = CSng(value)
                        Else
                            iDadHours3 = 0
                        End If

                        If gbScheduleType = 1 Then
                        Else
                        End If
                        If IsNumeric(value) Then
                            iglPercent3 = CSng(value)
                        Else
                            iglPercent3 = 0
                        End If
                        count = count + 1
                    Else
                        iMomHours3 = 0
                        iDadHours3 = 0
                        iglPercent3 = 0
                    End If

                Case 4
                    lLocation = 5
                    If gbChild4Exist Then
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 21, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iMomHours4 = CSng(value)
                        Else
                            iMomHours4 = 0
                        End If

                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 22, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iDadHours4 = CSng(value)
                        Else
                            iDadHours4 = 0
                        End If
                        If gbScheduleType = 1 Then
                        Else
                        End If
                        If IsNumeric(value) Then
                            iglPercent4 = CSng(value)
                        Else
                            iglPercent4 = 0
                        End If
                        count = count + 1
                    Else
                        iMomHours4 = 0
                        iDadHours4 = 0
                        iglPercent4 = 0
                    End If

                Case 5
                    lLocation = 6
                    If gbChild5Exist Then
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 21, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iMomHours5 = CSng(value)
                        Else
                            iMomHours5 = 0
                        End If

                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 22, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iDadHours5 = CSng(value)
                        Else
                            iDadHours5 = 0
                        End If

                        If gbScheduleType = 1 Then
                        Else
                        End If
                        If IsNumeric(value) Then
                            iglPercent5 = CSng(value)
                        Else
                            iglPercent5 = 0
                        End If
                        count = count + 1
                    Else
                        iMomHours5 = 0
                        iDadHours5 = 0
                        iglPercent5 = 0
                    End If

                Case 6
                    lLocation = 7
                    If gbChild6Exist Then
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 21, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iMomHours6 = CSng(value)
                        Else
                            iMomHours6 = 0
                        End If
                        If gbScheduleType = 1 Then
                            value = currentForm.F1Book1.get_TextSRC(1, 22, 3)
                        Else
                        End If
                        If IsNumeric(value) Then
                            iDadHours6 = CSng(value)
                        Else
                            iDadHours6 = 0
                        End If

                        If gbScheduleType = 1 Then
                        Else
                        End If
                        If IsNumeric(value) Then
                            iglPercent6 = CSng(value)
                        Else
                            iglPercent6 = 0
                        End If
                        count = count + 1
                    Else
                        iMomHours6 = 0
                        iDadHours6 = 0
                        iglPercent6 = 0
                    End If
            End Select

        Next currentForm
        ' With no qualifying document, nothing is computed and the status bar is left unchanged.
        If count > 0 Then
            lLocation = 8
            ' Slots that no document visited keep their default of 0, so summing all six is safe.
            iMomHoursTotal = iMomHours1 + iMomHours2 + iMomHours3 + iMomHours4 + iMomHours5 + iMomHours6
            iDadHoursTotal = iDadHours1 + iDadHours2 + iDadHours3 + iDadHours4 + iDadHours5 + iDadHours6
            iglPercentTotal = iglPercent1 + iglPercent2 + iglPercent3 + iglPercent4 + iglPercent5 + iglPercent6
            ' For schedule type 3 the totals are scaled down by 100. The percentage formulas below
            ' run only for type 1.
            If gbScheduleType = 3 Then
                iMomHoursTotal = iMomHoursTotal / 100
                iDadHoursTotal = iDadHoursTotal / 100
            End If

            On Error Resume Next
            If gbScheduleType = 1 Then
                ' Dividing by count gives the average, and * 10000 / 100 is * 100, so a fraction
                ' becomes whole percent. For a total of 1.25 over 2 documents: 0.625 * 100 = 62.5,
                ' which Math.Round takes to the even neighbour 62. The father share is then 100 -
                ' 62 = 38. Both shares always add up to 100.
                iMotherPercent = Round((iMomHoursTotal / count) * 10000 / 100)
                iFatherPercent = 100 - iMotherPercent
                ' The father average minus the father percentage is kept only for the log line
                ' below.
                iDadHoursAverage = iDadHoursTotal / count - iFatherPercent
            End If
            sString = "SetStatusBarPercent - Dad Average Checksum = " & iDadHoursAverage
            writeLogItem(sString, False)

            lLocation = 9
            ' The status bar text is replaced only while StatusBar1.Tag is 0. Any other tag leaves
            ' the existing text in place.
            If MDIForm1.StatusBar1.Tag = 0 Then
                If gbScheduleType = 1 Then
                    MDIForm1.StatusBar1.Text = "Mother Avg ParentingTime = " & VB6.Format(iMotherPercent, "0") & "%   -   Father Avg ParentingTime = " & VB6.Format(iFatherPercent, "0") & "%"
                End If
            Else
                If MDIForm1.StatusBar1.Tag = 0 Then
                    MDIForm1.StatusBar1.Text = ""
                End If
            End If
        End If

        ' Lets pending window messages, including the status bar repaint, run before returning.
        System.Windows.Forms.Application.DoEvents()
        Exit Sub
' Error path: execution goes back to the statement after the one that failed.
setStatusBarPercent_Error:
        Resume Next
    End Sub


End Module
