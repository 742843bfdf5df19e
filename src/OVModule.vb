' Keeps yearly calendar workbooks for up to six child forms. On the calendar sheet, each week is a
' row of day numbers, and the row below holds a label matching gsMOMLABEL, gsDADLABEL or
' gsOTHERLABEL. Sheets 8 and 9 hold an exchange time and a note at that same label-cell address.
' Labels are carried by date through a year change, a template file or a clone, and
' OVResetColorOfAllCells then repaints cells from their text. Most routines switch the workbook's
' Sheet property and restore it afterwards. Forms are found through MDIForm1.colDocuments, whose
' order also numbers the children in the notes report.
Imports System.ComponentModel
Imports System.IO
Imports AxVCF150
Imports VCF150
Imports Microsoft.VisualBasic.Compatibility


Module OVModule

    ''' <summary>
    ''' Walks every label cell of the twelve month blocks. k2 takes 6, 23, 40 and 57 (row bands),
    ''' nRefCol takes 1, 9 and 17 (blocks across), nRefRow takes 1 to 13 in steps of 2 (week rows)
    ''' and k1 takes 1 to 7 (day columns), giving 4 × 3 × 7 × 7 = 588 cells. For example, k2 = 23,
    ''' nRefCol = 9, nRefRow = 3 and k1 = 4 read row 27, column 13, the label under the day number
    ''' in row 26. The same nested loop shape recurs through the module.
    ''' </summary>
    Public Sub OVResetColorOfAllCells(ByRef sFormToProcess As frmPTANNUALForm)
        Dim tWord As String
        Dim nRow, nCol As Short
        Dim i, j As Integer
        Dim ifntcolor As Integer, strFontname As String, iPatternFG As Integer, iPatternBG As Integer, iPattern As Integer
        Dim iFontColOther As Integer, strFontNameOther As String, iPatternBGOther As Integer, iPatternFGOther As Integer, iPatternOther As Integer
        Dim iNightBGColor As Integer, iNightFGColor As Integer
        Dim iDSLFontColor As Integer, strDSLFontName As String, iDSLBackColor As Integer, iDSLForeColor As Integer, iDSLPatternStyle As Integer
        Dim iOtherLabelFontColor As Integer, strOtherLabelFontName As String, iOtherLabelPatternBG As Integer, iOtherLabelPatternFG As Integer, iOtherLabelPatternStyle As Integer
        Dim k2, nRefCol, nRefRow, k, k1 As Short

        writeLogItem("", False)
        writeLogItem("Openning OVResetColorOfAllCells", False)

        ' get cell settings
        getCellSettings(ifntcolor, strFontname, iPatternFG, iPatternBG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightBGColor, iNightFGColor _
        , iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)

        k = 1
        For k2 = 6 To 57 Step 17
            For nRefCol = 1 To 17 Step 8
                For nRefRow = 1 To 13 Step 2
                    For k1 = 1 To 7

                        tWord = sFormToProcess.DisplayF1Book.get_TextRC(k2 + nRefRow + 1, nRefCol + k1)
                        ' Any text other than the three labels, such as a stray value typed into a
                        ' label row, is treated as empty. OVSetCellColor then paints it with the
                        ' all-white blank style rather than leaving it in its old colours.
                        If Not (tWord = gsMOMLABEL.Value Or tWord = gsDADLABEL.Value Or tWord = gsOTHERLABEL.Value Or tWord = "") Then tWord = ""
                        ' Settings reach OVSetCellColor by position. The first group from
                        ' getCellSettings fills the mom slots, the group whose names end in Other
                        ' fills the dad slots, and the OtherLabel group fills the other slots.
                        ' Reordering getCellSettings' outputs changes which label gets which
                        ' style.
                        OVSetCellColor(tWord, sFormToProcess.DisplayF1Book, k2 + nRefRow + 1, nRefCol + k1, ifntcolor, strFontname, iPatternFG, iPatternBG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightBGColor, iNightFGColor, iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)

                    Next k1
                Next nRefRow
                k = k + 1
            Next nRefCol
        Next k2
        ' After the grid, the sample key cells are repainted so they match the current settings;
        ' OVsetColorKeyCells paints them on F1Book2, the second control passed.
        OVsetColorKeyCells(sFormToProcess.F1Book1, sFormToProcess.F1Book2, ifntcolor, strFontname, iPatternFG, iPatternBG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightBGColor, iNightFGColor, iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)
        ' Repainting alone marks the data as changed, even when no label text moved.
        gbDataChanged = True
    End Sub
    ''' <summary>
    ''' Sizes DisplayF1Book so that rows MinRow to MaxRow and columns MinCol to MaxCol fill the
    ''' control, then sets its zoom. Widths and heights are computed in twips from the control's
    ''' pixel size and summed; their ratio is compared with the control's own height-to-width ratio
    ''' to get ViewScale. Both print routines call this afterwards to restore the on-screen view. A
    ''' minimized form is left unchanged, but the current ViewScale is still logged.
    ''' </summary>
    Public Sub OVSetPTViewInF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmPTANNUALForm)
        '
        ' routine to set view in F1Book !from Mincol, maxcol, minRow,maxrow  when printing multiple child reports
        Dim nDerivedScale, nHeightinTwips As Object
        Dim sLogText As String, k As Integer
        Dim nRowCount, nColcount As Integer
        Dim nWorkAreaOffsetWidthTwips As Integer
        Dim nTotalRowHgtTwips, nTotalColWidthTwips As Integer


        sLogText = "SetPTViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow
        writeLogItem(sLogText, False)

        If currentForm.WindowState <> FormWindowState.Minimized Then

            ' Counts are inclusive: MinRow 1 and MaxRow 71 give 71 rows, and MinCol 1 and MaxCol
            ' 24 give 24 columns.
            nRowCount = MaxRow - MinRow + 1
            nColcount = MaxCol - MinCol + 1

            nWorkAreaOffsetWidthTwips = 0


            ' With the offset held at 0, this only stops on a negative control width.
            If (currentForm.DisplayF1Book.Width - nWorkAreaOffsetWidthTwips) < 0 Then
                Return
            End If
            ' Pixel-to-twip factors. Width and Height are in pixels, so multiplying by these gives
            ' twips, matching the twip column-width units set next.
            Dim nVertTwips As Integer = CInt(VB6.TwipsPerPixelY())

            Dim nHorizTwips As Integer = CInt(VB6.TwipsPerPixelX())
            currentForm.DisplayF1Book.ColWidthUnits = F1ColWidthUnitsConstants.F1ColWidthUnitsTwips
            For k = MinCol To MaxCol
                ' Every column in range gets an equal share. For a 960-pixel-wide control at 15
                ' twips per pixel with 24 columns, each column is 960 × 15 / 24 = 600 twips. The
                ' width read back is what gets summed, so any rounding by the control is included.
                currentForm.DisplayF1Book.set_ColWidth(k, CShort((((currentForm.DisplayF1Book.Width * nHorizTwips) / nColcount) * 1)))
                nTotalColWidthTwips += currentForm.DisplayF1Book.get_ColWidth(k)
            Next k

            nTotalRowHgtTwips = 0
            ' All 71 calendar rows are resized, not just MinRow to MaxRow, but only rows in that
            ' range add to the total used for the zoom. The automatic height is applied first and
            ' then replaced by the fixed height.
            For k = 1 To 71
                currentForm.DisplayF1Book.SetRowHeightAuto(k, MinCol, k, MaxCol, False)
                ' Each row's height is the control height in twips divided by nRowCount + 0.1. A
                ' 710-pixel control at 15 twips per pixel with 71 rows gives 10650 / 71.1 ≈ 149.8,
                ' stored as 150. The added 0.1 makes each share slightly less than an exact fit
                ' before rounding.
                currentForm.DisplayF1Book.set_RowHeight(k, CShort((currentForm.DisplayF1Book.Height * nVertTwips) / (nRowCount + 0.1) * 1))
                If k >= MinRow And k <= MaxRow Then
                    nTotalRowHgtTwips += currentForm.DisplayF1Book.get_RowHeight(k)
                End If

            Next k
            ' Pumps pending window messages so the resized grid is processed before the zoom is
            ' computed and set.
            Application.DoEvents()


            ' calculate the scale to fit from width anfd height ratios
            nDerivedScale = nTotalRowHgtTwips / nTotalColWidthTwips
            ' ViewScale = (row total / column total) / (control height / control width) × 100.
            ' Continuing the example, 10650 / 14400 ≈ 0.740 and 710 / 960 ≈ 0.740, so the scale is
            ' 100. A larger row total relative to the column total gives a larger value, which is
            ' capped at 400.
            nHeightinTwips = currentForm.DisplayF1Book.Height / currentForm.DisplayF1Book.Width
            If (nDerivedScale / nHeightinTwips * 100) <= 400 Then
                currentForm.DisplayF1Book.ViewScale = nDerivedScale / nHeightinTwips * 100
            Else
                currentForm.DisplayF1Book.ViewScale = 400
            End If



            ' Scroll bars are turned off on the display grid, and in-cell editing is turned off on
            ' DisplayF2book2 and F1Book2. This happens on every non-minimized call, including the
            ' calls made after printing.
            currentForm.DisplayF1Book.ShowVScrollBar = F1ShowOffOnAutoConstants.F1Off
            currentForm.DisplayF1Book.ShowHScrollBar = F1ShowOffOnAutoConstants.F1Off
            currentForm.DisplayF2book2.AllowInCellEditing = False
            currentForm.F1Book2.AllowInCellEditing = False

        End If
        sLogText = "SetViewInF1Book1 - Viewscale=" & CStr(currentForm.DisplayF1Book.ViewScale)
        writeLogItem(sLogText, False)


    End Sub


    ''' <summary>
    ''' Formats one cell from its label text. CellType picks a settings group; the cell alone is
    ''' selected, its current format is fetched, fields are changed, and the format is written back.
    ''' Text matching none of the four cases leaves the cell as it is. If two labels share the same
    ''' text, the earlier Case wins: mom before dad before other.
    ''' </summary>
    Public Sub OVSetCellColor(ByRef CellType As String, ByRef f1Gridcontrol As AxF1Book, ByRef nRow As Integer, ByRef nCol As Integer, ByRef lMOMFontcolor As Integer, ByRef sMOMFontName As String, ByRef lMOMPatternBG As Integer, ByRef lMOMPatternFG As Integer, ByRef lMOMPatternStyle As Integer, ByRef lDadFontColor As Integer, ByRef sDadFontName As String, ByRef lDadPatternBG As Integer, ByRef lDadPatternFG As Integer, ByRef lDadPatternStyle As Integer, ByRef lNightBackColor As Object, ByRef lNightForeColor As Integer, ByRef lDSLFontColor As Integer, ByRef sDSLFontName As String, ByRef lDSLBackColor As Integer, ByRef lDSLForeColor As Integer, ByRef lDSLPatternStyle As Integer, ByRef lOtherFontColor As Integer, ByRef sOTHERFontName As String, ByRef lOTHERPatternBG As Integer, ByRef lOTHERPatternFG As Integer, ByRef lOTHERPatternStyle As Integer)
        '
        Dim f1CellProperty As F1CellFormat
        ' get cell fingerprints - mom label, dad label, other label spaces.

        Select Case CellType
            Case gsMOMLABEL.Value '  mom
                ' GetCellFormat and SetCellFormat act on the current selection, so this call also
                ' moves the grid's selection to the cell being formatted.
                f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)
                f1CellProperty = f1Gridcontrol.GetCellFormat
                With f1CellProperty
                    .PatternStyle = lMOMPatternStyle
                    .FontName = sMOMFontName
                    .FontColor = CUInt(lMOMFontcolor)
                    ' For pattern styles above 1, the two colours are swapped: the BG argument
                    ' becomes the pattern foreground and the FG argument the background. Style 1
                    ' or below maps them straight across. For example, style 2 with BG red and FG
                    ' blue gives PatternFG red and PatternBG blue.
                    If lMOMPatternStyle > 1 Then
                        .PatternFG = CUInt(lMOMPatternBG)
                        .PatternBG = CUInt(lMOMPatternFG)
                    Else
                        .PatternFG = CUInt(lMOMPatternFG)
                        .PatternBG = CUInt(lMOMPatternBG)
                    End If

                End With
                ' The extra parentheses pass a copy of the reference instead of the variable, so
                ' SetCellFormat cannot replace f1CellProperty through its parameter.
                f1Gridcontrol.SetCellFormat((f1CellProperty))


            Case gsDADLABEL.Value ' dad or the spocedLabel
                f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)

                f1CellProperty = f1Gridcontrol.GetCellFormat
                With f1CellProperty
                    .PatternStyle = lDadPatternStyle
                    .FontName = sDadFontName
                    .FontColor = CUInt(lDadFontColor)
                    If lDadPatternStyle > 1 Then
                        .PatternFG = CUInt(lDadPatternBG)
                        .PatternBG = CUInt(lDadPatternFG)
                    Else
                        .PatternFG = CUInt(lDadPatternFG)
                        .PatternBG = CUInt(lDadPatternBG)
                    End If

                End With
                f1Gridcontrol.SetCellFormat((f1CellProperty))


            Case gsOTHERLABEL.Value
                f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)

                f1CellProperty = f1Gridcontrol.GetCellFormat
                With f1CellProperty
                    .PatternStyle = lOTHERPatternStyle
                    .FontName = sOTHERFontName
                    .FontColor = CUInt(lOtherFontColor)
                    If lOTHERPatternStyle > 1 Then
                        .PatternFG = CUInt(lOTHERPatternBG)
                        .PatternBG = CUInt(lOTHERPatternFG)
                    Else
                        .PatternFG = CUInt(lOTHERPatternFG)
                        .PatternBG = CUInt(lOTHERPatternBG)
                    End If

                End With
                f1Gridcontrol.SetCellFormat((f1CellProperty))


            ' Blank or unrecognised cells get white font, white pattern foreground and white
            ' pattern background, so any leftover text is invisible. The pattern style is not
            ' changed in this case.
            Case ""
                f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)

                f1CellProperty = f1Gridcontrol.GetCellFormat
                With f1CellProperty
                    .FontColor = CUInt(RGB(255, 255, 255))
                    .PatternFG = CUInt(RGB(255, 255, 255))
                    .PatternBG = CUInt(RGB(255, 255, 255))
                End With
                f1Gridcontrol.SetCellFormat((f1CellProperty))

        End Select
    End Sub

    ''' <summary>
    ''' Moves a form to a new year while keeping each label with its calendar date. Labels, times
    ''' and notes are first read into arrays keyed by (month, day). The new year is written into
    ''' sheet 2 and the book recalculated, then the labels are written back by day number into
    ''' whatever cells now show those days. A day number with no stored label, such as one the old
    ''' grid did not show, is defaulted by SetOVChildGridFromArray with a message.
    ''' </summary>
    Public Sub OVResetYearForAllchildren(ByRef tempform As frmPTANNUALForm, ByRef sNewYear As String)
        Dim iDayArray(12, 31) As Integer
        Dim sOldYear As String
        Dim OldYearLeapYear As Boolean
        Dim NewYearLeapYear As Boolean
        Dim ChildOVTemplateArray(12, 31) As String
        Dim ChildAnnualNoteArray(12, 31) As ChildNoteArray


        tempform.F1Book1.Selection = tempform.F1Book1.get_DefinedName("YEAR4REPORT")
        ' The current year is read as text from sheet 1, row 18, column 3.
        sOldYear = tempform.F1Book1.get_TextSRC(1, 18, 3) ' "YEAR4REPORT"

        ' Text that IsDate rejects falls back to the current calendar year.
        If Not IsDate(sOldYear) Then
            sOldYear = CStr(Year(Now))
        End If
        ' A year counts as leap here when dividing by 4 leaves no fraction: 12 / 4 = 3 gives 3 − 3
        ' = 0 and True, while 13 / 4 = 3.25 gives 0.25 and False.
        If (CInt(sOldYear) / 4) - Int(CInt(sOldYear) / 4) = 0 Then
            OldYearLeapYear = True
        Else
            OldYearLeapYear = False
        End If

        ' Snapshot taken before the year changes, keyed by the day numbers the grid currently
        ' shows.
        GetOVChildDataArray(tempform.F1Book1, ChildOVTemplateArray, ChildAnnualNoteArray)

        If (CInt(sNewYear) / 4) - Int(CInt(sNewYear) / 4) = 0 Then
            NewYearLeapYear = True
        Else
            NewYearLeapYear = False
        End If
        ' The new year goes as text into sheet 2, row 1, column 2. The Recalc that follows updates
        ' anything depending on it before labels are placed.
        tempform.F1Book1.set_TextSRC(2, 1, 2, CStr(sNewYear))
        tempform.F1Book1.Recalc()

        Application.DoEvents()
        ' AutoRecalc stays off while up to 588 label cells are written, so writes do not each
        ' trigger a recalculation. One explicit Recalc runs once it is back on.
        tempform.F1Book1.AutoRecalc = False
        SetOVChildGridFromArray(tempform.F1Book1, ChildOVTemplateArray)
        tempform.F1Book1.AutoRecalc = True
        Application.DoEvents()
        tempform.F1Book1.Recalc()
        ' Labels have moved to new cells, so every cell is repainted from its new text.
        OVResetColorOfAllCells(tempform)

    End Sub
    ''' <summary>
    ''' Paints the three key cells on F1IndexGridControl: row 16 column 11 in the dad style, row 17
    ''' in the mom style and row 18 in the other style. The style values are passed straight through
    ''' to OVSetCellColor.
    ''' </summary>
    Public Sub OVsetColorKeyCells(ByRef f1Gridcontrol As Control, ByRef F1IndexGridControl As Control, ByRef lMOMFontcolor As Integer, ByRef sMOMFontName As String, ByRef lMOMPatternBG As Integer, ByRef lMOMPatternFG As Integer, ByRef lMOMPatternStyle As Integer, ByRef lDadFontColor As Integer, ByRef sDadFontName As String, ByRef lDadPatternBG As Integer, ByRef lDadPatternFG As Integer, ByRef lDadPatternStyle As Integer, ByRef lNightBackColor As Integer, ByRef lNightForeColor As Integer, ByRef lDSLFontColor As Integer, ByRef sDSLFontName As String, ByRef lDSLBackColor As Integer, ByRef lDSLForeColor As Integer, ByRef lDSLPatternStyle As Integer, ByRef lOtherFontColor As Integer, ByRef sOTHERFontName As String, ByRef lOTHERPatternBG As Integer, ByRef lOTHERPatternFG As Integer, ByRef lOTHERPatternStyle As Integer)
        ' default label and fonts for sample week

        OVSetCellColor(gsDADLABEL.Value, F1IndexGridControl, 16, 11, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lOtherFontColor, sOTHERFontName, lOTHERPatternBG, lOTHERPatternFG, lOTHERPatternStyle)
        OVSetCellColor(gsMOMLABEL.Value, F1IndexGridControl, 17, 11, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lOtherFontColor, sOTHERFontName, lOTHERPatternBG, lOTHERPatternFG, lOTHERPatternStyle)
        OVSetCellColor(gsOTHERLABEL.Value, F1IndexGridControl, 18, 11, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lOtherFontColor, sOTHERFontName, lOTHERPatternBG, lOTHERPatternFG, lOTHERPatternStyle)

    End Sub
    ''' <summary>
    ''' Reads a form's calendar into arrays indexed by (month, day number). It takes the label under
    ''' each numeric day cell on sheet 2, plus the text at the same address on sheet 8 (time) and
    ''' sheet 9 (note). Index 0 in each dimension is never filled, and days the grid does not show
    ''' keep empty strings. For example, a day cell holding 15 in the first month block fills
    ''' ChildOVArray(1, 15) from the cell below it.
    ''' </summary>
    Public Sub GetOVChildDataArray(ByRef ChildF1Book As AxF1Book, ByRef ChildOVArray(,) As String, ByRef ChildAnnualNoteArray(,) As ChildNoteArray)
        ' generate an array off the  MF data from sheet 2 and note and transfer times from sheets 8 and 9 respectively
        On Error GoTo Errhandler

        Dim iRow, iCol, iRowIndex, iMonth, iColIndex As Short
        Dim iCurSheet As Integer
        Dim cTempdata As Object
        Dim i, j As Integer

        writeLogItem("Openning GetOVChildDataArray", False)
        ' Both arrays are re-created at 0 to 12 by 0 to 31 whatever the caller passed. Every entry
        ' is then emptied, so nothing survives from an earlier use.
        ReDim ChildOVArray(12, 31)
        ReDim ChildAnnualNoteArray(12, 31)
        ' clear array
        For i = 0 To 12
            For j = 0 To 31
                ChildOVArray(i, j) = ""
                ChildAnnualNoteArray(i, j).Name = ""
                ChildAnnualNoteArray(i, j).TransferTime = ""
                ChildAnnualNoteArray(i, j).NoteText = ""
                ChildAnnualNoteArray(i, j).year_Renamed = ""
            Next j
        Next i

        ' get child data
        iCurSheet = ChildF1Book.Sheet
        ' Reads name their sheet explicitly through get_TextSRC, while the Sheet property is
        ' switched to match each read. The saved sheet is restored on normal exit.
        ChildF1Book.Sheet = 2
        iMonth = 1
        For iRow = 6 To 57 Step 17
            For iCol = 1 To 17 Step 8
                For iRowIndex = 1 To 13 Step 2
                    For iColIndex = 1 To 7
                        cTempdata = ChildF1Book.get_TextSRC(2, iRow + iRowIndex, iCol + iColIndex)
                        ' Only cells holding a number are treated as days; blanks before the first
                        ' day and after the month's end are skipped. The number itself is the day
                        ' index, so a value above 31 falls outside the array and raises an error.
                        If IsNumeric(cTempdata) Then
                            If iMonth = 2 And CInt(cTempdata) > 29 Then
                                If ChildF1Book.get_TextSRC(2, iRow + iRowIndex + 1, iCol + iColIndex) = 1 Then ' this is a leap year
                                End If
                            End If
                            ' The label is the text one row below the day number, in the same
                            ' column.
                            ChildOVArray(iMonth, CShort(cTempdata)) = ChildF1Book.get_TextSRC(2, iRow + iRowIndex + 1, iCol + iColIndex)
                            If iMonth = 1 And CShort(cTempdata) = 15 Then
                                If Trim(ChildOVArray(iMonth, CShort(cTempdata))) = "" Then
                                End If
                            End If

                            ' Time and note come from sheets 8 and 9 at the label cell's address,
                            ' not the day-number cell's. The sheet is switched back to 2 before
                            ' the next cell is read.
                            ChildF1Book.Sheet = 8

                            ChildAnnualNoteArray(iMonth, CShort(cTempdata)).TransferTime = ChildF1Book.get_TextSRC(8, iRow + iRowIndex + 1, iCol + iColIndex)

                            ChildF1Book.Sheet = 9
                            ChildAnnualNoteArray(iMonth, CShort(cTempdata)).NoteText = ChildF1Book.get_TextSRC(9, iRow + iRowIndex + 1, iCol + iColIndex)

                            ChildF1Book.Sheet = 2
                        End If

                    Next iColIndex
                Next iRowIndex
                ' The month advances once per block of seven week rows, so blocks are numbered
                ' left to right, then top to bottom. For example, the block at band 23, column 9
                ' is month 5.
                iMonth = iMonth + 1
            Next iCol
        Next iRow
        ChildF1Book.Sheet = iCurSheet
        Exit Sub
Errhandler:
        ' Error 10 sets the label array to Nothing and resumes at the statement after the failing
        ' one. Any other error ends the sub here, and the Sheet property keeps whatever value it
        ' had at the failure.
        If Err.Number = 10 Then
            ChildOVArray = Nothing
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Writes labels back into the grid by day number. Each numeric day cell looks up
    ''' ChildOVArray(month, day) and puts the result in the cell below; non-numeric day cells get an
    ''' empty label. Reads and writes go through get_TextRC and set_TextRC, so they act on the
    ''' book's active sheet, which must be the calendar sheet. ChildOVArray must be indexable up to
    ''' (12, 31).
    ''' </summary>
    Public Sub SetOVChildGridFromArray(ByRef ChildF1Book As AxF1Book, ByRef ChildOVArray(,) As String)
        ' set the child grid form OV array
        Dim cTempdata As Object
        Dim iRowIndex, iColIndex As Short
        Dim iRow, iCol, iMonth As Short


        writeLogItem("Openning SetOVChildGridFromArray", False)

        ' get child data
        iMonth = 1
        For iRow = 6 To 57 Step 17
            For iCol = 1 To 17 Step 8
                For iRowIndex = 1 To 13 Step 2
                    For iColIndex = 1 To 7
                        cTempdata = ChildF1Book.get_TextRC(iRow + iRowIndex, iCol + iColIndex)
                        If IsNumeric(cTempdata) Then

                            ' An empty entry means no label was stored for this date, so the cell
                            ' gets gsMOMLABEL and the user is told with the month and day. The
                            ' progress form is hidden while each message shows and is then
                            ' re-shown centred, once per defaulted day.
                            If ChildOVArray(iMonth, CShort(cTempdata)) = "" Then
                                ' default thi to Y for the child
                                ChildF1Book.set_TextRC(iRow + iRowIndex + 1, iCol + iColIndex, gsMOMLABEL.Value)
                                frmProgress.Hide()
                                Application.DoEvents()
                                MsgBox("The M/F setting for this day has been defaulted to M." & vbNewLine & _
                                       "Month = " & iMonth & "  ; Day = " & cTempdata, MsgBoxStyle.Information, "M/F setting defaulted")
                                frmProgress.StartPosition = FormStartPosition.CenterScreen
                                frmProgress.Show()
                                Application.DoEvents()

                            Else

                                ChildF1Book.set_TextRC(iRow + iRowIndex + 1, iCol + iColIndex, ChildOVArray(iMonth, CShort(cTempdata)))
                            End If

                        Else

                            ' Cells with no day number get an empty label, clearing any label left
                            ' over from a previous layout.
                            ChildF1Book.set_TextRC(iRow + iRowIndex + 1, iCol + iColIndex, "")
                        End If



                    Next iColIndex
                Next iRowIndex
                iMonth = iMonth + 1
            Next iCol
        Next iRow


    End Sub
    ''' <summary>
    ''' Returns the year text in sheet 1, row 18, column 3 of the first form found in colDocuments.
    ''' It returns the current year when glNumChildren is 0 or an error occurs before a form is
    ''' read. The cell text is returned as is, even if it is empty or not a number.
    ''' </summary>
    Public Function getCurrentYear() As String
        Dim cForm As frmPTANNUALForm
        Dim iCurSheet As Integer
        ' search the open children for the first one, then get the year showing on sheet 1
        On Error GoTo errhandler
        getCurrentYear = CStr(Year(Now))
        If glNumChildren > 0 Then
            For Each cForm In MDIForm1.colDocuments

                If TypeOf (cForm) Is System.Windows.Forms.Form Then
                    ' The read below names sheet 1 explicitly, so saving and restoring Sheet
                    ' leaves the active sheet unchanged either way.
                    iCurSheet = cForm.F1Book1.Sheet
                    ' year showing on sheet 1
                    getCurrentYear = cForm.F1Book1.get_TextSRC(1, 18, 3)
                    ' The cell holds the year itself, as Change Year and ApplyOverNightTemplate
                    ' read it.

                    cForm.F1Book1.Sheet = iCurSheet
                    Return getCurrentYear


                End If

            Next
        End If
        Exit Function

errhandler:

    End Function
    ''' <summary>
    ''' Creates and shows the form for child slot iChildNumber, 1 to 6. On first use it copies that
    ''' slot's data file from the install folder into a per-user folder, then loads it into all four
    ''' grids and writes the current label and name settings into defined-name cells. It can also
    ''' fill labels, times and notes from the three-dimensional arrays. Finally it registers the
    ''' form in colDocuments and sets the matching existence flag.
    ''' </summary>
    Public Sub OVCreateChildFromInput(ByRef iChildNumber As Short, ByRef sChildName As String, ByRef sCHILDYEAR As String, ByRef bUseChildArray As Object, ByRef ChildArray(,,) As String, ByRef ChildOVNOTEArray(,,) As ChildNoteArray)

        Dim ifntcolor As Integer, strFontname As String, iPatternFG As Integer, iPatternBG As Integer, iPattern As Integer
        Dim iFontColOther As Integer, strFontNameOther As String, iPatternBGOther As Integer, iPatternFGOther As Integer, iPatternOther As Integer
        Dim iNightBGColor As Integer, iNightFGColor As Integer
        Dim iDSLFontColor As Integer, strDSLFontName As String, iDSLBackColor As Integer, iDSLForeColor As Integer, iDSLPatternStyle As Integer
        Dim iOtherLabelFontColor As Integer, strOtherLabelFontName As String, iOtherLabelPatternBG As Integer, iOtherLabelPatternFG As Integer, iOtherLabelPatternStyle As Integer
        Dim sChildGridCopyNewFullPath As String
        Dim sOrigFullPath As String
        Dim cTempdata As String
        Dim k2, nRefCol, k1, iRefMonth, nRefRow As Short
        Dim sFullselection As String
        Dim sAppFolder As String

        ' The per-user location is the ApplicationData special folder plus a fixed subfolder and
        ' the version text from Get_sVersion. It is created when Dir finds nothing there, and this
        ' happens before the slot number is checked.
        sAppFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Alvotra\" & Get_sVersion()
        If Dir(sAppFolder, vbDirectory) = "" Then
            MkDir(sAppFolder)
        End If

        ' This check comes before On Error, so a number above 6 returns without any message or
        ' form.
        If iChildNumber > 6 Then Exit Sub
        On Error GoTo errhandler


        Select Case iChildNumber
            Case 1
                sOrigFullPath = My.Application.Info.DirectoryPath & "\PTOVDATA1.PTD"
                sChildGridCopyNewFullPath = sAppFolder & "\PTOVDATA1.PTD"
            Case 2
                sOrigFullPath = My.Application.Info.DirectoryPath & "\PTOVDATA2.PTD"
                sChildGridCopyNewFullPath = sAppFolder & "\PTOVDATA2.PTD"
            Case 3
                sOrigFullPath = My.Application.Info.DirectoryPath & "\PTOVDATA3.PTD"
                sChildGridCopyNewFullPath = sAppFolder & "\PTOVDATA3.PTD"
            Case 4
                sOrigFullPath = My.Application.Info.DirectoryPath & "\PTOVDATA4.PTD"
                sChildGridCopyNewFullPath = sAppFolder & "\PTOVDATA4.PTD"
            Case 5
                sOrigFullPath = My.Application.Info.DirectoryPath & "\PTOVDATA5.PTD"
                sChildGridCopyNewFullPath = sAppFolder & "\PTOVDATA5.PTD"
            Case 6
                sOrigFullPath = My.Application.Info.DirectoryPath & "\PTOVDATA6.PTD"
                sChildGridCopyNewFullPath = sAppFolder & "\PTOVDATA6.PTD"
        End Select

        ' The data file is copied only when no per-user copy exists; an existing copy is reused
        ' and never overwritten here.
        If Dir(sChildGridCopyNewFullPath, vbNormal) = "" Then
            FileCopy(sOrigFullPath, sChildGridCopyNewFullPath)
        End If

        ' create all the date related items

        gbINITIALFORMLOAD = True

        ' gbINITIALFORMLOAD is True only while the form is constructed and is cleared right after.
        Dim cForm As New PT.frmPTANNUALForm
        gbINITIALFORMLOAD = False


        writeLogItem("CreateChildFromInput - no=" & CStr(iChildNumber) & " - Name = " & sChildName, False)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        ' StatusBar1.Tag is 1 while loading and set back to 0 near the end; the error path returns
        ' before that reset.
        MDIForm1.StatusBar1.Tag = 1
        MDIForm1.StatusBar1.Text = sChildName & " is being loaded."
        Application.DoEvents()
        cForm.Text = sChildName
        ' Tag holds the slot number. The print routines choose forms by comparing Tag with "1" to
        ' "6".
        cForm.Tag = iChildNumber

        Application.DoEvents()

        cForm.F1Book1.Visible = False
        ' All four grids load the same per-user file.
        cForm.F1Book1.FileName = sChildGridCopyNewFullPath
        cForm.DisplayF1Book.FileName = sChildGridCopyNewFullPath

        cForm.DisplayF2book2.FileName = sChildGridCopyNewFullPath
        cForm.F1Book2.FileName = sChildGridCopyNewFullPath


        cForm.Combo1.SelectedIndex = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        ' set defined names for child form
        sFullselection = cForm.DisplayF1Book.Selection
        ' Each defined name is selected in turn and its cell is given a label or name through
        ' CtlText. The selection saved just before is restored afterwards.
        cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("MOMLABEL")
        cForm.DisplayF1Book.CtlText = gsMOMLABEL.Value
        cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("DADLABEL")
        cForm.DisplayF1Book.CtlText = gsDADLABEL.Value

        cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("MOMNAME")
        cForm.DisplayF1Book.CtlText = Trim(gsMOMNAME.Value)
        cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("DADNAME")
        cForm.DisplayF1Book.CtlText = Trim(gsDADNAME.Value)
        cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("OTHERLABEL")
        cForm.DisplayF1Book.CtlText = gsOTHERLABEL.Value
        cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("OTHERNAME")
        cForm.DisplayF1Book.CtlText = Trim(gsOTHERNAME.Value)
        cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("USEOTHERNAME")
        ' The other-name switch is stored as its string form.
        cForm.DisplayF1Book.CtlText = Trim(CStr(gsUSEOTHERNAME))

        cForm.DisplayF1Book.Selection = sFullselection

        ' set the label on the chart
        cForm.Label2(3).Text = Trim(gsDADNAME.Value)
        cForm.Label2(4).Text = Trim(gsMOMNAME.Value)

        ' When the other name is not in use, the chart label still shows it, with " (NOT
        ' AVAILABLE)" appended.
        If gsUSEOTHERNAME Then
            cForm.Label2(1).Text = Trim(gsOTHERNAME.Value)
        Else
            cForm.Label2(1).Text = Trim(gsOTHERNAME.Value) & " (NOT AVAILABLE)"
        End If


        ' only do this if the custody arrays exist and have data
        If bUseChildArray Then
            ' get cell settings
            getCellSettings(ifntcolor, strFontname, iPatternFG, iPatternBG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightBGColor, iNightFGColor _
            , iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)

            ' populate from child arrays for that child
            iRefMonth = 1


            ' The year goes in first, through the YEAR4REPORT defined name, and day numbers are
            ' then read from the display grid. In this loop, k1 steps the week rows and nRefRow
            ' the day columns.
            cForm.DisplayF1Book.Selection = cForm.DisplayF1Book.get_DefinedName("YEAR4REPORT")
            cForm.DisplayF1Book.Entry = sCHILDYEAR

            For k2 = 6 To 57 Step 17

                For nRefCol = 1 To 17 Step 8
                    For k1 = 1 To 13 Step 2
                        For nRefRow = 1 To 7
                            cTempdata = cForm.DisplayF1Book.get_TextRC(k2 + k1, nRefCol + nRefRow)
                            If IsNumeric(cTempdata) Then
                                ' The label comes from ChildArray(iChildNumber, month, day
                                ' number). A date therefore gets its stored label even when the
                                ' file's layout places it in a different cell.
                                cForm.DisplayF1Book.set_TextRC(k2 + k1 + 1, nRefCol + nRefRow, ChildArray(iChildNumber, iRefMonth, CShort(cTempdata)))
                                Application.DoEvents()
                                ' Set the same factoring
                                If ChildOVNOTEArray(iChildNumber, iRefMonth, CShort(cTempdata)).NoteText <> "" Or ChildOVNOTEArray(iChildNumber, iRefMonth, CShort(cTempdata)).TransferTime <> "" Then
                                    SaveChildNoteData(cForm, k2 + k1 + 1, nRefCol + nRefRow, ChildOVNOTEArray(iChildNumber, iRefMonth, CShort(cTempdata)).NoteText, ChildOVNOTEArray(iChildNumber, iRefMonth, CShort(cTempdata)).TransferTime)
                                End If
                            Else
                                cForm.DisplayF1Book.set_TextRC(k2 + k1 + 1, nRefCol + nRefRow, "")
                            End If

                        Next nRefRow
                    Next k1
                    iRefMonth = iRefMonth + 1
                Next nRefCol

            Next k2

            ' The parentheses pass copies of the two control references, so the ByRef parameters
            ' cannot replace the form's own controls.
            OVsetColorKeyCells((cForm.DisplayF1Book), (cForm.F1Book2), ifntcolor, strFontname, iPatternFG, iPatternBG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightBGColor, iNightFGColor, iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)

        End If


        Application.DoEvents()
        cForm.MdiParent = MDIForm1
        ' The collection key combines the slot number, e.g. child3form for slot 3. MdiParent is
        ' set before the form is added.
        MDIForm1.colDocuments.Add(cForm, "child" & CStr(iChildNumber) & "form")
        ' Every cell of the new form is repainted, whether or not the arrays were applied.
        OVResetColorOfAllCells(cForm)

        Select Case iChildNumber
            Case 1
                gbChild1Exist = True
            Case 2
                gbChild2Exist = True
            Case 3
                gbChild3Exist = True
            Case 4
                gbChild4Exist = True
            Case 5
                gbChild5Exist = True
            Case 6
                gbChild6Exist = True
        End Select
        Application.DoEvents()

        cForm.F1Book1.Visible = False
        cForm.Show()
        Application.DoEvents()
        cForm.F1Book1.Recalc()
        gbDataChanged = True
        MDIForm1.StatusBar1.Tag = 0

        cForm.F1Book1.Recalc()

        Exit Sub
