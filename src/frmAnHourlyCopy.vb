' Copies from the period chosen in cmbCopyFrom to each period selected in lstCopyTo. On OK, it
' finds the open document in MDIForm1.colDocuments whose Tag matches this dialog's Tag and calls
' CopyAHSchedule once per target, passing 1-based period numbers.
Option Strict Off
Option Explicit On
Friend Class frmAnHourlyCopy
    Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Index tells the control-array buttons apart: 0 is OK, 1 is Cancel.
        Dim Index As Short = Command1.GetIndex(eventSender)

        Dim k As Object
        On Error GoTo LocalError

        Select Case Index
            Case 0 'ok
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                If cmbCopyFrom.SelectedIndex = -1 Then
                    MsgBox("Select a Copy From!", MsgBoxStyle.Information, "Copy From")
                    ' Exit Select skips the copy but still reaches the cursor reset below.
                    Exit Select
                End If

                Dim b_WasCopiedTo As Object = False
                ' List positions are 0-based but periods passed on are 1-based, so the third entry
                ' gives period 3.
                Dim i_CopyFromPeriod As Integer = cmbCopyFrom.SelectedIndex + 1
                ' Expects lstCopyTo to hold at least 26 entries, positions 0 to 25.
                For k = 0 To 25
                    If lstCopyTo.GetSelected(k) Then
                        'don't allow copy To=From:
                        If k <> cmbCopyFrom.SelectedIndex Then
                            For Each Temp As frmHrlyAnnual In My.Forms.MDIForm1.colDocuments
                                If Me.Tag = Temp.Tag Then
                                    CopyAHSchedule(Temp, i_CopyFromPeriod, k + 1)
                                    Exit For
                                End If
                            Next
                        End If
                        ' Set even when the only selection is the source, so that case still
                        ' reports Done.
                        b_WasCopiedTo = True
                    End If
                Next

                ' With no target selected the dialog stays open for another choice.
                If b_WasCopiedTo = False Then
                    MsgBox("Nothing was selected to copy to!", MsgBoxStyle.Information, "Copy To")
                Else
                    MsgBox("Done!")
                    Me.Close()
                End If

            Case 1 'cancel
                Me.Close()

        End Select

        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

' Reached only on error: restores the cursor and reports the error.
LocalError:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox("Copy failed: " & Err.Description, MsgBoxStyle.Critical, "Copy")
    End Sub
End Class
