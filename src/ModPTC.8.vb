' Recolors schedule grids so that the day cells and the color-key cells each get the styling that
' matches their content. Both reset routines follow the same path. They fetch one set of font,
' pattern and color values with getCellSettings and walk a fixed 24-row by 14-column block of the
' display grid, handing each cell's text to SetCellColor. They then restyle the key cells through
' setColorKeyCells. When gbScheduleType equals 3 and the caller passes bSetPrintArea, they also
' restyle 26 stacked blocks on sheet 1 of F1Book1 and its key cells, then restore the sheet that
' was active before. Each reset ends by raising the shared gbDataChanged flag.
Option Strict Off
Option Explicit On

Partial Module ModPTC

    ''' <summary>
    ''' Restyles the grids of a frmPTMainForm. With bSetPrintArea left at its default of False, only
    ''' the display grid block and the two key tables are touched. Neither ByRef parameter is
    ''' reassigned here.
    ''' </summary>
    Public Sub ResetColorOfAllCells(ByRef sFormToProcess As frmPTMainForm, Optional ByRef bSetPrintArea As Boolean = False)

        ' d walks rows within a block (0 to 23) and e walks columns (0 to 13), while g and o hold
        ' the block's row and column counts.
        Dim d As Short
        Dim e As Short
        Dim g As Integer
        Dim o As Integer
        Dim iWeek As Integer
        Dim oldSheet As Integer

        'updates 1/20/15 - main form also showing both color key tables
        ' need a subfunction to set colors for valid keys

        Dim sCellContents As String
        'Colors used - may be passed from frmOptions or gotten from registry
        '   which only will be used on application startup
        'added 10/02/2008 - new color assignment for premium/holiday work
        'changes to add new pay type

        'm 4.06 replace variables with use of GridTemplate passed from frmOptions or
        '       gotten from registry at app startup
        'm 4.09 move ByVals into Byrefs
        Dim lMOMFontcolor As Integer
        Dim sMOMFontName As String
        Dim lMOMPatternBG As Integer
        Dim lMOMPatternFG As Integer
        Dim lMOMPatternStyle As Integer
        Dim lDadFontColor As Integer
        Dim sDadFontName As String
        Dim lDadPatternBG As Integer
        Dim lDadPatternFG As Integer
        Dim lDadPatternStyle As Integer
        Dim lNightBackColor As Integer
        Dim lNightForeColor As Integer
        Dim lDSLFontColor As Integer
        Dim sDSLFontName As String
        Dim lDSLBackColor As Integer
        Dim lDSLForeColor As Integer
        Dim lDSLPatternStyle As Integer
        Dim lHolFontColor As Integer
        Dim sHolFontName As String
        Dim lHolBackColor As Integer
        Dim lHolForeColor As Integer
        Dim lHolPatternStyle As Integer


        'get color settings from optionsform

        writeLogItem()
        ' The style values are fetched once before any cell is touched, so every cell in one call
        ' is styled from the same settings.
        getCellSettings(lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG,
                        lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG,
                        lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor,
                        lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor,
                        lDSLPatternStyle, lHolFontColor, sHolFontName, lHolBackColor,
                        lHolForeColor, lHolPatternStyle)

        ' The block is 24 rows by 14 columns, or 336 cells. d = 0, e = 0 maps to row 7, column 3,
        ' and the last cell is row 30, column 16.
        g = 24
        o = 14
        For e = 0 To o - 1
            For d = 0 To g - 1

                ' The text is read from the same row and column that SetCellColor then styles, so
                ' the styling follows whatever the cell holds at this moment, empty text included.
                sCellContents = sFormToProcess.DisplayF1Book.get_TextRC(d + 7, e + 3)

                SetCellColor(sCellContents, sFormToProcess.DisplayF1Book, _
                             d + 7, e + 3, _
                             lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, _
                             lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, _
                             lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, _
                             lDSLForeColor, lDSLPatternStyle)

            Next
        Next

        'set the index tables color key
        setColorKeyCells(sFormToProcess.F1Book1, sFormToProcess.F1Book2,
                         lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle,
                         lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle,
                         lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor,
                         lDSLForeColor, lDSLPatternStyle)


        'if for android, set for 2 week period
        If gbScheduleType = 3 And bSetPrintArea Then
            ' The active sheet is saved because the loop below switches F1Book1 to sheet 1.
            ' Restoring it afterwards leaves F1Book1 on the sheet it showed before the call.
            oldSheet = sFormToProcess.F1Book1.Sheet()
            ' 26 blocks, iWeek 0 to 25, each starting 46 rows below the previous one.
            For iWeek = 0 To 25

                ' Sheet is set to 1 on every pass, so all 26 blocks are read and styled on sheet 1
                ' regardless of which sheet was active on entry.
                sFormToProcess.F1Book1.Sheet = 1

                g = 24
                o = 14
                'Alter/Set the color attributes for a next 14 days of schedule
                For e = 0 To o - 1
                    For d = 0 To g - 1

                        'a cell color change to enhance view for android,..cycle tracking

                        sCellContents = sFormToProcess.F1Book1.get_TextRC(d + (iWeek * 46) + 7, e + 3 + 26)

                        ' Rows come from d + iWeek*46 + 7 and columns from e + 29, which is 26
                        ' columns right of the display block. For iWeek = 2 and d = 0 the row is
                        ' 99, and the last block (iWeek = 25) ends at row 25*46 + 30 = 1180.
                        SetCellColor(sCellContents, sFormToProcess.F1Book1,
                                     d + (iWeek * 46) + 7, e + 3 + 26,
                                     lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle,
                                     lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle,
                                     lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor,
                                     lDSLForeColor, lDSLPatternStyle)


                    Next
                Next

            Next iWeek

            ' F1Book1 is passed for both grid arguments, so these key cells land on F1Book1 while
            ' sheet 1 is still active, after all 26 blocks are done.
            setAHColorKeyCells(sFormToProcess.F1Book1, sFormToProcess.F1Book1,
             lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle,
             lDadFontColor, sDadFontName, lDadPatternBG,
             lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor,
             sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)

            ' Restored only inside this branch, because the sheet is changed only here.
            sFormToProcess.F1Book1.Sheet = oldSheet
        End If

        ' Set on every call, including when only the display grid was restyled, so code that
        ' checks gbDataChanged treats a recolor as a change.
        gbDataChanged = True

    End Sub
    ''' <summary>
    ''' Runs the same steps as ResetColorOfAllCells but for a frmHrlyAnnual form. Block sizes, row
    ''' and column offsets, the 46-row stride and the sheet handling are duplicated, so a change to
    ''' any of them has to be made in both routines.
    ''' </summary>
    Public Sub ResetAHColorOfAllCells(ByRef sFormToProcess As frmHrlyAnnual, Optional ByRef bSetPrintArea As Boolean = False)

        Dim d As Short
        Dim e As Short
        Dim g As Integer
        Dim o As Integer
        Dim iWeek As Integer
        Dim oldSheet As Integer

        'updates 1/20/15 - main form also showing both color key tables
        ' need a subfunction to set colors for valid keys

        Dim sCellContents As String
        'Colors used - may be passed from frmOptions or gotten from registry
        '   which only will be used on application startup
        'added 10/02/2008 - new color assignment for premium/holiday work
        'changes to add new pay type

        'm 4.06 replace variables with use of GridTemplate passed from frmOptions or
        '       gotten from registry at app startup
        'm 4.09 move ByVals into Byrefs
        Dim lMOMFontcolor As Integer
        Dim sMOMFontName As String
        Dim lMOMPatternBG As Integer
        Dim lMOMPatternFG As Integer
        Dim lMOMPatternStyle As Integer
        Dim lDadFontColor As Integer
        Dim sDadFontName As String
        Dim lDadPatternBG As Integer
        Dim lDadPatternFG As Integer
        Dim lDadPatternStyle As Integer
        Dim lNightBackColor As Integer
        Dim lNightForeColor As Integer
        Dim lDSLFontColor As Integer
        Dim sDSLFontName As String
        Dim lDSLBackColor As Integer
        Dim lDSLForeColor As Integer
        Dim lDSLPatternStyle As Integer
        Dim lHolFontColor As Integer
        Dim sHolFontName As String
        Dim lHolBackColor As Integer
        Dim lHolForeColor As Integer
        Dim lHolPatternStyle As Integer


        'get color settings from optionsform

        writeLogItem()
        getCellSettings(lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG,
                        lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG,
                        lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor,
                        lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor,
                        lDSLPatternStyle, lHolFontColor, sHolFontName, lHolBackColor,
                        lHolForeColor, lHolPatternStyle)

        ' Same 24 by 14 block starting at row 7, column 3 of DisplayF1Book as the main form uses,
        ' for 336 cells in all.
        g = 24
        o = 14
        For e = 0 To o - 1
            For d = 0 To g - 1

                sCellContents = sFormToProcess.DisplayF1Book.get_TextRC(d + 7, e + 3)

                ' Each cell is passed with the text just read from it, so an empty cell is styled
                ' from empty text.
                SetCellColor(sCellContents, sFormToProcess.DisplayF1Book,
                             d + 7, e + 3,
                             lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle,
                             lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle,
                             lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor,
                             lDSLForeColor, lDSLPatternStyle)

            Next
        Next

        'set the index tables color key
        setColorKeyCells(sFormToProcess.F1Book1, sFormToProcess.F1Book2,
                         lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle,
                         lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle,
                         lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor,
                         lDSLForeColor, lDSLPatternStyle)


        'if for android, set for 2 week period
        If gbScheduleType = 3 And bSetPrintArea Then
            ' Saved before sheet 1 is forced below and restored once the blocks and key cells are
            ' done.
            oldSheet = sFormToProcess.F1Book1.Sheet()
            ' Covers rows 7 through 1180 of sheet 1 in 26 blocks of 24 rows, with 22 rows between
            ' blocks left untouched.
            For iWeek = 0 To 25

                sFormToProcess.F1Book1.Sheet = 1

                g = 24
                o = 14
                'Alter/Set the color attributes for a next 14 days of schedule
                For e = 0 To o - 1
                    For d = 0 To g - 1
                        'a cell color change to enhance view for android,..cycle tracking
                        sCellContents = sFormToProcess.F1Book1.get_TextRC(d + (iWeek * 46) + 7, e + 3 + 26)

                        ' Same addressing as the main-form version: for iWeek = 1 and e = 0 the
                        ' first cell is row 53, column 29.
                        SetCellColor(sCellContents, sFormToProcess.F1Book1,
                                     d + (iWeek * 46) + 7, e + 3 + 26,
                                     lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle,
                                     lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle,
                                     lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor,
                                     lDSLForeColor, lDSLPatternStyle)


                    Next
                Next

            Next iWeek

            ' Both grid arguments are F1Book1 here as well, so the key cells go to the sheet that
            ' was just restyled rather than to F1Book2.
            setAHColorKeyCells(sFormToProcess.F1Book1, sFormToProcess.F1Book1,
             lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle,
             lDadFontColor, sDadFontName, lDadPatternBG,
             lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor,
             sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)

            sFormToProcess.F1Book1.Sheet = oldSheet
        End If

        ' Raised whether or not the extra blocks were processed.
        gbDataChanged = True

    End Sub


    ''' <summary>
    ''' Styles the key tables by giving SetCellColor fixed labels at fixed positions instead of text
    ''' read from the grids. The index grid gets four keys in column 4 at rows 41 to 44. The main
    ''' grid gets M, F and D-S-L in column 3 and the same four keys in column 4. Both grids need a
    ''' layout that has these cells, since the positions are hard-coded.
    ''' </summary>
    Public Sub setColorKeyCells(ByRef f1Gridcontrol As Control,
                                ByRef F1IndexGridControl As Control,
                                ByRef lMOMFontcolor As Integer,
                                ByRef sMOMFontName As String,
                                ByRef lMOMPatternBG As Integer,
                                ByRef lMOMPatternFG As Integer,
                                ByRef lMOMPatternStyle As Integer,
                                ByRef lDadFontColor As Integer,
                                ByRef sDadFontName As String,
                                ByRef lDadPatternBG As Integer,
                                ByRef lDadPatternFG As Integer,
                                ByRef lDadPatternStyle As Integer,
                                ByRef lNightBackColor As Integer,
                                ByRef lNightForeColor As Integer,
                                ByRef lDSLFontColor As Integer,
                                ByRef sDSLFontName As String,
                                ByRef lDSLBackColor As Integer,
                                ByRef lDSLForeColor As Integer,
                                ByRef lDSLPatternStyle As Integer)
        ' Holds the label for each call in turn and is reassigned before every SetCellColor.
        Dim sCellContents As String

        ' Index table, column 4: Nightime at row 41, D-S-L at 42, F at 43 and M at 44.
        sCellContents = "Nightime"
        SetCellColor(sCellContents, F1IndexGridControl, 41, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "D-S-L"
        SetCellColor(sCellContents, F1IndexGridControl, 42, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "F"
        SetCellColor(sCellContents, F1IndexGridControl, 43, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "M"
        SetCellColor(sCellContents, F1IndexGridControl, 44, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "M"
        ' Main grid, column 3: M at row 34, F at row 33 and D-S-L at row 37. Rows 35 and 36 are
        ' left alone here.
        SetCellColor(sCellContents, f1Gridcontrol, 34, 3, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "F"
        SetCellColor(sCellContents, f1Gridcontrol, 33, 3, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "D-S-L"
        SetCellColor(sCellContents, f1Gridcontrol, 37, 3, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "M"
        ' Main grid, column 4: the same four rows and labels as the index table, written from row
        ' 44 up to row 41, so the two key tables match cell for cell.
        SetCellColor(sCellContents, f1Gridcontrol, 44, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "F"
        SetCellColor(sCellContents, f1Gridcontrol, 43, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "D-S-L"
        SetCellColor(sCellContents, f1Gridcontrol, 42, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
        sCellContents = "Nightime"
        SetCellColor(sCellContents, f1Gridcontrol, 41, 4, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
    End Sub

End Module
