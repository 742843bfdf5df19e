' Moves hourly schedule data around a spreadsheet control (F1Book1) held by each annual hourly
' form, which splits a year into 26 fortnights. Sheet 1 of the book holds two 24-row by 14-column
' blocks per fortnight: a data block that starts at row 33 + 28 × (n − 1) and a display block that
' starts at row 1 + 46 × (n − 1). Another sheet shows one fortnight at rows 7 to 30. Routines copy
' cells between these blocks, write start dates and week labels, build print ranges from check
' boxes, and collect holiday rows for every open form. Most routines save the book's current
' sheet, switch to the sheet they need and switch back, so callers keep their sheet. The
' start-date control must be set before the label and grid routines run, because both read it.
Imports Microsoft.VisualBasic.Compatibility
Partial Module ModPTC

    ''' <summary>
    ''' Each of the 26 print ranges spans columns AB to AR and 45 rows, and each one starts 46 rows
    ''' below the one before. The start row of range n equals GetHAADisplayUpperLeftCell(n). For
    ''' example, range 2 starts at 1 + 46 = 47 and range 26 at 1 + 25 × 46 = 1151.
    ''' AHSetCalendarPages joins the ranges whose boxes are checked.
    ''' </summary>
    Public Const csAHFN01PRINTRANGE As String = "$AB$1:$AR$45"
    Public Const csAHFN02PRINTRANGE As String = "$AB$47:$AR$91"
    Public Const csAHFN03PRINTRANGE As String = "$AB$93:$AR$137"
    Public Const csAHFN04PRINTRANGE As String = "$AB$139:$AR$183"
    Public Const csAHFN05PRINTRANGE As String = "$AB$185:$AR$229"
    Public Const csAHFN06PRINTRANGE As String = "$AB$231:$AR$275"
    Public Const csAHFN07PRINTRANGE As String = "$AB$277:$AR$321"
    Public Const csAHFN08PRINTRANGE As String = "$AB$323:$AR$367"
    Public Const csAHFN09PRINTRANGE As String = "$AB$369:$AR$413"
    Public Const csAHFN10PRINTRANGE As String = "$AB$415:$AR$459"
    Public Const csAHFN11PRINTRANGE As String = "$AB$461:$AR$505"
    Public Const csAHFN12PRINTRANGE As String = "$AB$507:$AR$551"
    Public Const csAHFN13PRINTRANGE As String = "$AB$553:$AR$597"
    Public Const csAHFN14PRINTRANGE As String = "$AB$599:$AR$643"
    Public Const csAHFN15PRINTRANGE As String = "$AB$645:$AR$689"
    Public Const csAHFN16PRINTRANGE As String = "$AB$691:$AR$735"
    Public Const csAHFN17PRINTRANGE As String = "$AB$737:$AR$781"
    Public Const csAHFN18PRINTRANGE As String = "$AB$783:$AR$827"
    Public Const csAHFN19PRINTRANGE As String = "$AB$829:$AR$873"
    Public Const csAHFN20PRINTRANGE As String = "$AB$875:$AR$919"
    Public Const csAHFN21PRINTRANGE As String = "$AB$921:$AR$965"
    Public Const csAHFN22PRINTRANGE As String = "$AB$967:$AR$1011"
    Public Const csAHFN23PRINTRANGE As String = "$AB$1013:$AR$1057"
    Public Const csAHFN24PRINTRANGE As String = "$AB$1059:$AR$1103"
    Public Const csAHFN25PRINTRANGE As String = "$AB$1105:$AR$1149"
    Public Const csAHFN26PRINTRANGE As String = "$AB$1151:$AR$1195"

    ''' <summary>
    ''' Copies the fortnight shown on the current sheet into that fortnight's data block on sheet 1.
    ''' The whole grid is read into a temporary array first, and only then is the sheet switched and
    ''' the data written. The label at the end puts the caller's sheet back on both the normal path
    ''' and the error path.
    ''' </summary>
    Public Sub PutCurrentFortnightArray(ByRef frmHrlyAnForm As frmHrlyAnnual, ByRef nFortNightNum As Short)
        Dim sCellAddress As Object
        Dim X As Integer
        Dim Y As Integer
        Dim nArrayULC As Integer
        ' The bounds (24, 14) give indices 0 to 24 and 0 to 14. Only rows 0 to 23 and columns 1 to
        ' 14 are filled and read.
        Dim aTempArray(24, 14) As String

        'GET THE CURRENT SHEET NUMBER*********************************
        On Error GoTo PutCurrentFortNightArray_Err

        Dim nCurrentSheet As Integer
        nCurrentSheet = frmHrlyAnForm.F1Book1.Sheet
        '*************************************************************

        'GET THE ARRAY ULC OF CURRENT FORTNIGHT**************************
        nArrayULC = GetHAArrayUpperLeftCell(nFortNightNum)
        '*************************************************************


        'READ DISPLAY AND PUT INTO THE TEMP ARRAY******************************
        For Y = 1 To 14
            For X = 0 To 23
                ' For Y from 1 to 14, Chr(66 + Y) gives columns C to P, and X + 7 gives rows 7 to
                ' 30. The first cell read is $C$7.
                sCellAddress = "$" & Chr(66 + Y) & "$" & CStr(X + 7)
                frmHrlyAnForm.F1Book1.Selection = sCellAddress
                aTempArray(X, Y) = frmHrlyAnForm.F1Book1.Entry
            Next X
        Next Y
        '**********************************************************************
        'SWITCH THE SHEET REFERENCE TO MAIN SHEET FOR ARRAY *******************
        frmHrlyAnForm.F1Book1.Sheet = 1
        '**********************************************************************

        'PUT ARRAY VALUES INTO THE FF BOOK MAIN SHEET(Sheet 1)
        For Y = 1 To 14
            For X = 0 To 23
                ' Chr(65 + Y) gives columns B to O, one column to the left of the source. For
                ' fortnight 2, the value read from $C$7 lands in $B$61.
                sCellAddress = "$" & Chr(65 + Y) & "$" & CStr(X + nArrayULC)
                frmHrlyAnForm.F1Book1.Sheet = 1
                frmHrlyAnForm.F1Book1.Selection = sCellAddress
                frmHrlyAnForm.F1Book1.Entry = aTempArray(X, Y)
            Next X
        Next Y

