' Swaps the custody labels "M" and "F" inside the user's current grid selection, recolors each
' changed cell, and paints fixed color-key cells on two grids. Each reverse routine follows the
' same sequence: log its name, turn off DisplayF1Book repainting and click handling, load the
' color and font settings through getCellSettings, walk the selection, and then turn both back on.
' Each routine acts only when gbScheduleType matches its form kind (1 for the main form, 2 for the
' annual form, 3 for the hourly annual form). gbDataChanged is set to True on every call,
' including calls that changed no cell.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module ModPTC
	
	
	''' <summary>
	''' Threshold for showing the wait form in AHreverseMD. It is compared with (row span × column
	''' span) of the selection, not with the cell count. For example, rows 5..9 and columns 2..5
	''' give 4 × 3 = 12, which exceeds 10, so the form is shown; any single-row or single-column
	''' selection gives 0.
	''' </summary>
	Public Const gcXCHSHEET As Integer = 10
	''' <summary>
	''' One-character labels that OVreverseMD swaps. Because the string has a fixed length of 1,
	''' cell text only matches them when it is exactly that one character.
	''' </summary>
	Public gsMOMLABEL As New VB6.FixedLengthString(1)
	Public gsDADLABEL As New VB6.FixedLengthString(1)
	
	''' <summary>
	''' Paints 26 repeated blocks of key cells, each block 46 rows below the previous one. On the
	''' index grid it paints rows base+41..44 in column 30. On the main grid it paints rows base+33,
	''' 34 and 37 in column 29 and rows base+41..44 in column 30. All the style parameters are
	''' handed to SetCellColor unchanged. For example, I = 2 gives base 92, so the index grid rows
	''' are 133..136.
	''' </summary>
	Public Sub setAHColorKeyCells(ByRef f1Gridcontrol As System.Windows.Forms.Control, ByRef F1IndexGridControl As System.Windows.Forms.Control, ByRef lMOMFontcolor As Integer, ByRef sMOMFontName As String, ByRef lMOMPatternBG As Integer, ByRef lMOMPatternFG As Integer, ByRef lMOMPatternStyle As Integer, ByRef lDadFontColor As Integer, ByRef sDadFontName As String, ByRef lDadPatternBG As Integer, ByRef lDadPatternFG As Integer, ByRef lDadPatternStyle As Integer, ByRef lNightBackColor As Integer, ByRef lNightForeColor As Integer, ByRef lDSLFontColor As Integer, ByRef sDSLFontName As String, ByRef lDSLBackColor As Integer, ByRef lDSLForeColor As Integer, ByRef lDSLPatternStyle As Integer)
		Dim I As Integer
		
		
		' 26 passes; the last one (I = 25) reaches row 25*46+44 = 1194.
		For I = 0 To 25
			
			'dsl first 2 rows in master
			SetCellColor("Nightime", F1IndexGridControl, (I * 46) + 41, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			SetCellColor("D-S-L", F1IndexGridControl, (I * 46) + 42, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			
			'master (needs to be last for pattern)
			SetCellColor("F", F1IndexGridControl, (I * 46) + 43, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			SetCellColor("M", F1IndexGridControl, (I * 46) + 44, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			
			'master first 2 rows in grid
			SetCellColor("M", f1Gridcontrol, (I * 46) + 34, 29, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			' Column 29 is painted in the order 34, 33, 37, so row 35 and row 36 of each block are
			' left alone.
			SetCellColor("F", f1Gridcontrol, (I * 46) + 33, 29, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			SetCellColor("D-S-L", f1Gridcontrol, (I * 46) + 37, 29, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			
			'last   (needs to be last for pattern)
			SetCellColor("M", f1Gridcontrol, (I * 46) + 44, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			' The main grid's column 30 cells are painted in the reverse order of the index grid's
			' (M, F, D-S-L, Nightime instead of Nightime, D-S-L, F, M).
			SetCellColor("F", f1Gridcontrol, (I * 46) + 43, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			SetCellColor("D-S-L", f1Gridcontrol, (I * 46) + 42, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			SetCellColor("Nightime", f1Gridcontrol, (I * 46) + 41, 30, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
			
		Next I
	End Sub
	
	''' <summary>
	''' Main-form version, active only for schedule type 1. It reads each selected cell's text from
	''' DisplayF1Book but writes the swapped label into F1Book1, while recoloring the cell in
	''' DisplayF1Book. Cells whose text is anything other than exactly "F" or "M" are skipped; the
	''' comparison is case-sensitive, so "f" is not swapped.
	''' </summary>
	Public Sub reverseMD(ByRef frmCurForm As frmPTMainForm)
		Dim cFunctionName As String
		Dim nRow, nRowEnd, nCol, nColEnd As Integer
		Dim nCurRow, nCurCol As Integer
		Dim lMOMFontcolor, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle As Integer
		Dim sMOMFontName As String
		Dim lDadFontColor, lDadPatternBG, lDadPatternFG, lDadPatternStyle As Integer
		Dim sDadFontName As String
		Dim lNightBackColor, lNightForeColor As Integer
		Dim lDSLFontColor, lDSLBackColor, lDSLForeColor, lDSLPatternStyle As Integer
		Dim sDSLFontName As String
		Dim lExtraFontColor, lExtraBackColor, lExtraForeColor, lExtraPatternStyle As Integer
		Dim sExtraFontName As String
		
		cFunctionName = "reverseMD"
		
		writeLogItem(cFunctionName, False)
		
		
		' Redrawing is suspended so the grid is not repainted after every single cell change. It
		' is turned back on only at the end of the routine, after DoClick has been restored.
		frmCurForm.DisplayF1Book.Repaint = False
		frmCurForm.DisplayF1Book.DoClick = False
		
		' Fills every ByRef local with the current color, pattern and font settings. The "Extra"
		' values are requested but not passed on here.
		Call getCellSettings(lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lExtraFontColor, sExtraFontName, lExtraBackColor, lExtraForeColor, lExtraPatternStyle)
		
		' Selection bounds. If a start is greater than its end, the For loops run zero times and
		' nothing changes.
		nRow = frmCurForm.DisplayF1Book.SelStartRow
		nRowEnd = frmCurForm.DisplayF1Book.SelEndRow
		nCol = frmCurForm.DisplayF1Book.SelStartCol
		nColEnd = frmCurForm.DisplayF1Book.SelEndCol
		
		If gbScheduleType = 1 Then
			For nCurRow = nRow To nRowEnd
				For nCurCol = nCol To nColEnd
					Select Case frmCurForm.DisplayF1Book.get_TextRC(nCurRow, nCurCol)
						Case "F"
							frmCurForm.F1Book1.set_TextRC(nCurRow, nCurCol, "M")
							Call SetCellColor("M", frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
						Case "M"
							frmCurForm.F1Book1.set_TextRC(nCurRow, nCurCol, "F")
							Call SetCellColor("F", frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
					End Select
					
				Next nCurCol
			Next nCurRow
		End If
		
		' Set even when no cell matched or the schedule type did not match.
		gbDataChanged = True
		frmCurForm.DisplayF1Book.DoClick = True
		frmCurForm.DisplayF1Book.Repaint = True
		
	End Sub
	
	''' <summary>
	''' Annual-form version, active only for schedule type 2. It swaps gsDADLABEL and gsMOMLABEL
	''' instead of literal "F"/"M". Unlike the other two routines, it writes the new label directly
	''' into DisplayF1Book. Recoloring goes through OVModule.OVSetCellColor, which also receives the
	''' "Extra" style settings. The log entry uses the same name as reverseMD.
	''' </summary>
	Public Sub OVreverseMD(ByRef frmCurForm As frmPTANNUALForm)
		Dim cFunctionName As String
		Dim nRow, nRowEnd, nCol, nColEnd As Integer
		Dim nCurRow, nCurCol As Integer
		Dim lMOMFontcolor, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle As Integer
		Dim sMOMFontName As String
		Dim lDadFontColor, lDadPatternBG, lDadPatternFG, lDadPatternStyle As Integer
		Dim sDadFontName As String
		Dim lNightBackColor, lNightForeColor As Integer
		Dim lDSLFontColor, lDSLBackColor, lDSLForeColor, lDSLPatternStyle As Integer
		Dim sDSLFontName As String
		Dim lExtraFontColor, lExtraBackColor, lExtraForeColor, lExtraPatternStyle As Integer
		Dim sExtraFontName As String
		
		cFunctionName = "reverseMD"
		
		writeLogItem(cFunctionName, False)
		
		
		frmCurForm.DisplayF1Book.Repaint = False
		frmCurForm.DisplayF1Book.DoClick = False
		
		Call getCellSettings(lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lExtraFontColor, sExtraFontName, lExtraBackColor, lExtraForeColor, lExtraPatternStyle)
		
		nRow = frmCurForm.DisplayF1Book.SelStartRow
		nRowEnd = frmCurForm.DisplayF1Book.SelEndRow
		nCol = frmCurForm.DisplayF1Book.SelStartCol
		nColEnd = frmCurForm.DisplayF1Book.SelEndCol
		
		If gbScheduleType = 2 Then
			For nCurRow = nRow To nRowEnd
				For nCurCol = nCol To nColEnd
					
					Select Case frmCurForm.DisplayF1Book.get_TextRC(nCurRow, nCurCol)
						' The DAD case is tested first. If both labels held the same character,
						' every matching cell would be set to the MOM label.
						Case gsDADLABEL.Value
							frmCurForm.DisplayF1Book.set_TextRC(nCurRow, nCurCol, gsMOMLABEL.Value)
							Call OVModule.OVSetCellColor(gsMOMLABEL.Value, frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lExtraFontColor, sExtraFontName, lExtraBackColor, lExtraForeColor, lExtraPatternStyle)
						Case gsMOMLABEL.Value
							frmCurForm.DisplayF1Book.set_TextRC(nCurRow, nCurCol, gsDADLABEL.Value)
							Call OVModule.OVSetCellColor(gsDADLABEL.Value, frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lExtraFontColor, sExtraFontName, lExtraBackColor, lExtraForeColor, lExtraPatternStyle)
					End Select
					
				Next nCurCol
			Next nCurRow
		End If
		
		gbDataChanged = True
		frmCurForm.DisplayF1Book.DoClick = True
		frmCurForm.DisplayF1Book.Repaint = True
		
	End Sub
	
	''' <summary>
	''' Hourly-annual version, active only for schedule type 3. It flips "F"/"M" like reverseMD
	''' (read from DisplayF1Book, written to F1Book1). It also calls ReSetCurrentCellFortnightArray
	''' for each flipped cell, and shows a wait form for large selections.
	''' </summary>
	Public Sub AHreverseMD(ByRef frmCurForm As frmHrlyAnnual)
		Dim cFunctionName As String
		Dim nRow, nRowEnd, nCol, nColEnd As Integer
		Dim nCurRow, nCurCol As Integer
		Dim nNewCustSt As Short
		Dim lMOMFontcolor, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle As Integer
		Dim sMOMFontName As String
		Dim lDadFontColor, lDadPatternBG, lDadPatternFG, lDadPatternStyle As Integer
		Dim sDadFontName As String
		Dim lNightBackColor, lNightForeColor As Integer
		Dim lDSLFontColor, lDSLBackColor, lDSLForeColor, lDSLPatternStyle As Integer
		Dim sDSLFontName As String
		Dim lExtraFontColor, lExtraBackColor, lExtraForeColor, lExtraPatternStyle As Integer
		Dim sExtraFontName As String
		
		cFunctionName = "reverseMD"
		
		writeLogItem(cFunctionName, False)
		
		
		frmCurForm.DisplayF1Book.Repaint = False
		frmCurForm.DisplayF1Book.DoClick = False
		
		Call getCellSettings(lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lExtraFontColor, sExtraFontName, lExtraBackColor, lExtraForeColor, lExtraPatternStyle)
		
		nRow = frmCurForm.DisplayF1Book.SelStartRow
		nRowEnd = frmCurForm.DisplayF1Book.SelEndRow
		nCol = frmCurForm.DisplayF1Book.SelStartCol
		nColEnd = frmCurForm.DisplayF1Book.SelEndCol
		
		If gbScheduleType = 3 Then
			' With Option Strict Off, Text1's text is converted implicitly to Short. Text that is
			' not numeric, or that falls outside -32768..32767, raises a conversion exception
			' before any cell is touched. The value is read once and reused for every cell.
			nNewCustSt = frmCurForm.Text1.Text
			Dim safety As New frmProgress
			' Only the label is shown; the progress bar is hidden because the loop never reports
			' progress.
			safety.ProgressBar1.Visible = False
			safety.Label1.Text = "Resetting Custody on Selection, please wait..."
			safety.StartPosition = FormStartPosition.CenterScreen
			' The form is shown only above the gcXCHSHEET threshold, but it is created and closed
			' on every type-3 call.
			If (nRowEnd - nRow) * (nColEnd - nCol) > gcXCHSHEET Then
				safety.BringToFront()
				safety.Show()
			End If
			For nCurRow = nRow To nRowEnd
				For nCurCol = nCol To nColEnd
					Select Case frmCurForm.DisplayF1Book.get_TextRC(nCurRow, nCurCol)
						Case "F"
							frmCurForm.F1Book1.set_TextRC(nCurRow, nCurCol, "M")
							Call SetCellColor("M", frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
							' Runs only for cells that were actually flipped. It receives the new
							' label, which is "M" here and "F" below.
							ReSetCurrentCellFortnightArray(frmCurForm, nNewCustSt, nCurRow, nCurCol, UCase("M"))
						Case "M"
							frmCurForm.F1Book1.set_TextRC(nCurRow, nCurCol, "F")
							Call SetCellColor("F", frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
							ReSetCurrentCellFortnightArray(frmCurForm, nNewCustSt, nCurRow, nCurCol, UCase("F"))
					End Select
				Next nCurCol
			Next nCurRow
			' Closes the wait form after the loop, whether or not it was shown.
			safety.Close()
		End If
		
		gbDataChanged = True
		frmCurForm.DisplayF1Book.DoClick = True
		frmCurForm.DisplayF1Book.Repaint = True
		
		
	End Sub
	
	''' <summary>
	''' One-directional conversion for schedule type 1. With NameChangeTo = "F", only "M" cells
	''' become "F" and existing "F" cells are untouched; "M" works the other way round. For example,
	''' a selection holding M, F, D-S-L with "F" leaves F1Book1 holding F, F, D-S-L. Like reverseMD,
	''' it reads DisplayF1Book, writes F1Book1 and recolors DisplayF1Book.
	''' </summary>
	Public Sub ChangeAllMDToTheSame(ByRef frmCurForm As frmPTMainForm, ByRef NameChangeTo As String)
		Dim cFunctionName As String
		Dim nRow, nRowEnd, nCol, nColEnd As Integer
		Dim nCurRow, nCurCol As Integer
		Dim lMOMFontcolor, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle As Integer
		Dim sMOMFontName As String
		Dim lDadFontColor, lDadPatternBG, lDadPatternFG, lDadPatternStyle As Integer
		Dim sDadFontName As String
		Dim lNightBackColor, lNightForeColor As Integer
		Dim lDSLFontColor, lDSLBackColor, lDSLForeColor, lDSLPatternStyle As Integer
		Dim sDSLFontName As String
		Dim lExtraFontColor, lExtraBackColor, lExtraForeColor, lExtraPatternStyle As Integer
		Dim sExtraFontName As String
		
		' The target label is included in the log entry, so requests that change nothing are also
		' recorded.
		cFunctionName = "ChangeAllMDToTheSame - change to " & NameChangeTo
		
		writeLogItem(cFunctionName, False)
		
		
		frmCurForm.DisplayF1Book.Repaint = False
		frmCurForm.DisplayF1Book.DoClick = False
		
		Call getCellSettings(lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle, lExtraFontColor, sExtraFontName, lExtraBackColor, lExtraForeColor, lExtraPatternStyle)
		
		If gbScheduleType = 1 Then
			' Only exact, upper-case "M" or "F" proceeds. Any other value skips the loop, but
			' gbDataChanged is still set below.
			If NameChangeTo = "M" Or NameChangeTo = "F" Then
				nRow = frmCurForm.DisplayF1Book.SelStartRow
				nRowEnd = frmCurForm.DisplayF1Book.SelEndRow
				nCol = frmCurForm.DisplayF1Book.SelStartCol
				nColEnd = frmCurForm.DisplayF1Book.SelEndCol
				
				For nCurRow = nRow To nRowEnd
					For nCurCol = nCol To nColEnd
						' The target is re-selected for every cell, although it is constant for
						' the whole call.
						Select Case NameChangeTo
							Case "F"
								Select Case frmCurForm.DisplayF1Book.get_TextRC(nCurRow, nCurCol)
									Case "M"
										frmCurForm.F1Book1.set_TextRC(nCurRow, nCurCol, "F")
										If gbScheduleType = 1 Then
											Call SetCellColor("F", frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
										End If
										
								End Select
							Case "M"
								Select Case frmCurForm.DisplayF1Book.get_TextRC(nCurRow, nCurCol)
									Case "F"
										frmCurForm.F1Book1.set_TextRC(nCurRow, nCurCol, "M")
										If gbScheduleType = 1 Then
											Call SetCellColor("M", frmCurForm.DisplayF1Book, nCurRow, nCurCol, lMOMFontcolor, sMOMFontName, lMOMPatternBG, lMOMPatternFG, lMOMPatternStyle, lDadFontColor, sDadFontName, lDadPatternBG, lDadPatternFG, lDadPatternStyle, lNightBackColor, lNightForeColor, lDSLFontColor, sDSLFontName, lDSLBackColor, lDSLForeColor, lDSLPatternStyle)
										End If
										
								End Select
						End Select
					Next nCurCol
				Next nCurRow
			End If
		End If
		
		' Set True regardless of how many cells changed, including none.
		gbDataChanged = True
		frmCurForm.DisplayF1Book.DoClick = True
		frmCurForm.DisplayF1Book.Repaint = True
		
		
	End Sub
	
End Module
