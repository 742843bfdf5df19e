' Rewrites the selected cells of a form's DisplayF1Book grid from one label to another, for the
' overtime and the hourly annual schedule types; it also stores a file-location preference and
' passes file saves on to SavePTCFile. Both relabel routines run in the same order. They write a
' log entry, suspend grid repainting and click handling, and load the current cell settings
' through getCellSettings. They then walk the selection row by row and column by column, rewriting
' and recolouring each matching cell with those settings. Finally they set gbDataChanged and
' restore the grid. The hourly routine also resets each changed cell's fortnight array and can
' show a progress form for large selections.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module ModPTC

  ''' <summary>
  ''' Matching is exact text comparison, so a cell that differs from a label only by case or spacing
  ''' is neither matched nor rewritten.
  ''' </summary>
  Public Sub ChangeOVAllMDToTheSame(ByRef frmCurForm As frmPTANNUALForm, ByRef NameChangeTo As String)
    '**********************************************************************
    'DESCRIPTION: Looks through the selected cells and sets each cell that holds
    '             the other label (or 99) to the "change name to" label.

    'PARAMETERS: frmCurForm - the active form
    '            NameChangeTo - The label to change to.
    'RETURNS:
    '**********************************************************************

    Dim cellForeColour, sBkColour As System.Drawing.Color
    Dim sPrevID_for_Clm, sCellText As String
    Dim nStartRow, nEndRow, nStartCol, nEndCol As Integer
    Dim iCOL, iROW, nDataRow As Integer
    Dim cellSuffix, cInMD, sROEName As String
    Dim lCellPosn, lDataFortnight, lROEInFortnight, lCurrCusTFortnight As Integer
    Dim lROE_day, lCurrCust_day, cCell_ID As Integer
    Dim lROEFromFortnight, lROEToFortnight As Integer
    Dim lCurrCusTFromFortnight, lCurrCusTToFortnight As Integer
    Dim clngColourCode, nTimeType, cInDisp, cInCust As Integer
    Dim cellLock As Integer
    Dim lENDCRCOL As Integer

    Call writeLogItem("ChangeAllMDToTheSame - change to " & NameChangeTo, False)
    ' Switching off Repaint and DoClick stops the grid from redrawing or running click handling
    ' after every cell write; both are switched back on at the end, in the opposite order.
    frmCurForm.DisplayF1Book.Repaint = False
    frmCurForm.DisplayF1Book.DoClick = False

    'get current cell position & data on the clipboard:
    Call getCellSettings(cellLock, sPrevID_for_Clm, lROEFromFortnight, lROEToFortnight,
                        lROE_day, lCurrCust_day, cInMD, lENDCRCOL, lROEInFortnight, lCurrCusTFortnight,
                        lCellPosn, lDataFortnight, nDataRow, sROEName, cCell_ID, lCurrCusTFromFortnight,
                        lCurrCusTToFortnight, clngColourCode, cellSuffix, nTimeType, cInDisp, cInCust)


    ' Cells are only touched when the schedule is Ovtm and NameChangeTo equals one of the two
    ' global labels; otherwise the routine still logs and still sets gbDataChanged.
    If gbScheduleType = PTCScheduleType.Ovtm Then
      If NameChangeTo = (gsMOMLABEL.Value) Or NameChangeTo = (gsDADLABEL.Value) Then

        With frmCurForm
          ' The bounds come from the grid's current selection, so a single selected cell gives one
          ' pass through the loops.
          nStartRow = frmCurForm.DisplayF1Book.SelStartRow
          nEndRow = frmCurForm.DisplayF1Book.SelEndRow
          nStartCol = frmCurForm.DisplayF1Book.SelStartCol
          nEndCol = frmCurForm.DisplayF1Book.SelEndCol
          For iROW = nStartRow To nEndRow
            For iCOL = nStartCol To nEndCol

              ' If gsMOMLABEL and gsDADLABEL held the same text, the DAD case would be taken,
              ' because Select Case uses the first matching branch.
              Select Case NameChangeTo
                Case (gsDADLABEL.Value)   'search for the mom label or 99 and change to the dad label

                  sCellText = frmCurForm.DisplayF1Book.TextRC(iROW, iCOL)
                  ' A cell holding "99" is treated like the opposite label and is also rewritten;
                  ' empty cells and any other text are left unchanged.
                  If sCellText = (gsMOMLABEL.Value) OrElse
                    sCellText = "99" Then
                    ' The text is written before recolouring, so the colour routine sees the
                    ' cell's new label.
                    frmCurForm.DisplayF1Book.TextRC(iROW, iCOL) = (gsDADLABEL.Value)
                    If gbScheduleType = PTCScheduleType.Ann Then
                      SetCellColor(gsDADLABEL.Value, frmCurForm.DisplayF1Book, iROW, iCOL, cellLock, sPrevID_for_Clm,
                                 lROEFromFortnight, lROEToFortnight, lROE_day, lCurrCust_day, cInMD, lENDCRCOL,
                                 lROEInFortnight, lCurrCusTFortnight, lCellPosn, lDataFortnight, nDataRow,
                                 sROEName, cCell_ID, lCurrCusTFromFortnight, lCurrCusTToFortnight)
                    Else
                      ' OVSetCellColor receives the same settings as SetCellColor plus the colour
                      ' code, suffix, time type and display and custody values that
                      ' getCellSettings filled in.
                      OVSetCellColor(gsDADLABEL.Value, frmCurForm.DisplayF1Book, iROW, iCOL, cellLock, sPrevID_for_Clm,
                                   lROEFromFortnight, lROEToFortnight, lROE_day, lCurrCust_day, cInMD, lENDCRCOL,
                                   lROEInFortnight, lCurrCusTFortnight, lCellPosn, lDataFortnight, nDataRow,
                                   sROEName, cCell_ID, lCurrCusTFromFortnight, lCurrCusTToFortnight,
                                   clngColourCode, cellSuffix, nTimeType, cInDisp, cInCust)
                    End If
                  End If


                Case (gsMOMLABEL.Value) 'search for the dad label or 99 and change to the mom label

                  sCellText = frmCurForm.DisplayF1Book.TextRC(iROW, iCOL)
                  ' This is the mirror of the DAD case: the DAD label or "99" becomes the MOM
                  ' label.
                  If sCellText = (gsDADLABEL.Value) OrElse
                    sCellText = "99" Then
                    frmCurForm.DisplayF1Book.TextRC(iROW, iCOL) = (gsMOMLABEL.Value)
                    If gbScheduleType = PTCScheduleType.Ann Then
                      SetCellColor(gsMOMLABEL.Value, frmCurForm.DisplayF1Book, iROW, iCOL, cellLock, sPrevID_for_Clm,
                                 lROEFromFortnight, lROEToFortnight, lROE_day, lCurrCust_day, cInMD, lENDCRCOL,
                                 lROEInFortnight, lCurrCusTFortnight, lCellPosn, lDataFortnight, nDataRow,
                                 sROEName, cCell_ID, lCurrCusTFromFortnight, lCurrCusTToFortnight)
                    Else
                      OVSetCellColor(gsMOMLABEL.Value, frmCurForm.DisplayF1Book, iROW, iCOL, cellLock, sPrevID_for_Clm,
                                  lROEFromFortnight, lROEToFortnight, lROE_day, lCurrCust_day, cInMD, lENDCRCOL,
                                  lROEInFortnight, lCurrCusTFortnight, lCellPosn, lDataFortnight, nDataRow,
                                  sROEName, cCell_ID, lCurrCusTFromFortnight, lCurrCusTToFortnight,
                                  clngColourCode, cellSuffix, nTimeType, cInDisp, cInCust)
                    End If
                  End If

              End Select
            Next iCOL
          Next iROW
        End With

      End If
    End If

    ' This flag is set whether or not any cell actually changed.
    gbDataChanged = True
    frmCurForm.DisplayF1Book.DoClick = True
    frmCurForm.DisplayF1Book.Repaint = True

  End Sub

  ''' <summary>
  ''' This works like ChangeOVAllMDToTheSame but for the AH schedule with the fixed codes "M" and
  ''' "F". It swaps only those two codes, with no "99" case, and after recolouring each changed cell
  ''' it calls ReSetCurrentCellFortnightArray with the code from Text1.
  ''' </summary>
  Public Sub ChangeAHAllMDToTheSame(ByRef frmCurForm As frmHrlyAnnual, ByRef NameChangeTo As String)
    '**********************************************************************
    'DESCRIPTION: Looks through the selected cells and changes each cell that
    '             holds the other code to the "change name to" code.

    'PARAMETERS: frmCurForm - the active form
    '            NameChangeTo - The label to change to.
    'RETURNS:
    '**********************************************************************
    Dim cellForeColour, sBkColour As System.Drawing.Color
    Dim sPrevID_for_Clm, sCellText As String
    Dim nStartRow, nEndRow, nStartCol, nEndCol As Integer
    Dim iCOL, iROW, nDataRow As Integer
    Dim cellSuffix, cInMD, sROEName As String
    Dim lCellPosn, lDataFortnight, lROEInFortnight, lCurrCusTFortnight As Integer
    Dim lROE_day, lCurrCust_day, cCell_ID As Integer
    Dim lROEFromFortnight, lROEToFortnight As Integer
    Dim lCurrCusTFromFortnight, lCurrCusTToFortnight As Integer
    Dim clngColourCode, nTimeType, cInDisp, cInCust As Integer
    Dim cellLock As Integer
    Dim iOVCode As Short
    Dim lENDCRCOL As Integer

    Call writeLogItem("ChangeAllMDToTheSame - change to " & NameChangeTo, False)
    frmCurForm.DisplayF1Book.Repaint = False
    frmCurForm.DisplayF1Book.DoClick = False

    'get current cell position & data on the clipboard:
    Call getCellSettings(cellLock, sPrevID_for_Clm, lROEFromFortnight, lROEToFortnight,
                        lROE_day, lCurrCust_day, cInMD, lENDCRCOL, lROEInFortnight, lCurrCusTFortnight,
                        lCellPosn, lDataFortnight, nDataRow, sROEName, cCell_ID, lCurrCusTFromFortnight,
                        lCurrCusTToFortnight, clngColourCode, cellSuffix, nTimeType, cInDisp, cInCust)


    If gbScheduleType = PTCScheduleType.AH Then
      ' The check is case-sensitive, so "m" or "f" changes nothing.
      If NameChangeTo = "M" Or NameChangeTo = "F" Then
        ' CShort throws if Text1 does not hold a whole number in Short range, and this happens
        ' before any cell is read.
        iOVCode = CShort(frmCurForm.Text1.Text)
        With frmCurForm
          nStartRow = frmCurForm.DisplayF1Book.SelStartRow
          nEndRow = frmCurForm.DisplayF1Book.SelEndRow
          nStartCol = frmCurForm.DisplayF1Book.SelStartCol
          nEndCol = frmCurForm.DisplayF1Book.SelEndCol

          Dim frmProgress2 As New frmProgress()
          frmProgress2.ProgressBar1.Visible = False
          frmProgress2.Label1.Text = "Resetting Custody on Selection, please wait..."
          frmProgress2.StartPosition = FormStartPosition.CenterScreen
          ' The test multiplies the row span by the column span, not the cell count. For example,
          ' rows 1 to 11 and columns 1 to 6 give 10 * 5 = 50. A selection that is one row or one
          ' column wide gives 0, so the progress form is never shown for it.
          If ((nEndRow - nStartRow) * (nEndCol - nStartCol) > gcXCHSHEET) Then
            frmProgress2.BringToFront()
            frmProgress2.Show()
          End If

          For iROW = nStartRow To nEndRow
            For iCOL = nStartCol To nEndCol

              Select Case NameChangeTo
                Case "F"
                  sCellText = frmCurForm.DisplayF1Book.TextRC(iROW, iCOL)
                  ' Only an exact "M" is turned into "F"; every other cell is skipped.
                  If sCellText = "M" Then
                    frmCurForm.DisplayF1Book.TextRC(iROW, iCOL) = "F"
                    If gbScheduleType = PTCScheduleType.AH Then
                      ' The order is: write the text, recolour the cell with the shared settings,
                      ' then reset the cell's fortnight array for the new code.
                      SetCellColor(("F"), frmCurForm.DisplayF1Book, iROW, iCOL, cellLock, sPrevID_for_Clm,
                                 lROEFromFortnight, lROEToFortnight, lROE_day, lCurrCust_day, cInMD, lENDCRCOL,
                                 lROEInFortnight, lCurrCusTFortnight, lCellPosn, lDataFortnight, nDataRow,
                                 sROEName, cCell_ID, lCurrCusTFromFortnight, lCurrCusTToFortnight)
                      'for custy - changed to month to fortnight array remove 'm' from array ready to add 'f'
                      ReSetCurrentCellFortnightArray(frmCurForm, iOVCode, iROW, iCOL, UCase(NameChangeTo))
                    End If
                  End If

                Case "M"
                  sCellText = frmCurForm.DisplayF1Book.TextRC(iROW, iCOL)
                  If sCellText = "F" Then
                    frmCurForm.DisplayF1Book.TextRC(iROW, iCOL) = "M"
                    If gbScheduleType = PTCScheduleType.AH Then
                      ' iOVCode is read again from Text1 for each changed cell; it gives the same
                      ' value as the first read unless Text1 changes during the loop.
                      iOVCode = CShort(frmCurForm.Text1.Text)
                      SetCellColor(("M"), frmCurForm.DisplayF1Book, iROW, iCOL, cellLock, sPrevID_for_Clm,
                                 lROEFromFortnight, lROEToFortnight, lROE_day, lCurrCust_day, cInMD, lENDCRCOL,
                                 lROEInFortnight, lCurrCusTFortnight, lCellPosn, lDataFortnight, nDataRow,
                                 sROEName, cCell_ID, lCurrCusTFromFortnight, lCurrCusTToFortnight)
                      'for custy - changed to fortnight to month array remove 'f' from array ready to add 'm'
                      ReSetCurrentCellFortnightArray(frmCurForm, iOVCode, iROW, iCOL, UCase(NameChangeTo))
                    End If

                  End If
              End Select
            Next iCOL
          Next iROW
          ' Close is called whether or not the progress form was shown.
          frmProgress2.Close()
        End With
      End If
    End If
    ' As in the overtime routine, this flag is set even when the schedule type or code did not
    ' match.
    gbDataChanged = True
    frmCurForm.DisplayF1Book.DoClick = True
    frmCurForm.DisplayF1Book.Repaint = True

  End Sub

  ''' <summary>
  ''' Stores the default file-location string as a per-user setting; App_path is accepted but not
  ''' used in the body.
  ''' </summary>
  Public Sub save_File_Loc_prefs(ByRef Def_file_locs As String,
                                 ByRef App_path As String)

    Dim sVersion As String
    Dim sFullName As String

    Call writeLogItem("save_File_Loc_prefs", False)


    ' The string returned by Get_sVersion becomes the application name for SaveSetting, so the
    ' preference is grouped under that value.
    sVersion = Get_sVersion()
    sFullName = Get_sFullVersionName()

    ' VB.SaveSetting writes to the current user's "VB and VBA Program Settings" registry area
    ' under section "Preferences" and key "Def_file_locs", replacing any earlier value.
    VB.SaveSetting(sVersion, "Preferences", "Def_file_locs", Def_file_locs)

  End Sub

  Public Sub savefile(ByRef resave As Boolean)

    ' The resave flag is passed unchanged to SavePTCFile, which does all the saving work.
    SavePTCFile(resave)
  End Sub

End Module
