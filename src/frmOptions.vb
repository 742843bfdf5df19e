Option Strict Off
Option Explicit On
''' <summary>
''' View > Options. SetPTCPrefs fills the controls from Preferences; OK saves them back through
''' SavePTCPrefsToReg and saves the night-time, holiday and default-holiday-file settings.
''' </summary>
Friend Class frmOptions
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' SetPTCPrefs fills the controls before the form is shown. OK is the only path that writes
	''' them back, so Cancel leaves the stored preferences as they were.
	''' </summary>
	Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		SetPTCPrefs()
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim sVersion As String
		sVersion = Get_sVersion()
		' CShort of a CheckState passes 0 when the box is clear and 1 when it is ticked, which is
		' how the splash and print-dialog flags reach SavePTCPrefsToReg.
		Call SavePTCPrefsToReg(ATTORNEYNAME.Text, AttorneyFirm.Text, StAddress.Text, ADDRESS2.Text, CityState.Text, PhoneNo.Text, CShort(ckShowSplash.CheckState), CShort(ckShowPrintDialog.CheckState), Def_directory.Text)
		' Each check box is stored as the number of its CheckState. For example, a ticked
		' night-time box writes "1" and a clear one writes "0".
		SaveSetting(sVersion, "Preferences", "ShowNightTime", CStr(chkShowNightTime.CheckState))
		SaveSetting(sVersion, "Preferences", "ShowHolidays", CStr(chkShowHolidays.CheckState))
		SaveSetting(sVersion, "Preferences", "UseDefHolidayFile", CStr(chkUseDefHolidayFile.CheckState))
		' The holiday file path is saved whether or not UseDefHolidayFile is ticked, so clearing
		' that box keeps the path for later.
		SaveSetting(sVersion, "Preferences", "Def_Holiday_file", txtDefholidayFile.Text)
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	Private Sub cmdDefDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefDir.Click
		FolderBrowserDialog1.SelectedPath = Def_directory.Text
		If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			' The code puts file names straight after this folder, so it keeps a closing separator.
			Def_directory.Text = FolderBrowserDialog1.SelectedPath & "\"
		End If
	End Sub

	Private Sub cmdDefHolFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefHolFile.Click
		' Seeding FileName starts the dialog at the current holiday file. Cancel leaves the text
		' box unchanged.
		CommonDialog1Open.FileName = txtDefholidayFile.Text
		If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			txtDefholidayFile.Text = CommonDialog1Open.FileName
		End If
	End Sub
End Class
