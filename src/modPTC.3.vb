' Creates, copies and closes the per-child schedule windows inside the main MDI form, and also
' checks whether an order has expired and converts a colour value into its parts. Each child
' window is kept in two places: MDIForm1.colDocuments, keyed "child1form" to "child6form", and the
' gbChildNExist flags plus the glNumChildren count. CreateHAChildFromInput writes to both places,
' and closeAllOpenChildren clears both before it closes each form. Cell data lives in the hidden
' F1Book1 on sheet 1, laid out as 26 fortnight blocks of 24 by 14 cells. The visible DisplayF1Book
' grid starts at coordinate (7,3) and is coloured from its cell text through getCellSettings and
' SetCellColor.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Environment
Imports System.Math
Imports System.IO

Partial Module ModPTC
    ''' <summary>
    ''' Set by CheckExpiration only when a matching paid order row is found; holds that call's
    ''' computed expiration date as text.
    ''' </summary>
    Public gsExpirationDate As String
    ''' <summary>
    ''' Holds the order number from the last CheckExpiration call that found a matching paid order.
    ''' </summary>
    Public gsMasterOrderNumber As String


    Public Sub CloneAHChild(ByRef sCloneFromChild As frmHrlyAnnual, ByRef sCloneToChild As frmHrlyAnnual)


        Dim iEvenArrayColor As Integer
        Dim sEvenTextColor As String
        Dim iMaineArrayColor1 As Integer
        Dim iMaineArrayColor2 As Integer
        Dim iMaineTextColor1 As Integer
        Dim iMaineTextColor2 As Integer
        Dim sFromParentTextColor As String
        Dim iFromParentArrayColor As Integer
        Dim iToParentArrayColor As Integer
        Dim iToParentTextColor As Integer
        Dim iBreakEvenArrayColor As Integer
        Dim iBreakEvenTextColor As Integer
        Dim iToParentMaxArrayColor As Integer
        Dim sToParentMaxTextColor As String
        Dim iOutsideRangeColor As Integer
        Dim iOutsideRangeTextColor As Integer
        Dim iParentTimeArrayColor As Integer
        Dim iPTArrayColor As Integer
        Dim sPTTextColor As String
        Dim iFixedArrayColor As Integer
        Dim iFixedTextColor As Integer
        Dim iFromPTColor As Integer

        Dim Ncol As Short
        Dim NRow As Short
        Dim NWeek As Short


        On Error GoTo Err_CloneChild


        ' Colour settings are read once into these locals and reused for every cell coloured below
        ' and for the colour key.
        getCellSettings(iEvenArrayColor, sEvenTextColor, _
                        iMaineArrayColor1, iMaineArrayColor2, _
                        iMaineTextColor1, iMaineTextColor2, _
                        sFromParentTextColor, iFromParentArrayColor, _
                        iToParentArrayColor, iToParentTextColor, _
                        iBreakEvenArrayColor, iBreakEvenTextColor, _
                        iToParentMaxArrayColor, sToParentMaxTextColor, _
                        iOutsideRangeColor, iOutsideRangeTextColor, _
                        iParentTimeArrayColor, iPTArrayColor, _
                        sPTTextColor, iFixedArrayColor, _
                        iFixedTextColor, iFromPTColor)

        Call WriteLogItem("CloneChild - from " & sCloneFromChild.Name & " - to - " & sCloneToChild.Name, False)

        ' Both books' current sheets are saved because the block copy needs sheet 1 active; they
        ' are restored right after the loops.
        Dim iSheet1 As Integer = sCloneFromChild.F1Book1.Sheet
        Dim iSheet2 As Integer = sCloneToChild.F1Book1.Sheet

        sCloneToChild.F1Book1.Sheet = 1
        sCloneFromChild.F1Book1.Sheet = 1
        Dim iCurrentFornightArray As Integer = 0
        ' Each of the 26 fortnight blocks starts at a first coordinate from
        ' GetHAArrayUpperLeftCell. iCellOffset starts at 1 and is incremented before use, so the
        ' second coordinate runs from 2 to 15 for the 14 rows. Each row copies 24 cells across.
        For NWeek = 1 To 26
            iCurrentFornightArray = GetHAArrayUpperLeftCell(NWeek)
            Dim iCellOffset As Integer = 1
            For NRow = 0 To 13
                iCellOffset += 1

                For Ncol = 0 To 23
                    sCloneToChild.F1Book1.TextRC(Ncol + iCurrentFornightArray, iCellOffset) = sCloneFromChild.F1Book1.TextRC(Ncol + iCurrentFornightArray, iCellOffset)

                Next Ncol
            Next NRow

        Next NWeek
        sCloneToChild.F1Book1.Sheet = iSheet2
        sCloneFromChild.F1Book1.Sheet = iSheet1

        ' These are bounds for the display-grid copy: the first coordinate takes 24 values (7 to
        ' 30) and the second takes 14 values (3 to 16).
        Dim NUMROW As Object = 24
        Dim NUMCOL As Object = 14

        For NRow = 0 To NUMCOL - 1 Step 1
            For Ncol = 0 To NUMROW - 1 Step 1
                ' Only text is copied between the display books. The target cell's colour is then
                ' recomputed from that text by SetCellColor, using the settings read above.
                Dim sCellText As String = sCloneFromChild.DisplayF1Book.TextRC(Ncol + 7, NRow + 3)
                sCloneToChild.DisplayF1Book.TextRC(Ncol + 7, NRow + 3) = sCellText

                SetCellColor(sCellText, sCloneToChild.DisplayF1Book, (Ncol + 7), (NRow + 3), iEvenArrayColor, sEvenTextColor, iMaineArrayColor1, iMaineArrayColor2, iMaineTextColor1, iMaineTextColor2, _
                                                                  sFromParentTextColor, iFromParentArrayColor, iToParentArrayColor, iToParentTextColor, iBreakEvenArrayColor, iBreakEvenTextColor, iToParentMaxArrayColor, sToParentMaxTextColor, iOutsideRangeColor, iOutsideRangeTextColor, iParentTimeArrayColor)
            Next Ncol
        Next NRow

        ' The colour key cells are rebuilt on the target's own display book and F1Book2 so they
        ' match the colours just applied.
        setColorKeyCells(sCloneToChild.DisplayF1Book, sCloneToChild.F1Book2, iEvenArrayColor, sEvenTextColor, iMaineArrayColor1, iMaineArrayColor2, iMaineTextColor1, iMaineTextColor2, _
                                                sFromParentTextColor, iFromParentArrayColor, iToParentArrayColor, iToParentTextColor, iBreakEvenArrayColor, iBreakEvenTextColor, iToParentMaxArrayColor, sToParentMaxTextColor, iOutsideRangeColor, iOutsideRangeTextColor, iParentTimeArrayColor)

        ' Raises the global changed flag; closeAllOpenChildren resets it to False.
        gbDataChanged = True

        Exit Sub

' A failure anywhere in the copy shows the error number and description, and the procedure then
' ends.
Err_CloneChild:
        MsgBox("Error cloning child: " & Err.Number & ": " & Err.Description)

    End Sub
    Public Sub closeResidualOpenChildren()


        ' Errors are ignored so that one form failing to close does not stop the rest of the
        ' sweep.
        On Error Resume Next

        ' Refreshes glNumChildren before it is tested, so the first pass runs only when the count
        ' says children are open.
        MDIForm1.GetNumberMDIChildren()
        If glNumChildren > 0 Then
            For Each MDIchild As Form In MDIForm1.MdiChildren
                MDIchild.Close()
            Next
        End If

        ' Clearing colDocuments drops every key. The second pass then closes any forms still
        ' listed in MdiChildren, and the count is refreshed at the end.
        MDIForm1.colDocuments.Clear()
        If MDIForm1.MdiChildren.Length > 0 Then
            For Each MDIchild As Form In MDIForm1.MdiChildren
                MDIchild.Close()
            Next
        End If
        MDIForm1.GetNumberMDIChildren()

    End Sub
    Public Sub closeAllOpenChildren()

        Dim sName As String
        Dim oChildForm As frmPTMainForm
        Dim oAnnualForm As frmPTANNUALForm
        Dim oForm As frmHrlyAnnual


        ' The changed flag is cleared before any form closes.
        gbDataChanged = False


        Call WriteLogItem("closeAllOpenChildren", False)
        Application.DoEvents()

        On Error Resume Next

        ' gbScheduleType picks the form class used to walk colDocuments: 1 for frmPTMainForm, 2
        ' for frmPTANNUALForm, 3 for frmHrlyAnnual. With On Error Resume Next in effect, a failure
        ' on any step continues at the next statement.
        If glNumChildren > 0 Then


            Select Case gbScheduleType
                Case 1
                    For Each oChildForm In MDIForm1.colDocuments

                        ' Tags "1" to "6" map to the existence flag and the collection key
                        ' "childNform", the same key CreateHAChildFromInput adds. Any other tag
                        ' skips the close and the removal.
                        Select Case oChildForm.Tag
                            Case CStr(1)
                                gbChild1Exist = False
                                sName = "child1form"
                            Case CStr(2)
                                gbChild2Exist = False
                                sName = "child2form"
                            Case CStr(3)
                                gbChild3Exist = False
                                sName = "child3form"
                            Case CStr(4)
                                gbChild4Exist = False
                                sName = "child4form"
                            Case CStr(5)
                                gbChild5Exist = False
                                sName = "child5form"
                            Case CStr(6)
                                gbChild6Exist = False
                                sName = "child6form"
                            Case Else
                                GoTo MoveOn

                        End Select

                        ' For each recognised child, the count is decremented, the form is closed,
                        ' its key is removed and the MDI count is refreshed, in that order.
                        glNumChildren = glNumChildren - 1
                        oChildForm.Close()
                        MDIForm1.colDocuments.Remove(sName)
                        MDIForm1.GetNumberMDIChildren()
                        Application.DoEvents()
MoveOn:
                    Next oChildForm

                Case 2
                    For Each oAnnualForm In MDIForm1.colDocuments

                        Select Case oAnnualForm.Tag
                            Case CStr(1)
                                gbChild1Exist = False
                                sName = "child1form"
                            Case CStr(2)
                                gbChild2Exist = False
                                sName = "child2form"
                            Case CStr(3)
                                gbChild3Exist = False
                                sName = "child3form"
                            Case CStr(4)
                                gbChild4Exist = False
                                sName = "child4form"
                            Case CStr(5)
                                gbChild5Exist = False
                                sName = "child5form"
                            Case CStr(6)
                                gbChild6Exist = False
                                sName = "child6form"
                            Case Else
                                GoTo MoveOn1
                        End Select

                        glNumChildren = glNumChildren - 1
                        oAnnualForm.Close()
                        MDIForm1.colDocuments.Remove(sName)
                        MDIForm1.GetNumberMDIChildren()
                        Application.DoEvents()
MoveOn1:
                    Next oAnnualForm
                Case 3
                    For Each oForm In MDIForm1.colDocuments

                        Select Case oForm.Tag
                            Case CStr(1)
                                gbChild1Exist = False
                                sName = "child1form"
                            Case CStr(2)
                                gbChild2Exist = False
                                sName = "child2form"
                            Case CStr(3)
                                gbChild3Exist = False
                                sName = "child3form"
                            Case CStr(4)
                                gbChild4Exist = False
                                sName = "child4form"
                            Case CStr(5)
                                gbChild5Exist = False
                                sName = "child5form"
                            Case CStr(6)
                                gbChild6Exist = False
                                sName = "child6form"
                            Case Else
                                GoTo MoveOn2
                        End Select

                        glNumChildren = glNumChildren - 1
                        oForm.Close()
                        MDIForm1.colDocuments.Remove(sName)
                        MDIForm1.GetNumberMDIChildren()
                        Application.DoEvents()
MoveOn2:
                    Next oForm
            End Select

        End If
        ' Any form not handled by the typed loops, or a count that is still positive, is passed to
        ' closeResidualOpenChildren for a full sweep.
        If glNumChildren > 0 Or MDIForm1.MdiChildren.Length > 0 Then
            closeResidualOpenChildren()
        End If

        ' The title is reset and the stored current-file entry under the version key is emptied,
        ' so no file is recorded as open.
        MDIForm1.Text = My.Application.Info.Title
        SaveSetting(Get_sVersion(), "FILELIST", "Currentfile", "")

    End Sub

    ''' <summary>
    ''' Returns True when the order counts as expired or unknown, and dExpirationDate is always
    ''' assigned. The cases are: no paid row gives True; a row with a null OrderDate gives True;
    ''' otherwise the expiration is OrderDate plus one year, with True once that day has arrived. On
    ''' a database error the result is False unless a fixed fallback date has passed.
    ''' </summary>
    Public Function CheckExpiration(ByRef sVersion As String, ByRef sOrderNumber As String, ByRef dExpirationDate As Date) As Boolean

        Dim sSQLString As String
        Dim sConnectString As Object

        CheckExpiration = False

        On Error GoTo Err_CheckExpiration
        ' A new connection, command and recordset are created on each call, so no state carries
        ' over between checks.
        Dim conn2 As New ADODB.Connection 'needs to be a new object on every call
        Dim oCommand2 As New ADODB.Command
        Dim rsExpires As New ADODB.Recordset

        Call WriteLogItem("CheckExpiration - initiating ", False)

        'this has to be CLassic ADO
        sConnectString = "PROVIDER=SQLOLEDB;DATA SOURCE=203.0.113.10,1433;UID=<db-user>;pwd=<db-password>;database=BSPortalPROD"
        conn2.Open(sConnectString)

        oCommand2.ActiveConnection = conn2

        sSQLString = "SELECT * FROM OrderNumbers WHERE OrderNumbers.OrderNumber = ? AND OrderNumbers.PaymentSuccess=1"

        oCommand2.CommandText = sSQLString
        ' The order number is sent as a parameter, not joined into the SQL text. If(sOrderNumber,
        ' "") turns Nothing into an empty string, and Max(1, ...) keeps the declared size at least
        ' 1 for an empty value.
        oCommand2.Parameters.Append(oCommand2.CreateParameter("OrderNumber", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Max(1, Len(sOrderNumber)), If(sOrderNumber, "")))

        ' A client-side static cursor is used so that RecordCount below returns the real row count
        ' instead of -1.
        rsExpires.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        rsExpires.Open(oCommand2, System.Reflection.Missing.Value, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

        Application.DoEvents()

        ' Only the first matching row is read. For example, an order placed 400 days ago expires
        ' about 35 days ago, so the result is True; one placed 100 days ago gives False.
        If rsExpires.RecordCount > 0 Then
            If IsDBNull(rsExpires.Fields("OrderDate").Value) Then
                dExpirationDate = CDate("1/1/1990")
                CheckExpiration = True
            Else
                dExpirationDate = CDate(rsExpires.Fields("OrderDate").Value)

                dExpirationDate = DateAdd(DateInterval.Year, 1.0, dExpirationDate)
                If dExpirationDate <= Today() Then
                    CheckExpiration = True
                End If
            End If
            ' The global order number and expiration text are set only on this found-row path.
            gsMasterOrderNumber = sOrderNumber
            gsExpirationDate = CStr(dExpirationDate)
            rsExpires.Close()

        Else
            ' An unknown or unpaid order is treated as expired straight away.
            dExpirationDate = CDate("1/1/1990")
            Return True
        End If
Exit_CheckExpiration:
        Exit Function
' On any connection or query error, the result depends only on whether the fixed fallback date in
' this handler is on or before today.
Err_CheckExpiration:
        CheckExpiration = False
        Call WriteLogItem("CheckExpiration Error:" & Err.Number & " " & Err.Description, False)
        dExpirationDate = CDate("12/31/2020")
        If dExpirationDate <= Today() Then
            CheckExpiration = True
        End If


        Resume Exit_CheckExpiration


    End Function
    ''' <summary>
    ''' Color is the decimal text of a packed integer colour whose lowest byte is red, so its six
    ''' hex digits read blue, green, red. For example, "255" becomes "0000FF", giving b=0, g=0,
    ''' r=255.
    ''' </summary>
    Public Sub ColorToRGB(Color As String, ByRef r As Short, ByRef g As Short, ByRef b As Short)
        Dim hexNumber As String
        Dim strValue As String

        On Error GoTo Err_ColortoRGB

        ' Left-padding with zeros and keeping the right six digits gives exactly three hex pairs.
        ' For a negative value, Hex returns eight digits and the top byte is dropped.
        hexNumber = "000000" & Hex(CInt(Color))
        hexNumber = Right(hexNumber, 6)

        ' Each "&H"-prefixed pair is converted to a number between 0 and 255 when it is assigned
        ' to the Short argument.
        strValue = "&H" & Mid(hexNumber, 1, 2)
        b = VB6.Format(strValue)

        strValue = "&H" & Mid(hexNumber, 3, 2)
        g = VB6.Format(strValue)

        strValue = "&H" & Mid(hexNumber, 5, 2)
        r = VB6.Format(strValue)

