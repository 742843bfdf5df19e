' Lets the user double-click preference rows in a spreadsheet control to pick colours and fonts,
' stores the choices with SaveSetting under the "Preferences" section, and then recolours every
' open document. The load handler sets the help file, the control resizer and the sleeping label.
' The resize handler re-lays the controls, rebuilds the spreadsheet views and saves the window's
' size and position in twips under a key built from its Tag. Both of these handlers read the MDI
' "ResizerSet" setting to choose a resizing engine, so they act on the same choice.
Imports AxVCF150
Imports VCF150
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmHrlyAnnual
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Rows 41 to 44 of F1Book2 act as style swatches: 41 for NightTime colours, then 42 for DSL,
	''' 43 for Dad and 44 for MOM. Each case opens the format dialog on the current selection and
	''' reads back the resulting cell format. It then saves each part as a string, with colours
	''' converted through Convert.ToInt32.
	''' </summary>
	Private Sub F1Book2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As AxVCF150.DF1Events_DblClickEvent) Handles F1Book2.DblClick

		Dim clickedRow As Integer
		Dim sMsg As String
		Dim frmHA As frmHrlyAnnual
		Dim nTemp As Boolean
		Dim oFormat As F1CellFormat

		' Any runtime error jumps to L1, which skips the recolour pass but still puts the cursor
		' back.
		On Error GoTo L1

		clickedRow = eventArgs.nRow
		nTemp = GetNightTimeSetting()

		Select Case clickedRow
			Case 41
				' NightTime colours can be edited only while the NightTime preference is on.
				' Otherwise the user is told how to turn it on, and nothing is saved.
				If nTemp Then

					F1Book2.FormatCellsDlg(16)
					If Err.Number = 20023 Then
						GoTo L1
					End If
					oFormat = F1Book2.GetCellFormat
					With oFormat
						.PatternStyle = 1
					End With
					F1Book2.SetCellFormat(oFormat)
					SaveSetting(Get_sVersion, "Preferences", "NightBackColor", Convert.ToInt32(oFormat.PatternBG).ToString)
					SaveSetting(Get_sVersion, "Preferences", "NightForeColor", Convert.ToInt32(oFormat.PatternFG).ToString)
				Else
					sMsg = "NightTime cannot be changed while it is turned off." & vbCrLf & "Click on Preferences to turn it on."
					MsgBox(sMsg, MsgBoxStyle.Information, "NightTime is Turned Off")
				End If
			' After the dialog, the font size is forced to 10 whatever the user chose, so only
			' font colour, font name and pattern are stored with a meaningful choice. Rows 43 and
			' 44 repeat these steps with their own key prefixes.
			Case 42 : F1Book2.FormatCellsDlg(20)
				oFormat = F1Book2.GetCellFormat
				With oFormat
					.FontSize = 10
				End With
				F1Book2.SetCellFormat(oFormat)
				SaveSetting(Get_sVersion, "Preferences", "DSLFontColor", Convert.ToInt32(oFormat.FontColor).ToString)
				SaveSetting(Get_sVersion, "Preferences", "DSLFontName", oFormat.FontName)
				SaveSetting(Get_sVersion, "Preferences", "DSLPatternStyle", CStr(oFormat.PatternStyle))
				SaveSetting(Get_sVersion, "Preferences", "DSLForeColor", Convert.ToInt32(oFormat.PatternFG).ToString)
				SaveSetting(Get_sVersion, "Preferences", "DSLBackColor", Convert.ToInt32(oFormat.PatternBG).ToString)
			Case 43 : F1Book2.FormatCellsDlg(20)
				oFormat = F1Book2.GetCellFormat
				With oFormat
					.FontSize = 10
				End With
				F1Book2.SetCellFormat(oFormat)
				SaveSetting(Get_sVersion, "Preferences", "DadFontColor", Convert.ToInt32(oFormat.FontColor).ToString)
				SaveSetting(Get_sVersion, "Preferences", "DadFontName", oFormat.FontName)
				SaveSetting(Get_sVersion, "Preferences", "DadPatternStyle", CStr(oFormat.PatternStyle))
				SaveSetting(Get_sVersion, "Preferences", "DadPatternFG", Convert.ToInt32(oFormat.PatternFG).ToString)
				SaveSetting(Get_sVersion, "Preferences", "DadPatternBG", Convert.ToInt32(oFormat.PatternBG).ToString)
			Case 44 : F1Book2.FormatCellsDlg(20)
				oFormat = F1Book2.GetCellFormat
				With oFormat
					.FontSize = 10
				End With
				F1Book2.SetCellFormat(oFormat)
				SaveSetting(Get_sVersion, "Preferences", "MOMFontColor", Convert.ToInt32(oFormat.FontColor).ToString)
				SaveSetting(Get_sVersion, "Preferences", "MOMFontName", oFormat.FontName)
				SaveSetting(Get_sVersion, "Preferences", "MOMPatternStyle", CStr(oFormat.PatternStyle))
				SaveSetting(Get_sVersion, "Preferences", "MOMPatternFG", Convert.ToInt32(oFormat.PatternFG).ToString)
				SaveSetting(Get_sVersion, "Preferences", "MOMPatternBG", Convert.ToInt32(oFormat.PatternBG).ToString)
		End Select

		' This runs after every double-click, whichever row was clicked. The DoEvents calls let
		' the wait cursor and the status text paint before the recolour loop over
		' MDIForm1.colDocuments begins.
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		System.Windows.Forms.Application.DoEvents()

		MDIForm1.StatusBar1.Text = "Resetting colors....please wait...."
		System.Windows.Forms.Application.DoEvents()

		For Each frmHA In MDIForm1.colDocuments
			ResetAHColorOfAllCells(frmHA, False)
		Next frmHA
		System.Windows.Forms.Application.DoEvents()
		setAHStatusBarPercent()

