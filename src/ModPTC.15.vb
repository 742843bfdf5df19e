' Sizes the cells of spreadsheet-style book controls on three form types so that a chosen block of
' columns and rows fills the visible control. It also holds small helpers for trial-version
' warnings, saving and logging registry preferences, a splash countdown, install-name lookup and
' an opt-in debug log. Each sizing routine takes inclusive column and row bounds plus a form. It
' converts the control's pixel size to twips with the VB6 compatibility helpers and shares that
' size among the cells. The two View routines also keep columns 1, 2, 17 and 18 as a fixed frame
' and may change the zoom. SavePTCPrefsToReg writes to the Preferences section under the name from
' Get_sVersion, and WriteRegistrytoLog reads from that same section.
#Region "Imports"

Imports Microsoft.VisualBasic.Compatibility

#End Region

Partial Module ModPTC

    ''' <summary>
    ''' Sizes columns and rows of F1Book2 on an hourly annual form so the block from MinCol..MaxCol
    ''' and MinRow..MaxRow exactly fills the control. Unlike the summary routines below, it divides
    ''' by the plain count with no slack, and it leaves in-cell editing untouched.
    ''' </summary>
    Public Sub SetAHPTIndexViewF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmHrlyAnnual)
        '**************************************************************************************************************************************
        '* Purpose: Set column width and row height in coming from Overview and Income screen on Annual screen
        '*
        '*
        '*  Written 10/21/2008
        '**************************************************************************************************************************************
        Dim MaxWidth, MaxHeight As Integer
        Dim RowCount As Integer
        Dim ColCount As Integer
        Dim iCounter As Integer
        Dim TotalRowHeight As Integer
        Dim Temp As Integer
        Dim i As Object         '  used as counters
        Dim rowheight As Integer
        Dim colWidth As Integer
        writeLogItem("SetPTSummaryViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow, False)
        '
        ' Change the width of the screen
        '
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            ' Bounds are inclusive, so MinRow 1 and MaxRow 10 give 10 rows and MinCol 3 and MaxCol
            ' 7 give 5 columns.
            RowCount = MaxRow - MinRow + 1
            ColCount = MaxCol - MinCol + 1
            iCounter = 0
            ' Control sizes are in pixels but the book's setters take twips, so these factors
            ' convert between the two.
            rowheight = VB6.TwipsPerPixelY()
            colWidth = VB6.TwipsPerPixelX()
            For i = MinCol To MaxCol Step 1
                ' Each column gets the control width in twips divided by the column count. For
                ' example, 600 pixels × 15 twips per pixel / 5 columns = 1800 twips. The result
                ' goes through CShort, so it must not exceed 32767 twips.
                currentForm.F1Book2.set_ColWidthTwips(i, CShort((CType(currentForm.F1Book2, System.Windows.Forms.Control).Width * colWidth) / ColCount * 1))
            Next i
            For i = MinRow To MaxRow Step 1
                ' Rows follow the same rule on the height axis: pixel height × twips per pixel /
                ' row count, giving every row in the range the same height.
                currentForm.F1Book2.set_RowHeight(i, CShort((CType(currentForm.F1Book2, System.Windows.Forms.Control).Height * rowheight) / RowCount * 1))
            Next i
            ' The cells now span the whole control, so both scroll bars are turned off.
            currentForm.F1Book2.ShowHScrollBar = 0
            currentForm.F1Book2.ShowVScrollBar = 0
        End If
        'Set Index View
        writeLogItem("SetPTIndexViewF1Book1 - Viewscale=" & CStr(currentForm.DisplayF1Book.ViewScale), False)
        ' Pumps pending window messages so the resized book repaints before the caller continues.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Spreads the MinCol..MaxCol by MinRow..MaxRow block evenly over DisplayF2book2 on the main
    ''' form, then makes both books on the form read-only. The integer loop counter avoids the
    ''' late-bound Object counter used in the sibling routines.
    ''' </summary>
    Public Sub SetPTSummaryViewInF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmPTMainForm)
        '**************************************************************************************************************************************
        '* Purpose: Set column width and row height in coming from Overview and Income screen on Annual screen
        '*
        '*
        '*  Written 10/21/2008
        '**************************************************************************************************************************************
        Dim MaxWidth, MaxHeight As Integer
        Dim RowCount As Integer
        Dim ColCount As Integer
        Dim iCounter As Integer
        Dim TotalRowHeight As Integer
        Dim Temp As Integer
        Dim i As Integer        '  used as counters
        writeLogItem("SetPTSummaryViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow, False)
        '
        ' Change the width of the screen
        '
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            RowCount = MaxRow - MinRow + 1
            ColCount = MaxCol - MinCol + 1
            iCounter = 0
            Dim nRowHeight As Integer = VB6.TwipsPerPixelY()
            Dim nColWidth As Integer = VB6.TwipsPerPixelX()
            For i = MinCol To MaxCol
                ' The extra 0.1 in the divisor makes the shares sum slightly under the control
                ' size. For example, 600 px × 15 = 9000 twips over 5 columns gives 9000 / 5.1 ≈
                ' 1764.7, stored as 1765, and 5 × 1765 = 8825 fits inside 9000.
                currentForm.DisplayF2book2.set_ColWidthTwips(i, CShort(((CType(currentForm.DisplayF2book2, System.Windows.Forms.Control).Width * nColWidth) / (ColCount + 0.1))))
            Next i
            For i = MinRow To MaxRow
                ' Heights use the same slack: pixel height × twips per pixel / (RowCount + 0.1),
                ' rounded to a Short.
                currentForm.DisplayF2book2.set_RowHeight(i, CShort((CType(currentForm.DisplayF2book2, System.Windows.Forms.Control).Height * nRowHeight) / (RowCount + 0.1) * 1))
            Next i
            currentForm.DisplayF2book2.ShowHScrollBar = 0
            currentForm.DisplayF2book2.ShowVScrollBar = 0
            ' In-cell editing is turned off on both DisplayF2book2 and F1Book2, so the user cannot
            ' type into either sheet on this form.
            currentForm.DisplayF2book2.AllowInCellEditing = False
            currentForm.F1Book2.AllowInCellEditing = False
        End If
        'Set Index View
        writeLogItem("SetPTSummaryViewInF1Book1 - Viewscale=" & CStr(currentForm.DisplayF1Book.ViewScale), False)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Performs the same even sizing with 0.1 slack as SetPTSummaryViewInF1Book1, but for the
    ''' annual form type. It also disables editing on both books of that form.
    ''' </summary>
    Public Sub SetOVPTSummaryViewInF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmPTANNUALForm)
        '**************************************************************************************************************************************
        '* Purpose: Set column width and row height in coming from Overview and Income screen on Annual screen
        '*
        '*
        '*  Written 10/21/2008
        '**************************************************************************************************************************************
        Dim MaxWidth, MaxHeight As Integer
        Dim RowCount As Integer
        Dim ColCount As Integer
        Dim iCounter As Integer
        Dim TotalRowHeight As Integer
        Dim Temp As Integer
        Dim i As Object         '  used as counters
        Dim rowheight As Integer
        Dim colWidth As Integer
        writeLogItem("SetPTSummaryViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow, False)
        '
        ' Change the width of the screen
        '
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            RowCount = MaxRow - MinRow + 1
            ColCount = MaxCol - MinCol + 1
            iCounter = 0
            rowheight = VB6.TwipsPerPixelY()
            colWidth = VB6.TwipsPerPixelX()
            For i = MinCol To MaxCol Step 1
                currentForm.DisplayF2book2.set_ColWidthTwips(i, CShort((CType(currentForm.DisplayF2book2, System.Windows.Forms.Control).Width * colWidth) / (ColCount + 0.1) * 1))
            Next i

            For i = MinRow To MaxRow Step 1
                ' The division happens inside the parentheses before CShort, which gives the same
                ' per-row value as the sibling routines.
                currentForm.DisplayF2book2.set_RowHeight(i, CShort((CType(currentForm.DisplayF2book2, System.Windows.Forms.Control).Height * rowheight / (RowCount + 0.1) * 1)))
            Next i
            currentForm.DisplayF2book2.ShowHScrollBar = 0
            currentForm.DisplayF2book2.ShowVScrollBar = 0
            currentForm.DisplayF2book2.AllowInCellEditing = False
            currentForm.F1Book2.AllowInCellEditing = False
        End If
        'Set Index View
        writeLogItem("SetPTSummaryViewInF1Book1 - Viewscale=" & CStr(currentForm.DisplayF1Book.ViewScale), False)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Applies the even-share sizing with 0.1 slack to DisplayF2book2 on the hourly annual form,
    ''' then disables editing on both of its books.
    ''' </summary>
    Public Sub SetAHPTSummaryViewInF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmHrlyAnnual)
        '**************************************************************************************************************************************
        '* Purpose: Set column width and row height in coming from Overview and Income screen on Annual screen
        '*
        '*
        '*  Written 10/21/2008
        '**************************************************************************************************************************************
        Dim MaxWidth, MaxHeight As Integer
        Dim RowCount As Integer
        Dim ColCount As Integer
        Dim iCounter As Integer
        Dim TotalRowHeight As Integer
        Dim Temp As Integer
        Dim i As Object         '  used as counters
        Dim rowheight As Integer
        Dim colWidth As Integer
        writeLogItem("SetPTSummaryViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow, False)
        '
        ' Change the width of the screen
        '
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            RowCount = MaxRow - MinRow + 1
            ColCount = MaxCol - MinCol + 1
            iCounter = 0
            rowheight = VB6.TwipsPerPixelY()
            colWidth = VB6.TwipsPerPixelX()
            For i = MinCol To MaxCol Step 1
                currentForm.DisplayF2book2.set_ColWidthTwips(i, CShort((CType(currentForm.DisplayF2book2, System.Windows.Forms.Control).Width * colWidth) / (ColCount + 0.1) * 1))
            Next i

            For i = MinRow To MaxRow Step 1
                currentForm.DisplayF2book2.set_RowHeight(i, CShort((CType(currentForm.DisplayF2book2, System.Windows.Forms.Control).Height * rowheight) / (RowCount + 0.1) * 1))
            Next i
            currentForm.DisplayF2book2.ShowHScrollBar = 0
            currentForm.DisplayF2book2.ShowVScrollBar = 0
            currentForm.DisplayF2book2.AllowInCellEditing = False
            currentForm.F1Book2.AllowInCellEditing = False
        End If
        'Set Index View
        writeLogItem("SetPTSummaryViewInF1Book1 - Viewscale=" & CStr(currentForm.DisplayF1Book.ViewScale), False)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub ShowEvaluationWarning()
        ' The warning appears only on an evaluation install. On any other install type the call
        ' does nothing, so callers can invoke it unconditionally before a gated feature.
        If gsInstallType = cEVALUATIONINSTALL Then
            MsgBox("We're Sorry......This feature is not allowed in the Trial version of the Child Support Calculator." & vbCrLf & "To use this and other great features you must purchase a license." & vbCrLf & vbCrLf & "To Purchase click on HELP > To Purchase a license.", MsgBoxStyle.Exclamation, "Feature Not Available on Trial Version")
        End If
    End Sub

    Public Sub ShowFeatureWarning()
        ' Shows a general notice that some features are restricted. Like ShowEvaluationWarning, it
        ' is silent unless gsInstallType is the evaluation constant.
        If gsInstallType = cEVALUATIONINSTALL Then
            MsgBox("Some of the features of this program are not available in this trial version of the program." & vbCrLf & "To use these great features you must purchase a license." & vbCrLf & vbCrLf & "To Purchase click on HELP > To Purchase a license.", MsgBoxStyle.Exclamation, "Features Not Available in Trial Version")
        End If
    End Sub

    ''' <summary>
    ''' Fits DisplayF1Book to its control. Columns 2 and 17 are auto-fitted and columns 1 and 18 are
    ''' pinned narrow, forming a frame, and the remaining width goes evenly to columns 3–16. Rows
    ''' are sized to equal shares, and if the laid-out totals exceed the control, ViewScale is
    ''' changed to shrink the view.
    ''' </summary>
    Public Sub SetPTViewInF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmPTMainForm)
        '**************************************************************************************************************************************
        '* Purpose: Set column width and row height in coming from Overview and Income screen on Annual screen
        '*
        '*
        '*  Written 10/21/2008
        '**************************************************************************************************************************************
        On Error GoTo NoData

        ' Any runtime error in the sizing jumps to NoData. That handler still hides scroll bars
        ' and headings, so the book ends in the same bare look whether or not sizing succeeded.
        Dim nRowCount As Integer
        Dim nColCount As Integer
        Dim nTotalRowHeight As Integer
        Dim nTemp As Integer
        Dim nTotalColWidth As Integer
        Dim i As Integer        '  used as counters

        writeLogItem("SetPTViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow, False)
        '
        ' Change the width of the screen
        '
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            nRowCount = MaxRow - MinRow + 1
            nColCount = MaxCol - MinCol + 1

            ' Auto-fits columns 2 and 17 to their content, then sets columns 1 and 18 to a fixed
            ' 100 twips as outer margins.
            currentForm.DisplayF1Book.SetColWidthAuto(-1, 2, -1, 2, True)
            currentForm.DisplayF1Book.SetColWidthAuto(-1, 17, -1, 17, True)
            currentForm.DisplayF1Book.set_ColWidthTwips(1, 100)
            currentForm.DisplayF1Book.set_ColWidthTwips(18, 100)
            ' The combined width of the four frame columns is held in a Short and starts the
            ' running width total.
            Dim nAdjColWidth As Short = currentForm.DisplayF1Book.get_ColWidthTwips(1) + currentForm.DisplayF1Book.get_ColWidthTwips(2) + currentForm.DisplayF1Book.get_ColWidthTwips(17) + currentForm.DisplayF1Book.get_ColWidthTwips(18)
            nTotalColWidth = nAdjColWidth

            Dim nRowHeight As Integer = VB6.TwipsPerPixelY()
            Dim nColWidth As Integer = VB6.TwipsPerPixelX()
            ' The control's pixel width converted to twips is the space that columns 3–16 must
            ' share after the frame is subtracted.
            Dim nMinColWidth = VB6.PixelsToTwipsX(CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Width)
            ' If the frame columns alone are wider than the control, the routine returns at once.
            ' Inner columns, rows, zoom and the scroll-bar and heading settings are then left as
            ' they were.
            If nMinColWidth - nTotalColWidth < 0 Then Exit Sub
            For i = MinCol To MaxCol
                ' Only columns 3–16 inside MinCol..MaxCol are resized; columns outside that band
                ' keep their widths.
                If i > 2 And i < 17 Then
                    ' The divisor nColCount − 4 + 0.025 assumes the range includes the four frame
                    ' columns. For MinCol 1 and MaxCol 18 it is 14.025. With a 12000-twip control
                    ' and a 3200-twip frame, each inner column gets 8800 / 14.025 ≈ 627 twips, and
                    ' 14 × 627 = 8778 fits.
                    currentForm.DisplayF1Book.set_ColWidthTwips(i, CShort(((nMinColWidth - nAdjColWidth) / (nColCount - 4 + 0.025)) * 1))
                    nTotalColWidth = nTotalColWidth + currentForm.DisplayF1Book.get_ColWidthTwips(i)
                End If
            Next i
            nAdjColWidth = currentForm.DisplayF1Book.get_ColWidthTwips(1) + currentForm.DisplayF1Book.get_ColWidthTwips(2) + currentForm.DisplayF1Book.get_ColWidthTwips(17) + currentForm.DisplayF1Book.get_ColWidthTwips(18)

            nTotalRowHeight = 0
            For i = MinRow To MaxRow
                ' Each row is first auto-fitted across MinCol..MaxCol, then given an equal share
                ' of the control height. The +0.5 in the divisor leaves about half a row of spare
                ' space.
                currentForm.DisplayF1Book.SetRowHeightAuto(i, MinCol, i, MaxCol, False)
                currentForm.DisplayF1Book.set_RowHeight(i, CShort((CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Height * nRowHeight) / (nRowCount + 0.5) * 1))
                ' The row heights are added up so the total layout height can be compared with the
                ' control in the zoom test.
                nTotalRowHeight = nTotalRowHeight + currentForm.DisplayF1Book.get_RowHeight(i)
            Next i
            Dim oRatio1 As Object
            Dim oRatio2 As Object
            ' Lets pending layout and paint messages run before the control's current Height and
            ' Width are read for the zoom test.
            System.Windows.Forms.Application.DoEvents()
            ' The zoom changes only when the summed height or width is larger than the control.
            ' Otherwise ViewScale keeps whatever value it already had.
            If nTotalRowHeight > CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Height Or nTotalColWidth > CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Width Then
                oRatio1 = nTotalRowHeight / nTotalColWidth
                oRatio2 = CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Height / CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Width
                ' ViewScale is the layout's height/width ratio over the control's height/width
                ' ratio, × 100. For example, totals of 6000 by 12000 (0.5) on a 400 by 1000
                ' control (0.4) give 0.5 / 0.4 × 100 = 125.
                currentForm.DisplayF1Book.ViewScale = (oRatio1 / oRatio2) * 100
            End If
            ' Scroll bars and row and column headings are hidden so only the sized cells show.
            currentForm.DisplayF1Book.ShowVScrollBar = 0
            currentForm.DisplayF1Book.ShowHScrollBar = 0
            currentForm.DisplayF1Book.ShowRowHeading = False
            currentForm.DisplayF1Book.ShowColHeading = False
        End If

        writeLogItem("SetViewInF1Book1 - Viewscale=" & CStr(currentForm.DisplayF1Book.ViewScale), False)
        Exit Sub
' The error path applies the same display settings as the normal path, without any sizing or zoom
' change.
NoData:
        currentForm.DisplayF1Book.ShowVScrollBar = 0
        currentForm.DisplayF1Book.ShowHScrollBar = 0
        currentForm.DisplayF1Book.ShowRowHeading = False
        currentForm.DisplayF1Book.ShowColHeading = False
    End Sub


    ''' <summary>
    ''' Uses the same frame-column layout, equal rows and zoom rule as SetPTViewInF1Book1, applied
    ''' to DisplayF1Book on the hourly annual form. It also returns early when the frame is wider
    ''' than the control.
    ''' </summary>
    Public Sub SetAHPTViewInF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmHrlyAnnual)
        '**************************************************************************************************************************************
        '* Purpose: Set column width and row height in coming from Overview and Income screen on Annual screen
        '*
        '*
        '*  Written 10/21/2008
        '**************************************************************************************************************************************
        On Error GoTo NoData

        Dim nRowCount As Integer
        Dim nColCount As Integer
        Dim nTotalRowHeight As Integer
        Dim nTemp As Integer
        Dim nTotalColWidth As Integer
        Dim i As Integer        '  used as counters

        writeLogItem("SetAHPTViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow, False)
        '
        ' Change the width of the screen
        '
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            nRowCount = MaxRow - MinRow + 1
            nColCount = MaxCol - MinCol + 1

            currentForm.DisplayF1Book.SetColWidthAuto(-1, 2, -1, 2, True)
            currentForm.DisplayF1Book.SetColWidthAuto(-1, 17, -1, 17, True)
            currentForm.DisplayF1Book.set_ColWidthTwips(1, 100)
            currentForm.DisplayF1Book.set_ColWidthTwips(18, 100)
            Dim nAdjColWidth As Short = currentForm.DisplayF1Book.get_ColWidthTwips(1) + currentForm.DisplayF1Book.get_ColWidthTwips(2) + currentForm.DisplayF1Book.get_ColWidthTwips(17) + currentForm.DisplayF1Book.get_ColWidthTwips(18)
            nTotalColWidth = nAdjColWidth

            Dim nRowHeight As Integer = VB6.TwipsPerPixelY()
            Dim nColWidth As Integer = VB6.TwipsPerPixelX()
            Dim nMinColWidth = VB6.PixelsToTwipsX(CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Width)
            If nMinColWidth - nTotalColWidth < 0 Then Exit Sub
            For i = MinCol To MaxCol
                If i > 2 And i < 17 Then
                    ' Inner columns 3–16 share the width left after the frame, with the same 0.025
                    ' slack in the divisor.
                    currentForm.DisplayF1Book.set_ColWidthTwips(i, CShort(((nMinColWidth - nAdjColWidth) / (nColCount - 4 + 0.025)) * 1))
                    nTotalColWidth = nTotalColWidth + currentForm.DisplayF1Book.get_ColWidthTwips(i)
                End If
            Next i
            nAdjColWidth = currentForm.DisplayF1Book.get_ColWidthTwips(1) + currentForm.DisplayF1Book.get_ColWidthTwips(2) + currentForm.DisplayF1Book.get_ColWidthTwips(17) + currentForm.DisplayF1Book.get_ColWidthTwips(18)

            nTotalRowHeight = 0
            For i = MinRow To MaxRow
                currentForm.DisplayF1Book.SetRowHeightAuto(i, MinCol, i, MaxCol, False)
                ' Rows are auto-fitted and then overwritten with an equal share of height, leaving
                ' half a row of spare space.
                currentForm.DisplayF1Book.set_RowHeight(i, CShort((CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Height * nRowHeight) / (nRowCount + 0.5) * 1))
                nTotalRowHeight = nTotalRowHeight + currentForm.DisplayF1Book.get_RowHeight(i)
            Next i
            Dim oRatio1 As Object
            Dim oRatio2 As Object
            System.Windows.Forms.Application.DoEvents()
            If nTotalRowHeight > CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Height Or nTotalColWidth > CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Width Then
                oRatio1 = nTotalRowHeight / nTotalColWidth
                oRatio2 = CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Height / CType(currentForm.DisplayF1Book, System.Windows.Forms.Control).Width
                ' The zoom is the layout aspect ratio divided by the control aspect ratio, as a
                ' percentage.
                currentForm.DisplayF1Book.ViewScale = (oRatio1 / oRatio2) * 100
            End If
            currentForm.DisplayF1Book.ShowVScrollBar = 0
            currentForm.DisplayF1Book.ShowHScrollBar = 0
            currentForm.DisplayF1Book.ShowRowHeading = False
            currentForm.DisplayF1Book.ShowColHeading = False
        End If

        writeLogItem("SetViewInF1Book1 - Viewscale=" & CStr(currentForm.DisplayF1Book.ViewScale), False)
        Exit Sub
NoData:
        currentForm.DisplayF1Book.ShowVScrollBar = 0
        currentForm.DisplayF1Book.ShowHScrollBar = 0
        currentForm.DisplayF1Book.ShowRowHeading = False
        currentForm.DisplayF1Book.ShowColHeading = False
    End Sub

    ' All preferences are kept in the Registry, not on disk.
    Public Sub SavePTCPrefsToReg(ByRef ATTORNEYNAME As String, ByRef AttorneyFirm As String, ByRef StAddress As String, ByRef ADDRESS2 As String, ByRef CityState As String, ByRef PhoneNo As String, ByRef ckShowSplash As Short, ByRef ckShowPrintDialog As Short, ByRef Def_directory As String)
        Dim sVersion As String
        ' The application name from Get_sVersion is the top-level registry key, so preferences are
        ' kept separately per product code.
        sVersion = Get_sVersion()
        Call SaveSetting(sVersion, "Preferences", "Attorney", ATTORNEYNAME)
        Call SaveSetting(sVersion, "Preferences", "Firm", AttorneyFirm)
        Call SaveSetting(sVersion, "Preferences", "StAddress", StAddress)
        Call SaveSetting(sVersion, "Preferences", "ADDRESS2", ADDRESS2)
        Call SaveSetting(sVersion, "Preferences", "CityState", CityState)
        Call SaveSetting(sVersion, "Preferences", "PhoneNo", PhoneNo)
        ' Checkbox states arrive as Short and are stored as their decimal text, because
        ' SaveSetting stores strings.
        Call SaveSetting(sVersion, "Preferences", "ShowSplash", CStr(ckShowSplash))
        Call SaveSetting(sVersion, "Preferences", "ShowPrintDialog", CStr(ckShowPrintDialog))
        Call SaveSetting(sVersion, "Preferences", "Def_file_locs", Def_directory)
    End Sub

    ''' <summary>
    ''' Shows a countdown of iNumber seconds on the splash form's label and blocks the caller until
    ''' it ends. Timer returns seconds since midnight, and the loop calls DoEvents so the UI stays
    ''' responsive while it waits.
    ''' </summary>
    Public Sub TimeCountDown(ByRef iNumber As Object)
        Dim iOriginalNumber As Object
        writeLogItem("TimeCountDown", False)
        frmSplash.Label1.Text = CStr(iNumber)
        iOriginalNumber = Microsoft.VisualBasic.Timer()
        ' The loop runs until the start time plus iNumber seconds is reached. Every pass pumps
        ' messages and refreshes the label.
        Do While Microsoft.VisualBasic.Timer() < iOriginalNumber + iNumber
            System.Windows.Forms.Application.DoEvents()
            ' The label shows the remaining seconds, rounded by CShort. For example, with iNumber
            ' 5 started at 100.0, at 102.3 the remainder is 2.7 and the label shows 3.
            frmSplash.Label1.Text = CStr(CShort(iNumber + iOriginalNumber - Microsoft.VisualBasic.Timer()))
        Loop
    End Sub

    Public Sub WriteRegistrytoLog()
        '''********************************************************************************
        '''* Sub - Writes the current version's registry info to the log.
        '''********************************************************************************
        On Error GoTo RegFailure
        ' Marker lines bracket the registry dump so it is easy to find in the log.
        writeLogItem("VVVVVVVVV Registry VVVVVVVV", False)
        Dim appname As String
        appname = Get_sVersion()
        Dim sections As Object
        ' GetAllSettings returns a two-dimensional array in which column 0 is each key name and
        ' column 1 its value. These are the same keys that SavePTCPrefsToReg writes.
        sections = GetAllSettings(appname, "Preferences")
        Dim i As Short
        ' UBound without a dimension argument gives the last row index, so the loop visits every
        ' key/value pair once.
        For i = 0 To UBound(sections)
            writeLogItem(sections(i, 0) & " = " & sections(i, 1), False)
        Next i

        Dim sCompany, sDate, sName As String
        sCompany = ""
        sDate = ""
        sName = ""
        '''***********************************************************************
        '''* Calls to local and remote registry to get install name and company
        '''***********************************************************************
        Call get_Reg_Install_info(sCompany, sDate, sName)
        'Specifying which value it is
        sCompany = "Company = " & sCompany
        ' Each install value is prefixed with its label before it is logged. The three variables
        ' were cleared beforehand, so each label is written even if a value is empty.
        sDate = "Install Date = " & sDate
        sName = "Name = " & sName
        writeLogItem(sCompany, False)
        writeLogItem(sDate, False)
        writeLogItem(sName, False)
        writeLogItem("VVVVVVVVV Registry VVVVVVVV", False)
        ' Adds the running assembly's description from its metadata after the closing marker.
        writeLogItem("Currently running " & My.Application.Info.Description, False)

        Exit Sub
' Any error during the dump ends the routine without a message, so the log may hold only part of
' the registry listing.
RegFailure:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Turns a four-character product code into its full display name for logging and display.
    ''' Exactly four codes are recognised.
    ''' </summary>
    Public Function getFullInstallName(sVersion As String) As String
        Dim fullInstallName As String

        Select Case sVersion
            Case "MO25"
                fullInstallName = "2025 MO Child Support Calculator"
            Case "KS25"
                fullInstallName = "2025 KS Child Support Calculator"
            Case "AM25"
                fullInstallName = "2025 ArrearsMaster Calculator"
            Case "PT25"
                fullInstallName = "2025 Alvotra Parenting Time Calculator"
            Case Else
                ' Any code not listed returns the fixed marker text "NADA" instead of raising an
                ' error, so callers must check for it.
                fullInstallName = "NADA"
        End Select
        writeLogItem("getFullInstallName = " & fullInstallName, False)
        getFullInstallName = fullInstallName
    End Function

    ''' <summary>
    ''' Writes a timestamped line to a fixed debug file, but only when that file already exists.
    ''' Debug output is therefore switched on by creating the file and off by deleting it.
    ''' </summary>
    Public Sub WriteDebugLogItem(sLogItem As String, bReWrite As Boolean)
        Dim iFile As Short
        Dim fileName As String
        On Error GoTo E_Handle
        ' Write all of the information passed to the file.
        fileName = "C:\debug-bs.txt"
        ' Dir returns an empty string when the file is absent, so the routine returns before
        ' opening anything.
        If Dir(fileName) = "" Then Exit Sub
        iFile = FreeFile()
        ' When bReWrite is True the file is opened for Output, which truncates it; otherwise new
        ' lines are appended.
        If bReWrite = True Then
            FileOpen(iFile, fileName, OpenMode.Output)
        Else
            FileOpen(iFile, fileName, OpenMode.Append)
        End If
        ' PrintLine writes the current date-time and the message separated by print-zone spacing,
        ' followed by a line break.
        PrintLine(iFile, Now, sLogItem)
        FileClose(iFile)
        Exit Sub
E_Handle:
        ' On any error the handle is closed so the file number from FreeFile is not left open.
        FileClose(iFile)
    End Sub

End Module
