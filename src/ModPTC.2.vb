' Manages the child schedule windows inside the main MDI window, along with a few checks that
' support them. AddChildForm asks for a name and birth date and makes sure the per-version folder
' under the user's application data holds six data files copied from the install folder. It then
' takes the slot from 1 to 6 returned by FindFirstUnusedChild and builds a frmPTMainForm bound to
' that slot's file. The public flags below are shared state: the routines here set them, and other
' code reads them. checkSameChildName looks for a duplicate caption, checkversion judges a saved
' file by its version field, ChkDrvSerNum pads a short serial string, and CloneChild copies one
' child's grid into another and recolors it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.IO
Imports System.IO.File
Imports System.Math
Imports ADODB
Imports Ionic.Zip
Imports System.Reflection
Imports RestSharp
Imports System.Net.Mail
Imports System.Windows.Forms
Imports PT.functions
Imports PT.PTTasxProcessor


Partial Module ModPTC
    ''' <summary>
    ''' Module-wide workbook control reference; nothing in this file assigns or reads it, since each
    ''' child form uses its own F1Book1.
    ''' </summary>
    Public F1Book1 As AxVCF150.AxF1Book
    ''' <summary>
    ''' Count of open children. AddChildForm refuses to add a seventh when this reaches 6, and it
    ''' increments the count before choosing a slot.
    ''' </summary>
    Public glNumChildren As Short
    ''' <summary>
    ''' One flag per slot, 1 to 6. AddChildForm sets the flag for the slot it fills, just after
    ''' hiding that form's F1Book1 and before loading the file.
    ''' </summary>
    Public gbChild1Exist As Boolean
    Public gbChild2Exist As Boolean
    Public gbChild3Exist As Boolean
    Public gbChild4Exist As Boolean
    Public gbChild5Exist As Boolean
    Public gbChild6Exist As Boolean
    ''' <summary>
    ''' Set to True after a child is added or cloned, so the family counts as modified.
    ''' </summary>
    Public gbDataChanged As Boolean
    ''' <summary>
    ''' Chooses which form type checkSameChildName expects in MDIForm1.colDocuments: 1, 2 or 3. Any
    ''' other value makes that check return False.
    ''' </summary>
    Public gbScheduleType As Short
    ''' <summary>
    ''' Two-digit year prefix that checkversion accepts as a current version, alongside the literal
    ''' years listed there.
    ''' </summary>
    Public Const GCSVERSIONYEAR As String = "25"
    ''' <summary>
    ''' AddChildForm only ever sets this to True, when the dialog comes back with an empty name. It
    ''' never clears it.
    ''' </summary>
    Public gbCANCEL As Boolean
    ''' <summary>
    ''' True only while AddChildForm is constructing the new child form, so the form's load code can
    ''' tell it is being built for a fresh add.
    ''' </summary>
    Public gbINITIALFORMLOAD As Boolean

    ''' <summary>
    ''' Adds one child window. It stops early with iRetCode still 0 if six children already exist or
    ''' the name is left empty. Otherwise it opens a form in the slot FindFirstUnusedChild returns
    ''' and binds it to that slot's data file. Whichever way it ends, it passes through the bye
    ''' label.
    ''' </summary>
    Public Sub AddChildForm()
        Dim iRetCode As Short
        Dim sChildName As String
        Dim dChildAge As Date
        Dim iIndex1 As Integer
        Dim iIndex2 As Integer
        Dim iIndex3 As Integer
        Dim iIndex4 As Integer
        Dim iIndex5 As Integer
        Dim iIndex6 As Integer
        Dim sNewDir As String
        Dim sSourceChild1FileName As String
        Dim sSourceChild2FileName As String
        Dim sSourceChild3FileName As String
        Dim sSourceChild4FileName As String
        Dim sSourceChild5FileName As String
        Dim sSourceChild6FileName As String
        Dim sTargetChild1FileName As String
        Dim sTargetChild2FileName As String
        Dim sTargetChild3FileName As String
        Dim sTargetChild4FileName As String
        Dim sTargetChild5FileName As String
        Dim sTargetChild6FileName As String
        Dim frmAddChildDlg As frmAddChild
        Dim frmPTChildForm1 As frmPTMainForm
        Dim frmPTChildForm2 As frmPTMainForm
        Dim frmPTChildForm3 As frmPTMainForm
        Dim frmPTChildForm4 As frmPTMainForm
        Dim frmPTChildForm5 As frmPTMainForm
        Dim frmPTChildForm6 As frmPTMainForm

        ' The empty entry separates this run from earlier entries in the log.
        Call writeLogItem("")
        Call writeLogItem("AddChildForm")

        'First Do we have a ApplData\Alvotra\<version> directory? 
        sNewDir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Alvotra\" & Get_sVersion()
        ' Dir with vbDirectory returns an empty string when the folder is missing, so MkDir runs
        ' only on first use for this version.
        If Dir(sNewDir, vbDirectory) = "" Then
            MkDir(sNewDir)
        End If

        ' The limit is checked before the dialog appears. Jumping to bye here leaves iRetCode at
        ' 0, so no form is recalculated there.
        If glNumChildren = 6 Then
            MsgBox("A maximum Of 6 children are allowed In a family", MsgBoxStyle.Information, "Maximum number Of children")
            GoTo bye
        End If

        frmAddChildDlg = New frmAddChild

        'This may have been disabled 
        frmAddChildDlg.dtChildAge.Visible = True
        frmAddChildDlg.Label1.Item(1).Visible = True

        ' Shows the dialog again after each invalid date. The loop ends only on a valid date or on
        ' an empty name, which counts as a cancel.
        Do
            frmAddChildDlg.ShowDialog()

            sChildName = frmAddChildDlg.txtChildName.Text
            If sChildName = "" Then
                gbCANCEL = True
                GoTo bye
            End If

            ' IsDate tests the text using the current culture. An entry such as "31/02/2020" fails
            ' it, shows the message and brings the dialog back.
            If Not IsDate(frmAddChildDlg.dtChildAge.Text) Then
                MsgBox("Invalid Date", MsgBoxStyle.Exclamation, "Invalid birthdate")
            Else
                ' Option Strict Off lets the text convert to Date implicitly; the IsDate check
                ' just above makes sure that conversion succeeds.
                dChildAge = frmAddChildDlg.dtChildAge.Text
                Exit Do
            End If

        Loop

        ' DoEvents lets the wait cursor be painted before the slow file and form work begins.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()

        ' The dialog is closed only after its name and date have been read out of it.
        frmAddChildDlg.Close()

        'If the file does not exist in  ApplData\Alvotra\<version> then copy the base file to the user directory. 
        sSourceChild1FileName = My.Application.Info.DirectoryPath & "\" & "PTH14DATA1.PTD"
        sSourceChild2FileName = My.Application.Info.DirectoryPath & "\" & "PTH14DATA2.PTD"
        sSourceChild3FileName = My.Application.Info.DirectoryPath & "\" & "PTH14DATA3.PTD"
        sSourceChild4FileName = My.Application.Info.DirectoryPath & "\" & "PTH14DATA4.PTD"
        sSourceChild5FileName = My.Application.Info.DirectoryPath & "\" & "PTH14DATA5.PTD"
        sSourceChild6FileName = My.Application.Info.DirectoryPath & "\" & "PTH14DATA6.PTD"

        sTargetChild1FileName = sNewDir & "\" & "PTH14DATA1.PTD"
        sTargetChild2FileName = sNewDir & "\" & "PTH14DATA2.PTD"
        sTargetChild3FileName = sNewDir & "\" & "PTH14DATA3.PTD"
        sTargetChild4FileName = sNewDir & "\" & "PTH14DATA4.PTD"
        sTargetChild5FileName = sNewDir & "\" & "PTH14DATA5.PTD"
        sTargetChild6FileName = sNewDir & "\" & "PTH14DATA6.PTD"

        If Dir(sTargetChild1FileName, FileAttribute.Normal) = "" Then
            FileCopy(sSourceChild1FileName, sTargetChild1FileName)
        End If
        If Dir(sTargetChild2FileName, FileAttribute.Normal) = "" Then
            FileCopy(sSourceChild2FileName, sTargetChild2FileName)
        End If
        If Dir(sTargetChild3FileName, FileAttribute.Normal) = "" Then
            FileCopy(sSourceChild3FileName, sTargetChild3FileName)
        End If
        If Dir(sTargetChild4FileName, FileAttribute.Normal) = "" Then
            FileCopy(sSourceChild4FileName, sTargetChild4FileName)
        End If
        If Dir(sTargetChild5FileName, FileAttribute.Normal) = "" Then
            FileCopy(sSourceChild5FileName, sTargetChild5FileName)
        End If
        If Dir(sTargetChild6FileName, FileAttribute.Normal) = "" Then
            FileCopy(sSourceChild6FileName, sTargetChild6FileName)
        End If


        ' The count goes up before the slot is chosen, and the Select below handles slots 1 to 6
        ' only; a return value outside that range builds no form.
        glNumChildren = glNumChildren + 1

        iRetCode = FindFirstUnusedChild()

        ' StatusBar1.Tag stays 1 while the add is in progress; bye sets it back to 0 on every
        ' path.
        MDIForm1.StatusBar1.Tag = 1
        MDIForm1.StatusBar1.Text = sChildName & " Is being added."

        Application.DoEvents()

        ' The flag is True only while the form is constructed. Only the form matching iRetCode
        ' is made and used afterwards.
        gbINITIALFORMLOAD = True
        ' Only the slot variable matching iRetCode gets a form. The other five stay Nothing, so
        ' each later use of them sits behind the same Select on iRetCode.
        If iRetCode = 1 Then frmPTChildForm1 = New frmPTMainForm
        If iRetCode = 2 Then frmPTChildForm2 = New frmPTMainForm
        If iRetCode = 3 Then frmPTChildForm3 = New frmPTMainForm
        If iRetCode = 4 Then frmPTChildForm4 = New frmPTMainForm
        If iRetCode = 5 Then frmPTChildForm5 = New frmPTMainForm
        If iRetCode = 6 Then frmPTChildForm6 = New frmPTMainForm
        gbINITIALFORMLOAD = False

        ' Each case runs the same steps for its own slot, so a change to one case needs the same
        ' change in the other five. F1Book1 is hidden before the four workbook controls are
        ' pointed at the slot's file, and the form is shown only after it has been registered.
        Select Case iRetCode

            Case 1

                frmPTChildForm1.MdiParent = MDIForm1

                frmPTChildForm1.Text = sChildName
                ' Tag holds the slot number, so the form knows which of the six files and exist
                ' flags belongs to it.
                frmPTChildForm1.Tag = 1

                'Use this to turn off triggers
                frmPTChildForm1.F1Book1.Visible = False
                Application.DoEvents()

                gbChild1Exist = True
                Application.DoEvents()

                ' All four workbook controls load the same per-user file, for example the file
                ' ending in DATA1 for slot 1, held in the application data folder rather than the
                ' install folder.
                frmPTChildForm1.F1Book1.FileName = sTargetChild1FileName
                frmPTChildForm1.DisplayF1Book.FileName = sTargetChild1FileName
                frmPTChildForm1.DisplayF2book2.FileName = sTargetChild1FileName
                frmPTChildForm1.F1Book2.FileName = sTargetChild1FileName

                ' Fills Combo1 from the birth date typed in the dialog.
                Call setChildAgeCombo(frmPTChildForm1.Combo1, dChildAge)

                Application.DoEvents()
                ' The "child1form" key ties this document to slot 1; checkSameChildName and other
                ' code walk colDocuments to reach the open forms.
                MDIForm1.colDocuments.Add(frmPTChildForm1, "child1form")

                Call frmPTChildForm1.Show()
                ' The resize handler is called directly after Show so the layout is computed
                ' before the form is maximized.
                Call frmPTChildForm1.frmPTMainForm_Resize(Nothing, New System.EventArgs)
                frmPTChildForm1.WindowState = FormWindowState.Maximized
                ' The view bounds come from DisplayF1Book's MinCol, MaxCol, MinRow and MaxRow,
                ' which are read only after that control has loaded the slot file.
                Call SetPTViewInF1Book1(frmPTChildForm1.DisplayF1Book.MinCol, frmPTChildForm1.DisplayF1Book.MaxCol, frmPTChildForm1.DisplayF1Book.MinRow, frmPTChildForm1.DisplayF1Book.MaxRow, frmPTChildForm1)
                Application.DoEvents()
                frmPTChildForm1.F1Book1.Recalc()

                ' Passing False to ResetColorOfAllCells is the same in all six cases.
                Call ResetColorOfAllCells(frmPTChildForm1, False)

            ' Same steps as slot 1, using the slot 2 file, gbChild2Exist and the "child2form" key.
            Case 2

                frmPTChildForm2.MdiParent = MDIForm1
                frmPTChildForm2.Text = sChildName
                frmPTChildForm2.Tag = 2

                'Use this to turn off triggers 
                frmPTChildForm2.F1Book1.Visible = False
                Application.DoEvents()

                gbChild2Exist = True
                Application.DoEvents()

                frmPTChildForm2.F1Book1.FileName = sTargetChild2FileName
                frmPTChildForm2.DisplayF1Book.FileName = sTargetChild2FileName
                frmPTChildForm2.DisplayF2book2.FileName = sTargetChild2FileName
                frmPTChildForm2.F1Book2.FileName = sTargetChild2FileName

                Call setChildAgeCombo(frmPTChildForm2.Combo1, dChildAge)

                Application.DoEvents()
                MDIForm1.colDocuments.Add(frmPTChildForm2, "child2form")

                Call frmPTChildForm2.Show()
                Call frmPTChildForm2.frmPTMainForm_Resize(Nothing, New System.EventArgs)
                frmPTChildForm2.WindowState = FormWindowState.Maximized
                Call SetPTViewInF1Book1(frmPTChildForm2.DisplayF1Book.MinCol, frmPTChildForm2.DisplayF1Book.MaxCol, frmPTChildForm2.DisplayF1Book.MinRow, frmPTChildForm2.DisplayF1Book.MaxRow, frmPTChildForm2)
                Application.DoEvents()
                frmPTChildForm2.F1Book1.Recalc()

                Call ResetColorOfAllCells(frmPTChildForm2, False)


            ' Same steps as slot 1, using the slot 3 file, gbChild3Exist and the "child3form" key.
            Case 3

                frmPTChildForm3.MdiParent = MDIForm1
                frmPTChildForm3.Text = sChildName
                frmPTChildForm3.Tag = 3

                'Use this to turn off triggers 
                frmPTChildForm3.F1Book1.Visible = False
                Application.DoEvents()

                gbChild3Exist = True
                Application.DoEvents()

                frmPTChildForm3.F1Book1.FileName = sTargetChild3FileName
                frmPTChildForm3.DisplayF1Book.FileName = sTargetChild3FileName
                frmPTChildForm3.DisplayF2book2.FileName = sTargetChild3FileName
                frmPTChildForm3.F1Book2.FileName = sTargetChild3FileName

                Call setChildAgeCombo(frmPTChildForm3.Combo1, dChildAge)

                Application.DoEvents()
                MDIForm1.colDocuments.Add(frmPTChildForm3, "child3form")

                Call frmPTChildForm3.Show()
                Call frmPTChildForm3.frmPTMainForm_Resize(Nothing, New System.EventArgs)
                frmPTChildForm3.WindowState = FormWindowState.Maximized
                Call SetPTViewInF1Book1(frmPTChildForm3.DisplayF1Book.MinCol, frmPTChildForm3.DisplayF1Book.MaxCol, frmPTChildForm3.DisplayF1Book.MinRow, frmPTChildForm3.DisplayF1Book.MaxRow, frmPTChildForm3)
                Application.DoEvents()
                frmPTChildForm3.F1Book1.Recalc()

                Call ResetColorOfAllCells(frmPTChildForm3, False)


            ' Same steps as slot 1, using the slot 4 file, gbChild4Exist and the "child4form" key.
            Case 4

                frmPTChildForm4.MdiParent = MDIForm1
                frmPTChildForm4.Text = sChildName
                frmPTChildForm4.Tag = 4

                'Use this to turn off triggers 
                frmPTChildForm4.F1Book1.Visible = False
                Application.DoEvents()

                gbChild4Exist = True
                Application.DoEvents()

                frmPTChildForm4.F1Book1.FileName = sTargetChild4FileName
                frmPTChildForm4.DisplayF1Book.FileName = sTargetChild4FileName
                frmPTChildForm4.DisplayF2book2.FileName = sTargetChild4FileName
                frmPTChildForm4.F1Book2.FileName = sTargetChild4FileName

                Call setChildAgeCombo(frmPTChildForm4.Combo1, dChildAge)

                Application.DoEvents()
                MDIForm1.colDocuments.Add(frmPTChildForm4, "child4form")

                Call frmPTChildForm4.Show()
                Call frmPTChildForm4.frmPTMainForm_Resize(Nothing, New System.EventArgs)
                frmPTChildForm4.WindowState = FormWindowState.Maximized
                Call SetPTViewInF1Book1(frmPTChildForm4.DisplayF1Book.MinCol, frmPTChildForm4.DisplayF1Book.MaxCol, frmPTChildForm4.DisplayF1Book.MinRow, frmPTChildForm4.DisplayF1Book.MaxRow, frmPTChildForm4)
                Application.DoEvents()
                frmPTChildForm4.F1Book1.Recalc()

                Call ResetColorOfAllCells(frmPTChildForm4, False)


            ' Same steps as slot 1, using the slot 5 file, gbChild5Exist and the "child5form" key.
            Case 5

                frmPTChildForm5.MdiParent = MDIForm1
                frmPTChildForm5.Text = sChildName
                frmPTChildForm5.Tag = 5

                'Use this to turn off triggers 
                frmPTChildForm5.F1Book1.Visible = False
                Application.DoEvents()

                gbChild5Exist = True
                Application.DoEvents()

                frmPTChildForm5.F1Book1.FileName = sTargetChild5FileName
                frmPTChildForm5.DisplayF1Book.FileName = sTargetChild5FileName
                frmPTChildForm5.DisplayF2book2.FileName = sTargetChild5FileName
                frmPTChildForm5.F1Book2.FileName = sTargetChild5FileName

                Call setChildAgeCombo(frmPTChildForm5.Combo1, dChildAge)

                Application.DoEvents()
                MDIForm1.colDocuments.Add(frmPTChildForm5, "child5form")

                Call frmPTChildForm5.Show()
                Call frmPTChildForm5.frmPTMainForm_Resize(Nothing, New System.EventArgs)
                frmPTChildForm5.WindowState = FormWindowState.Maximized
                Call SetPTViewInF1Book1(frmPTChildForm5.DisplayF1Book.MinCol, frmPTChildForm5.DisplayF1Book.MaxCol, frmPTChildForm5.DisplayF1Book.MinRow, frmPTChildForm5.DisplayF1Book.MaxRow, frmPTChildForm5)
                Application.DoEvents()
                frmPTChildForm5.F1Book1.Recalc()

                Call ResetColorOfAllCells(frmPTChildForm5, False)

            ' Same steps as slot 1, using the slot 6 file, gbChild6Exist and the "child6form" key.
            Case 6

                frmPTChildForm6.MdiParent = MDIForm1
                frmPTChildForm6.Text = sChildName
                frmPTChildForm6.Tag = 6

                'Use this to turn off triggers 
                frmPTChildForm6.F1Book1.Visible = False
                Application.DoEvents()

                gbChild6Exist = True
                Application.DoEvents()

                frmPTChildForm6.F1Book1.FileName = sTargetChild6FileName
                frmPTChildForm6.DisplayF1Book.FileName = sTargetChild6FileName
                frmPTChildForm6.DisplayF2book2.FileName = sTargetChild6FileName
                frmPTChildForm6.F1Book2.FileName = sTargetChild6FileName

                Call setChildAgeCombo(frmPTChildForm6.Combo1, dChildAge)

                Application.DoEvents()
                MDIForm1.colDocuments.Add(frmPTChildForm6, "child6form")

                Call frmPTChildForm6.Show()
                Call frmPTChildForm6.frmPTMainForm_Resize(Nothing, New System.EventArgs)
                frmPTChildForm6.WindowState = FormWindowState.Maximized
                Call SetPTViewInF1Book1(frmPTChildForm6.DisplayF1Book.MinCol, frmPTChildForm6.DisplayF1Book.MaxCol, frmPTChildForm6.DisplayF1Book.MinRow, frmPTChildForm6.DisplayF1Book.MaxRow, frmPTChildForm6)
                Application.DoEvents()
                frmPTChildForm6.F1Book1.Recalc()

                Call ResetColorOfAllCells(frmPTChildForm6, False)

        End Select

        ' Set only on the normal path; the early exits jump past it, so a cancelled add leaves the
        ' flag as it was.
        gbDataChanged = True

        Application.DoEvents()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Refreshes the main window's view of how many children are open now that a new one has
        ' been registered.
        Call MDIForm1.GetNumberMDIChildren()

' Reached on every path. After a cancel or the six-child limit, iRetCode is still 0, so no case
' below runs.
bye:

        MDIForm1.StatusBar1.Tag = 0

        ' A second recalculation of the new form's F1Book1, run after the colors have been reset
        ' and the child count refreshed.
        Select Case iRetCode
            Case 1
                frmPTChildForm1.F1Book1.Recalc()
            Case 2
                frmPTChildForm2.F1Book1.Recalc()
            Case 3
                frmPTChildForm3.F1Book1.Recalc()
            Case 4
                frmPTChildForm4.F1Book1.Recalc()
            Case 5
                frmPTChildForm5.F1Book1.Recalc()
            Case 6
                frmPTChildForm6.F1Book1.Recalc()
        End Select
        ' Runs on every path, including a cancel, so the PDF command's state is refreshed even
        ' when nothing was added.
        Call SetPDFEnabled()

    End Sub

    ''' <summary>
    ''' Writes only an empty entry to the log.
    ''' </summary>
    Public Sub blank()
        Call writeLogItem("")

    End Sub

    ''' <summary>
    ''' Returns True if any open document's caption equals sChildName exactly as the = operator
    ''' compares it, and False otherwise. It keeps scanning after a match, and for a schedule type
    ''' other than 1, 2 or 3 it returns False.
    ''' </summary>
    Public Function checkSameChildName(ByRef sChildName As String) As Object

        Dim frmChild1 As frmPTMainForm
        Dim frmChild2 As frmPTANNUALForm
        Dim frmChild3 As frmHrlyAnnual

        Call writeLogItem("checkSameChildName")

        checkSameChildName = False

        Select Case gbScheduleType

            Case 1
                ' The loop variable's type must match what colDocuments holds for this schedule
                ' type; each item is converted to that form type as it is read.
                For Each frmChild1 In MDIForm1.colDocuments
                    If frmChild1.Text = sChildName Then
                        checkSameChildName = True
                    End If
                Next

            Case 2
                For Each frmChild2 In MDIForm1.colDocuments
                    If frmChild2.Text = sChildName Then
                        checkSameChildName = True
                    End If
                Next

            Case 3
                ' Only schedule type 3 refreshes the child count before the scan.
                Call MDIForm1.GetNumberMDIChildren()
                For Each frmChild3 In MDIForm1.colDocuments
                    If frmChild3.Text = sChildName Then
                        checkSameChildName = True
                    End If
                Next

        End Select

    End Function

    ''' <summary>
    ''' Reads the second comma-delimited field of the file as its version and judges it by its first
    ''' two characters. For example, "25.1" matches GCSVERSIONYEAR, "1.9" matches "1.", "31.0" is
    ''' numeric and above 28, so all three return True, while "17.2" or "xy" return False. If any
    ''' error occurs, the function returns Nothing rather than True or False.
    ''' </summary>
    Public Function checkversion(ByRef recentfilename As String) As Object

        Dim appversion As String
        Dim sRetStr As String
        Dim sReason As String
        Dim iFile As Integer

        On Error GoTo bye

        Call writeLogItem("CheckVersion Module - filename = " & recentfilename)

        iFile = FreeFile()

        FileOpen(iFile, recentfilename, OpenMode.Input, OpenAccess.Read)
        ' The first field is read only to move past it; the version is the second field.
        Input(iFile, sRetStr)
        Input(iFile, appversion)
        FileClose(iFile)

        Call writeLogItem("CheckVersion Module - appversion = " & appversion)

        ' Left on a shorter string returns the whole string, so a bare "1" also matches the first
        ' case.
        Select Case Left(appversion, 2)
            Case "1", "1."
                checkversion = True
            Case "18"
                checkversion = True
            Case "19", "20", "21", "22", "23", "24", GCSVERSIONYEAR, "26", "27", "28"
                checkversion = True
            Case Else
                If IsNumeric(Left(appversion, 2)) Then
                    If Val(Left(appversion, 2)) > 28 Then
                        checkversion = True
                    Else
                        checkversion = False
                    End If
                Else
                    checkversion = False
                End If
        End Select

        Exit Function

bye:
        ' The file is closed here too, in case an error happened between FileOpen and FileClose.
        If iFile <> 0 Then FileClose(iFile)
        Select Case Err.Number
            ' Error 32755 is passed over with no message and no log entry.
            Case 32755
                'The user decided not to load 
            Case Else
                ' Errors numbered between 20000 and 21000 are only logged; any other error also
                ' shows a message box.
                If CShort(Err.Number) > 20000 And CShort(Err.Number) < 21000 Then
                    sReason = "CheckVersion Module - Error  = " & Err.Number
                    Call writeLogItem(sReason)
                Else
                    MsgBox("Error " & Err.Number & vbCr & ErrorToString(Err.Number), , My.Application.Info.Title)
                    sReason = "CheckVersion Module - Error  = " & Err.Number & " - " & ErrorToString(Err.Number)
                    Call writeLogItem(sReason)
                End If
        End Select

    End Function

    ''' <summary>
    ''' Pads SerNum in place through ByRef and returns True. For example "AB" becomes "ABAB", "7"
    ''' becomes "777", an empty string becomes "NOHIT", and three or more characters are left
    ''' unchanged. If an error occurs, it logs the error and returns False.
    ''' </summary>
    Public Function ChkDrvSerNum(ByRef SerNum As String) As Object

        ChkDrvSerNum = False

        On Error GoTo bye

        Select Case Len(SerNum)
            Case 2
                SerNum = SerNum & SerNum
            Case 1
                SerNum = SerNum & SerNum & SerNum
            ' Len never returns a negative value, so this case applies only to a length of 0.
            Case Is < 1
                SerNum = "NOHIT"
        End Select

        ChkDrvSerNum = True
        Exit Function

