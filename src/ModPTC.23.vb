Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Partial Module ModPTC

    ''' <summary>
    ''' True when a PDF printer is installed and the family has children (SetPDFEnabled). Printer
    ''' Setup offers "Print to PDF" only then.
    ''' </summary>
    Public gbPDFEnabled As Boolean

    ''' <summary>
    ''' The cover sheet of a two-week hourly family. Only a checked Cover Sheet box (1) prints.
    ''' </summary>
    Public Sub printCoverPage(ByVal lCover As Short)
        writeLogItem("printCoverPage", False)
        If lCover = 1 Then
            PrintPTPages(CoverPageDocument(1))
        End If
    End Sub

    ''' <summary>
    ''' The cover sheet of an overnight family.
    ''' </summary>
    Public Sub printOVCoverPage(ByVal lCover As Short)
        writeLogItem("printOVCoverPage", False)
        If lCover = 1 Then
            PrintPTPages(CoverPageDocument(2))
        End If
    End Sub

    ''' <summary>
    ''' The cover sheet of a 52-week hourly family.
    ''' </summary>
    Public Sub printAHCoverPage(ByVal lCover As Short)
        writeLogItem("printAHCoverPage", False)
        If lCover = 1 Then
            PrintPTPages(CoverPageDocument(3))
        End If
    End Sub

    ''' <summary>
    ''' One page: the schedule kind, the attorney and firm of the Options, the parents, the children
    ''' in Tag order and the family's average parenting time as the status bar shows it.
    ''' </summary>
    Public Function CoverPageDocument(ByVal iScheduleType As Short) As PTPrintDocument
        Dim sVersion As String
        Dim AttorneyFirm, ATTORNEYNAME, StAddress, ADDRESS2, CityState, PhoneNo, Def_Dir As String
        Dim ckShowSplash, showPrintDialog As Short
        Dim sLines As New List(Of String)
        Dim ChildForm As System.Windows.Forms.Form
        Dim i As Integer

        sVersion = Get_sVersion()
        GetPTCPrefs(sVersion, AttorneyFirm, ATTORNEYNAME, StAddress, ADDRESS2, CityState, PhoneNo, ckShowSplash, Def_Dir, showPrintDialog)

        sLines.Add("Parenting Schedule - Cover Sheet")
        Select Case iScheduleType
            Case 1
                sLines.Add("Schedule type: Hourly - Two Weeks")
            Case 2
                sLines.Add("Schedule type: Overnights")
            Case 3
                sLines.Add("Schedule type: Hourly - 52 Weeks")
        End Select
        sLines.Add("Printed: " & Format(Today, "MMMM d, yyyy"))
        sLines.Add("")
        sLines.Add("Prepared by:")
        sLines.Add(vbTab & ATTORNEYNAME)
        sLines.Add(vbTab & AttorneyFirm)
        sLines.Add(vbTab & StAddress)
        If Trim(ADDRESS2) <> "" Then sLines.Add(vbTab & ADDRESS2)
        sLines.Add(vbTab & CityState)
        sLines.Add(vbTab & PhoneNo)
        sLines.Add("")
        sLines.Add("Parents:")
        sLines.Add(vbTab & Trim(gsMOMNAME.Value))
        sLines.Add(vbTab & Trim(gsDADNAME.Value))
        If iScheduleType = 2 And Trim(gsOTHERNAME.Value) <> "" Then sLines.Add(vbTab & Trim(gsOTHERNAME.Value))
        sLines.Add("")
        sLines.Add("Children:")
        For i = 1 To 6
            For Each ChildForm In MDIForm1.colDocuments
                If CStr(ChildForm.Tag) = CStr(i) Then
                    sLines.Add(vbTab & ChildForm.Text)
                End If
            Next ChildForm
        Next i
        sLines.Add("")
        sLines.Add(MDIForm1.StatusBar1.Text)

        CoverPageDocument = NewPTPrintDocument("Cover Sheet")
        CoverPageDocument.Pages.Add(sLines.ToArray())
    End Function

    ''' <summary>
    ''' The Hours Summary of each 52-week hourly child whose flag is 1 (the Tag picks the flag, as in
    ''' printAHPTCalPages): its 26 fortnights with their start dates and each parent's hours, and the
    ''' totals and percentages, as the child window shows them. One page a child.
    ''' </summary>
    Public Sub printAHPTSUMMARYpages(ByRef printPage1 As Short, ByRef printPage2 As Short, ByRef printPage3 As Short, ByRef printPage4 As Short, ByRef printPage5 As Short, ByRef printPage6 As Short)
        Dim doc As PTPrintDocument

        writeLogItem("printAHPTSUMMARYpages", False)
        doc = AHSummaryDocument(printPage1, printPage2, printPage3, printPage4, printPage5, printPage6)
        If doc.Pages.Count > 0 Then
            PrintPTPages(doc)
        End If
        writeLogItem("printAHPTSUMMARYpages -complete", False)
    End Sub

    Public Function AHSummaryDocument(ByRef printPage1 As Short, ByRef printPage2 As Short, ByRef printPage3 As Short, ByRef printPage4 As Short, ByRef printPage5 As Short, ByRef printPage6 As Short) As PTPrintDocument
        Dim lcur As frmHrlyAnnual
        Dim lok_to_print As Boolean
        Dim sLines As List(Of String)
        Dim i As Short

        AHSummaryDocument = NewPTPrintDocument("Hours Summary")
        For Each lcur In MDIForm1.colDocuments
            Select Case lcur.Tag
                Case CStr(1)
                    If printPage1 = 1 Then lok_to_print = True
                Case CStr(2)
                    If printPage2 = 1 Then lok_to_print = True
                Case CStr(3)
                    If printPage3 = 1 Then lok_to_print = True
                Case CStr(4)
                    If printPage4 = 1 Then lok_to_print = True
                Case CStr(5)
                    If printPage5 = 1 Then lok_to_print = True
                Case CStr(6)
                    If printPage6 = 1 Then lok_to_print = True
            End Select
            If lok_to_print = True Then
                writeLogItem("printAHPTSUMMARYpages - printing child " & lcur.Tag, False)
                sLines = New List(Of String)
                sLines.Add("Hours Summary - Child Name:  " & lcur.Text)
                sLines.Add("")
                sLines.Add(lcur.Label3.Text & vbTab & lcur.Label14.Text & vbTab & lcur.Label4.Text & vbTab & lcur.Label5.Text & vbTab & "DSL Hrs")
                For i = 1 To 26
                    sLines.Add(lcur.Command2(i).Text & vbTab & lcur.lblDate(i).Text & vbTab & lcur.lblMhrs(i).Text & vbTab & lcur.lblFhrs(i).Text & vbTab & lcur.lblDSLhrs(i).Text)
                Next i
                sLines.Add("")
                sLines.Add(lcur.Label6.Text & vbTab & vbTab & lcur.Label7.Text & vbTab & lcur.Label8.Text & vbTab & lcur.Label12.Text)
                sLines.Add(vbTab & vbTab & lcur.Label10.Text & vbTab & lcur.Label9.Text)
                AHSummaryDocument.Pages.Add(sLines.ToArray())
            End If
            lok_to_print = False
        Next lcur
    End Function

    ''' <summary>
    ''' A document with the page settings the other print routines use: PageHeader, PageFooter,
    ''' PrintOrientation ("2", the default, is landscape), one-inch margins, on the default printer.
    ''' </summary>
    Private Function NewPTPrintDocument(ByVal sName As String) As PTPrintDocument
        Dim sVersion As String = Get_sVersion()
        Dim sPrinter As String

        NewPTPrintDocument = New PTPrintDocument
        NewPTPrintDocument.DocumentName = sName
        NewPTPrintDocument.PageHeader = GetSetting(sVersion, "Preferences", "PageHeader", "")
        NewPTPrintDocument.PageFooter = GetSetting(sVersion, "Preferences", "PageFooter", "")
        sPrinter = GetDefPrinterName()
        If sPrinter <> "" Then NewPTPrintDocument.PrinterSettings.PrinterName = sPrinter
        NewPTPrintDocument.DefaultPageSettings.Landscape = (GetSetting(sVersion, "Preferences", "PrintOrientation", CStr(2)) = CStr(2))
        NewPTPrintDocument.DefaultPageSettings.Margins = New Margins(100, 100, 100, 100)
    End Function

    ''' <summary>
    ''' ShowPrintDialog other than 0 previews the pages (the preview can print them); 0 prints.
    ''' </summary>
    Private Sub PrintPTPages(ByRef doc As PTPrintDocument)
        Dim vshowprintdialog As Object
        Dim dlgPreview As System.Windows.Forms.PrintPreviewDialog

        On Error GoTo PrintPageError
        vshowprintdialog = GetSetting(Get_sVersion(), "Preferences", "ShowPrintDialog", CStr(0))
        writeLogItem("PrintPTPages - " & doc.DocumentName & " - calling print routine", False)
        If vshowprintdialog <> 0 Then
            dlgPreview = New System.Windows.Forms.PrintPreviewDialog
            dlgPreview.Document = doc
            dlgPreview.ShowDialog()
            dlgPreview.Dispose()
        Else
            doc.Print()
        End If
        System.Windows.Forms.Application.DoEvents()
        Exit Sub

PrintPageError:
        writeLogItem("PrintPTPages Error - code = " & Err.Number & " - Description = " & Err.Description, False)
        MsgBox("Unable to Initialize Printer", MsgBoxStyle.Critical, "Printer Error")
    End Sub

    ''' <summary>
    ''' The PDF printer's own "Save As" prompt is asked not to show. The PDF printer here, CUPS-PDF,
    ''' writes each job into its output folder without asking, so there is nothing to switch off.
    ''' </summary>
    Public Sub SetNoAskSaveAs(ByVal bYes As Boolean)
        writeLogItem("SetNoAskSaveAs - " & CStr(bYes), False)
    End Sub

    ''' <summary>
    ''' Makes a printer the default printer of this program for the print that follows. With "" it
    ''' is the PDF printer when Print to PDF is set (the printer chosen before is kept in
    ''' TempPrinter), otherwise PrinterName. PrinterName ends as the printer made default.
    ''' </summary>
    Public Sub SetTempDefPrinter(ByVal sVersion As String, ByVal sPrinter As String)
        Dim sDefault As String

        writeLogItem("SetTempDefPrinter - " & sPrinter, False)
        sDefault = GetDefPrinterName()
        If sPrinter = "" Then
            If GetSetting(sVersion, "Preferences", "PrintToPDF", "0") = "1" Then
                SaveSetting(sVersion, "Preferences", "TempPrinter", GetSetting(sVersion, "Preferences", "PrinterName", sDefault))
                sPrinter = GetPDFPrinterName()
            Else
                sPrinter = GetSetting(sVersion, "Preferences", "PrinterName", sDefault)
            End If
        End If
        If Not IsPrinterInstalled(sPrinter) Then
            sPrinter = sDefault
        End If
        If sPrinter <> "" Then
            SetDefPrinter(sPrinter)
            SaveSetting(sVersion, "Preferences", "PrinterName", sPrinter)
        End If
    End Sub

    ''' <summary>
    ''' The page option of an overnight calendar: 0 a month a page, 1 a quarter, 2 the year.
    ''' </summary>
    Public Sub SVPrintOptionPref(ByVal Index As Short)
        writeLogItem("SVPrintOptionPref - " & CStr(Index), False)
        SaveSetting(Get_sVersion(), "Preferences", "PrintPageOption", CStr(Index))
    End Sub

    ''' <summary>
    ''' Remembers at start-up the default printer the program found (Preferences/DefaultPrinter).
    ''' </summary>
    Public Sub SaveDefaultPrinterInRegistry(ByVal sSection As String)
        writeLogItem("SaveDefaultPrinterInRegistry", False)
        SaveSetting(sSection, "Preferences", "DefaultPrinter", GetDefPrinterName())
    End Sub

    ''' <summary>
    ''' Puts back, on exit, the default printer remembered at start-up.
    ''' </summary>
    Public Sub SetDefaultPrinterFromRegistry(ByVal sVersion As String)
        writeLogItem("SetDefaultPrinterFromRegistry", False)
        SetDefPrinter(GetSetting(sVersion, "Preferences", "DefaultPrinter", ""))
    End Sub

    ''' <summary>
    ''' Print to PDF is possible when a PDF printer is installed and there is a child to print.
    ''' </summary>
    Public Sub SetPDFEnabled()
        gbPDFEnabled = (GetPDFPrinterName() <> "" And MDIForm1.colDocuments.Count > 0)
    End Sub

    ''' <summary>
    ''' The program has no PDF button of its own: Print to PDF is a setting of Printer Setup. Where
    ''' printing to PDF is not possible that setting is put back to "0".
    ''' </summary>
    Public Sub SetPDFPrintIcon()
        If Not gbPDFEnabled Then
            SaveSetting(Get_sVersion(), "Preferences", "PrintToPDF", "0")
        End If
    End Sub

    ''' <summary>
    ''' The default printer: CUPS takes a program's default printer from the PRINTER variable of its
    ''' environment, else from the system's default; System.Drawing.Printing reads that only once
    ''' per process, so the variable is read here.
    ''' </summary>
    Public Function GetDefPrinterName() As String
        Dim sName As String

        sName = Environ("PRINTER")
        If sName <> "" And IsPrinterInstalled(sName) Then
            GetDefPrinterName = sName
        Else
            GetDefPrinterName = New PrinterSettings().PrinterName
        End If
    End Function

    Private Sub SetDefPrinter(ByVal sName As String)
        If sName = "" Then
            Environment.SetEnvironmentVariable("PRINTER", Nothing)
        Else
            Environment.SetEnvironmentVariable("PRINTER", sName)
        End If
    End Sub

    Public Function IsPrinterInstalled(ByVal sName As String) As Boolean
        Dim sInstalled As String

        IsPrinterInstalled = False
        For Each sInstalled In PrinterSettings.InstalledPrinters
            If sInstalled = sName Then
                IsPrinterInstalled = True
                Exit For
            End If
        Next sInstalled
    End Function

    ''' <summary>
    ''' The first installed printer whose name holds "PDF", or "".
    ''' </summary>
    Public Function GetPDFPrinterName() As String
        Dim sInstalled As String

        GetPDFPrinterName = ""
        For Each sInstalled In PrinterSettings.InstalledPrinters
            If InStr(UCase(sInstalled), "PDF") > 0 Then
                GetPDFPrinterName = sInstalled
                Exit For
            End If
        Next sInstalled
    End Function

End Module

''' <summary>
''' Pages the program lays out itself (cover sheet, hours summary): each page is a list of lines,
''' the first one its title; a tab moves to the next column. PageHeader and PageFooter are centred
''' in the top and bottom margins of every page.
''' </summary>
Friend Class PTPrintDocument
    Inherits System.Drawing.Printing.PrintDocument

    Public PageHeader As String = ""
    Public PageFooter As String = ""
    Public Pages As New List(Of String())
    Private iPage As Integer

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        iPage = 0
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        ' Printed pages are drawn in points: Mono places text drawn on a printer page in points
        ' whatever the page unit. A preview is drawn in the default unit (1/100 inch). K turns
        ' 1/100 inch into the unit drawn in.
        Dim K As Single = 1
        Dim g As Graphics = e.Graphics
        Dim r As RectangleF
        Dim sfCentre As New StringFormat
        Dim sfTabs As New StringFormat
        Dim fHead As New Font("Arial", 9)
        Dim fTitle As New Font("Arial", 14, FontStyle.Bold)
        Dim fText As New Font("Arial", 10)
        Dim y As Single
        Dim i As Integer

        MyBase.OnPrintPage(e)
        If Not PrintController.IsPreview Then
            g.PageUnit = GraphicsUnit.Point
            K = 0.72
            If iPage = 0 Then AxVCF150.AxF1BookBase.JobTitle(Me) ' the job carries the document's name
        End If
        r = New RectangleF(e.MarginBounds.Left * K, e.MarginBounds.Top * K, e.MarginBounds.Width * K, e.MarginBounds.Height * K)
        sfCentre.Alignment = StringAlignment.Center
        sfTabs.SetTabStops(0, New Single() {150 * K, 160 * K, 110 * K, 110 * K, 110 * K})

        If PageHeader <> "" Then
            g.DrawString(PageHeader, fHead, Brushes.Black, New RectangleF(r.Left, r.Top - 50 * K, r.Width, 40 * K), sfCentre)
        End If
        If PageFooter <> "" Then
            g.DrawString(PageFooter, fHead, Brushes.Black, New RectangleF(r.Left, r.Bottom + 10 * K, r.Width, 40 * K), sfCentre)
        End If

        y = r.Top
        If iPage < Pages.Count Then
            For i = 0 To UBound(Pages(iPage))
                If i = 0 Then
                    g.DrawString(Pages(iPage)(i), fTitle, Brushes.Black, r.Left, y)
                    y = y + fTitle.GetHeight(g) * 1.5
                Else
                    g.DrawString(Pages(iPage)(i), fText, Brushes.Black, New RectangleF(r.Left, y, r.Width, fText.GetHeight(g) * 2), sfTabs)
                    y = y + fText.GetHeight(g)
                End If
            Next i
        End If

        fHead.Dispose()
        fTitle.Dispose()
        fText.Dispose()
        iPage = iPage + 1
        e.HasMorePages = (iPage < Pages.Count)
    End Sub
End Class