' Any error after On Error shows its number and description and leaves the sub. Steps already
' done, such as the file copy or adding the form to colDocuments, are not undone.
errhandler:
        MsgBox(Err.Number & " - " & Err.Description)
        ' The sub ends once the error has been shown.
        Exit Sub
    End Sub
    ''' <summary>
    ''' Copies one form's calendar into another by cell position. For every numeric day cell in the
    ''' source, the label below it goes to the same address in the target; the two flags add the
    ''' sheet 8 time and the sheet 9 note at that address. Because positions are copied, a day keeps
    ''' its date only when both forms show the same year. Label cells without a day number are
    ''' blanked in the target, and with a flag off the target's own time or note there is left
    ''' unchanged.
    ''' </summary>
    Public Sub OVCloneChild(ByRef sCloneFromChild As frmPTANNUALForm, ByRef sCloneToChild As frmPTANNUALForm, ByRef bClonexchangeTime As Boolean, ByRef bCloneDailyNotes As Boolean)

        Dim cTempdata As Object
        Dim sOlddata As String
        Dim ifntcolor As Integer, strFontname As String, iPatternFG As Integer, iPatternBG As Integer, iPattern As Integer
        Dim iFontColOther As Integer, strFontNameOther As String, iPatternBGOther As Integer, iPatternFGOther As Integer, iPatternOther As Integer
        Dim iNightBGColor As Integer, iNightFGColor As Integer
        Dim iDSLFontColor As Integer, strDSLFontName As String, iDSLBackColor As Integer, iDSLForeColor As Integer, iDSLPatternStyle As Integer
        Dim iOtherLabelFontColor As Integer, strOtherLabelFontName As String, iOtherLabelPatternBG As Integer, iOtherLabelPatternFG As Integer, iOtherLabelPatternStyle As Integer
        Dim iRow, iCol, iMonth As Short
        Dim iRowIndex, iColIndex As Short
        Dim iCurSheetFrom, iCurSheetTo As Integer

        ' get cell settings
        getCellSettings(ifntcolor, strFontname, iPatternFG, iPatternBG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightBGColor, iNightFGColor _
        , iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)


        writeLogItem("OVCloneChild - from " & sCloneFromChild.Name & " - to - " & sCloneToChild.Name, False)
        iCurSheetFrom = sCloneFromChild.F1Book1.Sheet
        iCurSheetTo = sCloneToChild.F1Book1.Sheet

        ' Both books start on sheet 2 and are put back on it after each cell, since the time and
        ' note branches switch to sheet 8 or 9.
        sCloneFromChild.F1Book1.Sheet = 2
        sCloneToChild.F1Book1.Sheet = 2

        iMonth = 1
        For iRow = 6 To 57 Step 17
            For iCol = 1 To 17 Step 8
                For iRowIndex = 1 To 13 Step 2
                    For iColIndex = 1 To 7
                        cTempdata = sCloneFromChild.F1Book1.get_TextRC(iRow + iRowIndex, iCol + iColIndex)
                        If IsNumeric(cTempdata) Then
                            sOlddata = sCloneFromChild.F1Book1.get_TextRC(iRow + iRowIndex + 1, iCol + iColIndex)
                            sCloneToChild.F1Book1.set_TextRC(iRow + iRowIndex + 1, iCol + iColIndex, CStr(sOlddata))

                            If bClonexchangeTime Then
                                sCloneFromChild.F1Book1.Sheet = 8
                                sCloneToChild.F1Book1.Sheet = 8
                                sOlddata = sCloneFromChild.F1Book1.get_TextRC(iRow + iRowIndex + 1, iCol + iColIndex)
                                sCloneToChild.F1Book1.set_TextRC(iRow + iRowIndex + 1, iCol + iColIndex, CStr(sOlddata))


                            End If
                            If bCloneDailyNotes Then
                                sCloneFromChild.F1Book1.Sheet = 9
                                sCloneToChild.F1Book1.Sheet = 9
                                sOlddata = sCloneFromChild.F1Book1.get_TextRC(iRow + iRowIndex + 1, iCol + iColIndex)
                                sCloneToChild.F1Book1.set_TextRC(iRow + iRowIndex + 1, iCol + iColIndex, CStr(sOlddata))

                            End If
                        Else
                            sCloneToChild.F1Book1.set_TextRC(iRow + iRowIndex + 1, iCol + iColIndex, "")
                        End If


                        sCloneFromChild.F1Book1.Sheet = 2
                        sCloneToChild.F1Book1.Sheet = 2
                    Next iColIndex
                Next iRowIndex
                iMonth = iMonth + 1
            Next iCol
        Next iRow

        ' The original sheets are restored before repainting. The target then gets its colours,
        ' red borders on cells holding a time or note, and its key cells on F1Book1 and F1Book2.
        sCloneFromChild.F1Book1.Sheet = iCurSheetFrom
        sCloneToChild.F1Book1.Sheet = iCurSheetTo
        OVResetColorOfAllCells(sCloneToChild)
        SetCellNoteBorders(sCloneToChild)
        OVsetColorKeyCells(sCloneToChild.F1Book1, sCloneToChild.F1Book2, ifntcolor, strFontname, iPatternFG, iPatternBG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightBGColor, iNightFGColor, iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)

        Application.DoEvents()
        gbDataChanged = True
    End Sub

    ''' <summary>
    ''' Prints the calendar of each open form whose Tag is "1" to "6" and whose matching printPage
    ''' argument is 1. Header, footer, page option, orientation and preview choice come from the
    ''' Preferences settings. For each printed form, the child's name is written into the print
    ''' ranges and the columns are sized to the page shape. The form is then printed or previewed,
    ''' after which the name is blanked and the on-screen view restored. Every form in the loop,
    ''' printed or not, is left on sheet 2.
    ''' </summary>
    Public Sub OVprintPTCpages(ByRef printPage1 As Short, ByRef printPage2 As Short, ByRef printPage3 As Short, ByRef printPage4 As Short, ByRef printPage5 As Short, ByRef printPage6 As Short)
        ' routine to print child1 - child6 report
        Dim bFlagToContinue As Boolean
        Dim CurForm As frmPTANNUALForm
        Dim bShowPrintDialog As Boolean
        Dim sHeader, sFooter As String
        Dim lPageOption As Integer
        Dim bshowdialog As Object
        Dim lerrNum As Integer
        Dim dPrintAspectRatio As Double ' should give the print in portrait mode upright
        Dim nSectionHgtTwips As Integer
        Dim iMaxPageInPortrait As Integer

        writeLogItem("OVprintPTCpages", False)

        On Error GoTo errhandler


        ' do not need to reset cell colors as they do not change when custody does
        sHeader = GetSetting(Get_sVersion, "Preferences", "PageHeader", "")
        sFooter = GetSetting(Get_sVersion, "Preferences", "PageFooter", "")
        ' PrintPageOption defaults to 2, the whole calendar as one range in OCSetPageBreaks. A
        ' nonzero ShowPrintDialog means preview instead of printing straight away.
        lPageOption = GetSetting(Get_sVersion, "Preferences", "PrintPageOption", CStr(2))
        bshowdialog = GetSetting(Get_sVersion, "Preferences", "ShowPrintDialog", CStr(0))
        If bshowdialog <> 0 Then
            bShowPrintDialog = True
        Else
            bShowPrintDialog = False
        End If
        For Each CurForm In MDIForm1.colDocuments
            ' Only proceed if the child form is flagged and its page is selected for printing

            Select Case CurForm.Tag

                ' bFlagToContinue is set only in these cases and cleared at the end of each pass,
                ' so a form whose Tag is outside "1" to "6" is never printed.
                Case "1"
                    If printPage1 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintPTCpages - printing child 1", False)

                Case "2"
                    If printPage2 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintPTCpages - printing child 2", False)

                Case "3"
                    If printPage3 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintPTCpages - printing child 3", False)

                Case "4"
                    If printPage4 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintPTCpages - printing child 4", False)

                Case "5"
                    If printPage5 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintPTCpages - printing child 5", False)

                Case "6"
                    If printPage6 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintPTCpages - printing child 6", False)

            End Select
            CurForm.F1Book1.Sheet = 2
            If bFlagToContinue Then


                ' set up print area according to Max items
                If (GetSetting(Get_sVersion, "Preferences", "PrintOrientation", CStr(2))) = "2" Then
                    ' Orientation "2", the default, means landscape. dPrintAspectRatio is the
                    ' page's width over height for an 8.5 by 11 sheet: 11 / 8.5 ≈ 1.294 in
                    ' landscape and 8.5 / 11 ≈ 0.773 in portrait. It scales the column widths in
                    ' OVSetColWidthRowHeight.
                    CurForm.F1Book1.PrintLandscape = True
                    writeLogItem("OVprintPTCpages - print Landscape", False)
                    dPrintAspectRatio = 11 / 8.5
                    iMaxPageInPortrait = 2
                Else
                    CurForm.F1Book1.PrintLandscape = False
                    writeLogItem("OVprintPTCpages - print Portrait", False)
                    dPrintAspectRatio = 8.5 / 11
                    iMaxPageInPortrait = 1

                End If


                CurForm.F1Book1.PrintHeader = sHeader
                CurForm.F1Book1.PrintFooter = sFooter
                CurForm.F1Book1.PrintColHeading = False
                CurForm.F1Book1.PrintRowHeading = False
                CurForm.F1Book1.PrintGridLines = False
                CurForm.F1Book1.PrintHCenter = True
                ' do not set zoom parameters with printing as it screws them up onscreen


                writeLogItem("OVprintPTCpages -defining print range", False)
                ' Repaint stays off while the temporary name text and column widths are in place.
                ' It is turned back on after printing, or in the error handler once printing has
                ' started.
                CurForm.F1Book1.Repaint = False
                Application.DoEvents()
                ' The print area is the comma-separated range list that matches the page option.
                CurForm.F1Book1.PrintArea = OCSetPageBreaks(lPageOption)

                ' The section height is taken from the current row heights, before the columns are
                ' resized from it.
                nSectionHgtTwips = GetSectionHgtTwips(CurForm.F1Book1, lPageOption)
                ' need to determine if multiple pages

                writeLogItem("OVprintPTCpages -writing child name to print range", False)

                ' The child's name goes into the first cell of each print range so it appears on
                ' every printed section; it is blanked again after printing.
                WriteNameToOutput(CurForm, lPageOption, True)

                OVSetColWidthRowHeight(CurForm.F1Book1, lPageOption, iMaxPageInPortrait, dPrintAspectRatio, nSectionHgtTwips)

                writeLogItem("OVprintPTCpages - setting print scale to fit", False)
                ' A scale of 400 with fit-to-page lets the control shrink each range to fit the
                ' page.
                CurForm.F1Book1.PrintScale = 400
                CurForm.F1Book1.PrintScaleFitToPage = True

                Application.DoEvents()

                ' send only report to printer - be consistent with other reports - use only MM  DD  Mf on printout
                writeLogItem("OVprintPTCpages - calling print routine", False)
                If bShowPrintDialog Then
                    CurForm.F1Book1.FilePrintPreview()
                Else
                    CurForm.F1Book1.FilePrint(False)

                End If


                Application.DoEvents()
                writeLogItem("OVprintPTCpages -writing blank child name from print range", False)
                WriteNameToOutput(CurForm, lPageOption, False)
                Application.DoEvents()
                CurForm.F1Book1.Repaint = True
                OVSetPTViewInF1Book1(CurForm.DisplayF1Book.MinCol, CurForm.DisplayF1Book.MaxCol, CurForm.DisplayF1Book.MinRow, CurForm.DisplayF1Book.MaxRow, CurForm)


            End If
            bFlagToContinue = False
        Next CurForm
        writeLogItem("OVprintPTCpages -complete", False)
        Application.DoEvents()
        Exit Sub