bye:
        Dim sReason As String = "ChkDrvSerNum error = " & Err.Number & " - " & Err.Description
        Call writeLogItem(sReason)

    End Function

    ''' <summary>
    ''' Overwrites the target child's grid with the source child's text and then recolors the
    ''' target. The source form is only read.
    ''' </summary>
    Public Sub CloneChild(ByRef sCloneFromChild As frmPTMainForm, ByRef sCloneToChild As frmPTMainForm)

        Dim IDay As Short
        Dim HzLen As Object '  Whiz: Variant is not converted
        Dim IWeek As Short
        Dim VtlLen As Object '  Whiz: Variant is not converted
        Dim sCell As String

        Dim lCellbackratio As Integer
        Dim sCellbackrgbhex As String
        Dim lrowscheduleratio As Integer
        Dim srowschedulergbhex As String
        Dim lmaxjustifiedcol2 As Integer
        Dim lminjustifiedcol2 As Integer
        Dim sunits As String
        Dim sDefaultUOM As String
        Dim lmaxjustifiedcol1 As Integer
        Dim lminjustifiedcol1 As Integer
        Dim lmaxjustifiedrow2 As Integer
        Dim lminjustifiedrow2 As Integer
        Dim lmaxjustifiedrow1 As Integer
        Dim lminjustifiedrow1 As String ' receives getCellSettings' 14th value, the D-S-L font name
        Dim sDefaultDate As String
        Dim spourh As String
        Dim s179Label As String
        Dim s179Val As String
        Dim sHourlyStatus As String
        Dim sITCchanged As String
        Dim sCellbackrgbhusehex As String
        Dim sCellbackrgbfonthex As String


        ' The color and layout settings are read once and then passed to every SetCellColor call
        ' and to setColorKeyCells, so all cells are colored from the same settings.
        Call getCellSettings(lCellbackratio, sCellbackrgbhex, lrowscheduleratio, srowschedulergbhex,
            lmaxjustifiedcol2, lminjustifiedcol2, sunits, sDefaultUOM, lmaxjustifiedcol1, lminjustifiedcol1,
            lmaxjustifiedrow2, lminjustifiedrow2, lmaxjustifiedrow1, lminjustifiedrow1, sDefaultDate, spourh,
            s179Label, s179Val, sHourlyStatus, sITCchanged, sCellbackrgbhusehex, sCellbackrgbfonthex)

        Call writeLogItem("CloneChild - from " & sCloneFromChild.Name & " - to - " & sCloneToChild.Name)
        ' 24 by 14 cells are copied: the first index of TextRC covers 7 to 30 and the second
        ' covers 3 to 16.
        HzLen = 24
        VtlLen = 14

        For IWeek = 0 To (VtlLen - 1)
            For IDay = 0 To (HzLen - 1)
                ' Each cell is written to the same position in the target as it had in the source,
                ' then recolored at once from its new text.
                sCell = sCloneFromChild.DisplayF1Book.TextRC(IDay + 7, IWeek + 3)
                sCloneToChild.DisplayF1Book.SetTextRC(IDay + 7, IWeek + 3, sCell)

                SetCellColor(sCell,
                    sCloneToChild.DisplayF1Book, IDay + 7, IWeek + 3, lCellbackratio, sCellbackrgbhex,
                    lrowscheduleratio, srowschedulergbhex, lmaxjustifiedcol2, lminjustifiedcol2, sunits,
                    sDefaultUOM, lmaxjustifiedcol1, lminjustifiedcol1, lmaxjustifiedrow2, lminjustifiedrow2,
                    lmaxjustifiedrow1, lminjustifiedrow1, sDefaultDate, spourh, s179Label)

            Next
        Next
        ' Runs after the whole grid is copied, so the key cells are colored against the target's
        ' final contents, using its F1Book2 as well.
        Call setColorKeyCells(sCloneToChild.DisplayF1Book, sCloneToChild.F1Book2, lCellbackratio, sCellbackrgbhex,
            lrowscheduleratio, srowschedulergbhex, lmaxjustifiedcol2, lminjustifiedcol2, sunits, sDefaultUOM,
            lmaxjustifiedcol1, lminjustifiedcol1, lmaxjustifiedrow2, lminjustifiedrow2, lmaxjustifiedrow1,
            lminjustifiedrow1, sDefaultDate, spourh, s179Label)

        gbDataChanged = True
    End Sub

End Module
