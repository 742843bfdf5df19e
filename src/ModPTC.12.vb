' Builds the average parenting-time summary shown in the MDI parent's status bar from totals held
' in each open document form. setOVStatusBarPercent walks MDIForm1.colDocuments and uses each
' form's Tag (1 to 6) to pick a slot. When that slot's gbChildNExist flag is set, it reads the
' mom, dad and other values from grid cells chosen by gbScheduleType. The slots are summed, turned
' into whole-number percentages for schedule type 2, logged with a dad checksum, and written to
' the status bar only while the status bar's Tag is 0. It reads shared state throughout: the
' schedule type, the six child-exists flags and the three parent name globals.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Module ModPTC
    ' NAME STUFF

    '*****************************************************
    'setOVStatusBarPercent goes thru all the forms, sums the PT for the mom, dad and other, then puts
    'the percentages in the status bar of the MDI parent.
    '*****************************************************
    Public Sub setOVStatusBarPercent()
        ' Counts only forms whose slot flag is set; it gates the whole calculation below and is
        ' the divisor of the dad checksum.
        Dim lnbrforms As Short
        Dim MomSum As Single
        Dim DadSum As Single
        Dim OtherSum As Single
        Dim MomPercent As Single
        Dim DadPercent As Single
        Dim OtherPercent As Single
        Dim DadChecksum As Single
        ' Each slot 1 to 6 has its own mom, dad and other variable, so a form only fills its own
        ' slot. A slot with no matching form keeps its declared value of 0 and adds nothing to the
        ' totals.
        Dim Mom1Sum As Single
        Dim Mom2Sum As Single
        Dim Mom3Sum As Single
        Dim Mom4Sum As Single
        Dim Mom5Sum As Single
        Dim Mom6Sum As Single
        Dim Dad1Sum As Single
        Dim Dad2Sum As Single
        Dim Dad3Sum As Single
        Dim Dad4Sum As Single
        Dim Dad5Sum As Single
        Dim Dad6Sum As Single
        Dim Other1Sum As Single
        Dim Other2Sum As Single
        Dim Other3Sum As Single
        Dim Other4Sum As Single
        Dim Other5Sum As Single
        Dim Other6Sum As Single
        ' Holds the raw cell value; with Option Strict Off, assigning a numeric string from here
        ' to a Single converts it implicitly.
        Dim wSched As Object
        Dim Child As frmPTANNUALForm

        writeLogItem("setStatusBarPercent", False)
        ' Lets pending window messages be processed before the grids are read.
        System.Windows.Forms.Application.DoEvents()
        lnbrforms = 0

        ' A form whose Tag is outside 1 to 6 matches no Case, so it is neither read nor counted.
        For Each Child In MDIForm1.colDocuments
            Select Case Child.Tag
                Case 1
                    ' When the slot's flag is off, the Else branch zeroes this slot and the form
                    ' is left out of lnbrforms.
                    If gbChild1Exist = True Then
                        ' Schedule type 1 reads the mom value from TextSRC(1, 21, 3) and type 2
                        ' from TextSRC(3, 8, 4); any other type leaves wSched unchanged.
                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 21, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 8, 4)
                        End If

                        ' A blank or non-numeric cell contributes 0 instead of raising a
                        ' conversion error on the assignment.
                        If IsNumeric(wSched) Then
                            Mom1Sum = wSched
                        Else
                            Mom1Sum = 0
                        End If

                        ' The dad value comes from TextSRC(1, 22, 3) for type 1 or TextSRC(3, 7,
                        ' 4) for type 2.
                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 22, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 7, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Dad1Sum = wSched
                        Else
                            Dad1Sum = 0
                        End If

                        ' The other-party cell, TextSRC(3, 9, 4), is read only for schedule type
                        ' 2.
                        If gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 9, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Other1Sum = wSched
                        Else
                            Other1Sum = 0
                        End If

                        ' Only forms that passed the flag check are counted.
                        lnbrforms = lnbrforms + 1
                    Else
                        Mom1Sum = 0
                        Dad1Sum = 0
                        Other1Sum = 0
                    End If
                ' Cases 2 to 6 repeat case 1 with their own flag and slot variables, so a change
                ' to a cell address has to be made in all six branches.
                Case 2
                    If gbChild2Exist = True Then
                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 21, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 8, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Mom2Sum = wSched
                        Else
                            Mom2Sum = 0
                        End If

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 22, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 7, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Dad2Sum = wSched
                        Else
                            Dad2Sum = 0
                        End If

                        If gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 9, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Other2Sum = wSched
                        Else
                            Other2Sum = 0
                        End If

                        lnbrforms = lnbrforms + 1
                    Else
                        Mom2Sum = 0
                        Dad2Sum = 0
                        Other2Sum = 0
                    End If
                Case 3
                    If gbChild3Exist = True Then

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 21, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 8, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Mom3Sum = wSched
                        Else
                            Mom3Sum = 0
                        End If

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 22, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 7, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Dad3Sum = wSched
                        Else
                            Dad3Sum = 0
                        End If

                        If gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 9, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Other3Sum = wSched
                        Else
                            Other3Sum = 0
                        End If

                        lnbrforms = lnbrforms + 1
                    Else
                        Mom3Sum = 0
                        Dad3Sum = 0
                        Other3Sum = 0
                    End If
                Case 4
                    If gbChild4Exist = True Then

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 21, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 8, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Mom4Sum = wSched
                        Else
                            Mom4Sum = 0
                        End If
                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 22, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 7, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Dad4Sum = wSched
                        Else
                            Dad4Sum = 0
                        End If

                        If gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 9, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Other4Sum = wSched
                        Else
                            Other4Sum = 0
                        End If

                        lnbrforms = lnbrforms + 1
                    Else
                        Mom4Sum = 0
                        Dad4Sum = 0
                        Other4Sum = 0
                    End If
                Case 5
                    If gbChild5Exist = True Then

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 21, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 8, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Mom5Sum = wSched
                        Else
                            Mom5Sum = 0
                        End If

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 22, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 7, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Dad5Sum = wSched
                        Else
                            Dad5Sum = 0
                        End If

                        If gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 9, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Other5Sum = wSched
                        Else
                            Other5Sum = 0
                        End If

                        lnbrforms = lnbrforms + 1
                    Else
                        Mom5Sum = 0
                        Dad5Sum = 0
                        Other5Sum = 0
                    End If
                Case 6
                    If gbChild6Exist = True Then

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 21, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 8, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Mom6Sum = wSched
                        Else
                            Mom6Sum = 0
                        End If

                        If gbScheduleType = 1 Then
                            wSched = Child.F1Book1.TextSRC(1, 22, 3)
                        ElseIf gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 7, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Dad6Sum = wSched
                        Else
                            Dad6Sum = 0
                        End If

                        If gbScheduleType = 2 Then
                            wSched = Child.F1Book1.TextSRC(3, 9, 4)
                        End If

                        If IsNumeric(wSched) Then
                            Other6Sum = wSched
                        Else
                            Other6Sum = 0
                        End If

                        lnbrforms = lnbrforms + 1
                    Else
                        Mom6Sum = 0
                        Dad6Sum = 0
                        Other6Sum = 0
                    End If
            End Select
        Next Child

        ' With no counted forms, nothing is computed or logged, and the status bar keeps its
        ' previous text.
        If lnbrforms > 0 Then

            MomSum = Mom1Sum + Mom2Sum + Mom3Sum + Mom4Sum + Mom5Sum + Mom6Sum
            DadSum = Dad1Sum + Dad2Sum + Dad3Sum + Dad4Sum + Dad5Sum + Dad6Sum
            OtherSum = Other1Sum + Other2Sum + Other3Sum + Other4Sum + Other5Sum + Other6Sum
            ' For schedule type 3 the mom and dad totals are scaled down by 100, e.g. 150 becomes
            ' 1.5.
            If gbScheduleType = 3 Then
                MomSum = MomSum / 100
                DadSum = DadSum / 100
            End If

            'calculate percentages
            On Error Resume Next
            ' On Error Resume Next, set just above, makes any runtime error from here to the end
            ' of the sub skip to the next statement. Percentages are produced only for schedule
            ' type 2 and only when the combined total is nonzero; otherwise all three percentages
            ' stay 0.
            If gbScheduleType = 2 AndAlso (MomSum + DadSum + OtherSum) <> 0 Then
                ' Math.Round on these values uses round-half-to-even. For example, mom 1, dad 1
                ' and other 6 give a total of 8; 1 / 8 * 100 = 12.5, which rounds to 12.
                MomPercent = Math.Round(MomSum / (MomSum + DadSum + OtherSum) * 100)
                DadPercent = Math.Round(DadSum / (MomSum + DadSum + OtherSum) * 100)
                ' Taking other as the remainder keeps the three shown figures summing to exactly
                ' 100 despite rounding. For example, with equal totals of 1 each, mom and dad
                ' round to 33 and other becomes 34.
                OtherPercent = 100 - MomPercent - DadPercent
                ' Average dad value per counted form minus the dad percentage. For example, two
                ' forms with dad 40 and 50 and mom 60 and 50 give DadSum 90 and a total of 200.
                ' DadPercent is then 45, the average is 90 / 2 = 45, and the checksum is 0.
                DadChecksum = DadSum / lnbrforms - DadPercent
            End If

            ' Logged whenever at least one form was counted; for schedule types other than 2 the
            ' checksum is still 0.
            writeLogItem("SetStatusBarPercent - Dad Average Checksum = " & DadChecksum, False)
            ' put percentages in status bar of MDI form
            If MDIForm1.StatusBar1.Tag = 0 Then
                ' Status bar text is replaced only for schedule type 2 while StatusBar1.Tag is 0.
                ' The names are trimmed and each percentage is formatted as a whole number
                ' followed by a percent sign.
                If gbScheduleType = 2 Then
                    MDIForm1.StatusBar1.Text = Trim(gsMOMNAME.Value) & " Avg ParentingTime = " & VB6.Format(MomPercent, "0") & "%   -   " & Trim(gsDADNAME.Value) & " Avg ParentingTime = " & VB6.Format(DadPercent, "0") & "%   -   " & Trim(gsOTHERNAME.Value) & " Avg ParentingTime = " & VB6.Format(OtherPercent, "0") & "%"
                End If
            End If

        End If

        ' Processes pending messages again so the updated status bar can be drawn before control
        ' returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Module
