' Marks entries of a holiday array as holidays, formats one grid cell as holiday or normal, and
' finds the grid cell that shows a given date on a yearly calendar sheet. SetHolidayInclude can
' first load a default holiday file onto the form. It then reads the rows flagged for inclusion on
' sheet 5 and sets isHoliday on each holarray entry whose date falls in a flagged range.
' setHolidayCellBackground takes its holiday colours from the saved Preferences settings each time
' it runs. GetOVCustCellForDate switches the book to sheet 2 and returns the date's cell through
' its ByRef row and column.
Partial Module modHolidays
    Public Sub SetHolidayInclude(ByRef holarray() As aHolidayArray, ByRef subcurform As frmPTANNUALForm, ByRef bUseDefaultFile As Boolean) '(s) 'Procedure comment added by Macro Scheduler
        ' **********************************************************************
        '   Name:   SetHolidayInclude
        '   Description:    Flags the dates that are included on the form as
        '                   holidays on array.
        '   Parameters: holarray - name of call to array of holidays
        '               subcurform - name of form active
        '               bUseDefaultFile - load the default holiday file first
        '
        '   Returns:    None
        ' **********************************************************************
        Dim i, j, k As Object
        Dim secnameinclude, RefField As String
        Dim HolidayInclude As Boolean
        Dim HolidayFromdate, Holidaytodate As String
        Dim HolHolidayfromdate, HolHolidaytodate As String
        Dim nRow, nCol As Integer
        Dim nFromdateCol As Integer
        Dim itodate As Integer
        Dim TodateRow As Integer
        Dim nSaveSheet As Integer
        Dim strDefHolFile As String
        Dim arHolidays(0) As HolidaySave


        'keep this same
        'keep this the same
        'keep this the same

        nCol = 3
        ' Column numbers on sheet 5: column 4 holds the start date, TodateRow (5) is used as the
        ' end-date column, and itodate (6) is the include-flag column.
        nFromdateCol = 4
        TodateRow = 5
        itodate = 6

        ' Selecting the INCLUDE names below moves the book to sheet 5: the caller's sheet is put
        ' back at the end.
        nSaveSheet = subcurform.F1Book1.Sheet

        ' The default file path comes from the Preferences settings; when that file is missing, a
        ' fixed fallback file is copied to that path if the fallback exists, and loading goes
        ' ahead.
        If bUseDefaultFile Then
            strDefHolFile = GetSetting(Get_sVersion(), "Preferences", "Def_Holiday_file", "C:\program files\alvotra\support\DefHolidays.bhf")
            If Dir(strDefHolFile) = "" Then
                If Dir("C:\Program files\Alvotra\PT25\default.bhf") <> "" Then
                    FileCopy("C:\Program files\Alvotra\PT25\default.bhf", strDefHolFile)
                    GoTo GetHols
                End If
                ' With neither file present, the user is warned and the include scan is skipped
                ' entirely; the sheet is still restored at endit.
                MsgBox("Default Holiday File (" & strDefHolFile & ") does not exist." & vbCrLf & "Holidays not set", MsgBoxStyle.Exclamation, "Default Holiday File not found")
                GoTo endit

            Else