errhandler:
        lerrNum = Err.Number
        writeLogItem("OVprintPTCpages Error - code = " & lerrNum & " - Description = " & Err.Description, False)
        ' If the error came after printing started, the name is blanked and Repaint restored.
        ' Error 20024 then shows a printer message, and every other code returns silently.
        If CurForm IsNot Nothing AndAlso bFlagToContinue Then
            WriteNameToOutput(CurForm, lPageOption, False)
            CurForm.F1Book1.Repaint = True
        End If
        Select Case lerrNum
            Case 20023
                Exit Sub
            Case 20024
                MsgBox("Unable to Initialize Printer", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Printer Error")

                Exit Sub
            Case Else
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Turns a page option into a print-area range list over A4:X71. Option 0 gives twelve ranges
    ''' of 17 rows by 8 columns, one per month block; option 1 gives four full-width bands of three
    ''' months each; option 2 gives the whole calendar. Any other value leaves the result
    ''' unassigned.
    ''' </summary>
    Function OCSetPageBreaks(ByRef lType As Integer) As String
        Select Case lType
            Case 0 'set ranges for three weeks on each page
                OCSetPageBreaks = "$A$4:$H$20,$I$4:$P$20,$Q$4:$X$20," & _
                                 "$A$21:$H$37,$I$21:$P$37,$Q$21:$X$37," & _
                                 "$A$38:$H$54,$I$38:$P$54,$Q$38:$X$54," & _
                                 "$A$55:$H$71,$I$55:$P$71,$Q$55:$X$71"
            Case 1 ' set range for 1 month per page
                OCSetPageBreaks = "$A$4:$X$20," & _
                                  "$A$21:$X$37," & _
                                  "$A$38:$X$54," & _
                                  "$A$55:$X$71"
            Case 2 ' set range for 1 child per page
                OCSetPageBreaks = "$A$4:$X$71"
        End Select
    End Function

    ''' <summary>
    ''' Gives columns 1 to 25 one shared width so a printed section's shape matches the page. The
    ''' width is section height × page aspect ratio / divisor, where the divisor is 8 for option 0
    ''' (an 8-column month range) and 25 for options 1 and 2. For example, a 4335-twip section in
    ''' landscape gives 4335 × 1.294 / 25 ≈ 224 twips per column, or about 701 for option 0. Other
    ''' options change nothing.
    ''' </summary>
    Public Sub OVSetColWidthRowHeight(ByRef CurrentF1book As AxF1Book, ByRef lPageOption As Integer, ByRef PageRotation As Integer, ByRef PrintAspectRatio As Double, ByRef CurrentSectionHgt As Integer)
        ' set the col wodth and row heights so that the section fits on all pages of the printout
        ' determine orientation of the area, then use print math for range
        Dim iColWidthTwips As Integer
        ' Passed as the second column argument of SetColWidthTwips, so the span is columns 1 to
        ' 25.
        Const nSectionWidthTwips = 25

        Select Case lPageOption
            Case 0
                iColWidthTwips = CInt(((CurrentSectionHgt) * PrintAspectRatio) / 8)
                CurrentF1book.SetColWidthTwips(1, nSectionWidthTwips, CShort(iColWidthTwips), False)
            Case 1
                iColWidthTwips = CInt(((CurrentSectionHgt) * PrintAspectRatio) / 25)
                CurrentF1book.SetColWidthTwips(1, nSectionWidthTwips, CShort(iColWidthTwips), False)
            Case 2
                iColWidthTwips = CInt(((CurrentSectionHgt) * PrintAspectRatio) / 25)
                CurrentF1book.SetColWidthTwips(1, nSectionWidthTwips, CShort(iColWidthTwips), False)

        End Select
    End Sub
    ''' <summary>
    ''' Sums the row heights of one printed section: rows 4 to 20 (one band of 17 rows) for options
    ''' 0 and 1, and rows 4 to 71 for option 2. Any other option returns 0. With every row at 255
    ''' twips, options 0 and 1 give 4335 and option 2 gives 68 × 255 = 17340.
    ''' </summary>
    Public Function GetSectionHgtTwips(ByRef CurrentF1book As AxF1Book, ByRef lPageOption As Integer) As Integer

        Dim i As Integer

        Select Case lPageOption
            Case 0 'set ranges for three weeks on each page
                GetSectionHgtTwips = 0
                For i = 4 To 20
                    GetSectionHgtTwips = GetSectionHgtTwips + CurrentF1book.get_RowHeight(i)
                Next i
            Case 1 ' set range for 1 month per page
                GetSectionHgtTwips = 0
                For i = 4 To 20
                    GetSectionHgtTwips = GetSectionHgtTwips + CurrentF1book.get_RowHeight(i)
                Next i
            Case 2 ' set range for 1 child per page
                GetSectionHgtTwips = 0
                For i = 4 To 71
                    GetSectionHgtTwips = GetSectionHgtTwips + CurrentF1book.get_RowHeight(i)
                Next i
        End Select
    End Function
    ''' <summary>
    ''' Writes "Child Name:  " plus the form's caption, or an empty string when bWrite is False,
    ''' into the first row of each print range for the option. Option 0 uses rows 4, 21, 38 and 55
    ''' at columns 2, 10 and 18; option 1 uses column 2 of those rows; option 2 uses row 4, column
    ''' 2. Option 3 uses row 5, column 5. Cells are written on F1Book1's active sheet.
    ''' </summary>
    Public Sub WriteNameToOutput(ByRef tempform As frmPTANNUALForm, ByRef lPageOption As Integer, ByRef bWrite As Boolean)

        Dim sWrite As String

        If bWrite Then
            sWrite = "Child Name:  " & tempform.Text
        Else
            sWrite = ""
        End If
        Select Case lPageOption
            Case 0
                tempform.F1Book1.set_TextRC(4, 2, sWrite)
                tempform.F1Book1.set_TextRC(4, 10, sWrite)
                tempform.F1Book1.set_TextRC(4, 18, sWrite)

                tempform.F1Book1.set_TextRC(21, 2, sWrite)
                tempform.F1Book1.set_TextRC(21, 10, sWrite)
                tempform.F1Book1.set_TextRC(21, 18, sWrite)

                tempform.F1Book1.set_TextRC(38, 2, sWrite)
                tempform.F1Book1.set_TextRC(38, 10, sWrite)
                tempform.F1Book1.set_TextRC(38, 18, sWrite)

                tempform.F1Book1.set_TextRC(55, 2, sWrite)
                tempform.F1Book1.set_TextRC(55, 10, sWrite)
                tempform.F1Book1.set_TextRC(55, 18, sWrite)
            Case 1 ' set range for 1 month per page
                tempform.F1Book1.set_TextRC(4, 2, sWrite)
                tempform.F1Book1.set_TextRC(21, 2, sWrite)
                tempform.F1Book1.set_TextRC(38, 2, sWrite)
                tempform.F1Book1.set_TextRC(55, 2, sWrite)
            Case 2 ' set range for 1 child per page
                tempform.F1Book1.set_TextRC(4, 2, sWrite)
            Case 3
                tempform.F1Book1.set_TextRC(5, 5, sWrite)
        End Select
    End Sub

    ''' <summary>
    ''' Applies a template file to the active MDI child. It finds the first day number of January's
    ''' first day column and the year, and has GetTemplateArray lay the file's weeks onto a (month,
    ''' day) array from that offset. The labels are then written into the grid by date and every
    ''' cell repainted. A missing file returns silently; an error shows its number and description.
    ''' </summary>
    Public Sub ApplyOverNightTemplate(ByRef sTemplateFileName As String)
        ' apply chosen template to current child
        Dim lDay1Month As Integer
        Dim lYear As Integer
        Dim sPath As String

        Dim iChildArray(12, 31) As String
        Dim cCurForm As frmPTANNUALForm

        On Error GoTo errhandler

        ' The file name is appended directly to GetAppPath's result; no separator is added here.
        sPath = GetAppPath()
        sPath = sPath + sTemplateFileName

        If Dir(sPath, vbNormal) = "" Then
            ' if the template file can't be found don't continue may want to add error message later
            Exit Sub
        End If
        cCurForm = MDIForm1.ActiveMdiChild

        ' January's first week row is row 7. If its first day column is not numeric, the number in
        ' row 9 (the second week row) is used instead. For example, a blank row 7 with 6 in row 9
        ' gives lDay1Month = 6; if neither cell is numeric, the value stays 0.
        If Not IsNumeric(cCurForm.DisplayF1Book.get_TextRC(7, 2)) Then
            If IsNumeric(cCurForm.DisplayF1Book.get_TextRC(9, 2)) Then
                lDay1Month = CInt(cCurForm.DisplayF1Book.get_TextRC(9, 2))
            End If
        Else
            lDay1Month = CInt(cCurForm.DisplayF1Book.get_TextRC(7, 2))
        End If

        cCurForm.F1Book1.Selection = cCurForm.F1Book1.get_DefinedName("YEAR4REPORT")
        If Not IsNumeric(cCurForm.F1Book1.get_TextSRC(1, 18, 3)) Then
            lYear = Year(Today)
        Else

            lYear = CInt(cCurForm.F1Book1.get_TextSRC(1, 18, 3))
        End If

        ' The leap flag decides whether February gets 29 days. A reading failure leaves the array
        ' as Nothing, which the next line checks.
        GetTemplateArray(sPath, iChildArray, lDay1Month, IsLeapYear(lYear))
        If iChildArray Is Nothing Then Exit Sub

        AnalyzeChildArray(iChildArray)

        cCurForm.F1Book1.AutoRecalc = False
        ' Writes go to F1Book1's active sheet, so the calendar sheet must be showing. Dates the
        ' template left empty get the default mom label, with a message for each.
        SetOVChildGridFromArray(cCurForm.F1Book1, iChildArray)
        cCurForm.F1Book1.AutoRecalc = True
        Application.DoEvents()
        cCurForm.F1Book1.Recalc()

        OVResetColorOfAllCells(cCurForm)

        Exit Sub
