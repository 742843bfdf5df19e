' Event handlers for the display grid on the hourly annual form. EndRecalc reads two percentage
' labels from each open child document tagged 1 to 6 whose matching gbChildNExist flag is set. It
' averages them over the documents it counted and writes a mother/father split to the MDI status
' bar. KeyDown reassigns the selected cells to a parent with F or M, then refreshes the hourly
' labels and the status bar percentage. RClick shows extra menu items before the context menu
' opens. During key handling the grid's DoClick and Repaint are switched off and are only switched
' back on at the end of the handler.
Imports Microsoft.VisualBasic.Compatibility
Imports PT.ModPTC

Partial Friend Class frmHrlyAnnual
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after every grid recalculation. It depends on the child documents' Label10 and Label9
    ''' already holding current text, and it saves F1Book1's sheet and active cell so they can be
    ''' put back afterwards.
    ''' </summary>
    Private Sub DisplayF1Book_EndRecalc(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DisplayF1Book.EndRecalc
        Dim lTempCol As Integer
        Dim i, j As Short
        Dim sglAugAvgMomP As Single
        Dim sglAugAvgDadP As Single
        Dim sglAugAvgMomO As Single
        Dim sglAugAvgDadO As Single
        Dim sglAugAvgMom3 As Single
        Dim sglAugAvgDad3 As Single
        Dim s As String
        Dim Doc As Object
        Dim ActRow, ActCol As Integer
        Dim sglTotalMomPT As Single
        Dim sglTotalDadPT As Single
        Dim sglTotalMomO As Single
        Dim sglTotalDadO As Single
        Dim sglTotalMom3 As Single
        Dim sglTotalDad3 As Single
        Dim sglDadParticipation As Single
        Dim sglMomParticipation As Single
        Dim sglMomAvgPercent As Single
        Dim sglDadAvgPercent As Single
        Dim sglDadAverage As Single
        Const ProcName As String = "DisplayF1Book_EndRecalc"
        writeLogItem(ProcName, False)

        ' Processes pending messages first, so the child forms' labels are up to date before they
        ' are read.
        System.Windows.Forms.Application.DoEvents()

        ' Holds the sheet index, not a column, despite the variable's name; it is restored after
        ' the loop.
        lTempCol = Me.F1Book1.Sheet
        Me.F1Book1.GetActiveCell(ActRow, ActCol)

        ' j counts the documents that contributed values and is the divisor for both averages. A
        ' document whose flag is off zeroes its pair of values and is not counted.
        j = 0
        For Each Doc In MDIForm1.colDocuments

            If Doc.Tag = 1 Then 'Mom - Child1 ArrayDisplay
                If gbChild1Exist Then
                    ' Trims the label and drops its final character (e.g. "45%" becomes "45"). The
                    ' label must hold at least one character, and text that is not numeric counts
                    ' as 0.
                    s = Strings.Left(Trim(Doc.Label10.Text), Len(Trim(Doc.Label10.Text)) - 1)
                    If IsNumeric(s) Then
                        sglAugAvgMomP = CSng(s)
                    Else
                        sglAugAvgMomP = 0
                    End If

                    s = Strings.Left(Trim(Doc.Label9.Text), Len(Trim(Doc.Label9.Text)) - 1)
                    If IsNumeric(s) Then
                        sglTotalMomPT = CSng(s)
                    Else
                        sglTotalMomPT = 0
                    End If
                    ' If two documents share a tag, the later one overwrites the values but both
                    ' are counted in j.
                    j = j + 1
                Else
                    sglAugAvgMomP = 0
                    sglTotalMomPT = 0
                End If

            ElseIf Doc.Tag = 2 Then  'Dad Child1 Array Display
                If gbChild2Exist Then
                    s = Strings.Left(Trim(Doc.Label10.Text), Len(Trim(Doc.Label10.Text)) - 1)
                    If IsNumeric(s) Then
                        sglAugAvgDadP = CSng(s)
                    Else
                        sglAugAvgDadP = 0
                    End If

                    s = Strings.Left(Trim(Doc.Label9.Text), Len(Trim(Doc.Label9.Text)) - 1)
                    If IsNumeric(s) Then
                        sglTotalDadPT = CSng(s)
                    Else
                        sglTotalDadPT = 0
                    End If
                    j = j + 1
                Else
                    sglAugAvgDadP = 0
                    sglTotalDadPT = 0
                End If


            ElseIf Doc.Tag = 3 Then 'Mom Child2 ArrayDisplay
                If gbChild3Exist Then
                    s = Strings.Left(Trim(Doc.Label10.Text), Len(Trim(Doc.Label10.Text)) - 1)
                    If IsNumeric(s) Then
                        sglAugAvgMomO = CSng(s)
                    Else
                        sglAugAvgMomO = 0
                    End If

                    s = Strings.Left(Trim(Doc.Label9.Text), Len(Trim(Doc.Label9.Text)) - 1)
                    If IsNumeric(s) Then
                        sglTotalMomO = CSng(s)
                    Else
                        sglTotalMomO = 0
                    End If
                    j = j + 1
                Else
                    sglAugAvgMomO = 0
                    sglTotalMomO = 0
                End If

            ElseIf Doc.Tag = 4 Then 'Dad Child2 Array Display
                If gbChild4Exist Then
                    s = Strings.Left(Trim(Doc.Label10.Text), Len(Trim(Doc.Label10.Text)) - 1)
                    If IsNumeric(s) Then
                        sglAugAvgDadO = CSng(s)
                    Else
                        sglAugAvgDadO = 0
                    End If

                    s = Strings.Left(Trim(Doc.Label9.Text), Len(Trim(Doc.Label9.Text)) - 1)
                    If IsNumeric(s) Then
                        sglTotalDadO = CSng(s)
                    Else
                        sglTotalDadO = 0
                    End If
                    j = j + 1
                Else
                    sglAugAvgDadO = 0
                    sglTotalDadO = 0
                End If

            ElseIf Doc.Tag = 5 Then 'Mom Child3 ArrayDisplay
                If gbChild5Exist Then
                    s = Strings.Left(Trim(Doc.Label10.Text), Len(Trim(Doc.Label10.Text)) - 1)
                    If IsNumeric(s) Then
                        sglAugAvgMom3 = CSng(s)
                    Else
                        sglAugAvgMom3 = 0
                    End If

                    s = Strings.Left(Trim(Doc.Label9.Text), Len(Trim(Doc.Label9.Text)) - 1)
                    If IsNumeric(s) Then
                        sglTotalMom3 = CSng(s)
                    Else
                        sglTotalMom3 = 0
                    End If
                    j = j + 1
                Else
                    sglAugAvgMom3 = 0
                    sglTotalMom3 = 0
                End If

            ElseIf Doc.Tag = 6 Then 'Dad Child3 Array Display
                If gbChild6Exist Then
                    s = Strings.Left(Trim(Doc.Label10.Text), Len(Trim(Doc.Label10.Text)) - 1)
                    If IsNumeric(s) Then
                        sglAugAvgDad3 = CSng(s)
                    Else
                        sglAugAvgDad3 = 0
                    End If

                    s = Strings.Left(Trim(Doc.Label9.Text), Len(Trim(Doc.Label9.Text)) - 1)
                    If IsNumeric(s) Then
                        sglTotalDad3 = CSng(s)
                    Else
                        sglTotalDad3 = 0
                    End If
                    j = j + 1
                Else
                    sglAugAvgDad3 = 0
                    sglTotalDad3 = 0
                End If

            End If
        Next

        If j > 0 Then
            ' The names are used as they stand: sglMomParticipation sums the Label10 values and
            ' sglDadParticipation sums the Label9 values.
            sglMomParticipation = sglAugAvgMomP + sglAugAvgDadP + sglAugAvgMomO + sglAugAvgDadO + sglAugAvgMom3 + sglAugAvgDad3
            sglDadParticipation = sglTotalMomPT + sglTotalDadPT + sglTotalMomO + sglTotalDadO + sglTotalMom3 + sglTotalDad3
            sglMomParticipation = sglMomParticipation / 100
            sglDadParticipation = sglDadParticipation / 100
            ' Example with j = 2 and Label10 values 60 and 50: 110/100 = 1.1, /2 = 0.55, *10000 =
            ' 5500, Int = 5500, /100 = 55, so Mother gets 55% and Father 45%. Int truncates before
            ' rounding, so 0.55555 gives 5555, then 55.55, which rounds to 56.
            sglMomAvgPercent = CSng(Math.Round(Int(sglMomParticipation / j * 10000) / 100))
            sglDadAvgPercent = 100 - sglMomAvgPercent
            ' This is logged as a checksum. With Label9 values 40 and 50: 0.9/2*100 = 45, minus 45
            ' gives 0.
            sglDadAverage = sglDadParticipation / j * 100 - sglDadAvgPercent
            s = "DisplayF1Book1.EndRecalc - Dad Average Checksum = " & sglDadAverage
            writeLogItem(s, False)
            ' The status bar is only written while its Tag is 0, so other code can keep its own
            ' text there by setting a non-zero Tag.
            If MDIForm1.StatusBar1.Tag = 0 Then
                MDIForm1.StatusBar1.Text = "Mother Avg ParentingTime = " & VB6.Format(sglMomAvgPercent, "0") & "%" & _
                            "   -   Father Avg ParentingTime = " & VB6.Format(sglDadAvgPercent, "0") & "%"
            End If
        Else
            If MDIForm1.StatusBar1.Tag = 0 Then
                MDIForm1.StatusBar1.Text = ""
            End If
        End If

        ' Puts back the sheet and cursor position saved before the loop.
        Me.F1Book1.Sheet = lTempCol
        Me.F1Book1.SetActiveCell(ActRow, ActCol)
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Handles key presses on the display grid. The wait cursor and the disabled click and repaint
    ''' stay in effect for the whole handler and are reset at its end.
    ''' </summary>
    Private Sub DisplayF1Book_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_KeyDownEvent) Handles DisplayF1Book.KeyDownEvent
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        DisplayF1Book.DoClick = False
        DisplayF1Book.Repaint = False
        Dim ProcName As String
        ProcName = "DisplayF1Book_KeyDown keycode=" & CStr(eventArgs.keyCode) & "shift=" & CStr(eventArgs.shift)
        writeLogItem(ProcName, False)

        Dim i As Short
        Dim ActRow, ActCol As Integer
        Dim Value As Object
        Dim BackColor1, ForeColor1 As System.Drawing.Color
        Dim StartRow, EndRow, StartCol, EndCol As Integer
        Dim CF As VCF150.F1CellFormat

        'Used to Edit
        DisplayF1Book.GetActiveCell(ActRow, ActCol)
        Value = DisplayF1Book.get_TextRC(ActRow, ActCol)

        ' F, M, Up and Insert all enter this branch. Only F and M change a parent below; Up and
        ' Insert still get the progress form, CancelEdit, label refresh, EndEdit and status bar
        ' update.
        If eventArgs.keyCode = System.Windows.Forms.Keys.F Or eventArgs.keyCode = System.Windows.Forms.Keys.M Or eventArgs.keyCode = System.Windows.Forms.Keys.Up Or eventArgs.keyCode = System.Windows.Forms.Keys.Insert Then
            'Capture the original select information
            StartRow = Me.DisplayF1Book.SelStartRow
            EndRow = Me.DisplayF1Book.SelEndRow
            StartCol = Me.DisplayF1Book.SelStartCol
            EndCol = Me.DisplayF1Book.SelEndCol

            Dim frmProgress As New frmProgress

            ' The progress form appears only when the product of the row span and column span
            ' exceeds 10. For example, rows 1-5 in one column give 4*0 = 0, so no form is shown;
            ' rows 1-5 by columns 1-4 give 4*3 = 12, so it is shown.
            If (EndRow - StartRow) * (EndCol - StartCol) > 10 Then
                frmProgress.ProgressBar1.Visible = False
                frmProgress.Label1.Text = "Resetting Custody on Selection, please wait..."
                frmProgress.StartPosition = FormStartPosition.CenterScreen
                frmProgress.BringToFront()
                frmProgress.Show()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Discards any in-cell edit before the selection is reassigned, so typed text does not
            ' overwrite the new parent values.
            Me.DisplayF1Book.CancelEdit()

            Select Case eventArgs.keyCode
                ' 70 and 77 are the key codes for F and M, passed on to SetAHToParent as "F" and
                ' "M".
                Case 70
                    SetAHToParent(Me, CStr("F"))
                Case 77
                    SetAHToParent(Me, CStr("M"))
            End Select

            ' Labels are refreshed before EndEdit and the status bar percentage, so both of those
            ' see the reassigned cells.
            RefreshHourlyLabels(Me)

            Me.DisplayF1Book.EndEdit()
            setAHStatusBarPercent()
            System.Windows.Forms.Application.DoEvents()
            ' Close is called whether or not the progress form was shown.
            frmProgress.Close()
        Else
            Me.DisplayF1Book.EndEdit()
            System.Windows.Forms.Application.DoEvents()
        End If

        DisplayF1Book.Repaint = True
        DisplayF1Book.DoClick = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Prepares the MDI form's menu for a right-click on the grid: it shows the day-school parent
    ''' switch entries and relabels the all-to-parent items with the exception wording.
    ''' </summary>
    Private Sub DisplayF1Book_RClick(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_RClickEvent) Handles DisplayF1Book.RClick
        writeLogItem("DisplayF1Book_RClick nRow=" & CStr(eventArgs.nRow) & "nCol=" & CStr(eventArgs.nCol), False)

        MDIForm1.mnuDaySchoolParentSwitch(1).Visible = True
        MDIForm1.mnuDaySchoolParentSwitch(2).Visible = True
        MDIForm1.mnuChangeToDaySchLnch(1).Visible = True

        MDIForm1.mnuAllToD.Text = "All to Dad (Except D-S-L)"
        MDIForm1.mnuAlltoM.Text = "All to Mom (Except D-S-L)"
    End Sub

    ''' <summary>
    ''' Takes no action when an edit starts, so the grid's default editing goes ahead unchanged.
    ''' </summary>
    Private Sub DisplayF1Book_StartEditEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_StartEditEvent) Handles DisplayF1Book.StartEditEvent

    End Sub


End Class