GetHols:
                'do stuff here, get the holidays from the file
                GetHolidaysFromFileAndPopulateHolArray(strDefHolFile, arHolidays)

                ' The holidays read from the file are written onto the form before the scan, so
                ' the scan below sees the default file's values.
                SetHolidayDefNamesonOneChild(arHolidays, subcurform)

            End If
        End If

        ' From here any error, such as a missing defined name, jumps to NoRefField, which ends the
        ' whole scan; entries already marked stay marked.
        On Error GoTo NoRefField
        'Open INCLUDE
        Dim IGNORETOMORROWERROR As Boolean = False

        ' Each of the 46 names maps to one row on sheet 5, and nRow is always i + 3, so names N1
        ' to U12 cover rows 3 to 48 in order.
        For i = 0 To 45
            Select Case i
                Case 0
                    RefField = "N1"
                    nRow = 3
                Case 1
                    RefField = "N2"
                    nRow = 4
                Case 2
                    RefField = "N3"
                    nRow = 5
                Case 3
                    RefField = "N4"
                    nRow = 6
                Case 4
                    RefField = "N5"
                    nRow = 7
                Case 5
                    RefField = "N6"
                    nRow = 8
                Case 6
                    RefField = "N7"
                    nRow = 9
                Case 7
                    RefField = "N8"
                    nRow = 10
                Case 8
                    RefField = "N9"
                    nRow = 11
                Case 9
                    RefField = "N10"
                    nRow = 12
                Case 10
                    RefField = "N11"
                    nRow = 13
                Case 11
                    RefField = "N12"
                    nRow = 14
                Case 12
                    RefField = "N13"
                    nRow = 15
                Case 13
                    RefField = "N14"
                    nRow = 16
                Case 14
                    RefField = "CH1"
                    nRow = 17
                Case 15
                    RefField = "CH2"
                    nRow = 18
                Case 16
                    RefField = "J1"
                    nRow = 19
                Case 17
                    RefField = "J2"
                    nRow = 20
                Case 18
                    RefField = "J3"
                    nRow = 21
                Case 19
                    RefField = "J4"
                    nRow = 22
                Case 20
                    RefField = "J5"
                    nRow = 23
                Case 21
                    RefField = "J6"
                    nRow = 24
                Case 22
                    RefField = "J7"
                    nRow = 25
                Case 23
                    RefField = "J8"
                    nRow = 26
                Case 24
                    RefField = "I1"
                    nRow = 27
                Case 25
                    RefField = "I2"
                    nRow = 28
                Case 26
                    RefField = "F1"
                    nRow = 29
                Case 27
                    RefField = "F2"
                    nRow = 30
                Case 28
                    RefField = "F3"
                    nRow = 31
                Case 29
                    RefField = "F4"
                    nRow = 32
                Case 30
                    RefField = "F5"
                    nRow = 33
                Case 31
                    RefField = "F6"
                    nRow = 34
                Case 32
                    RefField = "F7"
                    nRow = 35
                Case 33
                    RefField = "F8"
                    nRow = 36
                Case 34
                    RefField = "U1"
                    nRow = 37
                Case 35
                    RefField = "U2"
                    nRow = 38
                Case 36
                    RefField = "U3"
                    nRow = 39
                Case 37
                    RefField = "U4"
                    nRow = 40
                Case 38
                    RefField = "U5"
                    nRow = 41
                Case 39
                    RefField = "U6"
                    nRow = 42
                Case 40
                    RefField = "U7"
                    nRow = 43
                Case 41
                    RefField = "U8"
                    nRow = 44
                Case 42
                    RefField = "U9"
                    nRow = 45
                Case 43
                    RefField = "U10"
                    nRow = 46
                Case 44
                    RefField = "U11"
                    nRow = 47
                Case 45
                    RefField = "U12"
                    nRow = 48
            End Select

            subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName(RefField & "INCLUDE")
            ' A row counts only when its include column reads exactly "1"; any other text leaves
            ' the row's dates unused.
            If subcurform.F1Book1.TextSRC(5, nRow, itodate) = "1" Then
                HolidayInclude = True
                'get the col that is the holiday start date
                HolHolidayfromdate = subcurform.F1Book1.TextSRC(5, nRow, nFromdateCol)
                Holidaytodate = subcurform.F1Book1.TextSRC(5, nRow, TodateRow)

                ' Cells holding numbers are treated as OLE Automation serial dates and turned into
                ' date strings, so CDate below can read them; both must be numeric for the
                ' conversion to happen.
                If IsNumeric(Holidaytodate) And IsNumeric(HolHolidayfromdate) Then
                    Holidaytodate = System.DateTime.FromOADate(Holidaytodate)
                    HolHolidayfromdate = System.DateTime.FromOADate(HolHolidayfromdate)
                End If

                ' Equal start and end dates mark one day; an end date earlier than the start marks
                ' nothing.
                If CDate(Holidaytodate) <> CDate(HolHolidayfromdate) Then

                    If CDate(Holidaytodate) > CDate(HolHolidayfromdate) Then
                        ' DateDiff counts whole days and the loop includes both ends: a range from
                        ' the 24th to the 26th gives DateDiff 2, so k runs 0, 1, 2 and three days
                        ' are marked.
                        For k = 0 To DateDiff(DateInterval.Day, CDate(HolHolidayfromdate), CDate(Holidaytodate))
                            ' Index 0 of holarray is never checked, and only the first entry with
                            ' a matching date is marked for each day.
                            For j = 1 To UBound(holarray)
                                If IsDate(holarray(j).Date_Renamed) Then
                                    If DateAdd(DateInterval.Day, k, CDate(HolHolidayfromdate)) = CDate(holarray(j).Date_Renamed) Then
                                        holarray(j).isHoliday = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If
                Else
                    For j = 1 To UBound(holarray)
                        If IsDate(holarray(j).Date_Renamed) Then
                            If CDate(HolHolidayfromdate) = CDate(holarray(j).Date_Renamed) Then
                                holarray(j).isHoliday = True
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
NextInclude:
        Next i
