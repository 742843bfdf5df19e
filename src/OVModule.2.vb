Option Strict Off
Option Explicit On

Partial Module OVModule

    ''' <summary>
    ''' Lists every day of the active child's calendar (sheet 2) in date order, January 1 at entry 1
    ''' and entry 0 left empty. Each entry holds the month and day, the cell of the day number (the
    ''' label is the cell under it), the label there as custodian, and the day of the week from the
    ''' column (1 = Sunday .. 7 = Saturday).
    ''' </summary>
    Public Sub GenCellDayArray(ByRef CellArray() As CellDayArray)
        Dim cCurForm As frmPTANNUALForm
        Dim cTempdata As String
        Dim iRow, iCol, iRowIndex, iColIndex, iMonth As Integer

        writeLogItem("Openning GenCellDayArray", False)
        cCurForm = MDIForm1.ActiveMdiChild
        ReDim CellArray(0)

        iMonth = 1
        For iRow = 6 To 57 Step 17
            For iCol = 1 To 17 Step 8
                For iRowIndex = 1 To 13 Step 2
                    For iColIndex = 1 To 7
                        cTempdata = cCurForm.F1Book1.get_TextSRC(2, iRow + iRowIndex, iCol + iColIndex)
                        If IsNumeric(cTempdata) Then
                            ReDim Preserve CellArray(UBound(CellArray) + 1)
                            With CellArray(UBound(CellArray))
                                .Month_Renamed = iMonth
                                .Day_Renamed = CInt(cTempdata)
                                .CellRowLocation = iRow + iRowIndex
                                .CellColLocation = iCol + iColIndex
                                .Custodian = cCurForm.F1Book1.get_TextSRC(2, iRow + iRowIndex + 1, iCol + iColIndex)
                                .DayOfWeek = iColIndex
                            End With
                        End If
                    Next iColIndex
                Next iRowIndex
                iMonth = iMonth + 1
            Next iCol
        Next iRow
    End Sub

    ''' <summary>
    ''' Writes the days of CellDay as an overnight template (.bpt) in the program folder, in the form
    ''' GetTemplateArray reads: the three label records (99, name, label), then one record a week,
    ''' Sunday to Saturday, led by the week number. Days before January 1 in the first week are
    ''' left empty.
    ''' </summary>
    Public Sub CreateTemplatefromArray(ByRef CellDay() As CellDayArray)
        Dim sName As String
        Dim nFile As Integer
        Dim sWeek(7) As String
        Dim i, j, iWeek As Integer

        sName = InputBox("Enter a name for the new template.", "Create Template")
        If Trim(sName) = "" Or UBound(CellDay) < 1 Then Exit Sub

        nFile = FreeFile()
        FileOpen(nFile, GetAppPath() & sName & ".bpt", OpenMode.Output)
        WriteLine(nFile, 99, "MOMLABEL", gsMOMLABEL.Value)
        WriteLine(nFile, 99, "DADLABEL", gsDADLABEL.Value)
        WriteLine(nFile, 99, "OTHERLABEL", gsOTHERLABEL.Value)

        iWeek = 1
        For j = 1 To 7
            sWeek(j) = ""
        Next j
        For i = 1 To UBound(CellDay)
            sWeek(CellDay(i).DayOfWeek) = CellDay(i).Custodian
            If CellDay(i).DayOfWeek = 7 Or i = UBound(CellDay) Then
                WriteLine(nFile, iWeek, sWeek(1), sWeek(2), sWeek(3), sWeek(4), sWeek(5), sWeek(6), sWeek(7))
                For j = 1 To 7
                    sWeek(j) = ""
                Next j
                iWeek = iWeek + 1
            End If
        Next i
        FileClose(nFile)
    End Sub

End Module
