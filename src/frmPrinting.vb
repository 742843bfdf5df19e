' Runs the print-options dialog for three schedule kinds chosen by the global gbScheduleType: 1
' regular, 2 overnight and 3 hourly, per the code's own comments. Load reads the open child
' documents in MDIForm1.colDocuments, shows a label and checkbox for each child whose Tag is "1"
' through "6", sizes the form and shows the printer name stored in preferences. The Command1
' buttons pass the checkbox states to schedule-specific print routines, write the states back,
' restore the stored printer name when print-to-PDF was requested, and close. Settings under
' Get_sVersion() "Preferences" carry state between this form and those routines, and Option Strict
' Off allows the late binding and implicit conversions used throughout.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmPrinting
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only for the hourly schedule. When a child's box is ticked, it refuses the tick unless
    ''' that child's own form has at least one of its 26 calendar boxes checked.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged

        ' The control-array index is the same number that Load matches to a child form's Tag, so
        ' it identifies which child this box stands for.
        Dim Index As Short = Check1.GetIndex(eventSender)
        Dim MDIChild As frmHrlyAnnual
        Dim i As Object

        On Error GoTo CheckProblem
        If gbScheduleType = 3 Then
            If Check1(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                'A problem was created in the coversheet AH report, if you select invidual children and pick say child 2 the coversheet printed prints a coversheet for all children.
                'So, I found that its getting the name of the child wrong at a minimum, so check here to make sure that calendar selected.
                For Each MDIChild In MDIForm1.colDocuments
                    ' Tag is a string such as "3", converted to a number for comparison. A Tag
                    ' that cannot be converted raises an error and goes to CheckProblem.
                    If CDbl(MDIChild.Tag) = Index Then
                        'Here try checking if calendar checked
                        Dim blnFound As Boolean = False
                        ' i is an Object, so the loop counter and the index into the child's
                        ' Check1 array are late-bound and converted at run time.
                        For i = 1 To 26
                            If MDIChild.Check1(i).Checked = True Then
                                'Found a calendar to print
                                blnFound = True
                                Exit For
                            End If
                        Next
                        If blnFound = False Then
                            'No calendars selected for this child
                            MsgBox("There are no calendars selected to print on this child." & vbNewLine & "Close this window and select the calendars to print", MsgBoxStyle.Information, "Nothing Selected to Print")
                            ' Unticking the box raises this event again, but the Checked test then
                            ' fails, so the message is not shown twice.
                            Check1(Index).CheckState = System.Windows.Forms.CheckState.Unchecked
                            Exit Sub
                        End If
                    End If
                Next
            End If
        End If

CheckExit:
        Exit Sub
CheckProblem:
        ' Resume CheckExit clears the error and leaves through the normal exit.
        MsgBox(Err.Number & ": &" & Err.Description)
        Resume CheckExit

    End Sub
    ''' <summary>
    ''' Index 0 prints the ticked items, 1 cancels and 2 prints a blank schedule. Every path that
    ''' finishes without an error runs the printer-restore and flag-reset steps after the Select,
    ''' and then closes the form.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim Index As Short = Command1.GetIndex(eventSender)
        Dim Printer As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim strPrinterName As String
        Dim sVersion As String
        Dim CheckPrintToPDF As String
        ' Read before the error handler is installed. The value only matters at the end, where "1"
        ' means the stored default printer must be put back.
        CheckPrintToPDF = GetSetting(Get_sVersion(), "Preferences", "PrintToPDF", "0")

        On Error GoTo Print1_Click_Err

        ' Cancel does no printing, but it still falls through to the printer-restore and close
        ' steps below.
        Select Case Index
            Case 1 ' Cancel button

            Case Else
                sVersion = Get_sVersion()
                System.Windows.Forms.Application.DoEvents()

                Dim blnYes As Boolean
                blnYes = True
                ' Set before any print routine is called, so the choice applies to everything
                ' printed in this click.
                SetNoAskSaveAs(blnYes)

                Select Case Index
                    Case 0 'Print

                        System.Windows.Forms.Application.DoEvents()

                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        System.Windows.Forms.Application.DoEvents()

                        If gbScheduleType = 1 Then
                            'Regular Schedule

                            Dim lCover As Short = Check1.Item(0).CheckState
                            ' Each box state is copied into a local and passed to its print
                            ' routine, then written back right after the call. The dialog
                            ' therefore shows the same ticks after printing, whatever the routine
                            ' does to the form. CheckState is 0 for unchecked and 1 for checked.
                            printCoverPage(lCover)

                            Check1.Item(0).CheckState = lCover

                            ' Despite the month-style names, items 1 to 6 are the per-child boxes
                            ' that Load binds to child Tags "1" to "6". For example, iMar holds
                            ' the state of the box for the child whose Tag is "3".
                            Dim iJan As Integer = Check1.Item(1).CheckState 'Jan
                            Dim iFeb As Integer = Check1.Item(2).CheckState 'Feb
                            Dim iMar As Integer = Check1.Item(3).CheckState 'Mar
                            Dim iApr As Integer = Check1.Item(4).CheckState 'Apr
                            Dim iMay As Integer = Check1.Item(5).CheckState 'May
                            Dim iJun As Integer = Check1.Item(6).CheckState 'Jun

                            printPTCpages(iJan, iFeb, iMar, iApr, iMay, iJun)

                            Check1.Item(6).CheckState = iJun
                            Check1.Item(5).CheckState = iMay
                            Check1.Item(4).CheckState = iApr
                            Check1.Item(3).CheckState = iMar
                            Check1.Item(2).CheckState = iFeb
                            Check1.Item(1).CheckState = iJan

                            System.Windows.Forms.Application.DoEvents()

                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                            System.Windows.Forms.Application.DoEvents()

                        ElseIf gbScheduleType = 2 Then
                            'Overnight

                            Dim lCover As Short = Check1.Item(0).CheckState
                            ' Overnight printing runs in this order: cover, per-child pages from
                            ' Check1, exchange-notes pages from the second box row Check2, then
                            ' the holiday sheet.
                            printOVCoverPage(lCover)
                            Check1.Item(0).CheckState = lCover

                            Dim iJan As Integer = Check1.Item(1).CheckState 'Jan
                            Dim iFeb As Integer = Check1.Item(2).CheckState 'Feb
                            Dim iMar As Integer = Check1.Item(3).CheckState 'Mar
                            Dim iApr As Integer = Check1.Item(4).CheckState 'Apr
                            Dim iMay As Integer = Check1.Item(5).CheckState 'May
                            Dim iJun As Integer = Check1.Item(6).CheckState 'Jun

                            OVprintPTCpages(iJan, iFeb, iMar, iApr, iMay, iJun)

                            Check1.Item(6).CheckState = iJun
                            Check1.Item(5).CheckState = iMay
                            Check1.Item(4).CheckState = iApr
                            Check1.Item(3).CheckState = iMar
                            Check1.Item(2).CheckState = iFeb
                            Check1.Item(1).CheckState = iJan

                            ' Check2 is the second box per child, which Load makes visible only
                            ' for the overnight and hourly schedules.
                            Dim jJan As Integer = Check2.Item(1).CheckState 'Jan
                            Dim jFeb As Integer = Check2.Item(2).CheckState 'Feb
                            Dim jMar As Integer = Check2.Item(3).CheckState 'Mar
                            Dim jApr As Integer = Check2.Item(4).CheckState 'Apr
                            Dim jMay As Integer = Check2.Item(5).CheckState 'May
                            Dim jJun As Integer = Check2.Item(6).CheckState 'Jun

                            OVprintEXCHNotesPages(jJan, jFeb, jMar, jApr, jMay, jJun)

                            Check2.Item(6).CheckState = jJun
                            Check2.Item(5).CheckState = jMay
                            Check2.Item(4).CheckState = jApr
                            Check2.Item(3).CheckState = jMar
                            Check2.Item(2).CheckState = jFeb
                            Check2.Item(1).CheckState = jJan

                            System.Windows.Forms.Application.DoEvents()

                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                            System.Windows.Forms.Application.DoEvents()

                            ' Item 7 is the holiday-sheet box, which Load shows only for the
                            ' overnight and hourly schedules.
                            Dim lHoliday As Short = Check1.Item(7).CheckState
                            printHolidayPage(lHoliday)
                            Check1.Item(7).CheckState = lHoliday

                        ElseIf gbScheduleType = 3 Then
                            'Hourly
                            'Coversheet Report
                            Dim lCover As Short = Check1.Item(0).CheckState
                            ' Hourly printing runs in this order: cover, hours summary from
                            ' Check2, calendars from Check1, then the holiday sheet.
                            printAHCoverPage(lCover)
                            Check1.Item(0).CheckState = lCover

                            'Annual Summary
                            Dim iJan As Integer = Check2.Item(1).CheckState 'Jan
                            Dim iFeb As Integer = Check2.Item(2).CheckState 'Feb
                            Dim iMar As Integer = Check2.Item(3).CheckState 'Mar
                            Dim iApr As Integer = Check2.Item(4).CheckState 'Apr
                            Dim iMay As Integer = Check2.Item(5).CheckState 'May
                            Dim iJun As Integer = Check2.Item(6).CheckState 'Jun

                            ' For the hourly schedule, Check2 is the box Load captions "Hours
                            ' Summary", so its states select the summary pages.
                            printAHPTSUMMARYpages(iJan, iFeb, iMar, iApr, iMay, iJun)

                            Check2.Item(6).CheckState = iJun
                            Check2.Item(5).CheckState = iMay
                            Check2.Item(4).CheckState = iApr
                            Check2.Item(3).CheckState = iMar
                            Check2.Item(2).CheckState = iFeb
                            Check2.Item(1).CheckState = iJan

                            'Regular AnnualHourlyCalendars
                            Dim iJan2 As Integer = Check1.Item(1).CheckState 'Jan
                            Dim iFeb2 As Integer = Check1.Item(2).CheckState 'Feb
                            Dim iMar2 As Integer = Check1.Item(3).CheckState 'Mar
                            Dim iApr2 As Integer = Check1.Item(4).CheckState 'Apr
                            Dim iMay2 As Integer = Check1.Item(5).CheckState 'May
                            Dim iJun2 As Integer = Check1.Item(6).CheckState 'Jun
                            ' The same Check1 boxes that Check1_CheckStateChanged only lets stay
                            ' ticked when that child has a calendar selected.
                            printAHPTCalPages(iJan2, iFeb2, iMar2, iApr2, iMay2, iJun2)

                            Check1.Item(6).CheckState = iJun2
                            Check1.Item(5).CheckState = iMay2
                            Check1.Item(4).CheckState = iApr2
                            Check1.Item(3).CheckState = iMar2
                            Check1.Item(2).CheckState = iFeb2
                            Check1.Item(1).CheckState = iJan2

                            System.Windows.Forms.Application.DoEvents()

                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                            System.Windows.Forms.Application.DoEvents()

                            'Holiday Sheet
                            Dim lHoliday As Short = Check1.Item(7).CheckState
                            printAHHolidayPage(lHoliday)
                            Check1.Item(7).CheckState = lHoliday
                        End If

                    Case 1 'Cancel
                        Me.Close()

                    Case 2 ' Print Blank Schedule button
                        ' Load hides this button for the overnight schedule. Hourly uses its own
                        ' blank-page routine, and the regular schedule uses the other one.
                        If gbScheduleType = 3 Then printAHBlankPage() Else printBlankPage()

                End Select
        End Select
        ' When print-to-PDF was flagged, the printer name saved as TempPrinter is written back as
        ' PrinterName. If TempPrinter was never stored, the current device name is saved instead.
        If CheckPrintToPDF = "1" Then
            strPrinterName = Printer.DeviceName


            'Retrieve the actual (original default) printer
            strPrinterName = GetSetting(sVersion, "Preferences", "TempPrinter", strPrinterName)
            SaveSetting(sVersion, "Preferences", "PrinterName", strPrinterName)

        End If
        ' Cleared on every completed path, including cancel, so the next dialog starts without the
        ' PDF flag.
        SaveSetting(Get_sVersion(), "Preferences", "PrintToPDF", "0")

        System.Windows.Forms.Application.DoEvents()
        ' Close is called before the cursor reset, so the default cursor is restored afterwards.
        Me.Close()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()

        Exit Sub
' Error path: the error is logged, the user is told and the cursor is reset. The form stays open
' and the PrintToPDF flag keeps its value.
Print1_Click_Err:
        writeLogItem("Print Error in frmPrinting.command1_click - " & Err.Number & " - " & Err.Description, False)
        MsgBox("There was an error in printing, try it again." & vbNewLine & "if it still does not print then try using a different printer." & vbNewLine & "If nothing works then contact Alvotra Software - support@software.example", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Printer Error")

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()

        Exit Sub
    End Sub


    ''' <summary>
    ''' Builds the dialog from the open child documents, shows the schedule-specific controls and
    ''' sizes the form, then displays the stored printer name.
    ''' </summary>
    Private Sub frmPrinting_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Printer As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim PastLine As String
        Dim child As String
        Dim lPageOptgSetting As Integer

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        System.Windows.Forms.Application.DoEvents()

        Select Case gbScheduleType
            Case 1
                'Regular Schedule
                child = "nada"

                Dim MDIChildForm As frmPTMainForm

                ' Each document in the collection is typed as the child form class for the current
                ' schedule. Only children tagged "1" to "6" get a row.
                For Each MDIChildForm In MDIForm1.colDocuments

                    Select Case MDIChildForm.Tag

                        Case "1", "2", "3", "4", "5", "6"

                            ' The regular branch converts Tag with CShort. The other branches
                            ' index with the string Tag directly and rely on Option Strict Off to
                            ' convert it.
                            Label3.Item(CShort(MDIChildForm.Tag)).Text = MDIChildForm.Text
                            Label3.Item(CShort(MDIChildForm.Tag)).Visible = True
                            Check1.Item(CShort(MDIChildForm.Tag)).CheckState = System.Windows.Forms.CheckState.Unchecked
                            Check1.Item(CShort(MDIChildForm.Tag)).Visible = True
                            Check2.Item(CShort(MDIChildForm.Tag)).Visible = False
                            child = CStr(MDIChildForm.Tag)

                            ' child has just been set to the Tag, so the cover box is checked and
                            ' shown. giCoverForm ends as the Tag of the last matching child in
                            ' collection order; with children tagged "2" then "5" it ends as 5.
                            If child <> "nada" Then
                                giCoverForm = CShort(child)
                                Check1.Item(0).CheckState = System.Windows.Forms.CheckState.Checked
                                Check1.Item(0).Visible = True
                            Else
                                Check1.Item(0).Visible = False
                            End If

                    End Select

                Next MDIChildForm

            Case 2
                'Overnight
                child = "nada"

                Dim MDIChildForm As frmPTANNUALForm

                For Each MDIChildForm In MDIForm1.colDocuments

                    Select Case MDIChildForm.Tag

                        Case "1", "2", "3", "4", "5", "6"

                            Label3.Item(MDIChildForm.Tag).Text = MDIChildForm.Text
                            Label3.Item(MDIChildForm.Tag).Visible = True
                            Check1.Item(MDIChildForm.Tag).CheckState = System.Windows.Forms.CheckState.Unchecked
                            Check1.Item(MDIChildForm.Tag).Visible = True
                            Check2.Item(MDIChildForm.Tag).Visible = True
                            child = CStr(MDIChildForm.Tag)

                            If child <> "nada" Then
                                giCoverForm = CShort(child)
                                Check1.Item(0).CheckState = System.Windows.Forms.CheckState.Checked
                                Check1.Item(0).Visible = True
                            Else
                                Check1.Item(0).Visible = False
                            End If

                    End Select

                Next MDIChildForm

            Case 3
                'Hourly Schedule

                child = "nada"
                Dim MDIChildForm As frmHrlyAnnual

                For Each MDIChildForm In MDIForm1.colDocuments

                    Select Case MDIChildForm.Tag

                        Case "1", "2", "3", "4", "5", "6"

                            Label3.Item(MDIChildForm.Tag).Text = MDIChildForm.Text
                            Label3.Item(MDIChildForm.Tag).Visible = True
                            Check1.Item(MDIChildForm.Tag).CheckState = System.Windows.Forms.CheckState.Unchecked
                            Check1.Item(MDIChildForm.Tag).Visible = True
                            ' In the hourly schedule, the second box per child is re-captioned to
                            ' select the hours summary.
                            Check2.Item(MDIChildForm.Tag).Text = "Hours Summary"
                            Check2.Item(MDIChildForm.Tag).Visible = True
                            child = CStr(MDIChildForm.Tag)

                            If child <> "nada" Then
                                giCoverForm = CShort(child)
                                Check1.Item(0).CheckState = System.Windows.Forms.CheckState.Checked
                                Check1.Item(0).Visible = True
                            Else
                                Check1.Item(0).Visible = False
                            End If

                    End Select

                Next MDIChildForm

        End Select

        If gbScheduleType = 1 Then
            framePageOptions.Visible = False
            Command1.Item(2).Visible = True
            ' Heights are given in twips and converted to pixels. The overnight form is tallest
            ' (7175) because it also shows the page-options frame.
            Me.Height = VB6.TwipsToPixelsY(5460)
            Check1.Item(7).Visible = False
        ElseIf gbScheduleType = 2 Then
            framePageOptions.Visible = True
            Command1.Item(2).Visible = False
            ' The stored option defaults to 2 and is used directly as the Option1 index.
            ' Option1_CheckedChanged writes it back whenever the user picks another option.
            lPageOptgSetting = CInt(GetSetting(Get_sVersion(), "Preferences", "PrintPageOption", CStr(2)))
            Option1.Item(lPageOptgSetting).Checked = True
            Me.Height = VB6.TwipsToPixelsY(7175)
            Check1.Item(7).Visible = True
        ElseIf gbScheduleType = 3 Then
            framePageOptions.Visible = False
            Command1.Item(2).Visible = True
            Me.Height = VB6.TwipsToPixelsY(5560)
            Check1.Item(7).Visible = True
        End If

        PastLine = "0"
        PastLine = GetSetting(Get_sVersion(), "Preferences", "PrinterName", PastLine)
        ' "0" marks a missing setting, in which case the current printer's name is stored as
        ' PrinterName.
        If PastLine = "0" Then
            SaveSetting(Get_sVersion(), "Preferences", "PrinterName", Printer.DeviceName)
        End If
        'Ok, check the preferences
        Dim sPDFCheck As String
        sPDFCheck = GetSetting(Get_sVersion(), "Preferences", "PrintToPDF", "0")
        ' Called with the version key and an empty printer name before the stored PrinterName is
        ' read back for display.
        SetTempDefPrinter(Get_sVersion(), "")

        Dim start As Object
        start = VB.DateAndTime.Timer
        ' Waits about two seconds while pumping messages, before PrinterName is read for the
        ' label. Timer counts seconds since midnight.
        Do While VB.DateAndTime.Timer < start + 2
            System.Windows.Forms.Application.DoEvents()
        Loop

        ' The current device name is only the fallback when no PrinterName setting exists.
        PastLine = GetSetting(Get_sVersion(), "Preferences", "PrinterName", Printer.DeviceName)

        lblPrinterName.Text = PastLine

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        ' CheckedChanged fires for both the option being cleared and the one being set. Only the
        ' newly checked one saves its index, and the late-bound Checked works under Option Strict
        ' Off.
        If eventSender.Checked Then
            Dim Index As Short = Option1.GetIndex(eventSender)
            SVPrintOptionPref(Index)
        End If
    End Sub
End Class