endit:
        ' The caller's sheet is restored on every exit path, including the missing-file path and
        ' any error in the scan.
        subcurform.F1Book1.Sheet = nSaveSheet
        Exit Sub
NoRefField:
        Resume endit
    End Sub
    ''' <summary>
    ''' Applies holiday or normal formatting to the single cell at lRow, lCol by reading the current
    ''' cell format, changing its pattern and colours, and writing it back.
    ''' </summary>
    Public Sub setHolidayCellBackground(ByRef bIsHoliday As Boolean, ByRef f1Gridcontrol As AxVCF150.AxF1Book, ByRef lRow As Integer, ByRef lCol As Integer)
        Dim clHolidayColor, clHOLPatternFG, clHOLFontcolor As Integer
        Dim pattype As Short
        Dim oF1Format As VCF150.F1CellFormat

        On Error GoTo SetBackErr
        ' The format calls below act on the current selection, so the selection is narrowed to the
        ' one cell first.
        f1Gridcontrol.SetSelection(lRow, lCol, lRow, lCol)

        f1Gridcontrol.GetPattern(pattype, clHolidayColor, clHOLPatternFG)

        ' The holiday pattern style, font colour and background colour are reread from the
        ' settings on each call. Defaults are style 1, white font, white background and a pattern
        ' foreground of RGB(102, 102, 153).
        clHOLPatternStyleCS = GetSetting(Get_sVersion(), "Preferences", "clHOLPatternStyleCS", 1)
        clHOLFontcolorCS = GetSetting(Get_sVersion(), "Preferences", "clHOLFontcolorCS", RGB(255, 255, 255))
        clHOLPatternBGCS = GetSetting(Get_sVersion(), "Preferences", "clHOLPatternBGCS", RGB(255, 255, 255))
        clHOLPatternFGCS = GetSetting(Get_sVersion(), "Preferences", "clHOLPatternFGCS", RGB(102, 102, 153))

        oF1Format = f1Gridcontrol.GetCellFormat
        With oF1Format
            If bIsHoliday = True Then
                .PatternStyle = clHOLPatternStyleCS
                ' The format's colour properties take unsigned values, so each stored colour
                ' number is converted with Convert.ToUInt32.
                .FontColor = Convert.ToUInt32(clHOLFontcolorCS)
                .PatternFG = Convert.ToUInt32(clHOLPatternFGCS)
                .PatternBG = Convert.ToUInt32(clHOLPatternBGCS)

            Else
                ' The normal look is fixed: pattern style 1, black font (0), pattern foreground
                ' RGB(255, 255, 153) and a white background.
                .PatternStyle = 1
                .FontColor = Convert.ToUInt32(0)
                .PatternFG = Convert.ToUInt32(RGB(255, 255, 153))
                .PatternBG = Convert.ToUInt32(RGB(255, 255, 255))
            End If
        End With
        f1Gridcontrol.SetCellFormat(oF1Format)
        ' DoEvents lets the grid repaint before the caller moves on to the next cell.
        Application.DoEvents()

        Exit Sub
