Option Strict Off
Option Explicit On

Partial Module ModPTC

    Public gRepaintOff As Boolean

    Public gbTemp As Boolean

    ''' <summary>
    ''' With no name, or an empty one, the user picks a file in the open dialog. Cancel sets gbTemp
    ''' True and skips loading. An invalid file shows an error and passes an empty name to
    ''' PTfilelistmanage.
    ''' </summary>
    Public Sub OpenPTfile(Optional ByRef FileName As String = "")
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim filenamestemp As String
        Dim mustdefault As Boolean

        Dim lcf, errormessage, lcap As String

        writeLogItem("OpenFile module with filename = " & FileName, False)
        lcf = Get_sVersion()
        lcap = Get_sFullVersionName()

        Dim Result As System.Windows.Forms.DialogResult

        ' A Nothing name and an empty name both lead to the dialog.
        If IsNothing(FileName) = True Or FileName = "" Then
            writeLogItem("Filename missing so using common dialog.", False)

ShowCommonDialog:
            'bring up common dialog allowing the user to select a file to load
            On Error GoTo OpenFileError

            'set the filter so only the correct file extension for the version of Accelerator they are running is visible for selection
            MDIForm1.CommonDialog1Open.Filter = "All Files (*.*)|*.*|" _
                & gsVersion & "PTM Files (*." & gsVersion & "8)|*." & gsVersion & "8"
            ' FilterIndex is 1-based, so 2 selects the version-specific entry, not All Files. For
            ' example, gsVersion "12" shows *.128.
            MDIForm1.CommonDialog1Open.FilterIndex = 2
            ' The start folder comes from the saved preference, with a fixed folder used when none
            ' is stored.
            MDIForm1.CommonDialog1Open.InitialDirectory = GetSetting(lcf, "Preferences", "Def_file_locs", "C:\Program files\Alvotra\support\")

            Result = MDIForm1.CommonDialog1Open.ShowDialog()

            errormessage = ErrorToString(Result)
            Select Case Result
                Case Windows.Forms.DialogResult.Cancel
                    ' Cancel jumps past loading, so gbDataChanged is then set only through the
                    ' Spawned preference.
                    gbTemp = True
                    GoTo StartOpeningExit
                Case Else
                    gbTemp = False
            End Select
            filenamestemp = MDIForm1.CommonDialog1Open.FileName
        Else
            filenamestemp = FileName
        End If
        writeLogItem("filename being opened is: " & filenamestemp, False)
        ' This is set before the load and is not cleared in this routine.
        gRepaintOff = True
        System.Windows.Forms.Application.DoEvents()
        If ok_to_get_file(filenamestemp) Then
            mustdefault = False
            ' mustdefault is reset to False first, so only a value set during the load is read
            ' below.
            getdatafromfile(filenamestemp, mustdefault)
            'check to see if the mustdefault variable was set to true - because the file format being loaded was older version and defaults loaded instead
            If mustdefault = True Then
                errormessage = "Because the file wasn't opened the values displayed are DEFAULT values only."
                Call MsgBox(errormessage, MsgBoxStyle.Exclamation, lcap & "File Not Opened")
                ' A defaults-only load skips the status bar, the file list, the menu and
                ' gbDataChanged.
                GoTo Exit_Open
            End If
            ' The child count is refreshed here; the print routines return early when it is zero.
            MDIForm1.GetNumberMDIChildren()
            ' Schedule types other than 1, 2 and 3 update no status bar.
            Select Case gbScheduleType
                Case 1 '= Accelerator
                    setStatusBarPercent()
                Case 2 ' = office vent
                    setOVStatusBarPercent()
                Case 3 ' = augmented heat/24 hour annual sch
                    setAHStatusBarPercent()
            End Select

            ' "DEFAULT." is 8 characters, so this 11-character test only matches when gsVersion is
            ' 2 characters long. For example, "12" gives "DEFAULT.128". On a match the defaults
            ' file is passed to PTfilelistmanage as an empty name.
            If UCase(Right(filenamestemp, 11)) = "DEFAULT." & gsVersion & "8" Then 'LATEST FILE
                filenamestemp = ""
            End If
            Dim userapplysetting As String
            userapplysetting = GetSetting(lcf, "Preferences", "ApplySettings", "False")
            'if the apply defaults setting in the user preferences form is true then:
            If userapplysetting = "True" Then
            End If
            PTfilelistmanage(filenamestemp, MDIForm1)
        Else
            ' An empty name that fails the check shows no message.
            If filenamestemp <> "" Then
                errormessage = "The file you have selected is not a valid " & lcap & " file." & Chr(13) & "Filename = " & filenamestemp & Chr(13)
                errormessage = errormessage & "The file will not be opened."
                Call MsgBox(errormessage, MsgBoxStyle.Critical, My.Application.Info.Title & " - ERROR - Open Existing File")
                PTfilelistmanage("", MDIForm1)
                mustdefault = True
            End If
        End If
        ' This is reached after a valid load or after the invalid-file message.
        gbDataChanged = True
        ' Type 3 leaves the menu item as it was.
        If gbScheduleType = 1 Then 'accelerator
            MDIForm1.mnuchangeYear.Visible = False
        ElseIf gbScheduleType = 2 Then
            MDIForm1.mnuchangeYear.Visible = True
        End If
Exit_Open:
' The cancel path and the defaults path share this exit, which restores the cursor.
StartOpeningExit:
        Dim lspawned As String
        ' The default CStr(False) is "False", so only a stored "True" marks the data changed.
        lspawned = GetSetting(CStr(Get_sVersion()), "Preferences", "Spawned", CStr(False))
        If lspawned = "True" Then
            gbDataChanged = True
        End If
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
OpenFileError:
        writeLogItem("OpenFileError - error - " & Err().Number & " - " & Err().Description, False)
        Call MsgBox("The file could not be opened." & Chr(13) & Err().Description, MsgBoxStyle.Critical, My.Application.Info.Title & " - ERROR - Open Existing File")
        gbTemp = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' This prints the fixed BlankPage area of one open schedule form without a header or footer.
    ''' It returns quietly when there are no children or no form is found.
    ''' </summary>
    Public Sub printBlankPage()

        Dim lnumber As Object
        Dim lcur As frmPTMainForm
        Dim lrp As Object
        Dim vshowprintdialog As Object

        Dim eventArgs As System.EventArgs

        If glNumChildren > 0 Then
            For Each lcur In MDIForm1.colDocuments
                If Not IsNothing(lcur) Then
                    Exit For
                End If
            Next
        Else
            Exit Sub
        End If
        If IsNothing(lcur) Then
            Exit Sub
        End If

        ' Repaint stays off while print settings change. The Combo1_SelectedIndexChanged call at
        ' the end redraws, and only then is repaint turned back on.
        lcur.DisplayF1Book.Repaint = False
        lrp = lcur.Combo1.SelectedIndex

        lcur.F1Book1.Selection = lcur.DisplayF1Book.DefinedName("BlankPage")

        vshowprintdialog = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowPrintDialog", CStr(1))
        ' The stored string is compared late-bound with CheckState.Checked (1). "1" or an unset
        ' value gives a preview; any other value prints straight away.
        If vshowprintdialog = System.Windows.Forms.CheckState.Checked Then
            lnumber = True
        Else
            lnumber = False
        End If
        ' "2" means landscape, and an unset preference also prints landscape.
        If GetSetting(CStr(Get_sVersion()), "Preferences", "PrintOrientation", CStr(2)) = CStr(2) Then 'landscape
            lcur.F1Book1.PrintLandscape = True
            writeLogItem("printBlankpage - print Landscape", False)
        Else
            lcur.F1Book1.PrintLandscape = False
            writeLogItem("printBlankpage - print Portrait", False)
        End If
        lcur.F1Book1.PrintHeader = ""
        lcur.F1Book1.PrintFooter = ""
        writeLogItem("printBlankpage -defining print range", False)
        ' This is a fixed 18-column by 42-row area on the Blank sheet.
        lcur.F1Book1.PrintArea = "Blank!$A$1:$R$42"
        writeLogItem("printBlankpage - setting print scale to fit", False)
        lcur.F1Book1.PrintScaleFitToPage = True
        lcur.F1Book1.PrintRowHeading = False
        lcur.F1Book1.PrintGridLines = False

        lcur.F1Book1.PrintColHeading = False

        System.Windows.Forms.Application.DoEvents()
        writeLogItem("printBlankpage - calling print routine", False)

        If lnumber Then
            'displays preview before actually sending to printer and includes print dialog screen to allow changing printers
            lcur.F1Book1.FilePrintPreview()
        Else
            lcur.F1Book1.FilePrint(False)
        End If

        ' eventArgs is never assigned, so Nothing is passed.
        lcur.Combo1_SelectedIndexChanged(lcur, eventArgs)
        lcur.DisplayF1Book.Repaint = True

    End Sub

    ''' <summary>
    ''' This is the same blank-page print for the hourly annual form type.
    ''' </summary>
    Public Sub printAHBlankPage()

        Dim lnumber As Object
        Dim lcur As frmHrlyAnnual
        Dim lrp As Object
        Dim vshowprintdialog As Object

        Dim eventArgs As System.EventArgs

        If glNumChildren > 0 Then
            For Each lcur In MDIForm1.colDocuments
                If Not IsNothing(lcur) Then
                    Exit For
                End If
            Next
        Else
            Exit Sub
        End If
        If IsNothing(lcur) Then
            Exit Sub
        End If

        lcur.DisplayF1Book.Repaint = False
        lrp = lcur.Combo1.SelectedIndex

        lcur.F1Book1.Selection = lcur.DisplayF1Book.DefinedName("BlankPage")

        vshowprintdialog = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowPrintDialog", CStr(1))
        If vshowprintdialog = System.Windows.Forms.CheckState.Checked Then
            lnumber = True
        Else
            lnumber = False
        End If
        If GetSetting(CStr(Get_sVersion()), "Preferences", "PrintOrientation", CStr(2)) = CStr(2) Then 'landscape
            lcur.F1Book1.PrintLandscape = True
            writeLogItem("printBlankpage - print Landscape", False)
        Else
            lcur.F1Book1.PrintLandscape = False
            writeLogItem("printBlankpage - print Portrait", False)
        End If
        lcur.F1Book1.PrintHeader = ""
        lcur.F1Book1.PrintFooter = ""
        writeLogItem("printBlankpage -defining print range", False)
        lcur.F1Book1.PrintArea = "Blank!$A$1:$R$42"
        writeLogItem("printBlankpage - setting print scale to fit", False)
        lcur.F1Book1.PrintScaleFitToPage = True
        lcur.F1Book1.PrintRowHeading = False
        lcur.F1Book1.PrintGridLines = False

        lcur.F1Book1.PrintColHeading = False

        System.Windows.Forms.Application.DoEvents()
        writeLogItem("printBlankpage - calling print routine", False)
        If lnumber Then
            'displays preview before actually sending to printer and includes print dialog screen to allow changing printers
            lcur.F1Book1.FilePrintPreview()
        Else
            lcur.F1Book1.FilePrint(False)
        End If

        lcur.Combo1_SelectedIndexChanged(lcur, eventArgs)
        lcur.DisplayF1Book.Repaint = True

    End Sub

    ''' <summary>
    ''' A flag of 1 prints the form whose Tag is that page number ("1" to "6"). Other values, and
    ''' forms with other tags, are skipped.
    ''' </summary>
    Public Sub printPTCpages(ByRef printPage1 As Short, ByRef printPage2 As Short, ByRef printPage3 As Short, ByRef printPage4 As Short, ByRef printPage5 As Short, ByRef printPage6 As Short)

        Dim lok_to_print As Boolean
        Dim lcur As frmPTMainForm

        Dim lgshownighttime As Boolean
        Dim vshowprintdialog As Object

        Dim lpageheader, lpagefooter As String
        Dim errnumber As Integer
        Dim vshownighttime As Integer
        Dim lcur_sheet As Long

        writeLogItem("printPTCpages", False)
        On Error GoTo PrintPageError