' Execution reaches this label after the loops complete normally, as well as by the error jump, so
' the sheet is restored in both cases.
PutCurrentFortnightArray_Err:

        'WENT BACK TO THE CURRENT WORKING SHEET
        frmHrlyAnForm.F1Book1.Sheet = nCurrentSheet

    End Sub

    ''' <summary>
    ''' Fortnight 1 gives row 33, fortnight 2 gives 61 and fortnight 26 gives 33 + 25 × 28 = 733.
    ''' Each block uses 24 rows, which leaves a 4-row gap between blocks. Fortnight 26's block ends
    ''' at row 756.
    ''' </summary>
    Public Function GetHAArrayUpperLeftCell(ByRef Index As Short) As Integer
        'RETURNS THE CELL BASED ON THE FORTNIGHT NUMBER GIVEN
        'CELL IN SHEET 1 WHERE THE ARRAY USED IN SHEET 2 THRU 29 STARTS

        GetHAArrayUpperLeftCell = (Index - 1) * 28 + 33

    End Function

    ''' <summary>
    ''' Fortnight 1 gives row 1, fortnight 2 gives 47 and fortnight 26 gives 1151. Each value is the
    ''' start row of the matching csAHFNnnPRINTRANGE.
    ''' </summary>
    Public Function GetHAADisplayUpperLeftCell(ByRef Index As Short) As Integer
        'RETURNS THE CELL BASED ON THE FORTNIGHT NUMBER GIVEN
        'CELL IN SHEET 1 WHERE THE DISPLAY OF THE FORTNIGHT STARTS

        GetHAADisplayUpperLeftCell = (Index - 1) * 46 + 1

    End Function

    ''' <summary>
    ''' Writes one edited cell from the fortnight display into the data block on sheet 1. It undoes
    ''' the same row-7 offset and one-column shift that PutCurrentFortnightArray uses, so a single
    ''' cell can be updated without copying the whole grid. The original sheet is restored at the
    ''' label on both paths.
    ''' </summary>
    Public Function ReSetCurrentCellFortnightArray(ByRef frmHrlyAnForm As frmHrlyAnnual, ByRef nFortNightNum As Short, ByVal nRow As Integer, ByVal nCol As Integer, ByVal sText As String) As Object
        Dim sTempFortArrayDispULC As String
        Dim nTempFortArrayULC As Integer
        Dim nCurrentSheet As Integer

        On Error GoTo ReSetCurrentCellFortnightArray_Err

        nTempFortArrayULC = GetHAArrayUpperLeftCell(nFortNightNum)
        sTempFortArrayDispULC = GetHAADisplayUpperLeftCell(nFortNightNum)
        nCurrentSheet = frmHrlyAnForm.F1Book1.Sheet    'STORE ORIGINAL CURR SHEET
        frmHrlyAnForm.F1Book1.Sheet = 1                'MAKE SHEET1 CURR SHEET

        ' Example: fortnight 2 gives a data row of 61. An edit at display row 10, column 3 (C) is
        ' written to row 10 − 7 + 61 = 64, column 2 (B), which is the same cell
        ' PutCurrentFortnightArray would fill.
        frmHrlyAnForm.F1Book1.TextRC(nRow - 7 + nTempFortArrayULC, nCol - 1) = sText

ReSetCurrentCellFortnightArray_Err:
        'WENT BACK TO THE CURRENT WORKING SHEET
        frmHrlyAnForm.F1Book1.Sheet = nCurrentSheet

    End Function

    ''' <summary>
    ''' Fortnight n covers weeks 2n − 1 and 2n, so fortnight 3 is labelled Week 5 and Week 6. The
    ''' labels go to row 4 of whichever sheet is current, with no sheet switch.
    ''' </summary>
    Public Function SetWeekNumberInGrid(ByRef frmHrlyAnForm As frmHrlyAnnual, ByRef nFortNightNum As Short) As Object

        frmHrlyAnForm.F1Book1.TextRC(4, 3) = "Week " & CStr(nFortNightNum * 2 - 1)
        frmHrlyAnForm.F1Book1.TextRC(4, gcXCHSHEET) = "Week " & CStr(nFortNightNum * 2)
    End Function

    ''' <summary>
    ''' Fills the 26 fortnight date labels from the start-date control, with each label 14 days
    ''' after the one before. If the start date is not a Sunday, the user is asked to confirm.
    ''' Label17 is shown only when the user accepts a non-Sunday date. Any error ends the function
    ''' silently.
    ''' </summary>
    Public Function ResetDateLabels(ByRef frmHrlAnForm As frmHrlyAnnual) As Object
        Dim x As Object
        Dim dCurrDate As Date
        Dim nIndex As Object
        Dim bStartedOnSunday As Object

        On Error GoTo ResetDateLabels_Err

        ' Label17 is hidden first so it stays hidden unless the user accepts a non-Sunday date
        ' below.
        bStartedOnSunday = False
        frmHrlAnForm.Label17.Visible = False

        'THE DATE IN THE MASKED TEXT FIELD IS TESTED FIRST
        If IsDate(frmHrlAnForm.sftmStDate.Contents.DateTime) Then
            dCurrDate = frmHrlAnForm.sftmStDate.Contents.DateTime

            ' With Sunday as the first day, Weekday returns 1 for a Sunday, which equals the value
            ' of FirstDayOfWeek.Sunday.
            If Weekday(dCurrDate, FirstDayOfWeek.Sunday) <> FirstDayOfWeek.Sunday Then

                x = MsgBox("The date you chose is not a Sunday date! Continue anyway?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Not Sunday")

                ' Despite its name, the flag here means "go ahead and fill the labels". Answering
                ' No leaves every label with its previous text.
                If x = MsgBoxResult.Yes Then
                    bStartedOnSunday = True
                    frmHrlAnForm.Label17.Visible = True
                Else
                    'EXPECTS THAT THE VALUE OF bStartedOnSunday WILL BE FALSE
                End If

            Else    'STARTED ON A SUNDAY
                bStartedOnSunday = True
            End If

            If bStartedOnSunday = True Then
                ' Label 1 gets the start date, label 2 gets the start date plus 14 days, and label
                ' 26 gets the start date plus 25 × 14 = 350 days.
                For nIndex = 1 To 26
                    frmHrlAnForm.lblDate(CShort(nIndex)).Text = dCurrDate
                    dCurrDate = DateAdd(DateInterval.Day, 14, dCurrDate)
                Next nIndex
            End If

        Else   'CLEAR OUT THE LABEL CONTENTS
            ' A start date that is not valid empties all 26 labels.
            For nIndex = 1 To 26
                frmHrlAnForm.lblDate(CShort(nIndex)).Text = ""
            Next nIndex
        End If

ResetDateLabels_Err:

    End Function

    ''' <summary>
    ''' Writes the start date, and its year on its own, into the sheet 1 cells named
    ''' STARTDATE4REPORT and YEAR4REPORT. DefinedName returns the reference that the Selection/Entry
    ''' pair then writes to.
    ''' </summary>
    Public Function ReSetAnHrlyDateinF1book(ByRef ChildFormObject As frmHrlyAnnual, ByRef dDate As Date) As Object
        Dim nCurrentSheet As Integer

        On Error GoTo ReSetAnHrlyDateinF1book_Err
        'GET CURRENT WORKING SHEET 
        nCurrentSheet = ChildFormObject.F1Book1.Sheet

        'SET THE STARTDATE FOR THE PARENT AND THE CHILDREN FORMS
        ChildFormObject.F1Book1.Sheet = 1
        ChildFormObject.F1Book1.Selection = ChildFormObject.F1Book1.DefinedName("STARTDATE4REPORT")
        ChildFormObject.F1Book1.Entry = CStr(dDate)
        ChildFormObject.F1Book1.Selection = ChildFormObject.F1Book1.DefinedName("YEAR4REPORT")
        ChildFormObject.F1Book1.Entry = CStr(Year(dDate))

        ChildFormObject.F1Book1.Sheet = nCurrentSheet