errhandler:
        MsgBox(Err.Number & " - " & Err.Description)


    End Sub

    Public Function AnalyzeChildArray(ByRef ChildArray(,) As String) As Boolean

        ' Use this routine to examine the child array and see which symbols exist and make recommendations

        Dim sMoms(0) As String
        Dim found As Boolean
        Dim mon, day, i As Integer
        Dim sbspecial() As String
        Dim iNumspecial As Integer
        Dim MomExists, DadExists, OtherExists As Boolean

        ' make a list of the symbols used for child
        sMoms(0) = ""
        ' Collects the distinct labels used into sMoms from index 1, leaving index 0 empty. Empty
        ' cells are skipped until the first non-empty value is found; after that, any new value is
        ' appended, empty strings included. For example, "", "M", "F", "M", "" gives sMoms = {"",
        ' "M", "F", ""}.
        For mon = 1 To 12

            For day = 1 To 31
                If UBound(sMoms) > 0 Then


                    found = False
                    For i = 1 To UBound(sMoms)
                        If sMoms(i) = ChildArray(mon, day) Then
                            found = True
                        End If
                    Next i
                    If Not found Then
                        ReDim Preserve sMoms(UBound(sMoms) + 1)

                        sMoms(UBound(sMoms)) = ChildArray(mon, day)
                    End If
                Else
                    If ChildArray(mon, day) <> "" Then
                        ReDim Preserve sMoms(1)

                        sMoms(1) = ChildArray(mon, day)
                    End If
                End If


            Next day
        Next mon
        If UBound(sMoms) = 3 And UBound(sMoms) = 2 Then

            MomExists = False : DadExists = False : OtherExists = False
            ReDim Preserve sbspecial(0)
            iNumspecial = 0
            For day = 1 To UBound(sMoms)
                If sMoms(day) = gsMOMLABEL.Value Then
                    MomExists = True
                    iNumspecial = iNumspecial + 1
                ElseIf sMoms(day) = gsDADLABEL.Value Then
                    DadExists = True
                    iNumspecial = iNumspecial + 1
                ElseIf sMoms(day) = gsOTHERLABEL.Value Then
                    OtherExists = True
                    iNumspecial = iNumspecial + 1

                Else
                    ReDim Preserve sbspecial(UBound(sbspecial) + 1)

                    sbspecial(UBound(sbspecial)) = sMoms(day)

                End If
            Next day

            If UBound(sbspecial) > 0 Then


            End If

        Else
            AnalyzeChildArray = False
        End If

    End Function

    ''' <summary>
    ''' True when LYear / 4 leaves no fraction, e.g. 12 / 4 = 3. Otherwise the function returns its
    ''' default, False.
    ''' </summary>
    Public Function IsLeapYear(ByRef LYear As Integer) As Boolean

        Dim bLeapYear As Object
        bLeapYear = False
        If IsNumeric(LYear) Then
            If (LYear / 4) - Int(LYear / 4) = 0 Then
                IsLeapYear = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads a template text file with Input and lays its weeks onto ArrayData(month, day) for one
    ''' year. After optional label records, each record is one leading field followed by seven day
    ''' values. The first week record is aligned using lFirstJanSundayDate; later records fill days
    ''' in order, rolling into the next month at each month's length. Old labels named in the file
    ''' are then replaced by the current global labels. On any error, the file is closed and
    ''' ArrayData becomes Nothing.
    ''' </summary>
    Public Sub GetTemplateArray(ByRef sPath As String, ByRef ArrayData(,) As String, ByRef lFirstJanSundayDate As Integer, ByRef bLeapYear As Object)


        Dim nFile As Integer
        Dim sLine As Object
        Dim sOldMomLabel, sOldDadLabel, sOldOtherLabel As String
        Dim iStartDayindex, iMonthindex As Integer
        Dim sFileMonth(7) As String
        Dim j As Integer
        Dim i As Object
        Dim iFileindex As Short
        Dim cTempData As Object
        Dim sLine1 As Object
        Dim sLine2, sLine3, sLine4, sLine5, sLine6, sline7 As String
        Dim iMonthDayArray(12) As Integer

        ' read in the file to the array castfrom YN or YN toM or YN toD or YN toO
        On Error GoTo errhandler
        iMonthindex = 1
        ' Sets how many January days come before the first full record. lFirstJanSundayDate = 4
        ' gives 3, so the first record's last three values become January 3, 2 and 1. A value of 1
        ' gives 0, and the first record fills January 1 to 7 directly.
        iStartDayindex = lFirstJanSundayDate - 1
        ' Month lengths, with 29 days for February only when bLeapYear is set.
        For j = 1 To 12
            Select Case j
                Case 1, 3, 5, 7, 8, 10, 12
                    iMonthDayArray(j) = 31
                Case 2
                    If bLeapYear Then
                        iMonthDayArray(j) = 29
                    Else
                        iMonthDayArray(j) = 28
                    End If
                Case 4, 6, 9, 11
                    iMonthDayArray(j) = 30
            End Select
        Next j

        Array.Clear(sFileMonth, 0, sFileMonth.Length)

        iFileindex = 0
        cTempData = 0

        nFile = FreeFile()
        FileOpen(nFile, sPath, OpenMode.Input)
        Do While Not EOF(nFile)
            ' cTempData is a first-record flag: it stays 0 until the label records and the first
            ' week have been read.
            If cTempData = 0 Then
                ' this should only happen once
                ' is the next entry y or n - YN or YN2M or YN2D or YN2O
                Input(nFile, sLine1)

                ' A leading field equal to 99 marks a label record: a name (MOMLABEL, DADLABEL or
                ' OTHERLABEL) and the old label text used in the file. Up to three such records
                ' are read. The first leading field that is not 99 is taken as the start of the
                ' first week record, and that week's seven values follow it.
                If sLine1 = 99 Then
                    Input(nFile, sLine2)
                    '
                    Input(nFile, sLine3)
                    Select Case sLine2
                        Case "MOMLABEL"
                            sOldMomLabel = sLine3
                        Case "DADLABEL"
                            sOldDadLabel = sLine3
                        Case "OTHERLABEL"
                            sOldOtherLabel = sLine3
                    End Select

                    Input(nFile, sLine1)
                    If sLine1 = 99 Then
                        Input(nFile, sLine4)
                        Input(nFile, sLine5)

                        Select Case sLine4
                            Case "MOMLABEL"
                                sOldMomLabel = sLine5
                            Case "DADLABEL"
                                sOldDadLabel = sLine5
                            Case "OTHERLABEL"
                                sOldOtherLabel = sLine5
                        End Select
                    Else
                        Input(nFile, sFileMonth(1))
                        Input(nFile, sFileMonth(2))

                        Input(nFile, sFileMonth(3))
                        Input(nFile, sFileMonth(4))

                        Input(nFile, sFileMonth(5))
                        Input(nFile, sFileMonth(6))

                        Input(nFile, sFileMonth(7))
                        ' The GoTo skips the remaining label-record reads but not the placement
                        ' below, so the seven values just read are still laid out.
                        GoTo ReadOutofhere
                    End If
                    ' this is for the nex year. it should be the start of the next one

                    Input(nFile, sLine1)
                    If sLine1 = 99 Then
                        Input(nFile, sLine6)
                        Input(nFile, sline7)

                        Select Case sLine6
                            Case "MOMLABEL"
                                sOldMomLabel = sline7
                            Case "DADLABEL"
                                sOldDadLabel = sline7
                            Case "OTHERLABEL"
                                sOldOtherLabel = sline7
                        End Select

                        ' Sho uld be lables for the rest of the data after this, finish
                        ' start looping until you reach the end of the file.
                        Input(nFile, sLine1)
                        ' After a third label record, one more leading field is read before the
                        ' week's seven values.
                        Input(nFile, sFileMonth(1))
                        Input(nFile, sFileMonth(2))
                        Input(nFile, sFileMonth(3))
                        Input(nFile, sFileMonth(4))
                        Input(nFile, sFileMonth(5))
                        Input(nFile, sFileMonth(6))
                        Input(nFile, sFileMonth(7))


                    Else
                        Input(nFile, sFileMonth(1))
                        Input(nFile, sFileMonth(2))

                        Input(nFile, sFileMonth(3))
                        Input(nFile, sFileMonth(4))

                        Input(nFile, sFileMonth(5))
                        Input(nFile, sFileMonth(6))

                        Input(nFile, sFileMonth(7))
                    End If
                Else
                    Input(nFile, sFileMonth(1))
                    Input(nFile, sFileMonth(2))
                    Input(nFile, sFileMonth(3))
                    Input(nFile, sFileMonth(4))
                    Input(nFile, sFileMonth(5))
                    Input(nFile, sFileMonth(6))
                    Input(nFile, sFileMonth(7))
                    ' A file with no label records is taken to use "M" and "F" as its old labels;
                    ' no old other label is mapped.
                    sOldMomLabel = "M"
                    sOldDadLabel = "F"


                End If