56501:
        ' lcur_sheet only marks progress here; the error handler does not read it.
        lcur_sheet = 1

        ' "0" adds "(Display OFF)" to the Sleeping label.
        vshownighttime = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowNightTime", CStr(1))

        lpageheader = GetSetting(CStr(Get_sVersion()), "Preferences", "PageHeader", "")
        lpagefooter = GetSetting(CStr(Get_sVersion()), "Preferences", "PageFooter", "")

56502:
        lcur_sheet = 2

        ' This default is "0", tested as non-zero, so an unset preference prints directly. The
        ' blank-page routines default to "1" and so preview when it is unset.
        vshowprintdialog = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowPrintDialog", CStr(0))
        ' lgshownighttime carries the preview-or-print choice here. Only vshownighttime drives the
        ' Sleeping label.
        If vshowprintdialog <> 0 Then
            'displays preview before actually sending to printer and includes
            '   print dialog screen to allow changing printers
            lgshownighttime = True
        Else
            lgshownighttime = False
        End If
56503:
        lcur_sheet = 3

        For Each lcur In MDIForm1.colDocuments

            Select Case lcur.Tag
                Case CStr(1)
                    If printPage1 = 1 Then lok_to_print = True
                    writeLogItem("printPTCpages - printing page 1", False)
                Case CStr(2)
                    If printPage2 = 1 Then lok_to_print = True
                    writeLogItem("printPTCpages - printing page 2", False)
                Case CStr(3)
                    If printPage3 = 1 Then lok_to_print = True
                    writeLogItem("printPTCpages - printing page 3", False)
                Case CStr(4)
                    If printPage4 = 1 Then lok_to_print = True
                    writeLogItem("printPTCpages - printing page 4", False)
                Case CStr(5)
                    If printPage5 = 1 Then lok_to_print = True
                    writeLogItem("printPTCpages - printing page 5", False)
                Case CStr(6)
                    If printPage6 = 1 Then lok_to_print = True
                    writeLogItem("printPTCpages - printing page 6", False)
            End Select