ReSetAnHrlyDateinF1book_Err:

    End Function

    ''' <summary>
    ''' Pushes one start date to every open hourly form whose Tag is 1 to 6 and whose matching
    ''' gbChildNExist flag is True. For each form, it sets the date control, writes the date into
    ''' the book, refreshes the labels and holidays, and then redraws the grid date for the
    ''' fortnight whose number is in Text1. With On Error Resume Next, a failing step is skipped and
    ''' the remaining steps and forms still run.
    ''' </summary>
    Public Function ResetAllHAStartDates(ByRef dDate As Date) As Object
        Dim frmTempForm As frmHrlyAnnual

        'this sub sets All the startdates on open child forms
        On Error Resume Next

        ' Forms whose Tag is outside 1 to 6 match no Case and are left unchanged. The six branches
        ' run the same steps.
        For Each frmTempForm In MDIForm1.colDocuments
            Select Case frmTempForm.Tag
                Case CStr(1)
                    If gbChild1Exist = True Then
                        With frmTempForm
                            ' The control is set first because ResetDateLabels and SetDateInGrid
                            ' read the date from it, not from dDate.
                            .sftmStDate.Contents.DateTime = dDate
                            ReSetAnHrlyDateinF1book(frmTempForm, dDate)
                            ResetDateLabels(frmTempForm)
                            ResetAnHrlyHolidays(frmTempForm)
                            With frmTempForm.Text1
                                Dim nIndex As Short
                                ' The text is converted to a Short fortnight number and passed
                                ' ByRef. Whatever value SetDateInGrid leaves in it is written back
                                ' to Text1.
                                nIndex = .Text
                                SetDateInGrid(frmTempForm, nIndex)
                                .Text = CStr(nIndex)
                            End With
                        End With
                    End If

                'instance 2
                Case CStr(2)
                    If gbChild2Exist = True Then
                        With frmTempForm
                            .sftmStDate.Contents.DateTime = dDate
                            ReSetAnHrlyDateinF1book(frmTempForm, dDate)
                            ResetDateLabels(frmTempForm)
                            ResetAnHrlyHolidays(frmTempForm)
                            With frmTempForm.Text1
                                Dim nIndex As Short
                                nIndex = .Text
                                SetDateInGrid(frmTempForm, nIndex)
                                .Text = CStr(nIndex)
                            End With
                        End With
                    End If

                'instance 3
                Case CStr(3)
                    If gbChild3Exist = True Then
                        With frmTempForm
                            'IDEALLY THEY SHOULD NOT BE WRITEN TO EACH FORM BUT TO THE GLOBAL OBJECT
                            .sftmStDate.Contents.DateTime = dDate
                            ReSetAnHrlyDateinF1book(frmTempForm, dDate)
                            ResetDateLabels(frmTempForm)
                            ResetAnHrlyHolidays(frmTempForm)
                            '-----------------------
                            With frmTempForm.Text1
                                Dim nIndex As Short

                                nIndex = .Text
                                SetDateInGrid(frmTempForm, nIndex)
                                .Text = CStr(nIndex)
                            End With
                        End With
                    End If

                'instance 4
                Case CStr(4)
                    If gbChild4Exist = True Then
                        With frmTempForm
                            'IDEALLY THEY SHOULD NOT BE WRITEN TO EACH FORM BUT TO THE GLOBAL OBJECT
                            .sftmStDate.Contents.DateTime = dDate
                            ReSetAnHrlyDateinF1book(frmTempForm, dDate)
                            ResetDateLabels(frmTempForm)
                            ResetAnHrlyHolidays(frmTempForm)
                            '-----------------------
                            With frmTempForm.Text1
                                Dim nIndex As Short
                                nIndex = .Text
                                SetDateInGrid(frmTempForm, nIndex)
                                .Text = CStr(nIndex)
                            End With
                        End With
                    End If

                'instance 5
                Case CStr(5)
                    If gbChild5Exist = True Then
                        With frmTempForm
                            'IDEALLY THEY SHOULD NOT BE WRITEN TO EACH FORM BUT TO THE GLOBAL OBJECT
                            .sftmStDate.Contents.DateTime = dDate
                            ReSetAnHrlyDateinF1book(frmTempForm, dDate)
                            ResetDateLabels(frmTempForm)
                            ResetAnHrlyHolidays(frmTempForm)
                            '-----------------------
                            With frmTempForm.Text1
                                Dim nIndex As Short
                                nIndex = .Text
                                SetDateInGrid(frmTempForm, nIndex)
                                .Text = CStr(nIndex)
                            End With
                        End With
                    End If

                'instance 6
                Case CStr(6)
                    If gbChild6Exist = True Then
                        With frmTempForm
                            'IDEALLY THEY SHOULD NOT BE WRITEN TO EACH FORM BUT TO THE GLOBAL OBJECT
                            .sftmStDate.Contents.DateTime = dDate
                            ReSetAnHrlyDateinF1book(frmTempForm, dDate)
                            ResetDateLabels(frmTempForm)
                            ResetAnHrlyHolidays(frmTempForm)
                            '-----------------------
                            With frmTempForm.Text1
                                Dim nIndex As Short
                                nIndex = .Text
                                SetDateInGrid(frmTempForm, nIndex)
                                .Text = CStr(nIndex)
                            End With
                        End With
                    End If

            End Select
        Next
    End Function

    ''' <summary>
    ''' Writes the date of fortnight Index into row 5, column 3 of the sheet chosen in Combo1, then
    ''' restores the current sheet. Nothing happens if the start-date control does not hold a valid
    ''' date.
    ''' </summary>
    Public Function SetDateInGrid(ByRef frmHrlAnForm As frmHrlyAnnual, ByRef Index As Short) As Object
        'this sub sets the startdate on the current page only

        'test if valid date
        If IsDate(frmHrlAnForm.sftmStDate.Contents.DateTime) Then
            'store off the current sheet
            Dim dStartDate As Date
            Dim nCurrentSheet As Integer
            nCurrentSheet = frmHrlAnForm.F1Book1.Sheet
            'set the current sheet to this current child form

            frmHrlAnForm.F1Book1.Sheet = CInt(frmHrlAnForm.Combo1.SelectedIndex + 2)

            dStartDate = frmHrlAnForm.sftmStDate.Contents.DateTime
            ' The date is the start date plus (Index − 1) × 14 days, so fortnight 3 is 28 days
            ' after the start. It is built as month/day/year with no leading zeros, for example
            ' "3/5/" followed by the year, whatever the system date format is.
            frmHrlAnForm.F1Book1.EntryRC(5, 3) = CStr(Month(DateAdd(DateInterval.Day, (Index - 1) * 14, dStartDate))) & "/" & CStr(DateAndTime.Day(DateAdd(DateInterval.Day, (Index - 1) * 14, dStartDate))) & "/" & CStr(Year(DateAdd(DateInterval.Day, (Index - 1) * 14, dStartDate)))

            'reset the child form to original
            frmHrlAnForm.F1Book1.Sheet = CInt(nCurrentSheet)
        End If

    End Function

    ''' <summary>
    ''' Copies the 24 × 14 data block of fortnight nCopyFrom onto the block of fortnight nCopyTo,
    ''' both on sheet 1. The source is read fully before any write, so copying a fortnight onto
    ''' itself leaves it unchanged. There is no error handler, so an error goes to the caller.
    ''' </summary>
    Public Function CopyAHSchedule(ByVal frmHrlAnForm As frmHrlyAnnual, ByRef nCopyFrom As Integer, ByRef nCopyTo As Integer) As Object
        Dim nYIndex, nXIndex As Integer
        Dim nArrayULC As Integer
        Dim sCellAddress As Object
        Dim nCurrentSheet As Integer
        Dim ahTempSchedArray(24, 14) As String

        '*************READ FORTNIGHT TO BE COPIED AND PUT INTO A TEMP ARRAY******************
        nArrayULC = GetHAArrayUpperLeftCell(CShort(nCopyFrom))

        'SET TO SHEET 1 THE CURR SHEET
        nCurrentSheet = frmHrlAnForm.F1Book1.Sheet
        frmHrlAnForm.F1Book1.Sheet = 1

        For nYIndex = 1 To 14
            For nXIndex = 0 To 23
                ' TextSRC names sheet 1 directly. Column nYIndex + 1 runs from 2 to 15 (B to O),
                ' which are the same columns the paste loop addresses with Chr(65 + nYIndex).
                ahTempSchedArray(nXIndex, nYIndex) = frmHrlAnForm.F1Book1.TextSRC(1, nXIndex + nArrayULC, nYIndex + 1)
            Next nXIndex
        Next nYIndex

        '************************************************

        '*************PASTE FORTNIGHT COPIED INTO TARGET FORTNIGHT********************

        'GET MAIN SHEET ULC OF THE FORTNIGHT ARRAY
        nArrayULC = GetHAArrayUpperLeftCell(CShort(nCopyTo))

        'PUT THE TEMP ARRAY VALUE INTO THE ACTUAL FF BOOK
        For nYIndex = 1 To 14
            For nXIndex = 0 To 23
                ' Example: copying to fortnight 3 writes rows 89 to 112 in columns B to O.
                sCellAddress = "$" & Chr(65 + nYIndex) & "$" & CStr(nXIndex + nArrayULC)
                frmHrlAnForm.F1Book1.Selection = sCellAddress
                frmHrlAnForm.F1Book1.Entry = ahTempSchedArray(nXIndex, nYIndex)
            Next nXIndex
        Next nYIndex
        '*******************************************************************

        frmHrlAnForm.F1Book1.Sheet = nCurrentSheet

    End Function
    Public Function UpdateAHDisplayForPrinting(ByRef tempform As Form) As Object

    End Function

    ''' <summary>
    ''' Copies each fortnight's display block on sheet 1 into its data block on the same sheet,
    ''' using one temporary array per fortnight. The current sheet is saved and restored inside each
    ''' pass of the loop.
    ''' </summary>
    Public Function UpdateAHDataDisplay(ByRef frmHrlAnForm As frmHrlyAnnual) As Object
        Dim sCellAddress As Object
        Dim X As Integer
        Dim Y As Integer
        Dim nArrayULC As Integer
        Dim nIndex As Integer
        Dim aTempArray(24, 14) As String

        'LOOP THRU EACH FORTNIGHT*************************************
        '1. COPY THE DISPLAY DATA INTO THE TEMP ARRAY  
        '2. COPY FROM THE TEMP ARRAY TO THE ARRAY IN FF FILE

        For nIndex = 1 To 26
            ' Each block's 24 x 14 cells in columns B..O of sheet 1 are copied from the rows
            ' starting at the display row to the rows starting at the array row. Blocks run
            ' 2..26 and then 1, because block 1's array rows overlap block 2's display rows.
            nArrayULC = GetHAADisplayUpperLeftCell(CShort(nIndex Mod 26 + 1))

            'GET THE CURRENT SHEET NUMBER*********************************
            Dim nCurrentSheet As Integer
            nCurrentSheet = frmHrlAnForm.F1Book1.Sheet
            '*************************************************************

            'READ DISPLAY AND PUT INTO THE TEMP ARRAY******************************
            frmHrlAnForm.F1Book1.Sheet = 1

            ' Reading the whole display block before writing makes block 2 safe even though it
            ' overlaps itself. Its display rows are 47 to 70 and its data rows are 61 to 84. From
            ' block 3 onward, the data rows lie above the display rows of all later blocks.
            For Y = 1 To 14
                For X = 0 To 23
                    sCellAddress = "$" & Chr(65 + Y) & "$" & CStr(X + nArrayULC)
                    frmHrlAnForm.F1Book1.Selection = sCellAddress
                    aTempArray(X, Y) = frmHrlAnForm.F1Book1.Entry
                Next X
            Next Y
            '**********************************************************************************

            'PUT THE TEMP ARRAY INTO THE FORTNIGHT ARRAY******************************
            nArrayULC = GetHAArrayUpperLeftCell(CShort(nIndex Mod 26 + 1))

            ' Example: on the last pass, nIndex = 26 maps to block 1, whose data rows are 33 to
            ' 56.
            For Y = 1 To 14
                For X = 0 To 23
                    sCellAddress = "$" & Chr(65 + Y) & "$" & CStr(X + nArrayULC)
                    frmHrlAnForm.F1Book1.Selection = sCellAddress
                    frmHrlAnForm.F1Book1.Entry = aTempArray(X, Y)
                Next X
            Next Y

            'WENT BACK TO THE CURRENT WORKING SHEET
            frmHrlAnForm.F1Book1.Sheet = nCurrentSheet

        Next
        '*********************************************************************************

    End Function

    ''' <summary>
    ''' Writes the child's name to row 19, column 3 of sheet 1. Any error ends the function
    ''' silently.
    ''' </summary>
    Public Function SetAHChildNameinF1(ByRef childform As frmHrlyAnnual, ByRef sChildName As String) As Object

        'NOTE THAT THIS SUB ASSUMES THAT THE CHILD IS ALREADY OPEN OR READY


        On Error GoTo SetChildNameinF1_Err

        'GET CURRENT WORKING SHEET 
        Dim nCurrentSheet As Integer
        nCurrentSheet = childform.F1Book1.Sheet


        ' TextSRC takes the sheet as its first argument, so the current sheet does not change when
        ' this cell is written.
        childform.F1Book1.TextSRC(1, 19, 3) = sChildName

        'WENT BACK TO THE CURRENT WORKING SHEET
        childform.F1Book1.Sheet = nCurrentSheet