ReadOutofhere:
                cTempData = 1
            Else
                ' Every later record is one leading field, which is not used, followed by seven
                ' day values.
                Input(nFile, sLine1)
                Input(nFile, sFileMonth(1))
                Input(nFile, sFileMonth(2))
                Input(nFile, sFileMonth(3))
                Input(nFile, sFileMonth(4))
                Input(nFile, sFileMonth(5))
                Input(nFile, sFileMonth(6))
                Input(nFile, sFileMonth(7))
            End If

            ' analyze the data and sort out any special characters
            If iMonthindex = 1 And iStartDayindex <> 0 And iStartDayindex < 7 And iFileindex <> 7 Then
                iFileindex = 7
                For j = iStartDayindex To 1 Step -1
                    ArrayData(iMonthindex, j) = sFileMonth(iFileindex)
                    iFileindex = iFileindex - 1
                Next j
                ' resetting the file index to the first one
                iFileindex = 7
            Else

                For j = 1 To 7
                    ' Rolls into the next month when the next day would exceed the current month's
                    ' length. After January 31, 31 + 1 > 31 moves to day 1 of February. Once past
                    ' December the loops stop, and any remaining records are not read.
                    If ((iStartDayindex + 1) > iMonthDayArray(iMonthindex)) Then
                        iStartDayindex = 1

                        iMonthindex = iMonthindex + 1
                        If iMonthindex > 12 Then
                            Exit For
                        End If

                    Else
                        iStartDayindex = iStartDayindex + 1
                    End If
                    ArrayData(iMonthindex, iStartDayindex) = sFileMonth(j)
                Next j
                If iMonthindex > 12 Then Exit Do
            End If

        Loop

        FileClose(nFile)
        'if this is a leap year, the appropriate labels are set and everything is ok.

        'if not , the labels will refer to the right days of the week but, the other cells will be referring to feb 29. and we will need to correct them

        For j = 1 To 12

            ' Maps old labels to the current ones; an old label that is empty maps nothing. The
            ' three checks run in order on the updated value. So if the current mom label equals
            ' the old dad label, a converted mom day is converted again to the dad label.
            For i = 1 To 31
                If sOldMomLabel <> "" AndAlso ArrayData(j, i) = sOldMomLabel Then ArrayData(j, i) = gsMOMLABEL.Value

                If sOldDadLabel <> "" AndAlso ArrayData(j, i) = sOldDadLabel Then ArrayData(j, i) = gsDADLABEL.Value

                If sOldOtherLabel <> "" AndAlso ArrayData(j, i) = sOldOtherLabel Then ArrayData(j, i) = gsOTHERLABEL.Value

            Next i
        Next j

        For j = 1 To 3
            For i = 1 To 31
            Next i
        Next j

        For j = 4 To 6
            For i = 1 To 31
            Next i
        Next j

        For j = 7 To 9
            For i = 1 To 31
            Next i
        Next j

        For j = 10 To 12
            For i = 1 To 31
            Next i
        Next j
        Exit Sub