56504:
            lcur_sheet = 4
            If lok_to_print = True Then
                System.Windows.Forms.Application.DoEvents()
56505:
                ' Orientation is read again for every page, so all pages follow the current
                ' preference.
                If GetSetting(CStr(Get_sVersion()), "Preferences", "PrintOrientation", CStr(2)) = CStr(2) Then 'landscape
                    lcur.F1Book1.PrintLandscape = True
                    writeLogItem("printPTCpages - print Landscape", False)
                Else
                    lcur.F1Book1.PrintLandscape = False
                    writeLogItem("printPTCpages - print Portrait", False)
                End If
56506:
                lcur_sheet = 5

                lcur.F1Book1.PrintHeader = lpageheader
                lcur.F1Book1.PrintFooter = lpagefooter
                lcur.F1Book1.PrintColHeading = False
                lcur.F1Book1.PrintRowHeading = False
                lcur.F1Book1.PrintGridLines = False
                'both scaling options give the desired format, however they treat font sizes differently - one to one is
                ' only for true type fonts (the companys logo) looks best (font size 20) but the schedules are bigger
                ' the fit to page scale option makes everything readable but the logo is quite small.

                'this will center the schedule on the printed page horizontally
                lcur.F1Book1.PrintHCenter = True
                'i tried using a one to one scale but there are odd page breaks and the logo doesn't look good in most font sizes-
                ' 20 it's huge, other font sizes it's still small and blurry looking.
                lcur.F1Book1.PrintBottomMargin = 1 'value is in inches
                lcur.F1Book1.PrintTopMargin = 1 'value is in inches
                lcur.F1Book1.PrintLeftMargin = 1 'value is in inches
                lcur.F1Book1.PrintRightMargin = 1 'value is in inches
