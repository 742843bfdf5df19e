' Lets the user pick another open document window, by its caption, and copy it into the active MDI
' child. On load, the combo box is filled with the captions of the documents in
' MDIForm1.colDocuments, leaving out the active child. The two check boxes are shown only when
' gbScheduleType is 2. The OK button (Command1 index 0), or a double-click in the list, finds the
' document whose caption matches the selection. It then passes that document and the active child
' to the clone routine chosen by gbScheduleType; index 1 just closes. Load and click both branch
' on gbScheduleType, so it must not change while the dialog is open.
Option Strict Off
Option Explicit On
Friend Class frmCloneFrom
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' A double-click works as a shortcut for OK: the button handler is called with Command1(0) as
    ''' sender, so GetIndex returns 0 and the clone path runs.
    ''' </summary>
    Private Sub cmbclonefrom_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles cmbclonefrom.DoubleClick
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Call Command1_Click(Command1.Item(0), New EventArgs())
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles Command1.Click
        ' GetIndex maps the clicked button back to its control-array index: 0 performs the clone
        ' and 1 cancels.
        Select Case Command1.GetIndex(eventSender)
            Case 0

                If gbScheduleType = 1 Then
                    ' The destination is always the active MDI child, and the source is the first
                    ' document whose caption equals the combo text. Captions therefore need to be
                    ' distinct for the intended source to be picked.
                    Dim frmChlD As frmPTMainForm = CType(MDIForm1.ActiveMdiChild, frmPTMainForm)
                    Dim frmChlS As frmPTMainForm = Nothing
                    Dim frmChl As frmPTMainForm
                    Dim found As Boolean = False

                    For Each frmChl In MDIForm1.colDocuments
                        If frmChl.Text = Me.cmbclonefrom.Text Then
                            frmChlS = frmChl
                            found = True
                            Exit For
                        End If
                    Next frmChl

                    ' No match occurs when the combo text is empty or was typed rather than
                    ' chosen. Exit Sub leaves the dialog open so the user can choose again or
                    ' cancel.
                    If Not found Then
                        MsgBox("You must select one child or press cancel", MsgBoxStyle.Exclamation, "Clone a Child")
                        Exit Sub
                    End If

                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the clone starts.
                    Application.DoEvents()

                    CloneChild(frmChlS, frmChlD)
                ElseIf gbScheduleType = 2 Then
                    Dim frmChlD As frmPTANNUALForm = CType(MDIForm1.ActiveMdiChild, frmPTANNUALForm)
                    Dim frmChlS As frmPTANNUALForm = Nothing
                    Dim frmChl As frmPTANNUALForm
                    Dim found As Boolean = False
                    Dim Dailynotes As Boolean
                    Dim Exchangetimes As Boolean

                    For Each frmChl In MDIForm1.colDocuments
                        If frmChl.Text = Me.cmbclonefrom.Text Then
                            frmChlS = frmChl
                            found = True
                            Exit For
                        End If
                    Next frmChl

                    If Not found Then
                        MsgBox("You must select one child or press cancel", MsgBoxStyle.Exclamation, "Clone a Child")
                        Exit Sub
                    End If
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    Application.DoEvents()
                    ' Check box 0 supplies Exchangetimes and check box 1 supplies Dailynotes. Any
                    ' state other than Checked, including Indeterminate, counts as False.
                    If Check1(0).CheckState = System.Windows.Forms.CheckState.Checked Then
                        Exchangetimes = True
                    Else
                        Exchangetimes = False
                    End If
                    If Check1(1).CheckState = System.Windows.Forms.CheckState.Checked Then
                        Dailynotes = True
                    Else
                        Dailynotes = False
                    End If
                    Call OVCloneChild(frmChlS, frmChlD, Exchangetimes, Dailynotes)
                ElseIf gbScheduleType = 3 Then
                    Dim frmChlD As frmHrlyAnnual = CType(MDIForm1.ActiveMdiChild, frmHrlyAnnual)
                    Dim frmChlS As frmHrlyAnnual = Nothing
                    Dim frmChl As frmHrlyAnnual
                    Dim found As Boolean = False

                    For Each frmChl In MDIForm1.colDocuments
                        If frmChl.Text = Me.cmbclonefrom.Text Then
                            frmChlS = frmChl
                            found = True
                            Exit For
                        End If
                    Next frmChl

                    If Not found Then
                        MsgBox("You must select one child or press cancel", MsgBoxStyle.Exclamation, "Clone a Child")
                        Exit Sub
                    End If

                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    Application.DoEvents()

                    CloneAHChild(frmChlS, frmChlD)
                End If
                ' This point is reached only after a clone has run, or when gbScheduleType is none
                ' of 1 to 3, in which case OK simply closes the dialog.
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Me.Close()
            Case 1
                Me.Close()
        End Select
    End Sub
	
    Private Sub frmCloneFrom_Load(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim LChldForm As frmPTMainForm
        Dim JChldForm As frmPTANNUALForm
        Dim HChildForm As frmHrlyAnnual

        ' The active child's caption is read first so it can be left out of the list, which keeps
        ' a document from being cloned onto itself.
        Dim parentName As String = MDIForm1.ActiveMdiChild.Text

        ' Clearing first means the list shows only captions of the documents open now.
        cmbclonefrom.Items.Clear()

        Select Case gbScheduleType
            Case 1
                For Each LChldForm In MDIForm1.colDocuments
                    If LChldForm.Text <> parentName Then
                        cmbclonefrom.Items.Add((LChldForm.Text))
                    End If
                Next LChldForm
            Case 2
                For Each JChldForm In MDIForm1.colDocuments
                    If JChldForm.Text <> parentName Then
                        cmbclonefrom.Items.Add((JChldForm.Text))
                    End If
                Next JChldForm
            Case 3
                For Each HChildForm In MDIForm1.colDocuments
                    If HChildForm.Text <> parentName Then
                        cmbclonefrom.Items.Add((HChildForm.Text))
                    End If
                Next HChildForm
        End Select
        ' The two options feed only the type 2 clone, so they are hidden for types 1 and 3.
        If gbScheduleType = 1 Or gbScheduleType = 3 Then
            Check1(0).Visible = False
            Check1(1).Visible = False
        Else
            Check1(0).Visible = True
            Check1(1).Visible = True

        End If
    End Sub
End Class