errhandler:

        ' Shows two message boxes, closes the file if it was opened, and sets ArrayData to
        ' Nothing, which ApplyOverNightTemplate tests for.
        MsgBox(Err.Number & " - " & Err.Description)
        MsgBox(iMonthindex & sLine)
        If nFile <> 0 Then FileClose(nFile)
        ArrayData = Nothing

    End Sub
    ''' <summary>
    ''' Replaces old label text in every label cell of DisplayF1Book with the current global labels.
    ''' Checks run mom, then dad, then other, so the first match wins when old labels coincide. An
    ''' old other label becomes gsOTHERLABEL when bUseOtherLabel is True, and gsREPLACELABEL
    ''' otherwise. Cells matching none are left as they are, and colours are not changed here.
    ''' </summary>
    Public Sub ResetMFLabels(ByRef oldMomLabel As String, ByRef OldDadLabel As String, ByRef sFormToProcess As frmPTANNUALForm, ByRef oldOtherLabel As String, ByRef bUseOtherLabel As Boolean)
        Dim tWord As String
        Dim nRow, nCol, i, k, iMonth As Short

        writeLogItem("Opening ResetMFLabels", False)

        iMonth = 1
        For k = 6 To 57 Step 17
            For nCol = 1 To 17 Step 8
                For nRow = 1 To 13 Step 2

                    For i = 1 To 7


                        tWord = sFormToProcess.DisplayF1Book.get_TextRC(k + nRow + 1, nCol + i)
                        If tWord = oldMomLabel Then
                            sFormToProcess.DisplayF1Book.set_TextRC(k + nRow + 1, nCol + i, gsMOMLABEL.Value)
                        ElseIf tWord = OldDadLabel Then
                            sFormToProcess.DisplayF1Book.set_TextRC(k + nRow + 1, nCol + i, gsDADLABEL.Value)
                        ElseIf tWord = oldOtherLabel And bUseOtherLabel Then
                            sFormToProcess.DisplayF1Book.set_TextRC(k + nRow + 1, nCol + i, gsOTHERLABEL.Value)

                        ElseIf tWord = oldOtherLabel And bUseOtherLabel = False Then
                            sFormToProcess.DisplayF1Book.set_TextRC(k + nRow + 1, nCol + i, gsREPLACELABEL.Value)
                        End If
                    Next i

                Next nRow
                iMonth = iMonth + 1
            Next nCol
        Next k
    End Sub
    ''' <summary>
    ''' Rewrites the sheet 8 exchange times from custody changes. After checking that both default
    ''' times are set, it turns all note borders black and gets the day list from GenCellDayArray.
    ''' Each entry from index 2 is compared with the previous one: its time is always cleared, and
    ''' where the Custodian changes, the weekend time (DayOfWeek 1 or 7) or the weekday time is
    ''' written and the cell gets a red border. With bClearNotewithTime set, sheet 9 notes are
    ''' cleared too.
    ''' </summary>
    Public Sub SetExchangeTimes(ByRef currentForm As frmPTANNUALForm, ByRef bClearNotewithTime As Boolean)
        Dim j As Object
        Dim CellArray() As CellDayArray
        'Under what conditions should transfer times be set?
        'used from change of month or
        '1.  The date is a saturday of sunday - use weekend hours
        '2.  when the custodian changes
        'otherwise leave blank

        Dim sWeekdayTime As String
        Dim sWeekendTime As String
        Dim CurrentSheet As Integer
        Dim bRunSetBorders As Boolean

        CurrentSheet = currentForm.F1Book1.Sheet

        sWeekdayTime = GetSetting(Get_sVersion, "Preferences", "WeekdaySwitch", "na")
        sWeekendTime = GetSetting(Get_sVersion, "Preferences", "WeekendSwitch", "na")

        ' An unset preference reads back as the default "na". Either time missing stops the
        ' routine before anything is changed.
        If sWeekdayTime = "na" Or sWeekdayTime = "" Then
            MsgBox("Default exchange times not set." & vbNewLine & _
                     "Set them before you can continue.", MsgBoxStyle.Exclamation, "Defaults not set")
            Exit Sub
        End If

        If sWeekendTime = "na" Or sWeekendTime = "" Then
            MsgBox("Default exchange times not set." & vbNewLine & _
                     "Set them before you can continue.", MsgBoxStyle.Exclamation, "Defaults not set")
            Exit Sub
        End If

        SetAllCellBordersNormal(currentForm)

        ReDim CellArray(0)
        GenCellDayArray(CellArray)

        For j = 2 To UBound(CellArray)
            If bClearNotewithTime Then
                currentForm.F1Book1.Sheet = 9
                currentForm.F1Book1.set_TextRC(CellArray(j).CellRowLocation + 1, CellArray(j).CellColLocation, "")
            End If
            currentForm.F1Book1.Sheet = 8
            currentForm.F1Book1.set_TextRC(CellArray(j).CellRowLocation + 1, CellArray(j).CellColLocation, "")

            ' Entry 1 serves only as the previous entry for entry 2 and never gets a time itself.
            If CellArray(j).Custodian <> CellArray(j - 1).Custodian Then
                If CellArray(j).DayOfWeek = 1 Or CellArray(j).DayOfWeek = 7 Then

                    currentForm.F1Book1.set_TextRC(CellArray(j).CellRowLocation + 1, CellArray(j).CellColLocation, sWeekendTime)

                Else

                    currentForm.F1Book1.set_TextRC(CellArray(j).CellRowLocation + 1, CellArray(j).CellColLocation, sWeekdayTime)
                End If
                bRunSetBorders = True
            Else
                bRunSetBorders = False
            End If


            ' Borders are drawn only after switching back to the sheet that was active at the
            ' start.
            currentForm.F1Book1.Sheet = CurrentSheet
            If bRunSetBorders Then SetNoteBorder(bRunSetBorders, CellArray(j).CellRowLocation + 1, CellArray(j).CellColLocation, currentForm)

            Application.DoEvents()
        Next j

    End Sub


    ''' <summary>
    ''' Frames the two-cell pair in column nCol: the day-number row nRow − 1 and the label row nRow.
    ''' Turning it on draws an outline of style 5 in red. Turning it off draws style 1 in black,
    ''' then redraws style 6 edges where the pair lies on a month block's frame: bottom at rows 20,
    ''' 37, 54 and 71, left at columns 2, 10 and 18, right at columns 8, 16 and 24. Colours read by
    ''' GetBorder from the prior selection are passed back for the other sides.
    ''' </summary>
    Public Sub SetNoteBorder(ByRef bOn As Boolean, ByRef nRow As Integer, ByRef nCol As Integer, ByRef currentForm As frmPTANNUALForm)
        Dim sValue1, sValue2, sValue3, sValue4, sValue5 As Short
        Dim s3 As Integer, s4 As Integer, s6 As Integer, s7 As Integer
        Dim lRed As Integer
        Dim lBlack As Integer
        Dim xlIndexColorAuto As UInteger = Convert.ToUInt32(0)

        On Error GoTo Errhandler

        lBlack = RGB(0, 0, 0)

        lRed = RGB(255, 0, 0)
        currentForm.F1Book1.GetBorder(sValue1, sValue2, sValue3, sValue4, sValue5, s3, s4, s6, s7)

        currentForm.F1Book1.SetSelection(nRow - 1, nCol, nRow, nCol)
        If bOn Then
            currentForm.F1Book1.SetBorder(5S, -1S, -1S, -1S, -1S, -1S, CUInt(lRed), Convert.ToUInt32(s3), Convert.ToUInt32(s4), Convert.ToUInt32(s6), Convert.ToUInt32(s7))
        Else
            currentForm.F1Book1.SetBorder(1S, -1S, -1S, -1S, -1S, -1S, CUInt(lBlack), Convert.ToUInt32(s3), Convert.ToUInt32(s4), Convert.ToUInt32(s6), Convert.ToUInt32(s7))


            ' These are the last label rows of the four bands, e.g. 6 + 13 + 1 = 20, where the
            ' bottom edge belongs to the month frame.
            If nRow = 20 Or nRow = 37 Or nRow = 54 Or nRow = 71 Then
                currentForm.F1Book1.SetSelection(nRow, nCol, nRow, nCol)
                currentForm.F1Book1.SetBorder(-1S, -1S, -1S, -1S, 6S, -1S, xlIndexColorAuto, Convert.ToUInt32(s3), Convert.ToUInt32(s4), Convert.ToUInt32(s6), CUInt(lBlack))
                currentForm.F1Book1.SetSelection(nRow - 1, nCol, nRow, nCol)
            End If

            ' left side


            If nCol = 2 Or nCol = 10 Or nCol = 18 Then
                currentForm.F1Book1.SetBorder(-1S, 6S, -1S, -1S, -1S, -1S, xlIndexColorAuto, CUInt(lBlack), Convert.ToUInt32(s4), Convert.ToUInt32(s6), Convert.ToUInt32(s7))
            End If


            ' right side


            If nCol = 8 Or nCol = 16 Or nCol = 24 Then
                currentForm.F1Book1.SetBorder(-1S, -1S, 6S, -1S, -1S, -1S, xlIndexColorAuto, Convert.ToUInt32(s3), CUInt(lBlack), Convert.ToUInt32(s6), Convert.ToUInt32(s7))
            End If

        End If
        ' Leaves the selection on the label cell. Normal flow also falls into Errhandler, so any
        ' error simply ends the sub.
        currentForm.F1Book1.SetSelection(nRow, nCol, nRow, nCol)
        Application.DoEvents()
Errhandler:
    End Sub
    ''' <summary>
    ''' Stores one day's time on sheet 8 and its note on sheet 9 at the label cell (nRow, nCol),
    ''' then restores the active sheet. A time text that IsDate rejects is stored as empty. An nRow
    ''' or nCol of 0 or less does nothing.
    ''' </summary>
    Public Sub SaveChildNoteData(ByRef CurForm As frmPTANNUALForm, ByRef nRow As Integer, ByRef nCol As Integer, ByRef sNoteText As String, ByRef sExchangeTime As String)
        ' current sheet should be sheet 2.  if not current sheet then move back to sheet 2.
        Dim nCurSheet As Integer
        If nRow > 0 And nCol > 0 Then

            nCurSheet = CurForm.F1Book1.Sheet
            CurForm.F1Book1.Sheet = 8
            If IsDate(sExchangeTime) Then
                CurForm.F1Book1.set_TextRC(nRow, nCol, sExchangeTime)
            Else
                CurForm.F1Book1.set_TextRC(nRow, nCol, "")
            End If

            CurForm.F1Book1.Sheet = 9
            If sNoteText <> "" Then
                CurForm.F1Book1.set_TextRC(nRow, nCol, sNoteText)
            Else
                CurForm.F1Book1.set_TextRC(nRow, nCol, "")
            End If
            CurForm.F1Book1.Sheet = nCurSheet
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Empties sheets 8 and 9 at all 588 label cells (12 months × 7 week rows × 7 days) and sets
    ''' each cell's border back to black. The starting sheet is active again at the end.
    ''' </summary>
    Public Sub ClearAllNotesXchange(ByRef childform As frmPTANNUALForm)
        ' clear all notes from buffers
        Dim nActualRow, nActualCol As Short
        Dim k, i, j As Short
        Dim iCurSheet As Integer

        iCurSheet = childform.F1Book1.Sheet
        k = 1
        For nActualRow = 6 To 57 Step 17
            For nActualCol = 1 To 17 Step 8
                For i = 1 To 13 Step 2
                    For j = 1 To 7
                        childform.F1Book1.Sheet = 8
                        childform.F1Book1.set_TextRC(nActualRow + i + 1, nActualCol + j, "")
                        childform.F1Book1.Sheet = 9
                        childform.F1Book1.set_TextRC(nActualRow + i + 1, nActualCol + j, "")
                        childform.F1Book1.Sheet = iCurSheet

                        SetNoteBorder(False, nActualRow + i + 1, nActualCol + j, childform)
                    Next j
                Next i
                k = k + 1
            Next nActualCol
        Next nActualRow
        childform.F1Book1.Sheet = iCurSheet
    End Sub
    ''' <summary>
    ''' Turns off the note border on all 588 label cells without touching times or notes.
    ''' SetExchangeTimes runs this first, so only the newly computed change days end up red.
    ''' </summary>
    Public Sub SetAllCellBordersNormal(ByRef childform As frmPTANNUALForm)
        ' set all the note borders to BLACK (OFF)
        Dim nActualRow, nActualCol As Short
        Dim k, i, j As Short
        Dim iCurSheet As Integer

        iCurSheet = childform.F1Book1.Sheet
        k = 1
        For nActualRow = 6 To 57 Step 17
            For nActualCol = 1 To 17 Step 8
                For i = 1 To 13 Step 2
                    For j = 1 To 7
                        SetNoteBorder(False, nActualRow + i + 1, nActualCol + j, childform)
                    Next j
                Next i
                k = k + 1
            Next nActualCol
        Next nActualRow
        childform.F1Book1.Sheet = iCurSheet
    End Sub
    ''' <summary>
    ''' Only adds red borders, where sheet 8 or sheet 9 has text. Cells without either keep their
    ''' existing border, so stale red borders are not removed here.
    ''' </summary>
    Public Sub SetCellNoteBorders(ByRef childform As frmPTANNUALForm)
        ' set the note border on every cell that holds an exchange time or a note
        Dim nActualRow, nActualCol As Short
        Dim k, i, j As Short
        Dim iCurSheet As Integer
        Dim bEnableBorder As Boolean
        iCurSheet = childform.F1Book1.Sheet
        k = 1
        For nActualRow = 6 To 57 Step 17
            For nActualCol = 1 To 17 Step 8
                For i = 1 To 13 Step 2
                    For j = 1 To 7
                        bEnableBorder = False
                        childform.F1Book1.Sheet = 8
                        If childform.F1Book1.get_TextRC(nActualRow + i + 1, nActualCol + j) <> "" Then bEnableBorder = True
                        childform.F1Book1.Sheet = 9
                        If childform.F1Book1.get_TextRC(nActualRow + i + 1, nActualCol + j) <> "" Then bEnableBorder = True
                        childform.F1Book1.Sheet = iCurSheet
                        If bEnableBorder Then SetNoteBorder(True, nActualRow + i + 1, nActualCol + j, childform)
                    Next j
                Next i
                k = k + 1
            Next nActualCol
        Next nActualRow
        childform.F1Book1.Sheet = iCurSheet
        childform.DisplayF1Book.Refresh()

    End Sub

    ''' <summary>
    ''' Builds notes for all open children into (child, month, day). Children are numbered by their
    ''' order in colDocuments, starting at 1, and OVGenExchangeReport finds each form's number the
    ''' same way. glNumChildren must be at least the number of open
    ''' forms, or the index goes out of range and the error message is shown.
    ''' </summary>
    Public Sub CreateChildrenNoteArray(ByRef ChildAnnualNoteArray(,,) As ChildNoteArray, ByRef nNumNotes() As Integer)
        Dim i, j, k, iCol, iMonth As Short
        Dim cTempdata As Object
        Dim iDay As Integer
        Dim iCurSheet As Integer
        Dim tempform As frmPTANNUALForm

        On Error GoTo errhandler

        ' ReDim discards any earlier contents; the first index runs 0 to glNumChildren, and entry
        ' 0 is never filled.
        ReDim ChildAnnualNoteArray(glNumChildren, 12, 31)
        Dim nNumChildNotes As Integer = 0
        ReDim nNumNotes(0)
        For Each tempform In MDIForm1.colDocuments
            ' get child data
            iMonth = 1
            iCurSheet = tempform.F1Book1.Sheet
            tempform.F1Book1.Sheet = 2
            nNumChildNotes += 1
            ReDim Preserve nNumNotes(nNumChildNotes)
            nNumNotes(nNumChildNotes) = 0

            For k = 6 To 57 Step 17
                For iCol = 1 To 17 Step 8
                    ' iDay restarts at 1 for each month block and counts numeric day cells in scan
                    ' order. The index is therefore the cell's position within the month, not its
                    ' text; it matches the day number when the grid runs 1, 2, 3 along the week
                    ' rows.
                    iDay = 1
                    For i = 1 To 13 Step 2
                        For j = 1 To 7

                            cTempdata = tempform.F1Book1.get_TextRC(k + i, iCol + j)
                            If IsNumeric(cTempdata) Then
                                ChildAnnualNoteArray(nNumChildNotes, iMonth, iDay).Name = tempform.Text
                                ' The year text comes from sheet 2, row 1, column 2, the same cell
                                ' OVResetYearForAllchildren writes.
                                ChildAnnualNoteArray(nNumChildNotes, iMonth, iDay).year_Renamed = tempform.F1Book1.get_TextSRC(2, 1, 2)
                                tempform.F1Book1.Sheet = 8
                                ChildAnnualNoteArray(nNumChildNotes, iMonth, iDay).TransferTime = tempform.F1Book1.get_TextRC(k + i + 1, iCol + j)
                                tempform.F1Book1.Sheet = 9
                                ChildAnnualNoteArray(nNumChildNotes, iMonth, iDay).NoteText = tempform.F1Book1.get_TextRC(k + i + 1, iCol + j)
                                tempform.F1Book1.Sheet = 2
                                ' A day counts toward nNumNotes only when it has a note and a time
                                ' that IsDate accepts. nNumNotes(0) stays 0, and entry n belongs
                                ' to the nth form.
                                If ChildAnnualNoteArray(nNumChildNotes, iMonth, iDay).NoteText <> "" And IsDate(ChildAnnualNoteArray(nNumChildNotes, iMonth, iDay).TransferTime) Then

                                    nNumNotes(nNumChildNotes) += 1

                                End If
                                iDay += 1
                            End If

                        Next j
                    Next i
                    iMonth = iMonth + 1
                Next iCol
            Next k

            tempform.F1Book1.Sheet = iCurSheet
        Next
        Exit Sub
