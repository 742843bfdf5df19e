Option Strict Off
Option Explicit On
Imports System.Drawing.Color
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Partial Module ModPTC

    ''' <summary>
    ''' Fixed-length string of one character; its Value is written as the OTHERLABEL record only
    ''' when an OV schedule (gbScheduleType 2) is saved.
    ''' </summary>
    Public gsOTHERLABEL As New VB6.FixedLengthString(1)

    ''' <summary>
    ''' Writes every open child form to a text file as tagged, comma-separated WriteLine records.
    ''' When resave is False, the user picks the path in a save dialog. When it is True, the
    ''' registry Currentfile path is overwritten without asking. The records that follow the common
    ''' header depend on gbScheduleType: 1 is parent/child, 2 is OV and 3 is hourly.
    ''' </summary>
    Public Sub SavePTCFile(ByRef resave As Boolean)

        Dim bm() As HolidaySave ' Current holiday schedule type and cell note
        Dim lCol As Object
        Dim lRow As Object
        Dim sPTRev As String
        Dim sFooter As String
        Dim iFree As Short
        Dim sNotes As String
        Dim sHeader As String
        Dim lDateCol, lDateRow As Object
        Dim ans As Short
        Dim strInFN As String
        ' Holding Dir statement results
        Dim Dir1 As Object
        ' holding err switch
        Dim errSwitch As Object
        Dim iExportPTFile, sgbSwitchChar, gsSwitchChar As String
        ' holds message
        Dim sMess, ParentHoldStr, DadPercentStr, OtherPercentStr As String
        Dim ParentNoteLabels(12, 31) As String
        Dim ParentNoteTransferTimes(12, 31) As ChildNoteArray
        Dim AnnualNoteArray(24, 14) As Object
        Dim ii, jj As Object
        Dim CurrChildWorksheet As Short
        Dim CrChildSheet As frmPTMainForm
        Dim CrOVSheet As frmPTANNUALForm
        Dim CrHASheet As frmHrlyAnnual
        writeLogItem("SavePTCFile - resave=" & resave, False)

        ' gbTemp becomes True only when the dialog is cancelled or error 2 follows it, so callers
        ' can tell that no save happened.
        gbTemp = False

        Dim CurSheet As Integer
        Dim bWriting As Boolean = False
        Dim bWriteFailed As Boolean = False

        sNotes = Get_sVersion()
        sFooter = Get_sFullVersionName()
        ' get preferences

        sPTRev = GetSetting(sNotes, "Preferences", "PageFooter")
        sHeader = GetSetting(sNotes, "Preferences", "PageHeader")

        ParentHoldStr = getMomPercent()
        DadPercentStr = getDadPercent()
        OtherPercentStr = getOtherPercent()

        ' From here on, every error jumps to L2. L2 flags a failure only while bWriting is True,
        ' then resumes at the next statement, so errors during the dialog stage are ignored.
        On Error GoTo L2

        strInFN = ""
        If Not resave Then
            ' Repeats until a path is accepted. A new file name or a Yes to the replace prompt
            ' leaves with the file chosen, and Cancel leaves and exits at the ans check. No shows
            ' the dialog again with the last name filled in.
            Do
                With MDIForm1
                    ' FilterIndex 2 selects the second filter pair, the PTC pattern built from
                    ' gsVersion.
                    .CommonDialog1Save.Filter = "All Files (*.*)|*.*|" & gsVersion & "PTC Files (*." & gsVersion & "8)|*." & gsVersion & "8"
                    .CommonDialog1Save.FilterIndex = 2
                    .CommonDialog1Save.InitialDirectory = GetSetting(sNotes, "Preferences", "Def_file_locs", "C:\program files\Alvotra\support\")
                    .CommonDialog1Save.FileName = strInFN

                    If .CommonDialog1Save.ShowDialog() = DialogResult.Cancel Then
                        gbTemp = True
                        Exit Sub
                    End If
                    errSwitch = ErrorToString(Err.Number)
                    ' Error number 2 after the dialog is handled like Cancel, and gbTemp is left
                    ' True.
                    If Err.Number = 2 Then
                        gbTemp = True
                        Exit Sub
                    End If
                    gbTemp = False
                    strInFN = .CommonDialog1Save.FileName

                    If Err.Number = 2 Then
                        Exit Sub
                    End If

                    ' Dir returns an empty string when nothing matches, so a non-empty result
                    ' means the chosen file already exists.
                    Dir1 = Dir(strInFN)
                    If Dir1 <> "" Then
                        sMess = strInFN & vbCr

                        sMess = sMess & "File exists. " & vbCr & vbCr
                        sMess = sMess & "Replace the existing file?"

                        ans = MsgBox(sMess, MsgBoxStyle.YesNoCancel, sFooter & "File Save")
                        ' Cancel also leaves the loop, but the ans check below then exits before
                        ' anything is opened.
                        If ans = MsgBoxResult.Yes Or ans = MsgBoxResult.Cancel Then
                            Exit Do
                        End If

                    Else
                        Exit Do
                    End If

                End With

            Loop
        Else
            gbTemp = False
            ' The resave path comes from the registry. ans is forced to Yes so the Cancel check
            ' passes and the existing file is overwritten.
            strInFN = GetSetting(sNotes, "FILELIST", "Currentfile")
            Dir1 = Dir(strInFN)
            ans = MsgBoxResult.Yes

        End If
        If ans = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        ' FileClose with no arguments closes every file opened through FileOpen. bWriting is set
        ' before FileOpen, so a failed open also counts as a write failure.
        iFree = FreeFile()
        FileClose()
        bWriting = True
        ' Output mode replaces any existing contents of the file.
        FileOpen(iFree, strInFN, OpenMode.Output)
        MDIForm1.GetNumberMDIChildren()

        ' writeline to file
        WriteLine(iFree, "VERSION", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)
        ' Each WriteLine call writes one line of quoted, comma-separated values, and its first
        ' value is the record tag.
        WriteLine(iFree, "PROGRAM", sNotes)
        WriteLine(iFree, "FOOTER", sPTRev)
        WriteLine(iFree, "HEADER", sHeader)
        WriteLine(iFree, "NUMCHILDREN", glNumChildren)
        WriteLine(iFree, "AVGPERCENTMOM", ParentHoldStr)
        WriteLine(iFree, "AVGPERCENTDAD", DadPercentStr)
        WriteLine(iFree, "SCHEDULETYPE", gbScheduleType)
        WriteLine(iFree, "MOTHERLABEL", ModPTC.gsMOMLABEL.Value)
        WriteLine(iFree, "FATHERLABEL", ModPTC.gsDADLABEL.Value)
        WriteLine(iFree, "MOTHERNAME", ModPTC.gsMOMNAME.Value)
        WriteLine(iFree, "FATHERNAME", ModPTC.gsDADNAME.Value)
        ' Parent/child: each form gets a NAME record, an AGE record (the combo index) and one
        ' record per grid cell.
        If gbScheduleType = 1 Then ' Parent/Child 
            CurrChildWorksheet = 0


            For Each CrChildSheet In MDIForm1.colDocuments

                ' The sheet index read here is passed to get_TextSRC for every cell of this child.
                CurSheet = CrChildSheet.F1Book1.Sheet
                ' Repaint stays off while cells are read and is turned back on after this child's
                ' records are written.
                CrChildSheet.DisplayF1Book.Repaint = False

                ' Need to increment child counter
                CurrChildWorksheet = CurrChildWorksheet + 1
                WriteLine(iFree, "CHILD" & CurrChildWorksheet & "NAME", CrChildSheet.Text)
                WriteLine(iFree, "CHILD" & CurrChildWorksheet & "AGE", CrChildSheet.Combo1.SelectedIndex)

                ' AnnualNoteArray only supplies bounds. UBound gives 24 and 14, so the loops below
                ' cover offsets 0..23 and 0..13: rows 7..30 and columns 3..16. That is 336 records
                ' per child, written column by column.
                lRow = UBound(AnnualNoteArray, 1)
                lCol = UBound(AnnualNoteArray, 2)

                For lDateCol = 0 To lCol - 1
                    For lDateRow = 0 To lRow - 1

                        ' Each record holds the tag CHILDn, the row offset, the column offset and
                        ' the cell text, with offsets relative to row 7 and column 3.
                        WriteLine(iFree, "CHILD" & CurrChildWorksheet, lDateRow, lDateCol, CrChildSheet.F1Book1.get_TextSRC(CurSheet, lDateRow + 7, lDateCol + 3))
                    Next

                Next
                CrChildSheet.DisplayF1Book.Repaint = True
            Next
        ElseIf gbScheduleType = 2 Then 'OV
            ' OV header records come before any child block.
            WriteLine(iFree, "OTHERLABEL", ModPTC.gsOTHERLABEL.Value)
            WriteLine(iFree, "OTHERNAME", ModPTC.gsOTHERNAME.Value)
            WriteLine(iFree, "AVGPERCENTOTHER", OtherPercentStr)
            WriteLine(iFree, "YEAR4REPORT", getCurrentYear)
            CurrChildWorksheet = 0
            For Each CrOVSheet In MDIForm1.colDocuments

                CrOVSheet.DisplayF1Book.Repaint = False

                CurrChildWorksheet = CurrChildWorksheet + 1
                WriteLine(iFree, "CHILD" & CurrChildWorksheet & "NAME", CrOVSheet.Text)


                ' Both arrays are cleared for every child so that one child never inherits a value
                ' from the previous one. Each (12, 31) array holds 13 × 32 = 416 elements.
                Array.Clear(ParentNoteLabels, 0, ParentNoteLabels.Length())
                Array.Clear(ParentNoteTransferTimes, 0, ParentNoteTransferTimes.Length)
                ' Call function to retrieve notes and transfer times in parent worksheet for current child
                GetOVChildDataArray(CrOVSheet.F1Book1, ParentNoteLabels, ParentNoteTransferTimes)
                ' Index 0 of each dimension is never written. All 31 days are written for every
                ' month, including dates that do not exist such as February 30, so each child gets
                ' 372 records. The child number appears both in the tag and as the first value.
                For ii = 1 To 12
                    For jj = 1 To 31
                        WriteLine(iFree, "CHILD" & CurrChildWorksheet, CurrChildWorksheet, ii, jj, ParentNoteLabels(ii, jj), ParentNoteTransferTimes(ii, jj).TransferTime, ParentNoteTransferTimes(ii, jj).NoteText)
                    Next
                Next
                ' Get and store holiday schedule types with the first child form
                If CurrChildWorksheet = 1 Then
                    ' Holiday settings are gathered and written only once, for the first child. In
                    ' the file they therefore sit between child 1's grid records and child 2's
                    ' NAME record.
                    PutCurrentOVHolidayCaseDataIntoArray(bm, CrOVSheet, gbScheduleType)
                    SaveHolidaySettingsToFile(iFree, bm)
                End If

                CrOVSheet.DisplayF1Book.Repaint = True
            Next
        ElseIf gbScheduleType = 3 Then ' Hourly
            CurrChildWorksheet = 0
            ' YEAR4REPORT is written once, ahead of every hourly child.
            WriteLine(iFree, "YEAR4REPORT", getCurrentYear)
            'Need to write out hourly schedules
            For Each CrHASheet In MDIForm1.colDocuments

                CrHASheet.DisplayF1Book.Repaint = False

                CurrChildWorksheet = CurrChildWorksheet + 1
                ' Start date is entire workbook level, not worksheet
                If CurrChildWorksheet = 1 Then
                    ' STARTDATE belongs to the whole file and is taken from the first form only.
                    ' ShortDate formatting follows the current culture.
                    WriteLine(iFree, "STARTDATE", FormatDateTime(CrHASheet.sftmStDate.TextDisplay, DateFormat.ShortDate))
                End If
                WriteLine(iFree, "CHILD" & CurrChildWorksheet & "NAME", CrHASheet.Text)
                WriteLine(iFree, "CHILD" & CurrChildWorksheet & "AGE", CrHASheet.Combo1.SelectedIndex)
                ' Active Sheet for holiday schedule types/ cell notes
                CurSheet = CrHASheet.DisplayF1Book.Sheet

                ' The display book's active sheet is saved in CurSheet, forced to 1 while data and
                ' holiday settings are gathered, and restored afterwards.
                CrHASheet.DisplayF1Book.Sheet = 1
                Dim HARowMarker As Integer = 0
                Dim HARowmarker1 As Short
                ' Each of the 26 blocks starts at the row given by GetHAArrayUpperLeftCell.
                ' HALocalCol is incremented before use, so it runs through columns 2..15, and rows
                ' run from marker+0 to marker+23. That gives 26 × 14 × 24 = 8736 records per
                ' child.
                For HARowmarker1 = 1 To 26
                    HARowMarker = GetHAArrayUpperLeftCell(HARowmarker1)
                    Dim HALocalCol As Integer
                    HALocalCol = 1
                    For lRow = 0 To 13
                        HALocalCol = HALocalCol + 1
                        For lCol = 0 To 23
                            ' The second value is the row offset inside the block (lCol), and the
                            ' third is the column index 0..13 (lRow).
                            WriteLine(iFree, "HACHILD" & CurrChildWorksheet, HARowmarker1, lCol, lRow, CrHASheet.F1Book1.get_TextSRC(1, lCol + HARowMarker, HALocalCol))
                        Next
                    Next

                Next

                Dim HolTmp As Integer
                'Need to store holiday schedule settings for this child file...
                If CurrChildWorksheet = 1 Then
                    ' A local copy of gbScheduleType is passed here rather than the global itself.
                    HolTmp = gbScheduleType
                    PutCurrentHolidayCaseDataIntoArray(bm, CrHASheet, HolTmp)

                    SaveHolidaySettingsToFile(iFree, bm)
                End If

                ' Restores the sheet that was active before the save began.
                CrHASheet.DisplayF1Book.Sheet = CurSheet

                ' Recaptures custom sched data
                CrHASheet.Combo1_SelectedIndexChanged(CrHASheet.Combo1, Nothing)

                CrHASheet.DisplayF1Book.Repaint = True

            Next

        End If

        ' After bWriting is cleared, later errors are still skipped by Resume Next but no longer
        ' mark the save as failed.
        FileClose(iFree)
        bWriting = False

        ' A write error does not stop the save partway: the remaining records are still attempted.
        ' Afterwards this exits before the title, file list, export copy and gbDataChanged are
        ' updated.
        If bWriteFailed Then
            MsgBox("Unable to save " & strInFN, MsgBoxStyle.Exclamation, sFooter & "File Save")
            Exit Sub
        End If

        System.Windows.Forms.Application.DoEvents()

        ' The main window title shows the path that was just saved.
        MDIForm1.Text = My.Application.Info.Title & "  -  " & strInFN

        ' Function call to manage file list in registry
        PTfilelistmanage(strInFN, MDIForm1)
        System.Windows.Forms.Application.DoEvents()

        ' Check registry for export file...
        iExportPTFile = GetSetting(Get_sVersion(), "Preferences", "Spawned", False)

        ' If export enabled then put PT file with certificate number in the export file name and save it
        ' to the default file location
        If iExportPTFile Then
            ' Temporary PT8 file for exporting
            sgbSwitchChar = Right(EVTADOREgSettings.GetBSSetting(Get_sVersion(), "Preferences", "CERTIFICATE", "none"), gcXCHSHEET)

            ' The export copy goes to the default file location, named tempPT plus the certificate
            ' suffix plus .pt8.
            gsSwitchChar = GetSetting(Get_sVersion(), "Preferences", "Def_file_locs", "C:\program files\alvotra\support\") & "tempPT" & sgbSwitchChar & ".pt8"
            ' delete existing export file for this job
            If Dir(gsSwitchChar) <> "" Then
                ' Removes any earlier export copy for this certificate before copying.
                Kill(gsSwitchChar)
            End If
            ' The export file is a byte copy of the file just written.
            FileCopy(strInFN, gsSwitchChar)


            ' Stores the export path under PTExport in the registry.
            SaveSetting(sNotes, "Preferences", "PTExport", gsSwitchChar)

        End If
        ' Reset form checking for unsaved data
        gbDataChanged = False

        ' Keeps normal flow out of the error handler below.
        Exit Sub
L2:
        ' Errors raised before the file is opened, such as those from the dialog, are ignored
        ' here.
        If bWriting Then bWriteFailed = True
        Resume Next
    End Sub
    ''' <summary>
    ''' For each cell in the display book's current selection whose text is D-S-L, M or F (in any
    ''' case), writes the upper-cased sLabel into F1Book1 and DisplayF1Book at the same row and
    ''' column. Cells with any other text are left alone. Cells are recoloured only for schedule
    ''' type 1, and the data is then marked as changed.
    ''' </summary>
    Public Sub SetToParent(ByRef frmCurForm As frmPTMainForm, ByRef sLabel As String)

        Dim CellType As Short
        Dim lCol, lRow As Integer
        Dim sHoldStr As String
        Dim iStartCol, iEndCol, iStartRow, iEndRow As Integer
        Dim sHDateType, sHDateNum, sHColu1Num, sHColu6Num As String
        Dim laccess, lHChartType, lHDateType, lHCalType, iCalHFound, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum As Integer
        Dim lHColu2Num, lHColu3Num, lHColu4Num, lHColu5Num, lHCellType, lHCalMRLabel, lHCellTextColor As Integer

        writeLogItem("SetToParent - all set to " & sLabel, False)


        ' Repaint and DoClick are switched off for the whole batch and switched back on at the
        ' end. Because there is no error handler, an error in between leaves them off.
        frmCurForm.DisplayF1Book.Repaint = False
        ' Disable sheet activation
        frmCurForm.DisplayF1Book.DoClick = False

        ' The cell settings are fetched once, and the same values are used for every changed cell.
        getCellSettings(laccess, sHDateType, lHChartType, lHDateType, lHCalType, iCalHFound, sHDateNum, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum, sHColu1Num, lHColu2Num, lHColu3Num, lHColu4Num, lHColu5Num, sHColu6Num, lHCellType, lHCalMRLabel, lHCellTextColor)

        ' Selection bounds are inclusive. A single selected cell has equal start and end values,
        ' so it gives one pass.
        iStartRow = frmCurForm.DisplayF1Book.SelStartRow
        iEndRow = frmCurForm.DisplayF1Book.SelEndRow
        iStartCol = frmCurForm.DisplayF1Book.SelStartCol
        iEndCol = frmCurForm.DisplayF1Book.SelEndCol
        For lRow = iStartRow To iEndRow


            For lCol = iStartCol To iEndCol


                sHoldStr = frmCurForm.DisplayF1Book.get_TextRC(lRow, lCol)

                ' UCase makes the match case-insensitive, so "m" is treated the same as "M".
                Select Case UCase(sHoldStr)
                    Case "D-S-L", "M", "F"

                        ' The data book and the display book are written at identical coordinates,
                        ' which keeps them in step.
                        frmCurForm.F1Book1.set_TextRC(lRow, lCol, UCase(sLabel))
                        ' Pending window messages are processed after each individual write.
                        System.Windows.Forms.Application.DoEvents()
                        'Sets display cell value
                        frmCurForm.DisplayF1Book.set_TextRC(lRow, lCol, UCase(sLabel))
                        System.Windows.Forms.Application.DoEvents()
                        ' For any other schedule type, the text still changes but the cell is not
                        ' recoloured.
                        If gbScheduleType = 1 Then

                            SetCellColor(sLabel, frmCurForm.DisplayF1Book, lRow, lCol, laccess, sHDateType, lHChartType, lHDateType, lHCalType, iCalHFound, sHDateNum, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum, sHColu1Num, lHColu2Num, lHColu3Num, lHColu4Num)

                        End If
                End Select
            Next
        Next

        ' Marks the work as unsaved, so SavePTCFile's reset is needed to clear it.
        gbDataChanged = True
        'Turn activate back on
        frmCurForm.DisplayF1Book.DoClick = True
        frmCurForm.DisplayF1Book.Repaint = True
    End Sub
    ''' <summary>
    ''' Works the same way as SetToParent, but for the annual OV form. Recolouring happens only when
    ''' gbScheduleType is 2 and uses OVSetCellColor, which receives every value from
    ''' getCellSettings. The log entry still reads SetToParent.
    ''' </summary>
    Public Sub SetOVToParent(ByRef frmCurForm As frmPTANNUALForm, ByRef sLabel As String)

        Dim CellType As Short
        Dim lCol, lRow As Integer
        Dim sHoldStr As String
        Dim iStartCol, iEndCol, iStartRow, iEndRow As Integer
        Dim sHDateType, sHDateNum, sHColu1Num, sHColu6Num As String
        Dim laccess, lHChartType, lHDateType, lHCalType, iCalHFound, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum As Integer
        Dim lHColu2Num, lHColu3Num, lHColu4Num, lHColu5Num, lHCellType, lHCalMRLabel, lHCellTextColor As Integer

        writeLogItem("SetToParent - all set to " & sLabel, False)

        ' Painting and sheet activation are suspended for the whole batch.
        frmCurForm.DisplayF1Book.Repaint = False
        ' Disable sheet activation
        frmCurForm.DisplayF1Book.DoClick = False

        getCellSettings(laccess, sHDateType, lHChartType, lHDateType, lHCalType, iCalHFound, sHDateNum, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum, sHColu1Num, lHColu2Num, lHColu3Num, lHColu4Num, lHColu5Num, sHColu6Num, lHCellType, lHCalMRLabel, lHCellTextColor)

        iStartRow = frmCurForm.DisplayF1Book.SelStartRow
        iEndRow = frmCurForm.DisplayF1Book.SelEndRow
        iStartCol = frmCurForm.DisplayF1Book.SelStartCol
        iEndCol = frmCurForm.DisplayF1Book.SelEndCol
        For lRow = iStartRow To iEndRow


            For lCol = iStartCol To iEndCol


                sHoldStr = frmCurForm.DisplayF1Book.get_TextRC(lRow, lCol)

                ' Only the three markers D-S-L, M and F are replaced, in any case.
                Select Case UCase(sHoldStr)
                    Case "D-S-L", "M", "F"

                        ' The stored book and the display book are updated at identical
                        ' coordinates.
                        frmCurForm.F1Book1.set_TextRC(lRow, lCol, UCase(sLabel))
                        System.Windows.Forms.Application.DoEvents()
                        'Sets display cell value
                        frmCurForm.DisplayF1Book.set_TextRC(lRow, lCol, UCase(sLabel))
                        System.Windows.Forms.Application.DoEvents()

                        If gbScheduleType = 2 Then ' OV

                            OVSetCellColor(sLabel, frmCurForm.DisplayF1Book, lRow, lCol, laccess, sHDateType, lHChartType, lHDateType, lHCalType, iCalHFound, sHDateNum, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum, sHColu1Num, lHColu2Num, lHColu3Num, lHColu4Num, lHColu5Num, sHColu6Num, lHCellType, lHCalMRLabel, lHCellTextColor)

                        End If
                End Select
            Next
        Next

        ' Flags unsaved changes even when no cell in the selection matched.
        gbDataChanged = True
        'Turn activate back on
        frmCurForm.DisplayF1Book.DoClick = True
        frmCurForm.DisplayF1Book.Repaint = True
    End Sub
    ''' <summary>
    ''' Works the same way as SetToParent, but for the hourly form. For schedule type 3, it also
    ''' recolours each changed cell and updates the fortnight array for that cell, using the number
    ''' held in Text1. The log entry still reads SetToParent.
    ''' </summary>
    Public Sub SetAHToParent(ByRef frmCurForm As frmHrlyAnnual, ByRef sLabel As String)
        Dim CellType As Short
        Dim lCol, lRow As Integer
        Dim sHoldStr As String
        Dim iStartCol, iEndCol, iStartRow, iEndRow As Integer
        Dim sHDateType, sHDateNum, sHColu1Num, sHColu6Num As String
        Dim laccess, lHChartType, lHDateType, lHCalType, iCalHFound, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum As Integer
        Dim lHColu2Num, lHColu3Num, lHColu4Num, lHColu5Num, lHCellType, lHCalMRLabel, lHCellTextColor As Integer
        writeLogItem("SetToParent - all set to " & sLabel, False)

        ' Painting and sheet activation are suspended until the loop finishes.
        frmCurForm.DisplayF1Book.Repaint = False
        ' Disable sheet activation
        frmCurForm.DisplayF1Book.DoClick = False

        getCellSettings(laccess, sHDateType, lHChartType, lHDateType, lHCalType, iCalHFound, sHDateNum, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum, sHColu1Num, lHColu2Num, lHColu3Num, lHColu4Num, lHColu5Num, sHColu6Num, lHCellType, lHCalMRLabel, lHCellTextColor)

        iStartRow = frmCurForm.DisplayF1Book.SelStartRow
        iEndRow = frmCurForm.DisplayF1Book.SelEndRow
        iStartCol = frmCurForm.DisplayF1Book.SelStartCol
        iEndCol = frmCurForm.DisplayF1Book.SelEndCol
        For lRow = iStartRow To iEndRow


            For lCol = iStartCol To iEndCol


                sHoldStr = frmCurForm.DisplayF1Book.get_TextRC(lRow, lCol)

                ' Only D-S-L, M and F, in any case, are relabelled.
                Select Case UCase(sHoldStr)
                    Case "D-S-L", "M", "F"

                        ' Both books receive the same upper-cased label at the same coordinates.
                        frmCurForm.F1Book1.set_TextRC(lRow, lCol, UCase(sLabel))
                        System.Windows.Forms.Application.DoEvents()
                        'Sets display cell value
                        frmCurForm.DisplayF1Book.set_TextRC(lRow, lCol, UCase(sLabel))
                        System.Windows.Forms.Application.DoEvents()
                        Dim tmpnum As Short

                        If gbScheduleType = 3 Then ' Hourly
                            ' Text1 must hold a whole number within Short range, or CShort raises
                            ' an error; this Sub has no handler.
                            tmpnum = CShort(frmCurForm.Text1.Text)
                            SetCellColor(sLabel, frmCurForm.DisplayF1Book, lRow, lCol, laccess, sHDateType, lHChartType, lHDateType, lHCalType, iCalHFound, sHDateNum, lHDateOffset, lHMonNum, lHCalNum, lHCalOffset, lHChartSlot, iColornum, sHColu1Num, lHColu2Num, lHColu3Num, lHColu4Num)

                            ' Passes the upper-cased label, the same text now held in both books.
                            ReSetCurrentCellFortnightArray(frmCurForm, tmpnum, lRow, lCol, UCase(sLabel))
                        End If
                End Select
            Next
        Next

        ' Flags unsaved changes even when no cell in the selection matched.
        gbDataChanged = True
        'Turn activate back on
        frmCurForm.DisplayF1Book.DoClick = True
        frmCurForm.DisplayF1Book.Repaint = True

    End Sub
End Module
