' Starts the program and handles its file entry paths. Main checks the installation certificate,
' handles time-based and evaluation installs, opens a file or imports children named on the
' command line, sets up the MDI window and then runs it as the message loop. ImportFromCSC reads
' up to six children from a child support file and creates a form for each, LoadEvalFile opens the
' fixed evaluation data file, loadCaseNotes writes a child summary text file, and ok_to_get_file
' checks a recent file before it is opened. They share module-level state such as gsInstallType,
' gbScheduleType and glNumChildren.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


Partial Module ModPTC

    Public gbExiting As Boolean
    ''' <summary>
    ''' Read by Main right after the modal time-based dialog closes; when True, Main ends the
    ''' program at once.
    ''' </summary>
    Public gbCloseTheAPP As Boolean

    ''' <summary>
    ''' Main resets this to False just before the MDI window starts running.
    ''' </summary>
    Public gbREMOVECHILD As Boolean
    ''' <summary>
    ''' Declared Boolean despite its prefix; Main sets it to True on every start.
    ''' </summary>
    Public gsUSEOTHERNAME As Boolean
    Public gsVersion As String
    ''' <summary>
    ''' Compared against cTIMEBASEDINSTALL and cEVALUATIONINSTALL to pick the startup path, the menu
    ''' set and whether the command line is used.
    ''' </summary>
    Public gsInstallType As String
    Public Const gcPARENTINGTIME As String = "PT"
    Public Const cTIMEBASEDINSTALL As String = "TIMEBASED"
    Public Const cEVALUATIONINSTALL As String = "EVALUATION"
    ''' <summary>
    ''' Set in Main from the GenLogFile preference: True only when that value is exactly "1".
    ''' </summary>
    Public glGenLogFile As Boolean


    ''' <summary>
    ''' Main sets this to 3 just before the startup dialogs are shown.
    ''' </summary>
    Public giAppTab As Short

    ''' <summary>
    ''' Imports children from a child support file into six slots. Each slot that GetChildCSCData
    ''' reports as valid gets a child form through CreateChildFromInput, and the schedule type is
    ''' forced to day-of-week. At most one of the two error boxes appears: a missing file jumps
    ''' straight to NO_GCF with bFileMissing True, while a file with no valid child shows its own
    ''' box and clears the flag.
    ''' </summary>
    Public Sub ImportFromCSC(ByRef fName As String)
        Dim bCreateFlag As Object
        Dim lCtr As Object
        Dim bFileMissing As Object
        Dim bIsValid As Boolean
        Dim sLast As String
        Dim sFirst As String
        Dim baExists(6) As Boolean
        Dim aryDummy(0, 0) As Object
        Dim oDirResult As Object
        writeLogItem("ImportFromCSC module with filename = " & fName, False)

        bFileMissing = False
        ' Dir returns an empty string when no file matches, so the whole import is skipped.
        oDirResult = VB.Dir(fName)
        If oDirResult = "" Then
            bFileMissing = True
            GoTo NO_GCF
        End If

        ' baExists has indexes 0 to 6, but only 1 to 6 are used, one per child slot.
        For lCtr = 1 To 6
            baExists(lCtr) = False
        Next

        bCreateFlag = False
        ' Imported children are 2-week children: the labels and names File > New gives that kind.
        gsDADLABEL.Value = "F"
        gsMOMLABEL.Value = "M"
        gsMOMNAME.Value = "Mother"
        gsDADNAME.Value = "Father"
        Dim i As Short
        For i = 1 To 6
            GetChildCSCData(fName, i, bIsValid, sLast, sFirst)
            If bIsValid = True Then
                baExists(i) = True

                CreateChildFromInput(i, sLast, sFirst, bCreateFlag, aryDummy)
                ' Any successful import leaves the schedule type set to day-of-week.
                gbScheduleType = gbSchedByDayofWeek
                ' Lets the new child form paint before the next slot is read.
                System.Windows.Forms.Application.DoEvents()
            End If
        Next

        ' Counts the valid slots, so if only slots 1 and 3 are valid, glNumChildren ends at 2.
        glNumChildren = 0
        For lCtr = 1 To 6
            If baExists(lCtr) = True Then
                glNumChildren = glNumChildren + 1
            End If
        Next
        If glNumChildren <> 0 Then
            gbDataChanged = True
            ' A new family, as File > New makes one: the first Save asks for a file name.
            SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")
        Else
            MsgBox("The file " & fName & vbCrLf & "does not contain any children or the file is not a valid Chid Support file." & vbCrLf & "Import Failed", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.Title & " - Import ERROR")
            ' Cleared so the "missing file" box below does not appear on top of the box just
            ' shown.
            bFileMissing = False
        End If

NO_GCF:

        If bFileMissing Then
            MsgBox("The file " & fName & vbCrLf & "is either missing or the file is not a valid Chid Support file." & vbCrLf & "Import Failed", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.Title & " - Import ERROR")
        End If

    End Sub

    ''' <summary>
    ''' Writes a plain-text summary with one line per open child document: its caption and the text
    ''' of its age bracket combo. gbScheduleType decides which form class the documents are read as,
    ''' and numbering starts at 1. Output mode replaces any existing file of that name.
    ''' </summary>
    Sub loadCaseNotes(ByVal sFilename As String)
        Dim FreeFileNum As Integer
        Dim ptMain As frmPTMainForm
        Dim ptAnnual As frmPTANNUALForm
        Dim ptHourly As frmHrlyAnnual
        Dim t As String
        Dim i As Short = 1

        t = "ParentingTime® - Case notes" & vbCrLf & "==========================="

        Select Case gbScheduleType
            Case gbSchedByDayofWeek
                For Each ptMain In MDIForm1.colDocuments
                    t = t & vbCrLf & " * Child " & i & " : " & ptMain.Text & " - age bracket : " & ptMain.Combo1.Text & vbCrLf
                    i = i + 1
                Next
            Case gbScheduleAnnual
                For Each ptAnnual In MDIForm1.colDocuments
                    t = t & vbCrLf & " * Child " & i & " : " & ptAnnual.Text & " - age bracket : " & ptAnnual.Combo1.Text & vbCrLf
                    i = i + 1
                Next
            Case gbScheduleHourly
                For Each ptHourly In MDIForm1.colDocuments
                    t = t & vbCrLf & " * Child " & i & " : " & ptHourly.Text & " - age bracket : " & ptHourly.Combo1.Text & vbCrLf
                    i = i + 1
                Next
        End Select

        t = t & "------------------------------"

        ' FreeFile returns an unused file number, so this does not clash with other open files.
        FreeFileNum = FreeFile
        FileOpen(FreeFileNum, sFilename, OpenMode.Output)
        PrintLine(FreeFileNum, t)
        FileClose(FreeFileNum)

    End Sub

    ''' <summary>
    ''' Opens the evaluation data file from the default file location saved in the registry. If the
    ''' file is not there, it only logs and warns, and no family is loaded.
    ''' </summary>
    Sub LoadEvalFile()
        Dim sStandardFilelocation As String
        Dim sEvalFileName As String
        Dim sBlah As String

        writeLogItem("LoadEvalFile", False)
        'Now load the Evaluation file

        sStandardFilelocation = GetSetting(Get_sVersion(), "Preferences", "Def_File_locs", "C:/program files/vendor/support/")
        sEvalFileName = "evaluation.pt8"
        sBlah = VB.Dir(sStandardFilelocation & sEvalFileName)
        If sBlah <> "" Then
            writeLogItem("LoadEvalFile - getting std eval file", False)
            OpenPTfile(sStandardFilelocation & sEvalFileName)
        Else
            writeLogItem("LoadEvalFile - eval file not found", False)
            MsgBox("The Trial version data file was not found and the Trial program is not fully enabled." & vbCrLf & "Contact Vendor Software to obtain a Trial version data file.")
        End If

    End Sub

    ''' <summary>
    ''' Entry point. The startup steps run in order, and Application.Run at the end blocks until the
    ''' MDI form closes. ITempCtr goes up after each stage and is included in the fatal error
    ''' message, so a failure can be traced to a stage.
    ''' </summary>
    Public Sub Main()


        Dim sMsg As Object
        ' After the error box is shown, Resume Next continues with the statement after the one
        ' that failed, so startup goes on.
        On Error GoTo ErrorHandler
        Dim ITempCtr As Object
        ITempCtr = 1
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim bIsEvaluationVersion As Boolean
        Dim bFirstEntry As Boolean
        Dim sMsgString As String
        Dim iAnswer As Object
        Dim sAppTitle As String
        Dim bAutoOpen As Object
        Dim bShowOpenOption As Boolean
        Dim sReg_Section_Name As String
        Dim sCMDLinefNAME As String
        bFirstEntry = True

        gsVersion = gcPARENTINGTIME '"PT"
        sReg_Section_Name = Get_sVersion()
        sAppTitle = Get_sFullVersionName()

        If GetSetting(sReg_Section_Name, "Preferences", "GenLogFile", "0") = "1" Then
            glGenLogFile = True
        Else
            glGenLogFile = False
        End If

        gbExiting = False   'Are we exiting the app?
        Dim ptcform As frmPTMainForm
        Dim ptpform As frmPTANNUALForm
        Dim pthform As frmHrlyAnnual
        Dim frmMDI As MDIForm1

        writeLogItem("Starting ParentingTime", True)

        WriteRegistrytoLog()
        System.Windows.Forms.Application.DoEvents()
        ITempCtr = ITempCtr + 1
        ' The first-time dialog is shown only when NoOneTime is "1" (its default) and AtrnyName is
        ' not saved, which is when GetSetting returns the given default.
        If GetBSSetting(sReg_Section_Name, "Preferences", "NoOneTime", "1") = "1" Then
            If GetSetting(sReg_Section_Name, "Preferences", "AtrnyName", "99gt") = "99gt" Then
                bAutoOpen = True
            Else
                bAutoOpen = False
            End If
        Else
            bAutoOpen = False
        End If

' Main returns here after the time-based dialog changes the install to a type that is neither
' time-based nor evaluation, so the certificate is checked again.
ChkCert:

        DetermineRegistrationStatus()
        Dim certStat As Integer
        Dim d As Date
        Dim tModDate As Object
        certStat = -1
        sMsg = ""
        ' When chkInstallCert fails, every status ends the program: -1 and unknown codes show the
        ' reinstall message first, while 0 and 2 end silently. When it succeeds, only codes 0 to 6
        ' are accepted.
        If Not chkInstallCert(certStat, d) Then
            Select Case certStat
                Case -1
                    sMsgString = "This installation was incorrectly installed or the installation was somehow damaged." & Chr(13)
                    sMsgString = sMsgString & "Reinstall the software from our website www.vendorsoftware.example to fix the problem." & Chr(13) & Chr(13)
                    sMsgString = sMsgString & "If you have reinstalled the software and still get this message" & Chr(13)
                    sMsgString = sMsgString & "contact technical support at support@vendorsoftware.example."
                    iAnswer = MsgBox(sMsgString, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxHelp, sAppTitle & " - Installation Problem")
                    End
                Case 0
                    End
                Case 2
                    End
                Case Else
                    sMsgString = "This installation was incorrectly installed or the installation was somehow damaged." & Chr(13)
                    sMsgString = sMsgString & "Reinstall the software from our website www.vendorsoftware.example to fix the problem." & Chr(13) & Chr(13)
                    sMsgString = sMsgString & "If you have reinstalled the software and still get this message" & Chr(13)
                    sMsgString = sMsgString & "contact technical support at support@vendorsoftware.example."
                    iAnswer = MsgBox(sMsgString, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxHelp, sAppTitle & " - Installation Problem")
                    End

            End Select
        Else

            Select Case certStat
                Case 0, 1, 2, 3, 4, 5, 6

                Case Else
                    sMsgString = "This installation was incorrectly installed or the installation was somehow damaged." & Chr(13)
                    sMsgString = sMsgString & "Reinstall the software from our website www.vendorsoftware.example to fix the problem." & Chr(13) & Chr(13)
                    sMsgString = sMsgString & "If you have reinstalled the software and still get this message" & Chr(13)
                    sMsgString = sMsgString & "contact technical support at support@vendorsoftware.example."
                    iAnswer = MsgBox(sMsgString, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxHelp, sAppTitle & " - Installation Problem")

                    End
            End Select

        End If
        ITempCtr = ITempCtr + 1
        SaveSetting(sReg_Section_Name, "Preferences", "LastAccess", Today)
        tModDate = "#12/31/20" & GCSVERSIONYEAR & "#"
        Dim tModDateCHKNEXTYR As Object
        ' Builds date-literal text for January 1 of the year after the one formed from
        ' GCSVERSIONYEAR; the expiry warning below compares today against it.
        tModDateCHKNEXTYR = "#1/1/20" & (CLng(GCSVERSIONYEAR) + 1) & CStr("#")

        Dim showsplash As Object
        showsplash = GetSetting(Get_sVersion(), "Preferences", "ShowSplash", 1)
        ' The splash stays up for TimeCountDown(3) and then closes. It is skipped when ShowSplash
        ' is anything other than "1".
        If GetSetting(Get_sVersion(), "Preferences", "ShowSplash", 1) = CStr(1) Then
            writeLogItem("Showing Splash Screen", False)
            frmSplash.Show()
            System.Windows.Forms.Application.DoEvents()
            TimeCountDown(3)
            frmSplash.Close()
        End If
        'is this the evaluation version?
        ITempCtr = ITempCtr + 1
        gsUSEOTHERNAME = True
        ' bFirstEntry is cleared before the jump back, so this dialog appears at most once per
        ' start.
        If (gsInstallType = cTIMEBASEDINSTALL Or gsInstallType = cEVALUATIONINSTALL) And bFirstEntry = True Then
            gbCloseTheAPP = False
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Shown modally (style 1), so execution waits here until the dialog closes.
            VB6.ShowForm(frmTIMEBASED, 1)
            If gbCloseTheAPP Then
                End
            End If
            If gsInstallType <> cTIMEBASEDINSTALL And gsInstallType <> cEVALUATIONINSTALL Then
                bFirstEntry = False
                GoTo ChkCert

            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
        End If

        ShowFeatureWarning()

        ' Evaluation installs ignore the command line and always load the evaluation file.
        If gsInstallType <> cEVALUATIONINSTALL Then
            Dim x As Object
            x = GetCommandLine(1)
            ' UBound greater than 0 means an argument exists at index 1.
            If UBound(x) > 0 Then
                writeLogItem("SCommand Line Arg = " & x(1), False)

                If VB.Left(x(1), 3) = "/I=" Then
                    writeLogItem("Importing CSC file", False)
                    ' Strips the "/I=" prefix: "/I=C:\a.csc" imports "C:\a.csc".
                    ImportFromCSC(VB.Right(x(1), Len(x(1)) - 3))
                Else
                    sCMDLinefNAME = x(1)
                    If VB.Left(sCMDLinefNAME, 1) = Chr(34) And VB.Right(sCMDLinefNAME, 1) = Chr(34) Then
                        ' Removes surrounding double quotes: a 9-character value such as "a b.pt8"
                        ' with its quotes becomes the 7 characters a b.pt8.
                        sCMDLinefNAME = Mid(sCMDLinefNAME, 2, Len(sCMDLinefNAME) - 2)
                    End If
                    writeLogItem("Opening File" & sCMDLinefNAME, False)
                    OpenPTfile(sCMDLinefNAME)

                End If
            Else
                ' With no argument, the family is cleared and the open-options dialog is shown
                ' later, once the MDI form is up.
                bShowOpenOption = True

                glNumChildren = 0
                gbChild1Exist = False

                gbChild2Exist = False

                gbChild3Exist = False

                gbChild4Exist = False

                gbChild5Exist = False

                gbChild6Exist = False

            End If
        Else
            LoadEvalFile()

        End If

        ITempCtr = ITempCtr + 1

        frmMDI = MDIForm1

        frmMDI.StatusBar1.Tag = 0
        If gsInstallType = cEVALUATIONINSTALL Then
            bIsEvaluationVersion = True
            writeLogItem("Loading the Evaluation settings", False)
            SetEvaluationVersion((True))
        Else
            bIsEvaluationVersion = False
            writeLogItem("Loading the non-Evaluation settings", False)
            SetEvaluationVersion((False))
        End If
        ITempCtr = ITempCtr + 1
        DetermineLastUpdate(False, frmMDI, False)
        ITempCtr = ITempCtr + 1
        Dim dtToday As Object
        dtToday = Today
        ' The expiry warning does not stop the program; startup continues after the help is shown.
        If dtToday > tModDateCHKNEXTYR Then
            sMsgString = "Your " & Get_sVersion() & " subscription has exipred." & Chr(13) & Chr(13)
            sMsgString = sMsgString & "A program UPDATE is needed." & Chr(13)
            sMsgString = sMsgString & "Click OK to continue" & Chr(13)

            iAnswer = MsgBox(sMsgString, MsgBoxStyle.Exclamation, "WARNING - Your " & Get_sVersion() & " subscription has expired")
            ShowVersionWarningHelp()


        End If
        ITempCtr = ITempCtr + 1
        writeLogItem("Showing MDI Form", False)
        MDIForm1.Show()

        'the MDI app is open, now display any other forms to the user
        Dim ITempMode As Object
        ITempMode = GetSetting(Get_sVersion(), "Preferences", "Spawned", "False")
        writeLogItem("ITempMode = " & ITempMode, False)
        ' When the Spawned preference is "True", licensed installs get the export button, text box
        ' and menu. Evaluation installs only get a notice.
        If ITempMode = "True" And gsInstallType <> cEVALUATIONINSTALL Then
            writeLogItem("Being Spawned by KS CSC- setting toolbar buttons", False)
            frmMDI.Toolbar1.Buttons("Export").Visible = True
            frmMDI.Text1.Visible = True
            frmMDI.mnuExport.Visible = True
            MsgBox("Enter your family schedule information. When finished SAVE your work." & vbCrLf & "Then click on the toolbar button for the Child Support Calculator and the parental percentages will be" & vbCrLf & "automatically transferred into the Child Support Calculator", vbInformation, "ParentingTime® suggested amount")
        Else
            If ITempMode = "True" And gsInstallType = cEVALUATIONINSTALL Then
                MsgBox("This is a Trial Version of the ParentingTime® Calculator." & vbCrLf & "Only licensed versions of ParentingTime® can transfer data to the Child Support Calculator.", vbInformation, "ParentingTime® suggested amount")
            End If
        End If


        'now turn on the help
        Dim apppath As Object
        Dim helpfile As Object
        apppath = GetAppPath()
        ' The help file is named after the registry section with "w.chm" appended, in the
        ' application folder.
        helpfile = apppath & sReg_Section_Name & "w.chm"
        ITempCtr = ITempCtr + 1
        frmMDI.HelpProvider1.HelpNamespace = helpfile

        writeLogItem("BuildNumber: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision, False)
        ITempCtr = ITempCtr + 1
        giAppTab = 3
        System.Windows.Forms.Cursor.Current = Cursors.Default
        If bIsEvaluationVersion Then
            frmEvaluation.ShowDialog()

        Else
            If bAutoOpen Then
                frmFirstTime.ShowDialog()

            End If
        End If
        ITempCtr = ITempCtr + 1
        If gsInstallType = cTIMEBASEDINSTALL Then
            frmMDI.mnuTransferLicense.Visible = False
        End If
        ITempCtr = ITempCtr + 1


        writeLogItem("Check to display what's new", False)
        ' Resets the first-run update flag to "0" on every start.
        SaveSetting(Get_sVersion(), "Preferences", "1STRUNUPDATE", "0")

        If bShowOpenOption Then
            frmOpenOption.ShowDialog()
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            ' Recounts the MDI children after the open-options dialog, which may have opened or
            ' created a family.
            frmMDI.GetNumberMDIChildren()
        End If

        ITempCtr = ITempCtr + 1
        gbCANCEL = False
        gbREMOVECHILD = False
        ITempCtr = ITempCtr + 1
        SetEngRegSetting()


        'set the printer options:
        SaveDefaultPrinterInRegistry(sReg_Section_Name)
        SetGlobalAutoSaveVars(sReg_Section_Name)
        SetPDFEnabled()
        SetPDFPrintIcon()


        ' Only the annual and hourly schedules recount MDI children here; the loops themselves are
        ' empty.
        Select Case gbScheduleType
            Case gbSchedByDayofWeek
                For Each ptcform In frmMDI.colDocuments
                    'doesn't appear to do anything
                Next
            Case gbScheduleAnnual
                frmMDI.GetNumberMDIChildren()
                For Each ptpform In frmMDI.colDocuments
                    'doesn't appear to do anything
                Next
            Case gbScheduleHourly
                frmMDI.GetNumberMDIChildren()
                For Each pthform In frmMDI.colDocuments
                    'doesn't appear to do anything
                Next
        End Select

        writeLogItem("Program Main complete", False)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        System.Windows.Forms.Application.Run(frmMDI)
        ' Exits before the handler, so a normal shutdown shows no error box.
        Exit Sub
ErrorHandler:
        sMsgString = "Error occured in Main - error #" & Err().Number & " - Desc = " & Err().Description & "- lTrack=" & ITempCtr
        System.Windows.Forms.Cursor.Current = Cursors.Default
        writeLogItem(sMsgString, False)
        MsgBox("A Fatal error occured. Call Vendor Software with the following information:" & vbCrLf & sMsgString, MsgBoxStyle.Critical, "Fatal Error")
        Resume Next

    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and checkversion accepts it; otherwise it returns
    ''' False. The value is set to False first, so an error raised inside checkversion also yields
    ''' False. Both the normal path and the error path fall through to the log line, so the result
    ''' is logged every time.
    ''' </summary>
    Function ok_to_get_file(ByRef recentfilename As String) As Object
        writeLogItem("ok_to_get_file", False)
        On Error GoTo ErrorHandler

        ok_to_get_file = False

        If VB.Dir(recentfilename) <> "" Then
            If checkversion(recentfilename) Then
                ok_to_get_file = True
            Else
                ok_to_get_file = False
            End If
        Else
            ok_to_get_file = False
        End If
ErrorHandler:

        writeLogItem("ok_to_get_file Module - return value = " & ok_to_get_file, False)
    End Function

End Module
