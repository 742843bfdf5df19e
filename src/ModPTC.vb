' Adds one more child to the family by creating and filling an annual spreadsheet form, keeping at
' most six children. The user is asked for a name; a per-child data file is copied from the
' install folder into a per-user, per-version folder if it is missing; and the chosen slot's form
' is loaded from that file. The form gets the shared parent labels and names, is registered in
' MDIForm1's document collection, and is displayed. Afterwards holidays are synced across all
' child forms. Option Strict Off lets the Object selection and the late-bound spreadsheet calls
' compile, and it allows the implicit conversions of gsUSEOTHERNAME used below.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Module ModPTC
    ''' <summary>
    ''' Runs the whole add-child flow on the UI thread. It reads and changes module-level state:
    ''' glNumChildren, gbCANCEL, the gbChildNExist flags, gbINITIALFORMLOAD and gbDataChanged. It
    ''' also uses the shared parent label and name values and MDIForm1. The flow ends early in two
    ''' ways: when six children already exist, or when the dialog returns an empty name. In both
    ''' cases childNumber keeps its default of 0, so the final recalc Select matches nothing.
    ''' </summary>
    Sub AddOvernightChildForm()

        'COMMENT: Begin by writing a message to the log file.
        Call writeLogItem("", False)
        ' The empty log item is written first, and the method name follows it as its own entry.
        Call writeLogItem("AddChildForm", False)

        ' Set only just before the holiday sync, which always receives True from this method.
        Dim bDocumentAlreadyExists As Boolean

        Dim CurrentYear As String

        Dim newChildName As String

        Dim CurrentLoadPath As String

        ' There is one variable for each of the six slots. Only the variable matching childNumber
        ' is ever created, and the other five stay Nothing for the whole call.
        Dim ChildPtrForm1 As frmPTANNUALForm
        Dim ChildPtrForm2 As frmPTANNUALForm
        Dim ChildPtrForm3 As frmPTANNUALForm
        Dim ChildPtrForm4 As frmPTANNUALForm
        Dim ChildPtrForm5 As frmPTANNUALForm
        Dim ChildPtrForm6 As frmPTANNUALForm

        ' This is used only as the loop variable of the empty For Each over colDocuments.
        Dim ChildPtr As frmPTANNUALForm

        ' Declared as Object so that it can hold whatever the spreadsheet's Selection property
        ' returns. That value is written back after the named cells are filled.
        Dim CCode As Object
        ' Short defaults to 0. That value matches none of the Case branches, and it is kept on the
        ' cancel path and the six-child path.
        Dim childNumber As Short

        Dim ChildForm As frmAddChild

        ' The per-user folder is under the roaming application-data folder and includes the
        ' version string. Each program version therefore keeps its own copies of the child data
        ' files.
        CurrentLoadPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Alvotra\" & Get_sVersion()
        ' Dir$ returns an empty string when the folder does not exist, and only then is it
        ' created.
        If Dir$(CurrentLoadPath, FileAttribute.Directory) = "" Then
            MkDir(CurrentLoadPath)
        End If

        Dim ChildDataPath6 As String
        Dim ChildDataPath5 As String
        Dim ChildDataPath4 As String
        Dim ChildDataPath3 As String
        Dim ChildDataPath2 As String
        Dim ChildDataPath1 As String
        Dim SourcePath6 As String
        Dim SourcePath5 As String
        Dim SourcePath4 As String
        Dim SourcePath3 As String
        Dim SourcePath2 As String
        Dim SourcePath1 As String

        ' The limit is tested with equality on the shared counter. Six children produce the
        ' message and skip everything below, but the cursor and status-bar reset at the end still
        ' run.
        If glNumChildren = 6 Then
            MsgBox("A maximum of 6 children are allowed in a family", MsgBoxStyle.Information, "Maximum number of children")
        Else
            ' The same add-child dialog is reused with the age picker and its caption hidden, so
            ' that only the name is asked for.
            ChildForm = New frmAddChild
            'Get the name of the child we are going to add to the family
            ChildForm.dtChildAge.Visible = False
            ChildForm.Label1(1).Visible = False
            ' ShowDialog blocks until the dialog closes. The name is then read from the dialog's
            ' text box, which is still usable because the dialog is disposed only afterwards.
            ChildForm.ShowDialog()
            newChildName = ChildForm.txtChildName.Text
            ' An empty name is treated as a cancel and sets gbCANCEL for callers. A name made only
            ' of spaces is not empty, so it goes on to be added.
            If newChildName = "" Then
                gbCANCEL = True
                ChildForm.Dispose()
            Else

                ' The wait cursor and DoEvents let the screen repaint before the slow file and
                ' spreadsheet work starts.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()
                ChildForm.Close()
                ChildForm.Dispose()

                ' These six paths are the template files shipped next to the executable, one for
                ' each child slot.
                ChildDataPath1 = My.Application.Info.DirectoryPath & "\PTOVDATA1.PTD"
                ChildDataPath2 = My.Application.Info.DirectoryPath & "\PTOVDATA2.PTD"
                ChildDataPath3 = My.Application.Info.DirectoryPath & "\PTOVDATA3.PTD"
                ChildDataPath4 = My.Application.Info.DirectoryPath & "\PTOVDATA4.PTD"
                ChildDataPath5 = My.Application.Info.DirectoryPath & "\PTOVDATA5.PTD"
                ChildDataPath6 = My.Application.Info.DirectoryPath & "\PTOVDATA6.PTD"

                ' These are the per-user working copies. Slot n always uses PTOVDATAn.PTD; for
                ' example, slot 3 loads <per-user folder>\PTOVDATA3.PTD.
                SourcePath1 = CurrentLoadPath + "\PTOVDATA1.PTD"
                SourcePath2 = CurrentLoadPath + "\PTOVDATA2.PTD"
                SourcePath3 = CurrentLoadPath + "\PTOVDATA3.PTD"
                SourcePath4 = CurrentLoadPath + "\PTOVDATA4.PTD"
                SourcePath5 = CurrentLoadPath + "\PTOVDATA5.PTD"
                SourcePath6 = CurrentLoadPath + "\PTOVDATA6.PTD"

                'Need to check to see if the local app files exist.
                'If they do not exist, then copy them from the application folder
                If Dir(SourcePath1, FileAttribute.Normal) = "" Then
                    ' The template is copied only when the per-user file is missing. An existing
                    ' per-user file is reused as it is and never overwritten here. If the template
                    ' is also missing, FileCopy raises an error.
                    FileCopy(ChildDataPath1, SourcePath1)
                End If
                If Dir(SourcePath2, FileAttribute.Normal) = "" Then
                    FileCopy(ChildDataPath2, SourcePath2)
                End If
                If Dir(SourcePath3, FileAttribute.Normal) = "" Then
                    FileCopy(ChildDataPath3, SourcePath3)
                End If
                If Dir(SourcePath4, FileAttribute.Normal) = "" Then
                    FileCopy(ChildDataPath4, SourcePath4)
                End If
                If Dir(SourcePath5, FileAttribute.Normal) = "" Then
                    FileCopy(ChildDataPath5, SourcePath5)
                End If
                If Dir(SourcePath6, FileAttribute.Normal) = "" Then
                    FileCopy(ChildDataPath6, SourcePath6)
                End If

                'COMMENT: Get the latest calendar year from the MON12 tab name in the F1Book2 file.
                CurrentYear = OVModule.getCurrentYear()

                'Increment the number of children
                glNumChildren = glNumChildren + 1

                ' The returned number picks the form variable, the data file, the Tag, the
                ' gbChildNExist flag and the collection key used below. A value outside 1 to 6
                ' matches no Case and builds no form.
                childNumber = FindFirstUnusedChild()

                'Make the status bar display working in new child form
                MDIForm1.StatusBar1.Tag = 1
                'Make the status bar display which Child Document is being added.
                MDIForm1.StatusBar1.Text = newChildName & " is being added."

                ' The progress window is shown without its bar while the form is built. The bar is
                ' made visible just before the holiday sync and the window is closed after it.
                Dim addChildProgress As frmProgress = New frmProgress
                addChildProgress.BringToFront()
                addChildProgress.ProgressBar1.Visible = False
                addChildProgress.Label1.Text = "Adding child..."
                addChildProgress.StartPosition = FormStartPosition.CenterScreen
                addChildProgress.Show()
                System.Windows.Forms.Application.DoEvents()

                ' The flag is true only while the form is constructed, so its load code can tell
                ' this is an initial load. Only the form for the chosen slot is made and used
                ' afterwards.
                gbINITIALFORMLOAD = True
                ' Exactly one of these six lines can run, so only the form for the chosen slot is
                ' constructed while the initial-load flag is set.
                If childNumber = 1 Then ChildPtrForm1 = New frmPTANNUALForm
                If childNumber = 2 Then ChildPtrForm2 = New frmPTANNUALForm
                If childNumber = 3 Then ChildPtrForm3 = New frmPTANNUALForm
                If childNumber = 4 Then ChildPtrForm4 = New frmPTANNUALForm
                If childNumber = 5 Then ChildPtrForm5 = New frmPTANNUALForm
                If childNumber = 6 Then ChildPtrForm6 = New frmPTANNUALForm
                gbINITIALFORMLOAD = False

                ' Each Case repeats the same setup for its own slot and differs only in the
                ' variable, the data file, the Tag, the existence flag and the collection key.
                ' Case 1 resets the year, recalculates and recolours before Show and sets the view
                ' last. Cases 2 to 6 show the form and set the view first, then reset the year.
                Select Case childNumber
                    Case 1
                        System.Windows.Forms.Application.DoEvents()
                        ' Setting MdiParent makes the form a child window inside MDIForm1. Its
                        ' caption becomes the name the user typed, and Tag holds the slot number.
                        ChildPtrForm1.MdiParent = MDIForm1
                        ChildPtrForm1.Text = newChildName
                        ChildPtrForm1.Tag = 1
                        ' F1Book1 is hidden before any file is loaded into it.
                        ChildPtrForm1.F1Book1.Visible = False
                        System.Windows.Forms.Application.DoEvents()
                        ' The slot's existence flag is set before the files are loaded and before
                        ' the form is added to colDocuments.
                        gbChild1Exist = True
                        System.Windows.Forms.Application.DoEvents()
                        ' All four spreadsheet controls on the form load the same per-slot file.
                        ChildPtrForm1.F1Book1.FileName = SourcePath1
                        ChildPtrForm1.DisplayF1Book.FileName = SourcePath1
                        ChildPtrForm1.DisplayF2book2.FileName = SourcePath1
                        ChildPtrForm1.F1Book2.FileName = SourcePath1
                        System.Windows.Forms.Application.DoEvents()
                        ' This selects the first entry. The combo box must already hold at least
                        ' one item, otherwise setting SelectedIndex to 0 raises
                        ' ArgumentOutOfRangeException.
                        ChildPtrForm1.Combo1.SelectedIndex = 0

                        ' The current selection is saved here and restored after the named cells
                        ' are filled, so the user is not left with the last named cell selected.
                        CCode = ChildPtrForm1.DisplayF1Book.Selection
                        ' Each pair of lines works the same way: it selects the cell range of a
                        ' workbook-defined name, then writes text into it through CtlText. Label
                        ' values are written as they are, while the names are trimmed.
                        ChildPtrForm1.DisplayF1Book.Selection = ChildPtrForm1.DisplayF1Book.DefinedName("MOMLABEL")
                        ChildPtrForm1.DisplayF1Book.CtlText = gsMOMLABEL.Value

                        ChildPtrForm1.DisplayF1Book.Selection = ChildPtrForm1.DisplayF1Book.DefinedName("DADLABEL")
                        ChildPtrForm1.DisplayF1Book.CtlText = gsDADLABEL.Value

                        ChildPtrForm1.DisplayF1Book.Selection = ChildPtrForm1.DisplayF1Book.DefinedName("MOMNAME")
                        ChildPtrForm1.DisplayF1Book.CtlText = VB.Trim(gsMOMNAME.Value)
                        ChildPtrForm1.DisplayF1Book.Selection = ChildPtrForm1.DisplayF1Book.DefinedName("DADNAME")
                        ChildPtrForm1.DisplayF1Book.CtlText = VB.Trim(gsDADNAME.Value)

                        ChildPtrForm1.DisplayF1Book.Selection = ChildPtrForm1.DisplayF1Book.DefinedName("OTHERLABEL")
                        ChildPtrForm1.DisplayF1Book.CtlText = gsOTHERLABEL.Value

                        ChildPtrForm1.DisplayF1Book.Selection = ChildPtrForm1.DisplayF1Book.DefinedName("OTHERNAME")
                        ChildPtrForm1.DisplayF1Book.CtlText = VB.Trim(gsOTHERNAME.Value)

                        ChildPtrForm1.DisplayF1Book.Selection = ChildPtrForm1.DisplayF1Book.DefinedName("USEOTHERNAME")
                        ' Under Option Strict Off, the flag is converted to text here and is also
                        ' tested as a Boolean in the If below, so both uses depend on implicit
                        ' conversion.
                        ChildPtrForm1.DisplayF1Book.CtlText = VB.Trim(gsUSEOTHERNAME)

                        ' This restores the selection saved in CCode before the named-cell writes.
                        ChildPtrForm1.DisplayF1Book.Selection = CCode

                        ' The parent labels on the form are refreshed using the same
                        ' use-other-name flag that was just written into the sheet.
                        Call OVModule.ResetMFLabels("M", "F", ChildPtrForm1, "G", gsUSEOTHERNAME)
                        System.Windows.Forms.Application.DoEvents()

                        'Set the dad and mom names on the detached dialog
                        ChildPtrForm1.Label2(3).Text = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm1.Label2(4).Text = VB.Trim(gsMOMNAME.Value)
                        If gsUSEOTHERNAME Then
                            ChildPtrForm1.Label2(1).Text = VB.Trim(gsOTHERNAME.Value)
                        Else
                            ChildPtrForm1.Label2(1).Text = VB.Trim(gsOTHERNAME.Value) & " (NOT AVAILABLE)"
                        End If

                        ' The key is fixed per slot, for example "child1form". If a form with the
                        ' same key is already in the collection, Add raises an error, so the slot
                        ' must not already be registered.
                        MDIForm1.colDocuments.Add(ChildPtrForm1, "child1form")

                        'to utilize the collection loop through its members, otherwise, you
                        'can use this collection like you would any other type of collection
                        For Each ChildPtr In MDIForm1.colDocuments
                        Next

                        System.Windows.Forms.Application.DoEvents()

                        ' The year from getCurrentYear is pushed into this form. F1Book1 is then
                        ' recalculated before the cell colours are reset and in-cell editing on
                        ' the display book is turned off.
                        Call OVModule.OVResetYearForAllchildren(ChildPtrForm1, CurrentYear)
                        ChildPtrForm1.F1Book1.Recalc()
                        Call OVModule.OVResetColorOfAllCells(ChildPtrForm1)
                        ChildPtrForm1.DisplayF1Book.AllowInCellEditing = False

                        ' The Resize handler is called directly with a Nothing sender after Show,
                        ' so its layout code runs before the window is maximized.
                        ChildPtrForm1.Show()
                        ChildPtrForm1.frmPTANNUALForm_Resize(Nothing, New System.EventArgs())
                        ChildPtrForm1.WindowState = System.Windows.Forms.FormWindowState.Maximized

                        Dim lNewMaxCol As Integer
                        Dim lNewMinCol As Integer
                        Dim lNewMaxRow As Integer
                        Dim lNewMinRow As Integer

                        ' The display book's current row and column bounds are read after the form
                        ' is shown and are passed with the form to OVSetPTViewInF1Book1.
                        lNewMinCol = ChildPtrForm1.DisplayF1Book.MinCol
                        lNewMaxCol = ChildPtrForm1.DisplayF1Book.MaxCol
                        lNewMinRow = ChildPtrForm1.DisplayF1Book.MinRow
                        lNewMaxRow = ChildPtrForm1.DisplayF1Book.MaxRow

                        Call OVModule.OVSetPTViewInF1Book1(lNewMinCol, lNewMaxCol, lNewMinRow, lNewMaxRow, ChildPtrForm1)

                    Case 2
                        ChildPtrForm2.MdiParent = MDIForm1
                        ChildPtrForm2.Text = newChildName
                        ChildPtrForm2.Tag = 2

                        ' The same hiding step as in Case 1, which runs before the file is loaded.
                        ChildPtrForm2.F1Book1.Visible = False
                        System.Windows.Forms.Application.DoEvents()
                        gbChild2Exist = True
                        System.Windows.Forms.Application.DoEvents()

                        ChildPtrForm2.F1Book1.FileName = SourcePath2
                        ChildPtrForm2.DisplayF1Book.FileName = SourcePath2
                        ChildPtrForm2.DisplayF2book2.FileName = SourcePath2
                        ChildPtrForm2.F1Book2.FileName = SourcePath2
                        ' As in Case 1, the combo box must already contain at least one item.
                        ChildPtrForm2.Combo1.SelectedIndex = 0

                        ' This saves the selection before the named-cell writes, and it is
                        ' restored after USEOTHERNAME is written.
                        CCode = ChildPtrForm2.DisplayF1Book.Selection
                        ChildPtrForm2.DisplayF1Book.Selection = ChildPtrForm2.DisplayF1Book.DefinedName("MOMLABEL")
                        ChildPtrForm2.DisplayF1Book.CtlText = gsMOMLABEL.Value
                        ChildPtrForm2.DisplayF1Book.Selection = ChildPtrForm2.DisplayF1Book.DefinedName("DADLABEL")
                        ChildPtrForm2.DisplayF1Book.CtlText = gsDADLABEL.Value
                        ChildPtrForm2.DisplayF1Book.Selection = ChildPtrForm2.DisplayF1Book.DefinedName("MOMNAME")
                        ChildPtrForm2.DisplayF1Book.CtlText = VB.Trim(gsMOMNAME.Value)
                        ChildPtrForm2.DisplayF1Book.Selection = ChildPtrForm2.DisplayF1Book.DefinedName("DADNAME")
                        ChildPtrForm2.DisplayF1Book.CtlText = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm2.DisplayF1Book.Selection = ChildPtrForm2.DisplayF1Book.DefinedName("OTHERLABEL")
                        ChildPtrForm2.DisplayF1Book.CtlText = gsOTHERLABEL.Value
                        ChildPtrForm2.DisplayF1Book.Selection = ChildPtrForm2.DisplayF1Book.DefinedName("OTHERNAME")
                        ChildPtrForm2.DisplayF1Book.CtlText = VB.Trim(gsOTHERNAME.Value)
                        ChildPtrForm2.DisplayF1Book.Selection = ChildPtrForm2.DisplayF1Book.DefinedName("USEOTHERNAME")
                        ChildPtrForm2.DisplayF1Book.CtlText = VB.Trim(gsUSEOTHERNAME)
                        ChildPtrForm2.DisplayF1Book.Selection = CCode

                        ' This is the unqualified ResetMFLabels call, used here and in cases 3 to
                        ' 6.
                        Call ResetMFLabels("M", "F", ChildPtrForm2, "G", gsUSEOTHERNAME)

                        'Set the dad and mom names on the detached dialog
                        ChildPtrForm2.Label2(3).Text = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm2.Label2(4).Text = VB.Trim(gsMOMNAME.Value)
                        If gsUSEOTHERNAME Then
                            ChildPtrForm2.Label2(1).Text = VB.Trim(gsOTHERNAME.Value)
                        Else
                            ' This suffix is written as " (Not AVAILABLE)" in cases 2 to 6,
                            ' compared with " (NOT AVAILABLE)" in Case 1.
                            ChildPtrForm2.Label2(1).Text = VB.Trim(gsOTHERNAME.Value) & " (Not AVAILABLE)"
                        End If
                        System.Windows.Forms.Application.DoEvents()

                        ' The key is "child2form". Adding it a second time would raise a
                        ' duplicate-key error.
                        MDIForm1.colDocuments.Add(ChildPtrForm2, "child2form")
                        ' F1Book1 is hidden a second time after registration, immediately before
                        ' Show.
                        ChildPtrForm2.F1Book1.Visible = False

                        ChildPtrForm2.Show()
                        ChildPtrForm2.frmPTANNUALForm_Resize(Nothing, New System.EventArgs())
                        ChildPtrForm2.WindowState = System.Windows.Forms.FormWindowState.Maximized

                        Dim lNewMaxCol As Integer
                        Dim lNewMinCol As Integer
                        Dim lNewMaxRow As Integer
                        Dim lNewMinRow As Integer

                        lNewMinCol = ChildPtrForm2.DisplayF1Book.MinCol
                        lNewMaxCol = ChildPtrForm2.DisplayF1Book.MaxCol
                        lNewMinRow = ChildPtrForm2.DisplayF1Book.MinRow
                        lNewMaxRow = ChildPtrForm2.DisplayF1Book.MaxRow

                        ' In this case the view is set from the display book's bounds before the
                        ' year reset and recalc, which is the reverse of the Case 1 order.
                        Call OVModule.OVSetPTViewInF1Book1(lNewMinCol, lNewMaxCol, lNewMinRow, lNewMaxRow, ChildPtrForm2)

                        System.Windows.Forms.Application.DoEvents()

                        ' The year reset, recalculation and recolouring run after the form is
                        ' already visible and maximized.
                        Call OVModule.OVResetYearForAllchildren(ChildPtrForm2, CurrentYear)
                        ChildPtrForm2.F1Book1.Recalc()
                        Call OVModule.OVResetColorOfAllCells(ChildPtrForm2)
                        ChildPtrForm2.DisplayF1Book.AllowInCellEditing = False

                    Case 3
                        ChildPtrForm3.MdiParent = MDIForm1
                        ChildPtrForm3.Text = newChildName
                        ChildPtrForm3.Tag = 3

                        ChildPtrForm3.F1Book1.Visible = False
                        System.Windows.Forms.Application.DoEvents()
                        gbChild3Exist = True
                        System.Windows.Forms.Application.DoEvents()

                        ChildPtrForm3.F1Book1.FileName = SourcePath3
                        ChildPtrForm3.DisplayF1Book.FileName = SourcePath3
                        ChildPtrForm3.DisplayF2book2.FileName = SourcePath3
                        ChildPtrForm3.F1Book2.FileName = SourcePath3
                        ChildPtrForm3.Combo1.SelectedIndex = 0

                        CCode = ChildPtrForm3.DisplayF1Book.Selection
                        ChildPtrForm3.DisplayF1Book.Selection = ChildPtrForm3.DisplayF1Book.DefinedName("MOMLABEL")
                        ChildPtrForm3.DisplayF1Book.CtlText = gsMOMLABEL.Value
                        ChildPtrForm3.DisplayF1Book.Selection = ChildPtrForm3.DisplayF1Book.DefinedName("DADLABEL")
                        ChildPtrForm3.DisplayF1Book.CtlText = gsDADLABEL.Value
                        ChildPtrForm3.DisplayF1Book.Selection = ChildPtrForm3.DisplayF1Book.DefinedName("MOMNAME")
                        ChildPtrForm3.DisplayF1Book.CtlText = VB.Trim(gsMOMNAME.Value)
                        ChildPtrForm3.DisplayF1Book.Selection = ChildPtrForm3.DisplayF1Book.DefinedName("DADNAME")
                        ChildPtrForm3.DisplayF1Book.CtlText = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm3.DisplayF1Book.Selection = ChildPtrForm3.DisplayF1Book.DefinedName("OTHERLABEL")
                        ChildPtrForm3.DisplayF1Book.CtlText = gsOTHERLABEL.Value
                        ChildPtrForm3.DisplayF1Book.Selection = ChildPtrForm3.DisplayF1Book.DefinedName("OTHERNAME")
                        ChildPtrForm3.DisplayF1Book.CtlText = VB.Trim(gsOTHERNAME.Value)
                        ChildPtrForm3.DisplayF1Book.Selection = ChildPtrForm3.DisplayF1Book.DefinedName("USEOTHERNAME")
                        ChildPtrForm3.DisplayF1Book.CtlText = VB.Trim(gsUSEOTHERNAME)
                        ChildPtrForm3.DisplayF1Book.Selection = CCode

                        Call ResetMFLabels("M", "F", ChildPtrForm3, "G", gsUSEOTHERNAME)
                        System.Windows.Forms.Application.DoEvents()

                        'Set the dad and mom names on the detached dialog
                        ChildPtrForm3.Label2(3).Text = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm3.Label2(4).Text = VB.Trim(gsMOMNAME.Value)
                        If gsUSEOTHERNAME Then
                            ChildPtrForm3.Label2(1).Text = VB.Trim(gsOTHERNAME.Value)
                        Else
                            ChildPtrForm3.Label2(1).Text = VB.Trim(gsOTHERNAME.Value) & " (Not AVAILABLE)"
                        End If

                        ' The key is "child3form".
                        MDIForm1.colDocuments.Add(ChildPtrForm3, "child3form")
                        ChildPtrForm3.F1Book1.Visible = False
                        ChildPtrForm3.Show()
                        ChildPtrForm3.frmPTANNUALForm_Resize(Nothing, New System.EventArgs())
                        ChildPtrForm3.WindowState = System.Windows.Forms.FormWindowState.Maximized

                        Dim lNewMaxCol As Integer
                        Dim lNewMinCol As Integer
                        Dim lNewMaxRow As Integer
                        Dim lNewMinRow As Integer

                        lNewMinCol = ChildPtrForm3.DisplayF1Book.MinCol
                        lNewMaxCol = ChildPtrForm3.DisplayF1Book.MaxCol
                        lNewMinRow = ChildPtrForm3.DisplayF1Book.MinRow
                        lNewMaxRow = ChildPtrForm3.DisplayF1Book.MaxRow

                        ' The view is set before the year reset, the same order as cases 2, 4, 5
                        ' and 6.
                        Call OVModule.OVSetPTViewInF1Book1(lNewMinCol, lNewMaxCol, lNewMinRow, lNewMaxRow, ChildPtrForm3)

                        System.Windows.Forms.Application.DoEvents()

                        Call OVModule.OVResetYearForAllchildren(ChildPtrForm3, CurrentYear)
                        ChildPtrForm3.F1Book1.Recalc()
                        Call OVModule.OVResetColorOfAllCells(ChildPtrForm3)
                        ChildPtrForm3.DisplayF1Book.AllowInCellEditing = False

                    Case 4
                        ChildPtrForm4.MdiParent = MDIForm1
                        ChildPtrForm4.Text = newChildName
                        ChildPtrForm4.Tag = 4

                        ChildPtrForm4.F1Book1.Visible = False
                        System.Windows.Forms.Application.DoEvents()
                        gbChild4Exist = True
                        System.Windows.Forms.Application.DoEvents()

                        ChildPtrForm4.F1Book1.FileName = SourcePath4
                        ChildPtrForm4.DisplayF1Book.FileName = SourcePath4
                        ChildPtrForm4.DisplayF2book2.FileName = SourcePath4
                        ChildPtrForm4.F1Book2.FileName = SourcePath4
                        ChildPtrForm4.Combo1.SelectedIndex = 0

                        CCode = ChildPtrForm4.DisplayF1Book.Selection
                        ChildPtrForm4.DisplayF1Book.Selection = ChildPtrForm4.DisplayF1Book.DefinedName("MOMLABEL")
                        ChildPtrForm4.DisplayF1Book.CtlText = gsMOMLABEL.Value
                        ChildPtrForm4.DisplayF1Book.Selection = ChildPtrForm4.DisplayF1Book.DefinedName("DADLABEL")
                        ChildPtrForm4.DisplayF1Book.CtlText = gsDADLABEL.Value
                        ChildPtrForm4.DisplayF1Book.Selection = ChildPtrForm4.DisplayF1Book.DefinedName("MOMNAME")
                        ChildPtrForm4.DisplayF1Book.CtlText = VB.Trim(gsMOMNAME.Value)
                        ChildPtrForm4.DisplayF1Book.Selection = ChildPtrForm4.DisplayF1Book.DefinedName("DADNAME")
                        ChildPtrForm4.DisplayF1Book.CtlText = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm4.DisplayF1Book.Selection = ChildPtrForm4.DisplayF1Book.DefinedName("OTHERLABEL")
                        ChildPtrForm4.DisplayF1Book.CtlText = gsOTHERLABEL.Value
                        ChildPtrForm4.DisplayF1Book.Selection = ChildPtrForm4.DisplayF1Book.DefinedName("OTHERNAME")
                        ChildPtrForm4.DisplayF1Book.CtlText = VB.Trim(gsOTHERNAME.Value)
                        ChildPtrForm4.DisplayF1Book.Selection = ChildPtrForm4.DisplayF1Book.DefinedName("USEOTHERNAME")
                        ChildPtrForm4.DisplayF1Book.CtlText = VB.Trim(gsUSEOTHERNAME)
                        ChildPtrForm4.DisplayF1Book.Selection = CCode
                        Call ResetMFLabels("M", "F", ChildPtrForm4, "G", gsUSEOTHERNAME)
                        System.Windows.Forms.Application.DoEvents()

                        'Set the dad and mom names on the detached dialog
                        ChildPtrForm4.Label2(3).Text = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm4.Label2(4).Text = VB.Trim(gsMOMNAME.Value)
                        If gsUSEOTHERNAME Then
                            ChildPtrForm4.Label2(1).Text = VB.Trim(gsOTHERNAME.Value)
                        Else
                            ChildPtrForm4.Label2(1).Text = VB.Trim(gsOTHERNAME.Value) & " (Not AVAILABLE)"
                        End If

                        ' The key is "child4form".
                        MDIForm1.colDocuments.Add(ChildPtrForm4, "child4form")
                        ChildPtrForm4.F1Book1.Visible = False
                        ChildPtrForm4.Show()
                        ChildPtrForm4.frmPTANNUALForm_Resize(Nothing, New System.EventArgs())
                        ChildPtrForm4.WindowState = System.Windows.Forms.FormWindowState.Maximized

                        Dim lNewMaxCol As Integer
                        Dim lNewMinCol As Integer
                        Dim lNewMaxRow As Integer
                        Dim lNewMinRow As Integer

                        lNewMinCol = ChildPtrForm4.DisplayF1Book.MinCol
                        lNewMaxCol = ChildPtrForm4.DisplayF1Book.MaxCol
                        lNewMinRow = ChildPtrForm4.DisplayF1Book.MinRow
                        lNewMaxRow = ChildPtrForm4.DisplayF1Book.MaxRow

                        Call OVModule.OVSetPTViewInF1Book1(lNewMinCol, lNewMaxCol, lNewMinRow, lNewMaxRow, ChildPtrForm4)

                        System.Windows.Forms.Application.DoEvents()

                        ' The year reset, recalc and colours are done after Show, in the same
                        ' order as cases 2, 3, 5 and 6.
                        Call OVModule.OVResetYearForAllchildren(ChildPtrForm4, CurrentYear)
                        ChildPtrForm4.F1Book1.Recalc()
                        Call OVModule.OVResetColorOfAllCells(ChildPtrForm4)
                        ChildPtrForm4.DisplayF1Book.AllowInCellEditing = False

                    Case 5
                        ChildPtrForm5.MdiParent = MDIForm1
                        ChildPtrForm5.Text = newChildName
                        ChildPtrForm5.Tag = 5

                        ChildPtrForm5.F1Book1.Visible = False
                        System.Windows.Forms.Application.DoEvents()
                        gbChild5Exist = True
                        System.Windows.Forms.Application.DoEvents()

                        ChildPtrForm5.F1Book1.FileName = SourcePath5
                        ChildPtrForm5.DisplayF1Book.FileName = SourcePath5
                        ChildPtrForm5.DisplayF2book2.FileName = SourcePath5
                        ChildPtrForm5.F1Book2.FileName = SourcePath5
                        ChildPtrForm5.Combo1.SelectedIndex = 0

                        CCode = ChildPtrForm5.DisplayF1Book.Selection
                        ChildPtrForm5.DisplayF1Book.Selection = ChildPtrForm5.DisplayF1Book.DefinedName("MOMLABEL")
                        ChildPtrForm5.DisplayF1Book.CtlText = gsMOMLABEL.Value
                        ChildPtrForm5.DisplayF1Book.Selection = ChildPtrForm5.DisplayF1Book.DefinedName("DADLABEL")
                        ChildPtrForm5.DisplayF1Book.CtlText = gsDADLABEL.Value
                        ChildPtrForm5.DisplayF1Book.Selection = ChildPtrForm5.DisplayF1Book.DefinedName("MOMNAME")
                        ChildPtrForm5.DisplayF1Book.CtlText = VB.Trim(gsMOMNAME.Value)

                        ChildPtrForm5.DisplayF1Book.Selection = ChildPtrForm5.DisplayF1Book.DefinedName("DADNAME")
                        ChildPtrForm5.DisplayF1Book.CtlText = VB.Trim(gsDADNAME.Value)

                        ChildPtrForm5.DisplayF1Book.Selection = ChildPtrForm5.DisplayF1Book.DefinedName("OTHERLABEL")
                        ChildPtrForm5.DisplayF1Book.CtlText = gsOTHERLABEL.Value
                        ChildPtrForm5.DisplayF1Book.Selection = ChildPtrForm5.DisplayF1Book.DefinedName("OTHERNAME")
                        ChildPtrForm5.DisplayF1Book.CtlText = VB.Trim(gsOTHERNAME.Value)
                        ChildPtrForm5.DisplayF1Book.Selection = ChildPtrForm5.DisplayF1Book.DefinedName("USEOTHERNAME")
                        ChildPtrForm5.DisplayF1Book.CtlText = VB.Trim(gsUSEOTHERNAME)
                        ChildPtrForm5.DisplayF1Book.Selection = CCode

                        Call ResetMFLabels("M", "F", ChildPtrForm5, "G", gsUSEOTHERNAME)
                        System.Windows.Forms.Application.DoEvents()

                        'Set the dad and mom names on the detached dialog
                        ChildPtrForm5.Label2(3).Text = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm5.Label2(4).Text = VB.Trim(gsMOMNAME.Value)
                        If gsUSEOTHERNAME Then
                            ChildPtrForm5.Label2(1).Text = VB.Trim(gsOTHERNAME.Value)
                        Else
                            ChildPtrForm5.Label2(1).Text = VB.Trim(gsOTHERNAME.Value) & " (Not AVAILABLE)"
                        End If

                        ' The key is "child5form".
                        MDIForm1.colDocuments.Add(ChildPtrForm5, "child5form")
                        ChildPtrForm5.F1Book1.Visible = False
                        ChildPtrForm5.Show()
                        ChildPtrForm5.frmPTANNUALForm_Resize(Nothing, New System.EventArgs())
                        ChildPtrForm5.WindowState = System.Windows.Forms.FormWindowState.Maximized

                        Dim lNewMaxCol As Integer
                        Dim lNewMinCol As Integer
                        Dim lNewMaxRow As Integer
                        Dim lNewMinRow As Integer

                        lNewMinCol = ChildPtrForm5.DisplayF1Book.MinCol
                        lNewMaxCol = ChildPtrForm5.DisplayF1Book.MaxCol
                        lNewMinRow = ChildPtrForm5.DisplayF1Book.MinRow
                        lNewMaxRow = ChildPtrForm5.DisplayF1Book.MaxRow

                        ' The view is set from the display book's bounds before the year reset.
                        Call OVModule.OVSetPTViewInF1Book1(lNewMinCol, lNewMaxCol, lNewMinRow, lNewMaxRow, ChildPtrForm5)

                        System.Windows.Forms.Application.DoEvents()

                        Call OVModule.OVResetYearForAllchildren(ChildPtrForm5, CurrentYear)
                        ChildPtrForm5.F1Book1.Recalc()
                        Call OVModule.OVResetColorOfAllCells(ChildPtrForm5)
                        ChildPtrForm5.DisplayF1Book.AllowInCellEditing = False

                    Case 6
                        ChildPtrForm6.MdiParent = MDIForm1
                        ChildPtrForm6.Text = newChildName
                        ChildPtrForm6.Tag = 6

                        ChildPtrForm6.F1Book1.Visible = False
                        System.Windows.Forms.Application.DoEvents()
                        gbChild6Exist = True
                        System.Windows.Forms.Application.DoEvents()

                        ChildPtrForm6.F1Book1.FileName = SourcePath6
                        ChildPtrForm6.DisplayF1Book.FileName = SourcePath6
                        ChildPtrForm6.DisplayF2book2.FileName = SourcePath6
                        ChildPtrForm6.F1Book2.FileName = SourcePath6
                        ChildPtrForm6.Combo1.SelectedIndex = 0

                        CCode = ChildPtrForm6.DisplayF1Book.Selection
                        ChildPtrForm6.DisplayF1Book.Selection = ChildPtrForm6.DisplayF1Book.DefinedName("MOMLABEL")
                        ChildPtrForm6.DisplayF1Book.CtlText = gsMOMLABEL.Value
                        ChildPtrForm6.DisplayF1Book.Selection = ChildPtrForm6.DisplayF1Book.DefinedName("DADLABEL")
                        ChildPtrForm6.DisplayF1Book.CtlText = gsDADLABEL.Value
                        ChildPtrForm6.DisplayF1Book.Selection = ChildPtrForm6.DisplayF1Book.DefinedName("MOMNAME")
                        ChildPtrForm6.DisplayF1Book.CtlText = VB.Trim(gsMOMNAME.Value)
                        ChildPtrForm6.DisplayF1Book.Selection = ChildPtrForm6.DisplayF1Book.DefinedName("DADNAME")
                        ChildPtrForm6.DisplayF1Book.CtlText = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm6.DisplayF1Book.Selection = ChildPtrForm6.DisplayF1Book.DefinedName("OTHERLABEL")
                        ChildPtrForm6.DisplayF1Book.CtlText = gsOTHERLABEL.Value
                        ChildPtrForm6.DisplayF1Book.Selection = ChildPtrForm6.DisplayF1Book.DefinedName("OTHERNAME")
                        ChildPtrForm6.DisplayF1Book.CtlText = VB.Trim(gsOTHERNAME.Value)
                        ChildPtrForm6.DisplayF1Book.Selection = ChildPtrForm6.DisplayF1Book.DefinedName("USEOTHERNAME")
                        ChildPtrForm6.DisplayF1Book.CtlText = VB.Trim(gsUSEOTHERNAME)
                        ChildPtrForm6.DisplayF1Book.Selection = CCode

                        Call ResetMFLabels("M", "F", ChildPtrForm6, "G", gsUSEOTHERNAME)
                        System.Windows.Forms.Application.DoEvents()

                        'Set the dad and mom names on the detached dialog
                        ChildPtrForm6.Label2(3).Text = VB.Trim(gsDADNAME.Value)
                        ChildPtrForm6.Label2(4).Text = VB.Trim(gsMOMNAME.Value)
                        If gsUSEOTHERNAME Then
                            ChildPtrForm6.Label2(1).Text = VB.Trim(gsOTHERNAME.Value)
                        Else
                            ChildPtrForm6.Label2(1).Text = VB.Trim(gsOTHERNAME.Value) & " (Not AVAILABLE)"
                        End If

                        ' The key is "child6form", the last slot allowed by the six-child limit.
                        MDIForm1.colDocuments.Add(ChildPtrForm6, "child6form")
                        ChildPtrForm6.F1Book1.Visible = False
                        ChildPtrForm6.Show()
                        ChildPtrForm6.frmPTANNUALForm_Resize(Nothing, New System.EventArgs())
                        ChildPtrForm6.WindowState = System.Windows.Forms.FormWindowState.Maximized

                        Dim lNewMaxCol As Integer
                        Dim lNewMinCol As Integer
                        Dim lNewMaxRow As Integer
                        Dim lNewMinRow As Integer

                        lNewMinCol = ChildPtrForm6.DisplayF1Book.MinCol
                        lNewMaxCol = ChildPtrForm6.DisplayF1Book.MaxCol
                        lNewMinRow = ChildPtrForm6.DisplayF1Book.MinRow
                        lNewMaxRow = ChildPtrForm6.DisplayF1Book.MaxRow

                        Call OVModule.OVSetPTViewInF1Book1(lNewMinCol, lNewMaxCol, lNewMinRow, lNewMaxRow, ChildPtrForm6)

                        System.Windows.Forms.Application.DoEvents()

                        ' The year reset, recalc and colours are done after Show and after the
                        ' view is set.
                        Call OVModule.OVResetYearForAllchildren(ChildPtrForm6, CurrentYear)
                        ChildPtrForm6.F1Book1.Recalc()
                        Call OVModule.OVResetColorOfAllCells(ChildPtrForm6)
                        ChildPtrForm6.DisplayF1Book.AllowInCellEditing = False

                End Select

                ' This marks the family data as modified. It runs whatever childNumber was, even
                ' when no Case matched.
                gbDataChanged = True
                System.Windows.Forms.Application.DoEvents()
                addChildProgress.ProgressBar1.Visible = True
                'Reset the ToolBoxChildNumber in the MDIForm1
                MDIForm1.GetNumberMDIChildren()

                ' Keep the holidays the same on all child forms.
                bDocumentAlreadyExists = True
                ' The True flag is passed in after the new form exists, so the sync also reaches
                ' the new child's form.
                Call SetHolidaysOnAllChildForms(bDocumentAlreadyExists)
                addChildProgress.Close()
            End If
        End If

        'Make the status bar display not working.
        MDIForm1.StatusBar1.Tag = 0
        ' This second recalc runs after the holiday sync, on the new form only. On the cancel path
        ' and the six-child path childNumber is 0, so no branch runs and the Nothing variables are
        ' never touched.
        Select Case childNumber
            Case 1
                ChildPtrForm1.F1Book1.Recalc()
            Case 2
                ChildPtrForm2.F1Book1.Recalc()
            Case 3
                ChildPtrForm3.F1Book1.Recalc()
            Case 4
                ChildPtrForm4.F1Book1.Recalc()
            Case 5
                ChildPtrForm5.F1Book1.Recalc()
            Case 6
                ChildPtrForm6.F1Book1.Recalc()
        End Select
        ' The cursor is restored on every path, including cancel and the six-child message.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
End Module
