Option Strict Off
Option Explicit On
''' <summary>
''' View > Labels: the mother, father and third-party labels and names. OK saves them as the
''' Preferences New and Open read; in an overnight family it also makes them the current ones and
''' puts them into every open child (named cells, calendar cells, colours, captions). A third
''' party switched off hands its days to the mother or the father (gsREPLACELABEL).
''' </summary>
Friend Class frmLabels
	Inherits System.Windows.Forms.Form

	Private Sub frmLabels_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim sVersion As String
		sVersion = Get_sVersion()
		' The fields show the saved preferences, with M, Mother, F, Father, G and Third Party
		' where nothing was saved, not necessarily the open family's current labels.
		txtMOMLABEL.Text = GetSetting(sVersion, "Preferences", "MOMLABEL", "M")
		txtMOMNAME.Text = GetSetting(sVersion, "Preferences", "MOMNAME", "Mother")
		txtDADLABEL.Text = GetSetting(sVersion, "Preferences", "DADLABEL", "F")
		txtDADNAME.Text = GetSetting(sVersion, "Preferences", "DADNAME", "Father")
		txtOTHERLABEL.Text = GetSetting(sVersion, "Preferences", "OTHERLABEL", "G")
		txtOTHERNAME.Text = GetSetting(sVersion, "Preferences", "OTHERNAME", "Third Party")
		' Unlike the text fields, the check box follows the current gsUSEOTHERNAME value rather
		' than a saved setting.
		If gsUSEOTHERNAME Then
			chkUseOther.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkUseOther.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim sVersion As String
		Dim sOldMomLabel As String
		Dim sOldDadLabel As String
		Dim sOldOtherLabel As String
		Dim sSelection As String
		Dim oPTANNUALForm As frmPTANNUALForm
		sVersion = Get_sVersion()
		' These are saved for every schedule kind, so a later New or Open picks them up even when
		' the current family is hourly.
		SaveSetting(sVersion, "Preferences", "MOMLABEL", txtMOMLABEL.Text)
		SaveSetting(sVersion, "Preferences", "MOMNAME", txtMOMNAME.Text)
		SaveSetting(sVersion, "Preferences", "DADLABEL", txtDADLABEL.Text)
		SaveSetting(sVersion, "Preferences", "DADNAME", txtDADNAME.Text)
		SaveSetting(sVersion, "Preferences", "OTHERLABEL", txtOTHERLABEL.Text)
		SaveSetting(sVersion, "Preferences", "OTHERNAME", txtOTHERNAME.Text)
		' The hourly kinds keep their fixed F/M labels; only an overnight family takes them now.
		If gbScheduleType = 2 Then
			' The labels in use before the change are kept here because the globals are
			' overwritten next, and ResetMFLabels receives the old ones together with each form.
			sOldMomLabel = gsMOMLABEL.Value
			sOldDadLabel = gsDADLABEL.Value
			sOldOtherLabel = gsOTHERLABEL.Value
			gsMOMLABEL.Value = txtMOMLABEL.Text
			gsMOMNAME.Value = txtMOMNAME.Text
			gsDADLABEL.Value = txtDADLABEL.Text
			gsDADNAME.Value = txtDADNAME.Text
			gsOTHERLABEL.Value = txtOTHERLABEL.Text
			gsOTHERNAME.Value = txtOTHERNAME.Text
			gsUSEOTHERNAME = (chkUseOther.CheckState = System.Windows.Forms.CheckState.Checked)
			' This is set after the new labels are assigned, so it holds the new text; with the
			' father's label changed from F to D and optReplaceDad checked, gsREPLACELABEL becomes
			' "D".
			If optReplaceDad.Checked Then
				gsREPLACELABEL.Value = gsDADLABEL.Value
			Else
				gsREPLACELABEL.Value = gsMOMLABEL.Value
			End If
			For Each oPTANNUALForm In MDIForm1.colDocuments
				' The named cells as the child was loaded with them (AddOvernightChildForm).
				sSelection = oPTANNUALForm.DisplayF1Book.Selection
				oPTANNUALForm.DisplayF1Book.Selection = oPTANNUALForm.DisplayF1Book.get_DefinedName("MOMLABEL")
				oPTANNUALForm.DisplayF1Book.CtlText = gsMOMLABEL.Value
				oPTANNUALForm.DisplayF1Book.Selection = oPTANNUALForm.DisplayF1Book.get_DefinedName("DADLABEL")
				oPTANNUALForm.DisplayF1Book.CtlText = gsDADLABEL.Value
				oPTANNUALForm.DisplayF1Book.Selection = oPTANNUALForm.DisplayF1Book.get_DefinedName("MOMNAME")
				oPTANNUALForm.DisplayF1Book.CtlText = Trim(gsMOMNAME.Value)
				oPTANNUALForm.DisplayF1Book.Selection = oPTANNUALForm.DisplayF1Book.get_DefinedName("DADNAME")
				oPTANNUALForm.DisplayF1Book.CtlText = Trim(gsDADNAME.Value)
				oPTANNUALForm.DisplayF1Book.Selection = oPTANNUALForm.DisplayF1Book.get_DefinedName("OTHERLABEL")
				oPTANNUALForm.DisplayF1Book.CtlText = gsOTHERLABEL.Value
				oPTANNUALForm.DisplayF1Book.Selection = oPTANNUALForm.DisplayF1Book.get_DefinedName("OTHERNAME")
				oPTANNUALForm.DisplayF1Book.CtlText = Trim(gsOTHERNAME.Value)
				oPTANNUALForm.DisplayF1Book.Selection = oPTANNUALForm.DisplayF1Book.get_DefinedName("USEOTHERNAME")
				' CStr of a Boolean writes "True" or "False" into the USEOTHERNAME cell.
				oPTANNUALForm.DisplayF1Book.CtlText = Trim(CStr(gsUSEOTHERNAME))
				oPTANNUALForm.DisplayF1Book.Selection = sSelection
				Call ResetMFLabels(sOldMomLabel, sOldDadLabel, oPTANNUALForm, sOldOtherLabel, gsUSEOTHERNAME)
				' The colours are reset only after ResetMFLabels has rewritten the calendar cells
				' for this child.
				Call OVResetColorOfAllCells(oPTANNUALForm)
				' Label2 index 3 holds the father's name, 4 the mother's and 1 the third party's.
				oPTANNUALForm.Label2(3).Text = Trim(gsDADNAME.Value)
				oPTANNUALForm.Label2(4).Text = Trim(gsMOMNAME.Value)
				If gsUSEOTHERNAME Then
					oPTANNUALForm.Label2(1).Text = Trim(gsOTHERNAME.Value)
				Else
					' When the third party is switched off, its name is still shown, with the
					' suffix marking it as unavailable.
					oPTANNUALForm.Label2(1).Text = Trim(gsOTHERNAME.Value) & " (NOT AVAILABLE)"
				End If
			Next oPTANNUALForm
			' With no children the loop above did nothing, so the percentages are recomputed and
			' the data marked changed only when there is a child.
			If glNumChildren > 0 Then
				setOVStatusBarPercent()
				gbDataChanged = True
			End If
		End If
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Cancel closes the dialog without saving anything or changing any child.
		Me.Close()
	End Sub
End Class