errhandler:
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Builds a printable list on sheet 10 of F1Book1. It clears A1:I400 and formats a title, the
    ''' child name and column heads in D7:G7, then writes one row per day from row 8 with the date,
    ''' weekday name, time and note. Finally it outlines from C2 to the last row and defines
    ''' EXCHANGEREPORT over columns B to I. The switch to sheet 10 is not undone here;
    ''' OVprintEXCHNotesPages restores the sheet afterwards.
    ''' </summary>
    Public Sub OVGenExchangeReport(ByRef tempform As frmPTANNUALForm, ByRef nStyle As Integer, ByRef ChildAnnualNoteArray(,,) As ChildNoteArray, ByRef nNumNotes() As Integer)
        Dim i, j As Integer
        Dim nRow As Integer
        Dim f1cellprop As Object
        Dim xlIndexColorAuto As UInteger = Convert.ToUInt32(0)


        tempform.F1Book1.Sheet = 10
        tempform.F1Book1.Selection = "A1:I400"
        tempform.F1Book1.EditClear(F1ClearTypeConstants.F1ClearAll)
        tempform.F1Book1.set_TextRC(3, 4, "Daily Notes and Exchange Times Report")
        tempform.F1Book1.Selection = "D3:D3"
        f1cellprop = tempform.F1Book1.GetCellFormat()
        f1cellprop.FontName = "Arial"
        f1cellprop.FontSize = 14
        f1cellprop.WordWrap = False
        tempform.F1Book1.SetCellFormat(f1cellprop)


        tempform.F1Book1.set_TextRC(5, 4, "Child Name: ")
        tempform.F1Book1.Selection = "D5:D5"
        f1cellprop = tempform.F1Book1.GetCellFormat()
        f1cellprop.AlignHorizontal = F1HAlignConstants.F1HAlignRight
        f1cellprop.FontName = "Arial"
        f1cellprop.FontSize = 14
        f1cellprop.WordWrap = False
        f1cellprop.FontUnderline = True
        f1cellprop.FontBold = True
        tempform.F1Book1.SetCellFormat(f1cellprop)


        tempform.F1Book1.Selection = "E5"
        f1cellprop = tempform.F1Book1.GetCellFormat()
        f1cellprop.AlignHorizontal = F1HAlignConstants.F1HAlignLeft
        f1cellprop.FontName = "Arial"
        f1cellprop.FontSize = 14
        f1cellprop.WordWrap = False
        f1cellprop.FontUnderline = False
        f1cellprop.FontBold = True
        tempform.F1Book1.SetCellFormat(f1cellprop)

        tempform.F1Book1.set_TextRC(2, 7, "Copyright 2025© Alvotra Software LLC")
        tempform.F1Book1.Selection = "G2"
        f1cellprop = tempform.F1Book1.GetCellFormat()
        f1cellprop.AlignHorizontal = F1HAlignConstants.F1HAlignRight
        f1cellprop.FontName = "Arial"
        f1cellprop.FontSize = 10
        f1cellprop.WordWrap = False
        tempform.F1Book1.SetCellFormat(f1cellprop)

        tempform.F1Book1.Selection = "G3"
        f1cellprop = tempform.F1Book1.GetCellFormat()
        f1cellprop.AlignHorizontal = F1HAlignConstants.F1HAlignRight
        f1cellprop.FontName = "Arial"
        f1cellprop.FontSize = 10
        f1cellprop.WordWrap = False
        tempform.F1Book1.SetCellFormat(f1cellprop)

        tempform.F1Book1.Selection = "D7:G7"
        f1cellprop = tempform.F1Book1.GetCellFormat()
        f1cellprop.FontName = "Arial"
        f1cellprop.FontSize = 14
        f1cellprop.WordWrap = True
        f1cellprop.BorderStyle(F1BorderConstants.F1BorderTop) = F1BorderStyleConstants.F1BorderMedium
        f1cellprop.BorderStyle(F1BorderConstants.F1BorderLeft) = F1BorderStyleConstants.F1BorderMedium
        f1cellprop.BorderStyle(F1BorderConstants.F1BorderRight) = F1BorderStyleConstants.F1BorderMedium
        f1cellprop.BorderStyle(F1BorderConstants.F1BorderBottom) = F1BorderStyleConstants.F1BorderMedium
        f1cellprop.BorderStyle(F1BorderConstants.F1BorderOutline) = F1BorderStyleConstants.F1BorderMedium
        tempform.F1Book1.SetCellFormat(f1cellprop)

        tempform.F1Book1.set_TextRC(7, 4, "Date")
        tempform.F1Book1.set_TextRC(7, 5, "Day of Week")
        tempform.F1Book1.set_TextRC(7, 6, "Exchange Time")
        tempform.F1Book1.set_TextRC(7, 7, "Note")

        tempform.F1Book1.Selection = "A8:I400"
        f1cellprop = tempform.F1Book1.GetCellFormat()
        f1cellprop.FontName = "Arial"
        f1cellprop.FontSize = 14
        f1cellprop.WordWrap = True
        tempform.F1Book1.SetCellFormat(f1cellprop)
        ' start with child name and date set on the sheet the calling routine sets up the environment.
        ' print child name on line 5
        ' enter data from row 8 onwards in column D through G
        '
        Dim nChild As Integer = 0
        ' The child index is this form's 1-based position in colDocuments, the order
        ' CreateChildrenNoteArray used. The array must therefore have been built from the same set
        ' of open forms.
        For Each cDoc As frmPTANNUALForm In MDIForm1.colDocuments
            nChild += 1
            If cDoc Is tempform Then Exit For
        Next

        ' The name comes from the entry for month 1, day 1, which CreateChildrenNoteArray fills
        ' whenever January has any numeric day cell.
        tempform.F1Book1.set_TextRC(5, 5, ChildAnnualNoteArray(nChild, 1, 1).Name)

        Dim nStartRowRef As Integer = 8 'reset start row
        Dim nNotedCount As Integer = 0
        Dim bValidCell As Boolean
        For i = 1 To 12 'months
            For j = 1 To 31 'days
                ' With nStyle 0, only days with a non-blank note or time are listed. Any other
                ' value lists all 372 (month, day) slots, including slots no date filled, such as
                ' (2, 30) with empty fields.
                If nStyle = 0 Then
                    If Trim(ChildAnnualNoteArray(nChild, i, j).NoteText) <> "" Or Trim(ChildAnnualNoteArray(nChild, i, j).TransferTime) <> "" Then
                        bValidCell = True
                        nNotedCount += 1
                    Else
                        bValidCell = False
                    End If
                Else

                    bValidCell = True
                    nNotedCount += 1
                End If
                If bValidCell Then
                    ' The date text is built as month/day/stored year, e.g. month 3 and day 7 give
                    ' "3/7/" plus the year. It is formatted as mm/dd/yyyy here, and as the weekday
                    ' name with "dddd" in the next column. A time is written only if IsDate
                    ' accepts it.
                    tempform.F1Book1.set_TextRC(nStartRowRef, 4, VB6.Format(CStr(i) & "/" & CStr(j) & "/" & ChildAnnualNoteArray(nChild, i, j).year_Renamed, "mm/dd/yyyy"))
                    'set date format here which comprises month, day, weekday name
                    tempform.F1Book1.set_TextRC(nStartRowRef, 5, VB6.Format(CStr(i) & "/" & CStr(j) & "/" & ChildAnnualNoteArray(nChild, i, j).year_Renamed, "dddd"))
                    If IsDate(ChildAnnualNoteArray(nChild, i, j).TransferTime) Then tempform.F1Book1.set_TextRC(nStartRowRef, 6, ChildAnnualNoteArray(nChild, i, j).TransferTime)
                    tempform.F1Book1.set_TextRC(nStartRowRef, 7, ChildAnnualNoteArray(nChild, i, j).NoteText)
                    tempform.F1Book1.Selection = "D" & CStr(nStartRowRef) & ":" & "G" & CStr(nStartRowRef)
                    ' Thin side borders on columns D to G of the row just written; the selection
                    ' moves down with each row.
                    tempform.F1Book1.SetBorder(-1S, 1S, 1S, 1S, 1S, -1S, xlIndexColorAuto, CUInt(ColorTranslator.ToOle(Color.Black)), CUInt(ColorTranslator.ToOle(Color.Black)), CUInt(ColorTranslator.ToOle(Color.Black)), CUInt(ColorTranslator.ToOle(Color.Black)))
                    nStartRowRef += 1

                End If


            Next
        Next

        ' G3 gets a printed-on stamp with the current long date and medium time.
        tempform.F1Book1.set_TextRC(3, 7, "Printed on: " & VB6.Format(Now, "LONG DATE") & "  " & VB6.Format(Now, "MEDIUM TIME"))
        tempform.F1Book1.Selection = "D4:D" & CStr(nStartRowRef + 8)
        tempform.F1Book1.FormatMdyy()

        ' resetting the printing area to what we have instantiated
        nRow = nNotedCount + 8 + 1
        ' nRow is nNotedCount + 9. With 5 listed days, rows 8 to 12 are used and nRow = 14. C2:H13
        ' then gets the outline, and EXCHANGEREPORT covers $B$1:$I$14.
        tempform.F1Book1.Selection = "C2:H" & CStr(nRow - 1)
        Dim sValue1, sValue2, sValue3, sValue4, sValue5 As Short
        Dim s3 As Integer, s4 As Integer, s6 As Integer, s7 As Integer
        tempform.F1Book1.GetBorder(sValue1, sValue2, sValue3, sValue4, sValue5, s3, s4, s6, s7)
        tempform.F1Book1.SetBorder(6S, -1S, -1S, -1S, -1S, -1S, CUInt(ColorTranslator.ToOle(Color.Black)), Convert.ToUInt32(s3), Convert.ToUInt32(s4), Convert.ToUInt32(s6), Convert.ToUInt32(s7))

        tempform.F1Book1.set_DefinedName("EXCHANGEREPORT", "$B$1:$I$" & CStr(nRow))
    End Sub
    ''' <summary>
    ''' Prints the notes report for each selected form. Note arrays are built once for all open
    ''' forms. For each form selected by its Tag and matching printPage argument,
    ''' OVGenExchangeReport fills sheet 10 in style 0, rows 1 to 7 become print titles and
    ''' EXCHANGEREPORT becomes the print area. The report is scaled to one page wide and as many
    ''' pages tall as needed, then printed or previewed. Each form's previous sheet is restored.
    ''' </summary>
    Public Sub OVprintEXCHNotesPages(ByRef printPage1 As Short, ByRef printPage2 As Short, ByRef printPage3 As Short, ByRef printPage4 As Short, ByRef printPage5 As Short, ByRef printPage6 As Short)
        ' routine to print child1 - child6 report
        Dim bFlagToContinue As Boolean
        Dim CurForm As frmPTANNUALForm
        Dim bShowPrintDialog As Boolean
        Dim sHeader, sFooter As String
        Dim lPageOption As Integer
        Dim bshowdialog As Object
        Dim lerrNum As Integer
        Dim dPrintAspectRatio As Double 'Length/Width  This should result in the page being printed in portrait mode

        Dim ChildAnnualnoteArray(,,) As ChildNoteArray
        Dim nNumEntryDayinChildArray() As Integer
        Dim iMaxPageInPortrait, iCurpage As Integer, iPagesTall As Integer, iLastcolWidthT As Integer
        Dim nSectionHgtTwips As Integer
        Dim iCurSheet As Integer
        Dim nLastRowRequired As Double
        Dim bFitToPage, Tobj As Object

        writeLogItem("OVprintEXCHNotesPages Starting", False)
        On Error GoTo errhandler


        ' do not need to reset cell colors as they do not change when custody does
        sHeader = GetSetting(Get_sVersion, "Preferences", "PageHeader", "")
        sFooter = GetSetting(Get_sVersion, "Preferences", "PageFooter", "")
        lPageOption = GetSetting(Get_sVersion, "Preferences", "PrintPageOption", CStr(2))
        bshowdialog = GetSetting(Get_sVersion, "Preferences", "ShowPrintDialog", CStr(0))
        If bshowdialog <> 0 Then
            bShowPrintDialog = True
        Else
            bShowPrintDialog = False
        End If
        ' Filled once here; OVGenExchangeReport then indexes it by each form's position in
        ' colDocuments.
        CreateChildrenNoteArray(ChildAnnualnoteArray, nNumEntryDayinChildArray)
        For Each CurForm In MDIForm1.colDocuments

            Select Case CurForm.Tag

                Case "1"
                    If printPage1 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintEXCHNotesPages - printing child 1", False)

                Case "2"
                    If printPage2 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintEXCHNotesPages - printing child 2", False)

                Case "3"
                    If printPage3 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintEXCHNotesPages - printing child 3", False)

                Case "4"
                    If printPage4 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintEXCHNotesPages - printing child 4", False)

                Case "5"
                    If printPage5 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintEXCHNotesPages - printing child 5", False)

                Case "6"
                    If printPage6 = 1 Then bFlagToContinue = True
                    writeLogItem("OVprintEXCHNotesPages - printing child 6", False)

            End Select
            iCurSheet = CurForm.F1Book1.Sheet
            CurForm.F1Book1.Sheet = 10


            If bFlagToContinue Then
                ' generate the exchange times report into child doc
                OVGenExchangeReport(CurForm, 0, ChildAnnualnoteArray, nNumEntryDayinChildArray)
                ' set up print area
                CurForm.F1Book1.Selection = "A1:IV7"
                CurForm.F1Book1.SetPrintTitlesFromSelection()
                Tobj = CurForm.F1Book1.get_DefinedName("EXCHANGEREPORT")
                CurForm.F1Book1.Selection = Tobj
                CurForm.F1Book1.SetPrintAreaFromSelection()

                ' set up print area according to Max items
                If (GetSetting(Get_sVersion, "Preferences", "PrintOrientation", CStr(2))) = "2" Then
                    CurForm.F1Book1.PrintLandscape = True
                    writeLogItem("OVprintEXCHNotesPages - print Landscape", False)
                    dPrintAspectRatio = 11 / 8.5
                    iMaxPageInPortrait = 2
                Else
                    CurForm.F1Book1.PrintLandscape = False
                    writeLogItem("OVprintEXCHNotesPages - print Portrait", False)
                    dPrintAspectRatio = 8.5 / 11
                    iMaxPageInPortrait = 1

                End If

                CurForm.F1Book1.PrintHeader = sHeader
                CurForm.F1Book1.PrintFooter = sFooter
                CurForm.F1Book1.PrintColHeading = False
                CurForm.F1Book1.PrintRowHeading = False
                CurForm.F1Book1.PrintGridLines = False
                CurForm.F1Book1.PrintHCenter = True
                ' do not set zoom parameters with printing as it screws them up onscreen


                writeLogItem("OVprintEXCHNotesPages -defining print range", False)
                CurForm.F1Book1.Repaint = False
                Application.DoEvents()

                nSectionHgtTwips = GetSectionHgtTwips(CurForm.F1Book1, lPageOption)

                writeLogItem("OVprintPTCpages - setting print scale to fit", False)

                ' The page count assumes 40 rows per page. SelEndRow is the EXCHANGEREPORT end
                ' row, so 14 gives Int(13 / 40) + 1 = 1 page and 95 gives Int(94 / 40) + 1 = 3
                ' pages.
                nLastRowRequired = (CurForm.F1Book1.SelEndRow - 1) / 40
                iCurpage = Int(nLastRowRequired) + 1

                iPagesTall = iCurpage
                iLastcolWidthT = 1
                bFitToPage = True
                ' Maximum scale 400 with fit-to-page, iPagesTall pages tall and one page wide.
                CurForm.F1Book1.SetPrintScale(400, bFitToPage, CShort(iPagesTall), CShort(iLastcolWidthT))


                Application.DoEvents()

                ' send only report to printer - be consistent with other reports
                writeLogItem("OVprintPTCpages - calling print routine", False)
                If bShowPrintDialog Then
                    CurForm.F1Book1.FilePrintPreview()
                Else
                    CurForm.F1Book1.FilePrint(False)

                End If


                Application.DoEvents()

                Application.DoEvents()
                CurForm.F1Book1.Repaint = True
                OVSetPTViewInF1Book1(CurForm.DisplayF1Book.MinCol, CurForm.DisplayF1Book.MaxCol, CurForm.DisplayF1Book.MinRow, CurForm.DisplayF1Book.MaxRow, CurForm)

            End If
            CurForm.F1Book1.Sheet = iCurSheet
            bFlagToContinue = False

        Next CurForm
        writeLogItem("OVprintPTCpages -complete", False)
        Application.DoEvents()

        Exit Sub