56507:
                writeLogItem("printPTCpages -writing child name to print range", False)
                ' Row 40, column 12 (column L) lies inside the A1:R46 print area. It is written
                ' just before printing and blanked again right after, so the child name appears
                ' only in the printed output.
                lcur.F1Book1.TextRC(40, 12) = "Child Name:  " & lcur.Text
56508:
                lcur_sheet = 6
                If vshownighttime = 0 Then
                    ' Row 41, column 5 keeps this text after printing.
                    lcur.F1Book1.TextRC(41, 5) = "Sleeping - (Display OFF)"
                Else
                    lcur.F1Book1.TextRC(41, 5) = "Sleeping"
                End If
56509:
                writeLogItem("printPTCpages -defining print range", False)
                ' No sheet name is given, so the area applies to the book's current sheet.
                lcur.F1Book1.PrintArea = "$A$1:$R$46"
56511:
                writeLogItem("printPTCpages - setting print scale to fit", False)
                lcur.F1Book1.SetPrintScale(400, True, 1, 1)
56512:
                lcur_sheet = 7
                writeLogItem("printPTCpages - calling print routine", False)
                System.Windows.Forms.Application.DoEvents()
                If lgshownighttime = True Then
                    'displays preview before actually sending to printer and includes print dialog screen to allow changing printers
                    lcur.F1Book1.FilePrintPreview()
                Else
                    lcur.F1Book1.FilePrint(False)
                End If