' The success path also falls into this label. Err.Number is 0 there, so the components stay as
' set. A non-numeric or out-of-range Color sets all three to -1.
Err_ColortoRGB:
        If Err.Number <> 0 Then
            r = -1
            g = -1
            b = -1
        End If

    End Sub

    ''' <summary>
    ''' Builds a new hourly-annual child window for slots 1 to 6 from HAChildArray. The array is
    ''' indexed (fortnight 1-26, column 1-24, row 1-14), and element (0,0,0) may hold the start
    ''' date. The window is registered in colDocuments under "childNform".
    ''' </summary>
    Public Sub CreateHAChildFromInput(ByRef iChildNumber As Short, ByRef HAChildArray As Object(,,), ByRef sChildName As String, ByRef sCHILDAGE As String)

        Dim iEvenArrayColor As Integer
        Dim sEvenTextColor As String
        Dim iMaineColor1 As Integer
        Dim iMaineColor2 As Integer
        Dim iMainetextColor1 As Integer
        Dim iMainetextColor2 As Integer
        Dim sFromParentTextColor As String
        Dim iFromParentArrayColor As Integer
        Dim iToParentArrayColor As Integer
        Dim iToParentTextColor As Integer
        Dim iBreakevenArrayColor As Integer
        Dim iBreakevenTextColor As Integer
        Dim iMaxArrayColor As Integer
        Dim sMaxTextColor As String
        Dim iOutsideRangeColor As Integer
        Dim iOutsideRangeTextColor As Integer
        Dim iParentArrayColor As Integer
        Dim iPTArrayColor As Integer
        Dim sPTTextColor As String
        Dim iFixedColor As Integer
        Dim iFixedTextColor As Integer
        Dim iFromPTColor As Integer

        Dim NRow As Integer
        Dim NCol As Integer
        Dim NWeek As Short
        Dim iIntCellOffset As Integer
        Dim sFileNameSource As String
        Dim sFileNameDest As String
        Dim NoChildMessage As Object
        Dim newChildView1 As frmHrlyAnnual

        On Error GoTo Err_CreateHAChild
        'create new child
        Dim DirName As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Alvotra\" & Get_sVersion()
        ' Creates the per-user data folder under the application-data path and the version name if
        ' it does not exist yet.
        If Dir(DirName, FileAttribute.Directory) = "" Then
            MkDir(DirName)
        End If

        If iChildNumber > 6 Then Exit Sub

        ' A child counts as over 18 from the 19th birthday onward, so one aged exactly 18 is
        ' still accepted.
        If IsDate(sCHILDAGE) Then
            If DateAdd(DateInterval.Year, 19, CDate(sCHILDAGE)) <= Today() Then
                NoChildMessage = MsgBox("The child named " & sChildName & " is over the age of 18." & vbCrLf & "No child will be created in ParentingTime.", MsgBoxStyle.Information, "Child Age Over 18")
                Exit Sub
            End If

        End If


        Select Case iChildNumber

            Case 1
                sFileNameSource = My.Application.Info.DirectoryPath & "\PTHADATA1.PTD"
                sFileNameDest = DirName & "\PTHADATA1.PTD"
            Case 2
                sFileNameSource = My.Application.Info.DirectoryPath & "\PTHADATA2.PTD"
                sFileNameDest = DirName & "\PTHADATA2.PTD"
            Case 3
                sFileNameSource = My.Application.Info.DirectoryPath & "\PTHADATA3.PTD"
                sFileNameDest = DirName & "\PTHADATA3.PTD"
            Case 4
                sFileNameSource = My.Application.Info.DirectoryPath & "\PTHADATA4.PTD"
                sFileNameDest = DirName & "\PTHADATA4.PTD"
            Case 5
                sFileNameSource = My.Application.Info.DirectoryPath & "\PTHADATA5.PTD"
                sFileNameDest = DirName & "\PTHADATA5.PTD"
            Case 6
                sFileNameSource = My.Application.Info.DirectoryPath & "\PTHADATA6.PTD"
                sFileNameDest = DirName & "\PTHADATA6.PTD"
        End Select


        ' The template from the install folder is copied only when the user's data file is
        ' missing, so an existing file for that slot is reused.
        If Dir(sFileNameDest) = "" Then
            FileCopy(sFileNameSource, sFileNameDest)
        End If

        newChildView1 = New frmHrlyAnnual
        Call WriteLogItem("CreateHAChildFromInput - no=" & CStr(iChildNumber) & " - Name = " & sChildName, False)


        MDIForm1.StatusBar1.Tag = iChildNumber
        MDIForm1.StatusBar1.Text = sChildName & " is being loaded."
        Application.DoEvents()

        newChildView1.Text = sChildName
        newChildView1.Tag = iChildNumber

        Application.DoEvents()
        ' All four book controls are pointed at the same data file. The child's name is written
        ' into the cell found through the defined name CHILDNAME.
        newChildView1.F1Book1.Visible = False ' cause this is not where we want to have this visible

        ' now open the corresponding data file into the corresponding fram and initialize the form
        newChildView1.F1Book1.FileName = sFileNameDest
        newChildView1.DisplayF1Book.FileName = sFileNameDest
        newChildView1.DisplayF2book2.FileName = sFileNameDest
        newChildView1.F1Book2.FileName = sFileNameDest
        newChildView1.F1Book1.Selection = newChildView1.F1Book1.DefinedName("CHILDNAME")
        newChildView1.F1Book1.CtlText = sChildName
        ' Painting of the display grid stays off while data and colours are loaded, and is turned
        ' back on after the form is shown.
        newChildView1.DisplayF1Book.Repaint = False

        ' A valid birth date sets the age combo from that date. Otherwise sCHILDAGE is used
        ' directly as the combo's index.
        If IsDate(sCHILDAGE) Then
            If DateAdd(DateInterval.Year, 19, CDate(sCHILDAGE)) <= Today() Then
                NoChildMessage = MsgBox("The child named " & sChildName & " is over the age of 18." & vbCrLf & "No child will be created in ParentingTime.", MsgBoxStyle.Information, "Child Age Over 18")
                Exit Sub
            End If
            setChildAgeCombo(newChildView1.Combo1, CDate(sCHILDAGE))
        Else
            newChildView1.Combo1.SelectedIndex = sCHILDAGE
        End If


        Application.DoEvents()


        getCellSettings(iEvenArrayColor, sEvenTextColor, _
                           iMaineColor1, iMaineColor2, iMainetextColor1, iMainetextColor2, _
                           sFromParentTextColor, iFromParentArrayColor, _
                           iToParentArrayColor, iToParentTextColor, _
                           iBreakevenArrayColor, iBreakevenTextColor, _
                           iMaxArrayColor, sMaxTextColor, iOutsideRangeColor, iOutsideRangeTextColor, _
                           iParentArrayColor, iPTArrayColor, _
                           sPTTextColor, iFixedColor, _
                           iFixedTextColor, iFromPTColor)

        Dim iSheet As Integer = newChildView1.F1Book1.Sheet
        newChildView1.F1Book1.Sheet = 1
        Dim iCurrentFornightArray As Integer = 0

        ' Fills sheet 1 block by block, in the same layout that CloneAHChild copies. Array indices
        ' are one higher than the loop counters, and the second cell coordinate runs from 2 to 15.
        For NWeek = 1 To 26 Step 1
            iCurrentFornightArray = GetHAArrayUpperLeftCell(NWeek)
            iIntCellOffset = 1
            For NRow = 0 To 13 Step 1
                iIntCellOffset += 1
                For NCol = 0 To 23 Step 1
                    newChildView1.F1Book1.TextRC(NCol + iCurrentFornightArray, iIntCellOffset) = HAChildArray(NWeek, NCol + 1, NRow + 1)
                Next NCol
            Next NRow
        Next NWeek
        newChildView1.F1Book1.Sheet = iSheet

        Call WriteLogItem("CreatHA- Before SetCurrentFortnightArray - sheet = " & CStr(newChildView1.F1Book1.Sheet), False)
        ' Loads fortnight 1 into the visible grid before the sheet is recalculated and the
        ' selections are set.
        SetCurrentFortnightArray(newChildView1, 1)

        newChildView1.F1Book1.Recalc()

        newChildView1.DisplayF2book2.Selection = "$c$33"
        Application.DoEvents()

        newChildView1.DisplayF1Book.SetActiveCell(7, 3) ' this sets the display actibe cell to the first data cell
        newChildView1.DisplayF1Book.Selection = "$C$7"
        newChildView1.F1Book1.Selection = "$C$7"
        Application.DoEvents()

        SetEngRegSetting()

        ResetAHColorOfAllCells(newChildView1, False)

        ' Clears the highlight from all 26 fortnight buttons, then marks button 1 and puts 1 in
        ' Text1 so the window opens on fortnight 1.
        For NRow = 1 To 26
            newChildView1.Command2(CShort(NRow)).BackColor = System.Drawing.SystemColors.Control
        Next NRow
        newChildView1.Command2(CShort(1)).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(&H8080FF))
        newChildView1.Text1.Text = 1
        Dim currDate As Date
        If IsDate(HAChildArray(0, 0, 0)) Then
            currDate = CDate(HAChildArray(0, 0, 0))
        Else
            ' Without a stored date, the start is the next Sunday, using Weekday with Sunday as 1.
            ' For example, on a Wednesday (4) it adds 4 days; on a Sunday (1) it adds 7 days.
            currDate = DateAdd(DateInterval.Day, 8 - Weekday(Today()), Today())
        End If
        newChildView1.sftmStDate.Contents.DateTime = currDate
        ' The labels, week numbers and dates are refreshed from the start date just set, and
        ' SetDateInGrid brings the other fortnights in line.
        RefreshHourlyLabels(newChildView1)
        SetWeekNumberInGrid(newChildView1, CShort(1))
        ResetDateLabels(newChildView1)
        SetDateInGrid(newChildView1, CShort(1)) ' so that the other weeks are up to date

        setColorKeyCells(newChildView1.DisplayF1Book, newChildView1.F1Book2, iEvenArrayColor, sEvenTextColor, _
                   iMaineColor1, iMaineColor2, iMainetextColor1, iMainetextColor2, _
                   sFromParentTextColor, iFromParentArrayColor, _
                   iToParentArrayColor, iToParentTextColor, _
                   iBreakevenArrayColor, iBreakevenTextColor, iMaxArrayColor, sMaxTextColor, iOutsideRangeColor, _
                   iOutsideRangeTextColor, iParentArrayColor)

        ' The existence flag for this slot is set only after the grid and colours are ready.
        Select Case iChildNumber
            Case 1
                gbChild1Exist = True
            Case 2
                gbChild2Exist = True
            Case 3
                gbChild3Exist = True
            Case 4
                gbChild4Exist = True
            Case 5
                gbChild5Exist = True
            Case 6
                gbChild6Exist = True
        End Select

        Application.DoEvents()
        Application.DoEvents()

        ' The key "child" & N & "form" must match the names closeAllOpenChildren removes. The Tag
        ' is set again so the close logic can map the form back to its slot.
        MDIForm1.colDocuments.Add(newChildView1, "child" & iChildNumber & "form", Nothing, Nothing)
        newChildView1.MdiParent = MDIForm1
        newChildView1.Tag = iChildNumber
        newChildView1.Show()
        ' The resize handler is called directly once before maximising, so the layout is computed
        ' for the shown form.
        newChildView1.frmHrlyAnnual_Resize(Nothing, New System.EventArgs())
        newChildView1.WindowState = FormWindowState.Maximized

        newChildView1.DisplayF1Book.Repaint = True
        Application.DoEvents()

        newChildView1.F1Book1.Recalc()
        gbDataChanged = True
        ' Clearing the status bar Tag undoes the slot number set when loading began.
        MDIForm1.StatusBar1.Tag = 0
        newChildView1.F1Book1.Recalc()
        Exit Sub
' Shows the error text and continues with the statement after the one that failed, so creation
' goes on after an error.
Err_CreateHAChild:
        MsgBox(Err.Description)
        Resume Next
    End Sub

End Module
