Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

''' <summary>
''' File > Print Setup: the printer the reports go to (Preferences/PrinterName, one of the
''' installed printers) and Print to PDF (Preferences/PrintToPDF "1"), which sends the next print to
''' the PDF printer (SetTempDefPrinter); the Print dialog puts PrintToPDF back to "0" after printing.
''' </summary>
Friend Class frmPRINTERSETUP
    Inherits System.Windows.Forms.Form

    Private Sub frmPRINTERSETUP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sVersion As String = Get_sVersion()
        Dim sPrinter As String
        Dim sInstalled As String

        writeLogItem("frmPRINTERSETUP_Load", False)
        ' The list is rebuilt from the printers installed now, so a stored name whose printer has
        ' gone is not offered.
        cboPrinter.Items.Clear()
        For Each sInstalled In PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(sInstalled)
        Next sInstalled
        ' With no stored PrinterName, the system default printer is proposed. If that name is not
        ' in the list either, the first installed printer is selected. If no printer is installed,
        ' nothing is selected.
        sPrinter = GetSetting(sVersion, "Preferences", "PrinterName", GetDefPrinterName())
        If cboPrinter.Items.Contains(sPrinter) Then
            cboPrinter.SelectedItem = sPrinter
        ElseIf cboPrinter.Items.Count > 0 Then
            cboPrinter.SelectedIndex = 0
        End If

        ' SetPDFEnabled sets gbPDFEnabled and must run before that flag is read below. Without a
        ' PDF printer the box is disabled, but it still shows the stored PrintToPDF state.
        SetPDFEnabled()
        chkPrintToPDF.Enabled = gbPDFEnabled
        If gbPDFEnabled Then
            chkPrintToPDF.Text = "Print to PDF (" & GetPDFPrinterName() & ")"
        End If
        ' Only the exact text "1" ticks the box. Any other stored value, or no value, leaves it
        ' clear.
        If GetSetting(sVersion, "Preferences", "PrintToPDF", "0") = "1" Then
            chkPrintToPDF.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkPrintToPDF.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sVersion As String = Get_sVersion()

        writeLogItem("frmPRINTERSETUP - OK - " & cboPrinter.Text, False)
        ' An empty combo text leaves the stored PrinterName as it was, rather than writing a blank
        ' name.
        If cboPrinter.Text <> "" Then
            SaveSetting(sVersion, "Preferences", "PrinterName", cboPrinter.Text)
        End If
        ' PrintToPDF is written on every OK, so clearing the box here cancels a pending PDF print.
        If chkPrintToPDF.CheckState = System.Windows.Forms.CheckState.Checked Then
            SaveSetting(sVersion, "Preferences", "PrintToPDF", "1")
        Else
            SaveSetting(sVersion, "Preferences", "PrintToPDF", "0")
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