56513:
                'waits to check if the box is checked before deciding
                '   if the print was cancelled or not

                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()

                'code moved because printarea defined
                '   when printing a blank page is after page is printed now
                lcur.F1Book1.TextRC(40, 12) = ""

            End If
56515:
            lcur_sheet = 8
            ' lok_to_print must be cleared at the end of every pass. Otherwise a page selected for
            ' printing would also print the next form, whatever its flag.
            lok_to_print = False
        Next
56516:
        lcur_sheet = 9
        writeLogItem("printPTCpages -complete", False)
        System.Windows.Forms.Application.DoEvents()
        Exit Sub

' Any error ends the whole loop, so the pages after the failing one are not printed. Error 20023,
' the user's cancel, ends it without a message.
PrintPageError:
        errnumber = Err().Number
        writeLogItem("PrintPTCPages Error - code = " & errnumber & " - Description = " & Err().Description, False)
        If Not IsNothing(lcur) Then lcur.F1Book1.TextRC(40, 12) = ""
        Select Case Err().Number
            Case 20023 'cancelvalue prop = true and user presses cancel
            Case 20024
                MsgBox("Unable to Initialize Printer", MsgBoxStyle.Critical, "Printer Error")
        End Select

    End Sub

    ''' <summary>
    ''' These are the calendar pages of each selected hourly annual form. Each form is printed from
    ''' sheet 1 and then returned to the sheet it showed.
    ''' </summary>
    Public Sub printAHPTCalPages(ByRef printPage1 As Short, ByRef printPage2 As Short, ByRef printPage3 As Short, ByRef printPage4 As Short, ByRef printPage5 As Short, ByRef printPage6 As Short)

        Dim lok_to_print As Boolean
        Dim lcur As frmHrlyAnnual

        Dim lgshownighttime As Boolean
        Dim vshowprintdialog As Object

        Dim lpageheader, lpagefooter As String
        Dim errnumber As Integer
        Dim vshownighttime As Integer
        Dim lcur_sheet As Integer

        writeLogItem("printAHPTCalPages", False)
        On Error GoTo PrintPageError
78301:
        vshownighttime = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowNightTime", CStr(1))

        lpageheader = GetSetting(CStr(Get_sVersion()), "Preferences", "PageHeader", "")
        lpagefooter = GetSetting(CStr(Get_sVersion()), "Preferences", "PageFooter", "")

78302:

        vshowprintdialog = GetSetting(CStr(Get_sVersion()), "Preferences", "ShowPrintDialog", CStr(0))
        If vshowprintdialog <> 0 Then
            'displays preview before actually sending to printer and includes
            '   print dialog screen to allow changing printers
            lgshownighttime = True
        Else
            lgshownighttime = False
        End If
78303:

        For Each lcur In MDIForm1.colDocuments

            Select Case lcur.Tag
                Case CStr(1)
                    If printPage1 = 1 Then lok_to_print = True
                    writeLogItem("printAHPTCalPages - printing page 1", False)
                Case CStr(2)
                    If printPage2 = 1 Then lok_to_print = True
                    writeLogItem("printAHPTCalPages - printing page 2", False)
                Case CStr(3)
                    If printPage3 = 1 Then lok_to_print = True
                    writeLogItem("printAHPTCalPages - printing page 3", False)
                Case CStr(4)
                    If printPage4 = 1 Then lok_to_print = True
                    writeLogItem("printAHPTCalPages - printing page 4", False)
                Case CStr(5)
                    If printPage5 = 1 Then lok_to_print = True
                    writeLogItem("printAHPTCalPages - printing page 5", False)
                Case CStr(6)
                    If printPage6 = 1 Then lok_to_print = True
                    writeLogItem("printAHPTCalPages - printing page 6", False)
            End Select