' Any error ends the sub here with no message, leaving the cell as it was at the point of failure.
SetBackErr:
    End Sub

    ''' <summary>
    ''' Returns True with nRow and nCol set to the date's cell, or False with both left at 0 if an
    ''' error occurs.
    ''' </summary>
    Public Function GetOVCustCellForDate(ByRef dDate As Date, ByRef tempform As frmPTANNUALForm, ByRef nRow As Integer, ByRef nCol As Integer) As Boolean
        On Error GoTo GetCellErr

        GetOVCustCellForDate = False
        nRow = 0
        nCol = 0
        Dim nMonth As Integer
        Dim nDay As Integer
        Dim nSheet As Integer
        Dim i, j As Object
        nSheet = tempform.F1Book1.sheet
        tempform.F1Book1.sheet = 2
        nMonth = Month(dDate)
        nDay = DateAndTime.Day(dDate)
        'scan six cells starting with start row and checking for nday
        'if found the return that row of the column and get out
        'two loops..outer for month loops rows inner 6 rows loops columns per month
        Dim nRowStart As Integer
        Dim nColStart As Integer
        ' Months are laid out three across and four down: block rows start at 7, 24, 41 and 58,
        ' and block columns start at 2, 10 and 18.
        Select Case nMonth
            Case 1
                nRowStart = 7
                nColStart = 2
            Case 2
                nRowStart = 7
                nColStart = 10
            Case 3
                nRowStart = 7
                nColStart = 18
            Case 4
                nRowStart = 24
                nColStart = 2
            Case 5
                nRowStart = 24
                nColStart = 10
            Case 6
                nRowStart = 24
                nColStart = 18
            Case 7
                nRowStart = 41
                nColStart = 2
            Case 8
                nRowStart = 41
                nColStart = 10
            Case 9
                nRowStart = 41
                nColStart = 18
            Case 10
                nRowStart = 58
                nColStart = 2
            Case 11
                nRowStart = 58
                nColStart = 10
            Case 12
                nRowStart = 58
                nColStart = 18
        End Select
        ' Weeks sit on every second row and span seven columns from nColStart; only the first
        ' column of each week row is read. A non-numeric first cell, such as a blank at the start
        ' of a month, is skipped.
        For i = 0 To 6 Step 1
            Dim dCellDate As Object
            If IsNumeric(tempform.F1Book1.TextRC(nRowStart + (i * 2), nColStart)) Then
                dCellDate = tempform.F1Book1.TextRC(nRowStart + (i * 2), nColStart)
                ' The day is the first day shown in this week row, so the cell is that row's first
                ' column.
                If nDay = dCellDate Then
                    nRow = nRowStart + (i * 2)
                    nCol = nColStart
                    Exit For
                Else
                    ' The day comes before this row's first day, so it lies in the row above.
                    ' Example: with 5 at the start of the second row, day 3 gives nCol = nColStart
                    ' + 7 - 5 + 3 = nColStart + 5 on the first row.
                    If nDay < dCellDate Then
                        If i > 0 Then
                            nRow = nRowStart + ((i - 1) * 2)
                        Else
                            nRow = nRowStart
                        End If
                        ' When i is 0 this branch can give a column before nColStart, because no
                        ' earlier row exists.
                        nCol = nColStart + 7 - dCellDate + nDay
                        Exit For
                    Else
                        ' For a later day, whole weeks are counted forward from this row's first
                        ' day to find the row and column. The outer loop then keeps going and
                        ' rereads later rows, which give the same cell, until a row starts on the
                        ' day or after it.
                        For j = 0 To (6 - i) Step 1
                            If nDay >= dCellDate + (7 * j) And nDay <= dCellDate + (7 * j) + 6 Then
                                nRow = nRowStart + ((i + j) * 2)
                                ' Example: a row starting at 5 and day 13 give j = 1, so the row
                                ' two weeks down the grid (four rows below) is used and nCol =
                                ' nColStart + 6 - (5 + 7 + 6 - 13) = nColStart + 1.
                                nCol = nColStart + 6 - (dCellDate + (7 * j) + 6 - nDay)
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Next
        ' True is returned whenever the scan finishes without an error, even if no cell matched
        ' and nRow and nCol are still 0.
        GetOVCustCellForDate = True
GetCellExit:
        Exit Function
GetCellErr:
        ' Errors skip the assignment above, so the function returns False with the row and column
        ' as they stood when the error happened.
        Resume GetCellExit
    End Function

End Module