L1:
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub frmHrlyAnnual_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.DoubleClick


		Dim sInsFile As String
		Dim sTemp As String
		Dim iTest As Object
		Dim iFileNumber As Integer

		' Dir returns an empty string when the file is missing, and then nothing happens. The
		' designers open only when the first field read from the file equals the expected text
		' exactly.
		sInsFile = My.Application.Info.DirectoryPath & "\checksum.ins"
		iTest = Dir(sInsFile)
		If iTest <> "" Then
			iFileNumber = FreeFile()
			FileOpen(iFileNumber, sInsFile, OpenMode.Input)
			Input(iFileNumber, sTemp)
			FileClose(iFileNumber)

			If sTemp = "letmein-morgan" Then
				F1Book1.LaunchDesigner()
				DisplayF1Book.LaunchDesigner()
			End If
		End If

	End Sub


	Private Sub frmHrlyAnnual_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim bNightTime As Boolean
		Dim sHelpPath As String
		Dim sAppPath As String

		writeLogItem("frmHrlyAnnual.Form_Load", False)

		sAppPath = GetAppPath()
		sHelpPath = sAppPath & Get_sVersion() & "w.chm"
		HelpProvider1.HelpNamespace = sHelpPath

		MDIForm1.mnuLabels.Enabled = False
		' ResizerSet chooses the resizer: 0, which is also the default when the setting is unset,
		' uses ActiveResizerDotNet1, and 99 uses rs. Any other value leaves the controls unscaled.
		' The resize handler tests the same values, so the two handlers stay consistent.
		If GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0)) = 0 Then
			ActiveResizerDotNet1.Initialize(Me)
		Else
			If GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0)) = 99 Then
				rs.FindAllControls(Me)
			End If
		End If
		bNightTime = GetNightTimeSetting()
		gbDataChanged = True
		gbCANCEL = False 'added for toolbar enable

		If bNightTime = True Then
			Label2(1).Text = "Sleeping - ON"
		Else
			Label2(1).Text = "Sleeping - OFF"
		End If
		writeLogItem("FINAL = Width = " & CStr(Me.Width) & " - Height = " & CStr(Me.Height), False)
		If GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0)) = 0 Then
			ActiveResizerDotNet1.AutoCenterForm()
		ElseIf GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0)) = 99 Then
		End If
	End Sub

	Private Sub frmHrlyAnnual_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

		eventArgs.Cancel = Cancel
	End Sub
	Public Sub frmHrlyAnnual_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize


		Dim bWasInCombineProcess As Boolean


		writeLogItem("frmHrlyAnnual.Form_Resize", False)


		' While gbINITIALFORMLOAD is set, the whole handler is skipped, so no views are rebuilt
		' and no geometry is saved during the first build of the form.
		If gbINITIALFORMLOAD Then
			Exit Sub
		End If

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		'resize the controls
		On Error Resume Next

		' Because of On Error Resume Next, a failing step here is ignored and the next step runs,
		' so the settings are still saved and the cursor is still reset.
		System.Windows.Forms.Application.DoEvents()
		If GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0)) = 0 Then
			ActiveResizerDotNet1.ResizeControls(Me)
		Else
			If GetSetting(Get_sVersion(), "MDI", "ResizerSet", CStr(0)) = 99 Then
				rs.ResizeAllControls(Me)
			End If
		End If

		bWasInCombineProcess = True

		' Tag "1" to "6" selects which gbChildNExist flag is checked. For example, Tag "3" with
		' gbChild3Exist True gives False, while any other tag leaves the flag True.
		Select Case Tag
			Case "1"
				If gbChild1Exist Then bWasInCombineProcess = False
			Case "2"
				If gbChild2Exist Then bWasInCombineProcess = False
			Case "3"
				If gbChild3Exist Then bWasInCombineProcess = False
			Case "4"
				If gbChild4Exist Then bWasInCombineProcess = False
			Case "5"
				If gbChild5Exist Then bWasInCombineProcess = False
			Case "6"
				If gbChild6Exist Then bWasInCombineProcess = False
		End Select


		SetAHPTViewInF1Book1(DisplayF1Book.MinCol, DisplayF1Book.MaxCol, DisplayF1Book.MinRow, DisplayF1Book.MaxRow, Me)
		SetAHPTSummaryViewInF1Book1(DisplayF2book2.MinCol, DisplayF2book2.MaxCol, DisplayF2book2.MinRow, DisplayF2book2.MaxRow, Me)


		' The index view covers column 4, rows 41 to 44, which are the same swatch rows handled by
		' the double-click handler.
		SetAHPTIndexViewF1Book1(4, 4, 41, 44, Me)

		'calling SaveSetting() with these values solves problem in YTDY menu
		'that disassociates current child with the MDI menubar.
		SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "Height", CStr(PixelsToTwipsY(Me.Height)))
		' Values are stored in twips, so at 96 DPI a 400-pixel width is saved as 6000.
		SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "Width", CStr(PixelsToTwipsX(Me.Width)))
		SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "Left", CStr(PixelsToTwipsX(Me.Left)))
		SaveSetting(Get_sVersion, "HAChild" & Me.Tag, "top", CStr(PixelsToTwipsY(Me.Top)))

		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub

End Class