78304:
            ' The current sheet is saved before switching to sheet 1 so that it can be put back
            ' after this form and in the error handler. This read must stay ahead of the switch.
            lcur_sheet = lcur.F1Book1.Sheet
            lcur.F1Book1.Sheet = 1
            If lok_to_print = True Then
                ' This is called only for the forms being printed.
                ResetAHColorOfAllCells(lcur, True)
                System.Windows.Forms.Application.DoEvents()
78305:
                If GetSetting(CStr(Get_sVersion()), "Preferences", "PrintOrientation", CStr(1)) = CStr(1) Then
                    'Portrait for the calendar page only - even though this is specified in the preferences, it
                    'is identified as not a user changeable variable(from AH
                    lcur.F1Book1.PrintLandscape = False
                    writeLogItem("printAHPTCalPages - print Portrait", False)
                Else
                    lcur.F1Book1.PrintLandscape = False
                    writeLogItem("printAHPTCalPages - print Portrait", False)
                End If
                lcur.F1Book1.PrintHeader = lpageheader
                lcur.F1Book1.PrintFooter = lpagefooter
                lcur.F1Book1.PrintColHeading = False
                lcur.F1Book1.PrintRowHeading = False
                lcur.F1Book1.PrintGridLines = False
                'both scaling options give the desired format, however they treat font sizes differently - one to one is
                'only for true type fonts (the companys logo) looks best (font size 20) but the schedules are bigger
                'the fit to page scale option makes everything readable but the logo is quite small.

                'this will center the schedule on the printed page horizontally
                lcur.F1Book1.PrintHCenter = True
                'i tried using a one to one scale but there are odd page breaks and the logo doesn't look good in most font sizes-
                lcur.F1Book1.PrintBottomMargin = 0.75 'value is in inches
                lcur.F1Book1.PrintTopMargin = 0.75 'value is in inches
                lcur.F1Book1.PrintLeftMargin = 0.75 'value is in inches
                lcur.F1Book1.PrintRightMargin = 0.75 'value is in inches
78307:
                writeLogItem("printAHPTCalPages -defining print range", False)
                ' The area comes from AHSetCalendarPages for this form rather than being a fixed
                ' range.
                lcur.F1Book1.PrintArea = AHSetCalendarPages(lcur)
78308:
                writeLogItem("printAHPTCalPages - setting print scale to fit", False)
                ' The scale is set to 400, then fit-to-page is turned on.
                lcur.F1Book1.PrintScale = 400
                lcur.F1Book1.PrintScaleFitToPage = True
78309:
                writeLogItem("printAHPTCalPages - calling print routine", False)
                System.Windows.Forms.Application.DoEvents()
                If lgshownighttime = True Then
                    'displays preview before actually sending to printer and includes print dialog screen to allow changing printers
                    lcur.F1Book1.FilePrintPreview()
                Else
                    lcur.F1Book1.FilePrint(False)
                End If
78310:
                'waits to check if the box is checked before deciding
                '   if the print was cancelled or not

                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()
                'code moved because printarea defined
                '   when printing a blank page is after page is printed now
                lcur.F1Book1.TextRC(40, 12) = ""

            End If
            lcur.F1Book1.Sheet = lcur_sheet
            lok_to_print = False
        Next

        writeLogItem("printAHPTCalPages -complete", False)
        System.Windows.Forms.Application.DoEvents()
        Exit Sub

PrintPageError:
        errnumber = Err().Number
        writeLogItem("printAHPTCalPages Error - code = " & errnumber & " - Description = " & Err().Description, False)
        Select Case Err().Number
            Case 20023 'cancelvalue prop = true and user presses cancel
            Case 20024
                MsgBox("Unable to Initialize Printer", MsgBoxStyle.Critical, "Printer Error")
            ' Any other error restores the saved sheet and ends the print run.
            Case Else
                lcur.F1Book1.Sheet = lcur_sheet
                Exit Sub
        End Select
    End Sub

End Module
