' Helpers for the PTC forms that turn a birth date into a child age band in a combo box, colour
' single grid cells by cell type, load the options dialog from saved registry settings, lock one
' grid to a named range, switch the main menu and toolbar for evaluation mode, and stretch a cell
' range to fill a grid control. Most routines log their name through writeLogItem on entry. They
' share the gbDataChanged flag and the forms' default instances (frmOptions, MDIForm1). Grid cell
' formatting always follows the same order: select one cell, read its format, change it, write it
' back.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Win32.Registry
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Module ModPTC



#Region "Combos"

    ''' <summary>
    ''' Picks one of five age bands from the birth date: index 0 for 0–3, 1 for 4–6, 2 for 7–12, 3
    ''' for 13–15 and 4 for 16–17. A child turns 4, 7, 13 or 16 in the year where the year
    ''' difference equals that number, so only those years need a further check on whether this
    ''' year's birthday has been reached.
    ''' </summary>
    Public Sub setChildAgeCombo(ByRef ComboControl As System.Windows.Forms.ComboBox, ByRef dBirthDate As Date)

        Dim sMonth As Object
        Const sProcName As String = "setChildAgeCombo"
        writeLogItem(sProcName, False)

        ' DateDiff by year only subtracts the calendar year numbers. A child born late in a year
        ' and checked early in the year their year difference reaches 4 gets 4 here while still
        ' being 3. The inner checks correct that.
        sMonth = DateDiff(DateInterval.Year, dBirthDate, Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

        ' A result below 0, of 19 and over, or of 18 once the birthday has passed, matches no branch.
        ' The combo's selection is then left as it was.
        If sMonth >= 0 And sMonth < 4 Then
            ' 0 to 3 years
            ComboControl.SelectedIndex = 0

        ElseIf sMonth >= 4 And sMonth < 7 Then
            ' 4 to 6 years
            If sMonth = 4 Then
                ' we need to check the day of the year
                sMonth = DateDiff(DateInterval.DayOfYear, DateSerial(Year(Now), Month(dBirthDate), VB.Day(dBirthDate)), Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                ' sMonth now holds the days from this year's birthday to today. A value of 0 or
                ' more means the birthday is today or already past. DateSerial moves a 29 February
                ' birthday to 1 March in a non-leap year.
                If sMonth >= 0 Then
                    ComboControl.SelectedIndex = 1
                Else
                    ' The birthday is still ahead, so the child is 3 and stays in the first band.
                    ComboControl.SelectedIndex = 0
                End If
            Else
                ComboControl.SelectedIndex = 1
            End If

        ElseIf sMonth >= 7 And sMonth < 13 Then
            ' 7 to 12 years
            If sMonth = 7 Then
                ' we need to check the day of the year
                sMonth = DateDiff(DateInterval.DayOfYear, DateSerial(Year(Now), Month(dBirthDate), VB.Day(dBirthDate)), Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                If sMonth >= 0 Then
                    ComboControl.SelectedIndex = 2
                Else
                    ComboControl.SelectedIndex = 1
                End If
            Else
                ComboControl.SelectedIndex = 2
            End If

        ElseIf sMonth >= 13 And sMonth < 16 Then
            ' 13 to 15 years
            If sMonth = 13 Then
                ' we need to check the day of the year
                sMonth = DateDiff(DateInterval.DayOfYear, DateSerial(Year(Now), Month(dBirthDate), VB.Day(dBirthDate)), Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                If sMonth >= 0 Then
                    ComboControl.SelectedIndex = 3
                Else
                    ComboControl.SelectedIndex = 2
                End If
            Else
                ComboControl.SelectedIndex = 3
            End If

        ElseIf sMonth >= 16 And sMonth < 18 Then
            ' 16 to 17 years
            If sMonth = 16 Then
                ' we need to check the day of the year
                sMonth = DateDiff(DateInterval.DayOfYear, DateSerial(Year(Now), Month(dBirthDate), VB.Day(dBirthDate)), Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                If sMonth >= 0 Then
                    ComboControl.SelectedIndex = 4
                Else
                    ComboControl.SelectedIndex = 3
                End If
            Else
                ComboControl.SelectedIndex = 4
            End If
        ElseIf sMonth = 18 Then
            ' 17 until this year's 18th birthday
            If DateDiff(DateInterval.DayOfYear, DateSerial(Year(Now), Month(dBirthDate), VB.Day(dBirthDate)), Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then ComboControl.SelectedIndex = 4
        End If

        ' Set on every call, even when no branch matched and the selection did not change.
        gbDataChanged = True

    End Sub

#End Region

#Region "SetCellColors"

    ''' <summary>
    ''' Formats one grid cell for cell type "M", "F", "D-S-L" or "Nightime". Any other type leaves
    ''' the cell untouched. Colours are OLE colour integers converted to UInt32. Convert.ToUInt32
    ''' throws an OverflowException for a negative Integer, so callers must pass non-negative
    ''' colours.
    ''' </summary>
    Public Sub SetCellColor(ByRef CellType As String, ByRef f1Gridcontrol As AxVCF150.AxF1Book, ByRef nRow As Integer, ByRef nCol As Integer, ByRef lMOMFontcolor As Integer, ByRef sMOMFontName As String, ByRef lMOMPatternBG As Integer, ByRef lMOMPatternFG As Integer, ByRef lMOMPatternStyle As Integer, ByRef lDadFontColor As Integer, ByRef sDadFontName As String, ByRef lDadPatternBG As Integer, ByRef lDadPatternFG As Integer, ByRef lDadPatternStyle As Integer, ByRef lNightBackColor As Object, ByRef lNightForeColor As Integer, ByRef lDSLFontColor As Integer, ByRef sDSLFontName As String, ByRef lDSLBackColor As Integer, ByRef lDSLForeColor As Integer, ByRef lDSLPatternStyle As Integer)

        ' Function Transposes PTC start,end,and temp times into Day/Nite/sleep period coding
        ' *****************NOTE*****************
        ' ****** Change the colors and stuff to match;
        ' 1. The nites Background color
        ' 2. The default Mom Font Color,Background color, Pattern style and Pattern color.
        ' 3. The default Dad Font Color,Background color, Pattern style and Pattern color.

        Dim NightTimeon As Boolean = GetNightTimeSetting()


        Dim MOMColorObj As Object
        Dim MomColor As Color
        Dim DadColor As Color
        Dim NightStyle As Short
        Dim nRowMonth As Double
        Dim t As VCF150.F1CellFormat

        Dim bDayLightTime As Boolean = False

        ' Since this genreates Day/nite color coding for October having a row of 300 we treat this as November.
        If nRow > 31 Then
            ' Folds rows beyond 31 into a 0–45 cycle. For example, row 300 becomes 300 − 6·46 =
            ' 24, and row 55 becomes 9. Rows up to 31 are used as they are.
            nRowMonth = nRow - Int(nRow / 46) * 46
        Else
            nRowMonth = nRow
        End If

        ' And binds tighter than Or, so the test is true for folded rows 7–12 and 28–30. Row 31
        ' itself, and any row that folds to 31, fails both ranges.
        If nRowMonth > 6 And nRowMonth < 13 Or nRowMonth > 27 And nRowMonth < 31 Then
            bDayLightTime = True
        Else
            bDayLightTime = False
        End If

        MomColor = System.Drawing.ColorTranslator.FromOle(MOMColorObj)

        Select Case CellType
            Case "M"
                ' GetCellFormat and SetCellFormat work on the current selection, so the single
                ' cell must be selected before the format is read and again before it is written
                ' back.
                f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)
                f1Gridcontrol.GetPattern(NightStyle, ColorTranslator.ToOle(MomColor), System.Drawing.ColorTranslator.ToOle(DadColor))
                t = f1Gridcontrol.GetCellFormat()
                If bDayLightTime And NightTimeon Then
                    With t
                        ' In night mode a Mom pattern style of exactly 0 is replaced by 1 (solid).
                        ' A negative style is passed through unchanged.
                        If lMOMPatternStyle = 0 Then
                            ' Started with a blank file - set the default pattern style to solid if none set.
                            .PatternStyle = 1
                        Else
                            .PatternStyle = lMOMPatternStyle
                        End If

                        .FontName = sMOMFontName
                        .FontColor = Convert.ToUInt32(lMOMFontcolor)
                        ' With a style above 1, the Mom foreground colour draws the pattern over
                        ' the night fore colour. For solid or no pattern, the cell takes both
                        ' night colours.
                        If lMOMPatternStyle > 1 Then
                            .PatternFG = Convert.ToUInt32(lMOMPatternFG)
                            .PatternBG = Convert.ToUInt32(lNightForeColor)
                        Else
                            .PatternFG = Convert.ToUInt32(lNightForeColor)
                            .PatternBG = Convert.ToUInt32(lNightBackColor)
                        End If
                    End With
                Else
                    ' Make sure the font color stille white even if no special night coloring
                    With t
                        .PatternStyle = lMOMPatternStyle
                        .FontName = sMOMFontName
                        .FontColor = Convert.ToUInt32(lMOMFontcolor)
                        ' Outside night mode, a style above 1 puts the BG argument into PatternFG
                        ' and the FG argument into PatternBG. Styles 0 and 1 map each argument to
                        ' its own property.
                        If lMOMPatternStyle > 1 Then
                            .PatternFG = Convert.ToUInt32(lMOMPatternBG)
                            .PatternBG = Convert.ToUInt32(lMOMPatternFG)
                        Else
                            .PatternFG = Convert.ToUInt32(lMOMPatternFG)
                            .PatternBG = Convert.ToUInt32(lMOMPatternBG)
                        End If
                    End With

                End If
                f1Gridcontrol.SetCellFormat(t)

            Case "F"

                f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)
                t = f1Gridcontrol.GetCellFormat()

                If bDayLightTime And NightTimeon Then
                    With t
                        ' Unlike the Mom branch, any Dad style below 1, negatives included,
                        ' becomes solid in night mode.
                        If lDadPatternStyle < 1 Then
                            ' Started with a blank file - set the default pattern style to solid if none set.
                            .PatternStyle = 1
                        Else
                            .PatternStyle = lDadPatternStyle
                        End If

                        .FontName = sDadFontName
                        .FontColor = Convert.ToUInt32(lDadFontColor)
                        If lDadPatternStyle > 1 Then
                            .PatternFG = Convert.ToUInt32(lDadPatternFG)
                            .PatternBG = Convert.ToUInt32(lNightForeColor)
                        Else
                            .PatternFG = Convert.ToUInt32(lNightForeColor)
                            .PatternBG = Convert.ToUInt32(lNightBackColor)
                        End If
                    End With
                Else
                    With t
                        .PatternStyle = lDadPatternStyle
                        .FontName = sDadFontName
                        .FontColor = Convert.ToUInt32(lDadFontColor)
                        If lDadPatternStyle > 1 Then
                            .PatternFG = Convert.ToUInt32(lDadPatternBG)
                            .PatternBG = Convert.ToUInt32(lDadPatternFG)
                        Else
                            .PatternFG = Convert.ToUInt32(lDadPatternFG)
                            .PatternBG = Convert.ToUInt32(lDadPatternBG)
                        End If
                    End With
                End If

                f1Gridcontrol.SetCellFormat(t)

            Case "D-S-L"

                f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)
                t = f1Gridcontrol.GetCellFormat()

                With t
                    ' D-S-L cells ignore the night setting and the folded row, and take every
                    ' value straight from the arguments.
                    .PatternStyle = lDSLPatternStyle
                    .FontName = sDSLFontName
                    .FontColor = Convert.ToUInt32(lDSLFontColor)
                    .PatternFG = Convert.ToUInt32(lDSLForeColor)
                    .PatternBG = Convert.ToUInt32(lDSLBackColor)
                End With

                f1Gridcontrol.SetCellFormat(t)

            Case "Nightime"

                ' when this type of cell accurs - change only the background color

                If NightTimeon Then
                    f1Gridcontrol.SetSelection(nRow, nCol, nRow, nCol)
                    t = f1Gridcontrol.GetCellFormat()
                    With t
                        ' Night cells get a solid fill, font colour 0 and both night colours.
                        ' Nothing is done when the night setting is off.
                        .PatternStyle = 1
                        .FontColor = Convert.ToUInt32(0)
                        .PatternFG = Convert.ToUInt32(lNightForeColor)
                        .PatternBG = Convert.ToUInt32(lNightBackColor)
                    End With
                    f1Gridcontrol.SetCellFormat(t)
                End If


        End Select
    End Sub

#End Region

#Region "Get/Set PTC Prefs"

    ''' <summary>
    ''' Fills the options form from values stored with VB's GetSetting under the application name
    ''' and the "Preferences" section. Each key has a default that is shown when nothing has been
    ''' saved yet.
    ''' </summary>
    Public Sub SetPTCPrefs()


        ' This re-sets the PTC USA Work Areas from the registry.

        Dim appname As String

        Const sProcName As String = "SetPTCPrefs"
        writeLogItem(sProcName, False)
        ' Any failing line is skipped and its control keeps its previous value. For example, a
        ' stored check state that CShort cannot convert does not stop the remaining settings from
        ' loading.
        On Error Resume Next

        ' Whatever string Get_sVersion returns becomes the registry application key, so settings
        ' are only shared by callers that get the same string.
        appname = Get_sVersion()

        frmOptions.ATTORNEYNAME.Text = GetSetting(appname, "Preferences", "Attorney", "Attorney Name")
        frmOptions.AttorneyFirm.Text = GetSetting(appname, "Preferences", "Firm", "Firm Name")
        frmOptions.StAddress.Text = GetSetting(appname, "Preferences", "StAddress", "Street Address")
        frmOptions.ADDRESS2.Text = GetSetting(appname, "Preferences", "ADDRESS2", "Address 2")
        frmOptions.CityState.Text = GetSetting(appname, "Preferences", "CityState", "City, State  ZIP")
        frmOptions.PhoneNo.Text = GetSetting(appname, "Preferences", "PhoneNo", "(999) 999-9999")
        ' Check states are stored as text and converted with CShort. The default "1" means
        ' checked.
        frmOptions.ckShowSplash.CheckState = CShort(GetSetting(appname, "Preferences", "ShowSplash", CStr(1))) 'enable
        frmOptions.Def_directory.Text = GetSetting(appname, "Preferences", "Def_file_locs", "C:\program files\alvotra\support\")
        frmOptions.ckShowPrintDialog.CheckState = CShort(GetSetting(appname, "Preferences", "ShowPrintDialog", CStr(1)))
        frmOptions.chkShowNightTime.CheckState = CShort(GetSetting(appname, "Preferences", "ShowNightTime", CStr(1)))
        frmOptions.chkShowHolidays.CheckState = CShort(GetSetting(appname, "Preferences", "ShowHolidays", CStr(1)))
        frmOptions.chkUseDefHolidayFile.CheckState = CShort(GetSetting(appname, "Preferences", "UseDefHolidayFile", CStr(1)))
        ' Keeps the loaded holiday check state on the Tag alongside the live CheckState.
        frmOptions.chkShowHolidays.Tag = frmOptions.chkShowHolidays.CheckState

        frmOptions.txtDefholidayFile.Text = GetSetting(appname, "Preferences", "Def_Holiday_file", "C:\program files\alvotra\support\DefHolidays.bhf")

    End Sub

#End Region

#Region "Settkey"

    ''' <summary>
    ''' Restricts F1Book2 on the given form to the range that F1Book1 defines under ViewName. It
    ''' then hides tabs, the edit bar and headings, puts the active cell at the range's top-left
    ''' corner, and redraws only if repainting was on when it started.
    ''' </summary>
    Public Sub setAHkeyReportView(ByRef ViewName As String, ByRef currentForm As frmHrlyAnnual)

        Dim rngSelection As VCF150.F1RangeRef
        Dim nRow As Integer
        Dim nCol As Integer
        Dim bRepaint As Boolean
        Dim S As String

        Const sProcName As String = "setkeyReportView"
        writeLogItem(sProcName, False)

        ' These are synchronized Displays - stop all the repaint isues.
        currentForm.F1Book2.ShowTabs = VCF150.F1ShowTabsConstants.F1ShowTabsNone
        currentForm.F1Book2.ShowEditBar = False

        ' Remembers whether repainting was on and suspends it while the bounds and selection
        ' change. The closing line restores it only in that case, so a caller that had already
        ' switched repaint off keeps it off.
        If currentForm.F1Book2.Repaint = False Then
            bRepaint = False
        Else
            bRepaint = True
            currentForm.F1Book2.Repaint = False
        End If

        ' The definition text of the name is taken from F1Book1 but applied as a selection in
        ' F1Book2. SelectionEx(0) then gives that range's corners.
        currentForm.F1Book2.Selection = currentForm.F1Book1.DefinedName(ViewName)

        rngSelection = currentForm.F1Book2.SelectionEx(0)


        ' The bounds are first opened to a 600-row by 50-column sheet and then narrowed to the
        ' named range. Each new limit is therefore set from the full extent instead of from the
        ' previous view's limits.
        currentForm.F1Book2.MinCol = 1
        currentForm.F1Book2.MinRow = 1
        currentForm.F1Book2.MaxRow = 600
        currentForm.F1Book2.MaxCol = 50

        currentForm.F1Book2.MinCol = rngSelection.StartCol
        currentForm.F1Book2.MinRow = rngSelection.StartRow
        currentForm.F1Book2.MaxRow = rngSelection.EndRow
        currentForm.F1Book2.MaxCol = rngSelection.EndCol

        ' Set the cursor to the top of the page
        currentForm.F1Book2.SetActiveCell(currentForm.DisplayF2book2.MinRow, currentForm.DisplayF2book2.MinCol)
        ' The active cell comes from DisplayF2book2's bounds. The next two lines then select the
        ' whole visible range and move the active cell to its top-left corner.
        currentForm.F1Book2.ShowActiveCell()

        currentForm.F1Book2.SetSelection(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol, currentForm.F1Book2.MaxRow, currentForm.F1Book2.MaxCol)
        currentForm.F1Book2.SetActiveCell(currentForm.F1Book2.MinRow, currentForm.F1Book2.MinCol)

        ' Passes fixed bounds 4, 4, 41 and 44 with the same form, whatever ViewName was given.
        Call SetAHPTIndexViewF1Book1(4, 4, 41, 44, currentForm)


        currentForm.F1Book2.ShowRowHeading = False
        currentForm.F1Book2.ShowGridLines = True
        currentForm.F1Book2.ShowColHeading = False
        currentForm.F1Book2.ScrollToLastRC = False

        currentForm.F1Book2.EnableProtection = False

        ' Protection is switched off before repainting is restored, so the first redraw shows the
        ' final state.
        If bRepaint Then currentForm.F1Book2.Repaint = True

    End Sub

#End Region

#Region "SetEvaluation version"

    ''' <summary>
    ''' bSetEval True disables Save, Save As, Open, New, Print and Import, hides Transfer License,
    ''' and disables toolbar buttons 1–5 and 7. False restores all of them.
    ''' </summary>
    Public Sub SetEvaluationVersion(ByRef bSetEval As Boolean)


        ' When true, This disables the Save, Save As, Open New, Print, Transfer license, Import & cut the last
        ' two options of the file menu, print preview, cut preview, and tool bar.

        Dim bEnabled As Boolean
        Const sProcName As String = "SetEvaluationVersion"
        writeLogItem(sProcName, False)

        If bSetEval Then
            bEnabled = False
        Else
            bEnabled = True
        End If

        MDIForm1.mnuSave.Enabled = bEnabled
        MDIForm1.mnuSaveAs.Enabled = bEnabled
        MDIForm1.mnuOpen.Enabled = bEnabled
        MDIForm1.mnuNew.Enabled = bEnabled
        MDIForm1.mnuPrint.Enabled = bEnabled
        MDIForm1.mnuImport.Enabled = bEnabled
        ' Transfer License is hidden rather than greyed out, unlike the other menu items.
        MDIForm1.mnuTransferLicense.Visible = bEnabled

        ' Toolbar buttons are addressed by position. Button 6 is never changed here.
        MDIForm1.Toolbar1.Buttons(1).Enabled = bEnabled
        MDIForm1.Toolbar1.Buttons(2).Enabled = bEnabled
        MDIForm1.Toolbar1.Buttons(3).Enabled = bEnabled
        MDIForm1.Toolbar1.Buttons(4).Enabled = bEnabled
        MDIForm1.Toolbar1.Buttons(5).Enabled = bEnabled
        MDIForm1.Toolbar1.Buttons(7).Enabled = bEnabled


    End Sub

#End Region

#Region "new Index Views"


    ''' <summary>
    ''' Sizes F1Book2's columns MinCol..MaxCol and rows MinRow..MaxRow so the range exactly fills
    ''' the control with scroll bars off. The grid's bounds and selection are not touched.
    ''' </summary>
    Public Sub SetPTIndexViewF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmPTMainForm)

        ' Moves columns M-Z toA-N and expands it on the F1book1.  This Hides F1Book2  Has NO Effect on
        ' current Selection or active cell in F1Book2.
        ' current Selection or active cell in F1Book1 will be on top of form.

        ' This does not change the Minrow,  Maxrow paramters

        Dim i As Object
        Dim lDumyint As Integer


        Dim nTotalcolumns As Integer
        Dim nTotalRows As Integer

        Dim sViewName As String


        Dim nTwipsperpixelx, nTwipsPerPixely As Integer

        Dim j As Object

        sViewName = "SetPTSummaryViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow
        writeLogItem(sViewName, False)

        ' A minimized form is skipped entirely. Only the view scale is logged and pending messages
        ' are processed.
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            nTotalRows = MaxRow - MinRow + 1
            nTotalcolumns = MaxCol - MinCol + 1
            lDumyint = 0


            nTwipsPerPixely = CInt(VB.Compatibility.VB6.Support.TwipsPerPixelY())
            nTwipsperpixelx = CInt(VB.Compatibility.VB6.Support.TwipsPerPixelX())

            For i = MinCol To MaxCol Step 1
                ' Control width in pixels times twips per pixel, split evenly across the columns.
                ' For example, 800 px × 15 / 10 columns gives 1200 twips each. CShort throws above
                ' 32767. If MaxCol is below MinCol the loop never runs, so a zero or negative
                ' count is never divided by.
                currentForm.F1Book2.set_ColWidthTwips(CInt(i), CShort((currentForm.F1Book2.Width * nTwipsperpixelx / (nTotalcolumns)) * 1))
            Next

            For j = MinRow To MaxRow Step 1
                ' Same split for rows. For example, 600 px × 15 / 40 rows gives 225 per row.
                currentForm.F1Book2.set_RowHeight(CInt(j), CShort((currentForm.F1Book2.Height * nTwipsPerPixely) / (nTotalRows) * 1))
            Next

            ' The range now fits the control exactly, so both scroll bars are turned off.
            currentForm.F1Book2.ShowHScrollBar = VCF150.F1ShowOffOnAutoConstants.F1Off
            currentForm.F1Book2.ShowVScrollBar = VCF150.F1ShowOffOnAutoConstants.F1Off

        End If
        sViewName = "SetPTIndexViewF1Book1 - Viewscale=" & CStr(CInt(currentForm.DisplayF1Book.ViewScale))
        writeLogItem(sViewName, False)
        ' Lets pending window messages, including the grid's redraw, run before returning.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Same resizing as SetPTIndexViewF1Book1, applied to the F1Book2 of an annual form.
    ''' </summary>
    Public Sub SetOVPTIndexViewF1Book1(ByRef MinCol As Integer, ByRef MaxCol As Integer, ByRef MinRow As Integer, ByRef MaxRow As Integer, ByRef currentForm As frmPTANNUALForm)

        ' Moves columns M-Z toA-N and expands it on the F1book1.  This Hides F1Book2  Has NO Effect on
        ' current Selection or active cell in F1Book2.
        ' current Selection or active cell in F1Book1 will be on top of form.

        ' This does not change the Minrow,  Maxrow paramters

        Dim i As Object
        Dim lDumyint As Integer


        Dim nTotalcolumns As Integer
        Dim nTotalRows As Integer

        Dim sViewName As String


        Dim nTwipsperpixelx, nTwipsPerPixely As Integer

        Dim j As Object

        sViewName = "SetPTSummaryViewInF1Book1 -mincol- " & MinCol & " -maxcol-" & MaxCol & "-minrow -" & MinRow & ".maxrow -" & MaxRow
        writeLogItem(sViewName, False)

        ' Nothing is resized while the form is minimized.
        If currentForm.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            nTotalRows = MaxRow - MinRow + 1
            nTotalcolumns = MaxCol - MinCol + 1
            lDumyint = 0


            nTwipsPerPixely = CInt(VB.Compatibility.VB6.Support.TwipsPerPixelY())
            nTwipsperpixelx = CInt(VB.Compatibility.VB6.Support.TwipsPerPixelX())

            For i = MinCol To MaxCol Step 1
                currentForm.F1Book2.set_ColWidthTwips(CInt(i), CShort((currentForm.F1Book2.Width * nTwipsperpixelx / (nTotalcolumns)) * 1))
            Next

            For j = MinRow To MaxRow Step 1
                currentForm.F1Book2.set_RowHeight(CInt(j), CShort((currentForm.F1Book2.Height * nTwipsPerPixely) / (nTotalRows) * 1))
            Next

            currentForm.F1Book2.ShowHScrollBar = VCF150.F1ShowOffOnAutoConstants.F1Off
            currentForm.F1Book2.ShowVScrollBar = VCF150.F1ShowOffOnAutoConstants.F1Off

        End If
        sViewName = "SetPTIndexViewF1Book1 - Viewscale=" & CStr(CInt(currentForm.DisplayF1Book.ViewScale))
        writeLogItem(sViewName, False)
        System.Windows.Forms.Application.DoEvents()

    End Sub


#End Region


End Module