SetChildNameinF1_Err:

    End Function
    ''' <summary>
    ''' Returns a comma-separated list of the print ranges whose Check1 boxes are ticked, in order
    ''' from fortnight 1 to 26. For example, ticking boxes 1 and 3 gives
    ''' "$AB$1:$AR$45,$AB$93:$AR$137". If no box is ticked, the result holds no range.
    ''' </summary>
    Public Function AHSetCalendarPages(ByRef tempform As frmHrlyAnnual) As String
        Dim sTokenString As String

        On Error GoTo AHCalendarPages_Fix

        If tempform.Check1(1).CheckState = System.Windows.Forms.CheckState.Checked Then
            sTokenString = csAHFN01PRINTRANGE
        End If

        If (tempform.Check1(2).CheckState = System.Windows.Forms.CheckState.Checked) Then
            ' A comma is added only when a range is already in the string, so the list never
            ' starts with a comma or has two commas in a row.
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN02PRINTRANGE
        End If

        If (tempform.Check1(3).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN03PRINTRANGE
        End If

        If (tempform.Check1(4).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN04PRINTRANGE
        End If

        If (tempform.Check1(5).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN05PRINTRANGE
        End If

        If (tempform.Check1(6).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN06PRINTRANGE
        End If

        If (tempform.Check1(7).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN07PRINTRANGE
        End If

        If (tempform.Check1(8).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN08PRINTRANGE
        End If

        If (tempform.Check1(9).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN09PRINTRANGE
        End If

        If (tempform.Check1(10).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN10PRINTRANGE
        End If

        If (tempform.Check1(11).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN11PRINTRANGE
        End If

        If (tempform.Check1(12).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN12PRINTRANGE
        End If

        If (tempform.Check1(13).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN13PRINTRANGE
        End If

        If (tempform.Check1(14).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN14PRINTRANGE
        End If

        If (tempform.Check1(15).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN15PRINTRANGE
        End If

        If (tempform.Check1(16).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN16PRINTRANGE
        End If

        If (tempform.Check1(17).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN17PRINTRANGE
        End If

        If (tempform.Check1(18).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN18PRINTRANGE
        End If

        If (tempform.Check1(19).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN19PRINTRANGE
        End If

        If (tempform.Check1(20).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN20PRINTRANGE
        End If

        If (tempform.Check1(21).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN21PRINTRANGE
        End If

        If (tempform.Check1(22).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN22PRINTRANGE
        End If

        If (tempform.Check1(23).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN23PRINTRANGE
        End If
        If (tempform.Check1(24).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN24PRINTRANGE
        End If
        If (tempform.Check1(25).CheckState = System.Windows.Forms.CheckState.Checked) Then
            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN25PRINTRANGE
        End If
        If (tempform.Check1(26).CheckState = System.Windows.Forms.CheckState.Checked) Then

            If Not sTokenString = "" Then sTokenString = sTokenString & ","
            sTokenString = sTokenString & csAHFN26PRINTRANGE
        End If


        AHSetCalendarPages = sTokenString
AHCalendarPages_Err:
        Exit Function
AHCalendarPages_Fix:
        ' On any error, the message shows the error number and description, and the function
        ' returns without assigning a result.
        MsgBox(Err.Number & ": " & Err.Description)
        Resume AHCalendarPages_Err

    End Function

    ''' <summary>
    ''' Fills aAllChildHolidays(child, n) with every holiday in use on sheet 1 of each open form.
    ''' For each holiday it records the form's caption, the holiday name, Dad and Mom hours, and the
    ''' holiday date. The first index counts forms from 1 in collection order. The second index
    ''' counts, from 1, the holidays found on that form.
    ''' </summary>
    Public Function GetAHHolidayArray(ByRef aAllChildHolidays(,) As IncludedAHHolidays) As Object

        Dim Index As Object
        Dim frmTempChild As frmHrlyAnnual
        Dim nMainIndex As Integer
        Dim nHolidayIndex As Integer
        Dim nColIndex As Integer
        Dim nRowIndex As Integer
        Dim nCurrSheet As Integer
        Dim sChildName As String
        Dim nStartCol As Integer, nStartRow As Integer

        On Error GoTo GetHolidayArray_Fix

        nStartRow = -30
        nStartCol = 15

        nMainIndex = 0  'CHILD
        ' Each form's current sheet is saved, sheet 1 is used for reading, and the saved sheet is
        ' restored after that form's scan.
        For Each frmTempChild In MDIForm1.colDocuments
            nCurrSheet = frmTempChild.F1Book1.Sheet
            nMainIndex = nMainIndex + 1 'needed for the form value or array index
            sChildName = frmTempChild.Text
            frmTempChild.F1Book1.Sheet = 1

            Index = 0

            ' Scans rows 4 to 29 and holiday columns 93 to 106. A form can therefore yield up to
            ' 26 × 14 = 364 entries, and the caller's array must be large enough for that or the
            ' error handler runs.
            For nRowIndex = 1 To 26
                For nColIndex = 1 To 14
                    nHolidayIndex = 92 + nColIndex
                    If Not frmTempChild.F1Book1.TextRC(nRowIndex + 3, nHolidayIndex) = "" Then   'Meaning a holiday is being used
                        Index = Index + 1
                        ' Index restarts at 0 for each form, so entries are packed from 1 with no
                        ' gaps for empty cells.
                        aAllChildHolidays(nMainIndex, Index).ChildName = sChildName
                        aAllChildHolidays(nMainIndex, Index).HolidayName = frmTempChild.F1Book1.TextRC(nRowIndex + 3, nHolidayIndex)
                        ' Each holiday column has a pair of hour columns starting at 63. Dad is
                        ' the first and Mom the second. Example: holiday column 95 gives Dad in 67
                        ' and Mom in 68. An empty or non-numeric hour cell is read as 0.
                        aAllChildHolidays(nMainIndex, Index).DadHours = CInt(Val(frmTempChild.F1Book1.TextRC(nRowIndex + 3, 63 + (nHolidayIndex - 93) * 2)))
                        aAllChildHolidays(nMainIndex, Index).MomHours = CInt(Val(frmTempChild.F1Book1.TextRC(nRowIndex + 3, 63 + (nHolidayIndex - 93) * 2 + 1)))
                        ' The date sits nStartCol = 15 columns to the right of the holiday name.
                        ' Holiday column 95, for example, takes its date from column 110.
                        aAllChildHolidays(nMainIndex, Index).HolidayDate = frmTempChild.F1Book1.TextRC(nRowIndex + 3, nHolidayIndex + nStartCol)
                    End If
                Next
            Next

            'ENDS THE FOR LOOP FOR CHILDREN
            frmTempChild.F1Book1.Sheet = CInt(nCurrSheet)

        Next
GetHolidayArray_Err:
        Exit Function
GetHolidayArray_Fix:
        ' The first error shows its number and description and ends the whole scan. Entries
        ' already filled are kept.
        MsgBox(Err.Number & ": " & Err.Description)
        Resume GetHolidayArray_Err

    End Function

    ''' <summary>
    ''' Returns the name of the user-defined holiday, if any, whose start-to-end date range contains
    ''' the given date. Both ends of the range count. Only the first form in the collection is
    ''' searched, because the loop exits after one pass. The result is empty when there is no match
    ''' or no form is open.
    ''' </summary>
    Public Function GetNameOfUDAHHoliday(ByRef dUDAHHolidayDate As Date) As String
        Dim frmTempChild As frmHrlyAnnual
        Dim ahUDHArray() As HolidaySave
        Dim nCurrSheet As Integer
        Dim i As Integer

        On Error GoTo GetNameOfUDHA_Err

        GetNameOfUDAHHoliday = ""

        For Each frmTempChild In MDIForm1.colDocuments
            nCurrSheet = frmTempChild.F1Book1.Sheet
            ' Sheet 7 is made current before the holiday data is read into ahUDHArray. The form's
            ' own sheet is restored after the search.
            frmTempChild.F1Book1.Sheet = 7

            PutCurrentHolidayCaseDataIntoArray(ahUDHArray, frmTempChild, 3)
            For i = 1 To UBound(ahUDHArray)

                ' Only entries in section "U" whose start and end dates both parse are checked, so
                ' the CDate calls below only see valid dates. The first range that contains the
                ' date wins.
                If ahUDHArray(i).Section = "U" AndAlso IsDate(ahUDHArray(i).StartDate) AndAlso IsDate(ahUDHArray(i).EndDate) Then
                    If (dUDAHHolidayDate >= CDate(ahUDHArray(i).StartDate)) And (dUDAHHolidayDate <= CDate(ahUDHArray(i).EndDate)) Then
                        GetNameOfUDAHHoliday = ahUDHArray(i).Name
                        Exit For
                    End If
                End If

            Next i
            frmTempChild.F1Book1.Sheet = nCurrSheet
            ' This Exit For ends the outer loop after the first form, whether or not a name was
            ' found.
            Exit For
        Next

GetNameOfUDHA_Err:

    End Function

End Module