' The error's description is shown and logged, and 20024 also shows a printer message. Repaint and
' the active sheet stay as they were when the error occurred.
errhandler:
        lerrNum = Err.Number
        MsgBox(Err.Description)
        writeLogItem("OVprintPTCpages Error - code = " & lerrNum & " - Description = " & Err.Description, False)
        Select Case Err.Number
            Case 20023
                Exit Sub
            Case 20024
                MsgBox("Unable to Initialize Printer", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Printer Error")
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' For every cell in DisplayF1Book's current selection that holds one of the three labels, it
    ''' paints the cell with the blank style and writes "99" as its text; other cells are untouched.
    ''' Only the blank case of OVSetCellColor runs here, which uses fixed white, so the style
    ''' variables passed in are never read for formatting.
    ''' </summary>
    Public Sub OVChangeRangeToNoCustody(ByRef frmCurForm As frmPTANNUALForm)
        ' define the selection range. change all to month or dad label to M/F
        Dim startrow, startcol, curRow, curCol, endrow, endcol As Integer
        Dim ifntcolor As Integer, strFontname As String, iPatternBG As Integer, iPatternFG As Integer, iPattern As Integer
        Dim iFontColOther As Integer, strFontNameOther As String, iPatternBGOther As Integer, iPatternFGOther As Integer, iPatternOther As Integer
        Dim iNightFGColor As Integer, iNightBGColor As Integer
        Dim iDSLFontColor As Integer, strDSLFontName As String, iDSLBackColor As Integer, iDSLForeColor As Integer, iDSLPatternStyle As Integer
        Dim iOtherLabelFontColor As Integer, strOtherLabelFontName As String, iOtherLabelPatternBG As Integer, iOtherLabelPatternFG As Integer, iOtherLabelPatternStyle As Integer

        writeLogItem("OVChangeRangeToNoCustody", False)
        startrow = frmCurForm.DisplayF1Book.SelStartRow
        endrow = frmCurForm.DisplayF1Book.SelEndRow
        startcol = frmCurForm.DisplayF1Book.SelStartCol
        endcol = frmCurForm.DisplayF1Book.SelEndCol

        For curRow = startrow To endrow
            For curCol = startcol To endcol

                If frmCurForm.DisplayF1Book.get_TextRC(curRow, curCol) = gsMOMLABEL.Value Or frmCurForm.DisplayF1Book.get_TextRC(curRow, curCol) = gsDADLABEL.Value Or frmCurForm.DisplayF1Book.get_TextRC(curRow, curCol) = gsOTHERLABEL.Value Then
                    OVSetCellColor("", frmCurForm.DisplayF1Book, curRow, curCol, ifntcolor, strFontname, iPatternBG, iPatternFG, iPattern, iFontColOther, strFontNameOther, iPatternBGOther, iPatternFGOther, iPatternOther, iNightFGColor, iNightBGColor, iDSLFontColor, strDSLFontName, iDSLBackColor, iDSLForeColor, iDSLPatternStyle, iOtherLabelFontColor, strOtherLabelFontName, iOtherLabelPatternBG, iOtherLabelPatternFG, iOtherLabelPatternStyle)
                    frmCurForm.DisplayF1Book.set_TextRC(curRow, curCol, "99")
                End If
            Next curCol
        Next curRow


    End Sub
    ''' <summary>
    ''' Searches sheet 5, rows 3 to 48, for the first enabled holiday whose range includes
    ''' dLocalDate. Column 4 holds the start and column 5 the end as OLE Automation date numbers,
    ''' column 6 must equal 1, and column 3 gives the name returned in sHolName. Both ends are
    ''' inclusive, but the end converts to midnight, so a dLocalDate with a later time on the last
    ''' day does not match. Any error returns False, and the active sheet is restored on both paths.
    ''' </summary>
    Public Function IsOVHoliday(ByRef tempform As frmPTANNUALForm, ByRef dLocalDate As Date, ByRef sHolName As String) As Boolean
        Dim j As Integer

        On Error GoTo errhandler

        IsOVHoliday = False

        ' look thriugh list of holidays for a match

        Dim nCurSheet As Integer

        nCurSheet = tempform.F1Book1.Sheet
        tempform.F1Book1.Sheet = 5


        For j = 3 To 48
            If IsNumeric(tempform.F1Book1.get_TextRC(j, 4)) And IsNumeric(tempform.F1Book1.get_TextRC(j, 5)) And tempform.F1Book1.get_TextRC(j, 6) = 1 Then
                If Date.FromOADate(CDbl(tempform.F1Book1.get_TextRC(j, 4))) <= dLocalDate And Date.FromOADate(CDbl(tempform.F1Book1.get_TextRC(j, 5))) >= dLocalDate Then
                    sHolName = tempform.F1Book1.get_TextRC(j, 3)
                    IsOVHoliday = True
                    Exit For

                End If
            End If
        Next j
RestoreSheet:


        tempform.F1Book1.Sheet = nCurSheet
        Exit Function

errhandler:
        IsOVHoliday = False
        Resume RestoreSheet

    End Function


End Module
