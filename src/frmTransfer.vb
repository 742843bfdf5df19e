Imports VB = Microsoft.VisualBasic
Imports MSXML2
Friend Class frmTransfer
    Inherits System.Windows.Forms.Form
    Private a_BSInfo As BSInfo25.BSInstallInfo

    ''' <summary>
    ''' Connection values for a database: server address with the port after the comma, user name,
    ''' password and database name.
    ''' </summary>
    Private Const csDBURL As String = "203.0.113.10,1433"
    Private Const csDBUname As String = "dbuser"
    Private Const csDBPWD As String = "REPLACE_WITH_DB_PASSWORD"
    Private Const csDBName As String = "BSPortalPROD"

    ' OK sends the license code typed from the TARGET machine to the license server with this
    ' installation's order number and key code, and reports the server's answer.
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' These locals receive the reply fields through NEWSetKeyCodeStatus's ByRef parameters,
        ' but only the license status and license number are shown to the user.
        Dim dExpirationDate As Date
        Dim sLicenseStatus, sLicenseNumber, sCompany, sEmail, sRegistered, sProcessdate As String
        ' The registration code is the three text boxes joined with no separator, so "AB12",
        ' "CD34" and "EF56" are sent as "AB12CD34EF56". A missing ORDERNUMBER or KEYCODE setting
        ' is sent as the literal default "* none *".
        If NEWSetKeyCodeStatus(GetSetting(Get_sVersion, "Preferences", "ORDERNUMBER", "* none *"), GetSetting(Get_sVersion, "Preferences", "KEYCODE", "* none *"), dExpirationDate, sLicenseStatus, sLicenseNumber, sCompany, sEmail, sRegistered, sProcessdate, Text6.Text & Text7.Text & Text8.Text) Then
            MsgBox("License server: " & sLicenseStatus & vbCrLf & "License Number: " & sLicenseNumber, MsgBoxStyle.Information, "Transfer")
        Else
            ' sLicenseStatus comes out empty here when the reply had no licensestatus node or the
            ' call failed before parsing.
            MsgBox("The license server refused the transfer: " & sLicenseStatus & vbCrLf & "Contact technical support - support@vendor.example", MsgBoxStyle.Information, "Transfer")
        End If
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Tag "1" is set only by Load after a successful reset. Closing then ends the whole
        ' application instead of only this form.
        If Me.Tag = "1" Then
            ' F1Book1's Modified flag is cleared just before End stops the program.
            If Not F1Book1 Is Nothing Then F1Book1.Modified = False
            MsgBox("The program will close now.", MsgBoxStyle.Information, "License Transfer complete")
            End
        End If
        ' When no transfer has completed, only this form closes.
        Me.Close()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim iFilePath As String
        Dim iResult As String
        Dim bresult As Boolean
        Dim UserFolder As Object

        Dim sVersion As String = Get_sVersion()


        ' The file name is appended with no separator, so GetAppPath must return a path that
        ' already ends in one.
        iFilePath = EVTADOREgSettings.GetAppPath()
        iFilePath = iFilePath & "Alvotra Installation Instructions.pdf"
        iResult = ""

        ' The "open" verb hands the PDF to the program the system associates with it. A False
        ' result leads to the error box below.
        bresult = ShellEx(iFilePath, EShellShowConstants.essSW_SHOWDEFAULT, "", "", "open", Me.Handle.ToInt32)

        If Not bresult Then
            UserFolder = MsgBox("Couldn't open Instructions. Please call Alvotra Software.", MsgBoxStyle.Critical, "Error Opening File")
        End If

    End Sub

    ''' <summary>
    ''' The whole transfer happens during Load, before the form is first shown. Depending on the
    ''' stored settings, the form either ends up closed, left as designed, or switched to a screen
    ''' that shows the codes for the other computer.
    ''' </summary>
    Private Sub frmTransfer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sSetting As String
        Dim sOwner As String
        Dim sOrderNumber As String
        Dim sKeyCode As String
        Dim sTransfer As String

        'first check for an 'internetable' setup..
        If EVTADOREgSettings.GetBSSetting(Get_sVersion, "Preferences", "INSTALLTYPE", "NADA") <> "STANDALONE" Then
            MsgBox("The Transfer function is only available for Standalone versions of Alvotra Software", MsgBoxStyle.Information, "Transfer")
            ' Exit Sub leaves the form open with its designed controls; nothing closes it on this
            ' path.
            Exit Sub
        End If

        ' The order number is read through GetBSSetting while the key code is read through
        ' GetSetting. The codes displayed after a reset come from these two reads.
        sOrderNumber = EVTADOREgSettings.GetBSSetting(Get_sVersion, "Preferences", "ORDERNUMBER", "NADA")
        sKeyCode = GetSetting(Get_sVersion, "Preferences", "KEYCODE", "NADA")

        If sKeyCode = "NADA" Then
            ' With no stored key code, only a message is shown and the form stays open.
            MsgBox("The Transfer function is not available. Contact Alvotra Software Tech Support  - support@vendor.example", MsgBoxStyle.Information, "Transfer")
        ElseIf sKeyCode = "FAX" Then
        Else
            ' Only key codes other than NADA and FAX reach this prompt. FAX skips it and leaves
            ' the form as it opened, so a code can still be submitted through Command1.
            sTransfer = MsgBox("Do you REALLY want to transfer this license?" & vbCrLf & "(Clicking yes will IMMEDIATELY disable this installation" & vbCrLf & "and provide a valid keycode for the other installation)", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Transfer Now?")

            ' MsgBox returns a MsgBoxResult that is stored as text, so the check compares string
            ' forms of the Yes result.
            If sTransfer = CStr(vbYes) Then
                sKeyCode = GetSetting(Get_sVersion, "Preferences", "KEYCODE", "* none *")
                'reset the installation
                Dim bError As Boolean
                Dim sError As String
                ' A True return only means no runtime error escaped. bError separates a refused or
                ' failed reset, with the text in sError, from a completed one.
                If NEWreSetInternetLicense(bError, sError) Then
                    If bError Then
                        MsgBox(sError, MsgBoxStyle.Information, "Transfer")
                        Me.Close()
                    Else
                        ' The codes shown here were captured before the reset ran, so they stay
                        ' available even though the reset rewrites the local preferences.
                        Me.FrameRegCodeentry.Visible = False
                        Me.Command3.Visible = False
                        Me.Label1.Text = "IMPORTANT - WRITE DOWN THE FOLLOWING CODES:" & vbCrLf & vbCrLf & "Key Code: " & sKeyCode & vbCrLf & "Order Number: " & sOrderNumber & vbCrLf & vbCrLf & "Use these codes to register the other computer"
                        Me.Command2.Text = "Close"
                        Me.Command1.Visible = False
                        ' This Tag value switches Command2 from closing the form to ending the
                        ' program.
                        Me.Tag = "1"
                        ' DoEvents lets the changed controls repaint while Load is still running.
                        System.Windows.Forms.Application.DoEvents()
                    End If
                Else
                    MsgBox("An unexpected error occured and the Transfer was not performed." & vbCrLf & "Contact Alvotra Software technical support - techsupport@vendor.example ", MsgBoxStyle.Information, "Transfer")
                    Me.Close()
                End If
            Else
                ' Answering No closes the form without any change.
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sends the order number, key code, license number and registration code to the license
    ''' server, parses its XML reply and copies known child elements into the ByRef outputs. The
    ''' return value depends on the expirationdate element. sLicenseNumber and sRegCode are read
    ''' into the URL before the reply can overwrite them.
    ''' </summary>
    Public Function NEWSetKeyCodeStatus(ByRef sOrderNumber As String, ByRef sKeyCode As String, ByRef dExpirationDate As Date, ByRef sLicenseStatus As String, ByRef sLicenseNumber As String, ByRef sCompany As String, ByRef sEmail As String, ByRef sRegistered As String, ByRef sProcessdate As String, ByRef sRegCode As String) As Boolean
        Dim bLicenseValid As Boolean = False
        On Error GoTo eSetKeyCode
        Dim MyConn As ADODB.Connection = New ADODB.Connection
        Dim MyCmd As ADODB.Command = New ADODB.Command
        Dim RS As ADODB.Recordset = New ADODB.Recordset

        Dim sTxt As String
        Dim sResult As String
        sTxt = "NEWSetKeyCodeStatus - initiating "
        writeLogItem(sTxt, False)

        sTxt = "Start NEWSetKeyCodeStatus"
        writeLogItem(sTxt, False)

        sResult = "-1"
        Dim sVersion As String = Get_sVersion()

        Dim iFilePath As String
        Dim bresult As Boolean
        Dim sFileRead As String
        Dim UserFolder As Object

        Dim vArray As Object
        Dim vConfirm As String = ""

        Dim sValue As String
        Dim sXMLFilePath As String = ""
        Dim bUseBackUpXML As Boolean = False

        Dim xmlDoc As New MSXML2.DOMDocument60
        Dim objNode As IXMLDOMNode

        Dim sNode As String
        Dim iNodeCnt As Integer = 0

        On Error GoTo eSetKeyCode

        iNodeCnt += 1

        Dim sXML As String
        sXML = Nothing

        Dim sUrl As String
        iNodeCnt += 1
        ' Values go into the query exactly as passed in. sLicenseNumber is sent with its incoming
        ' value and is replaced only if the reply contains a licensenumber node.
        sUrl = "https://licensing.example/bs/registerBSLicense.asp?pwd=REPLACE_WITH_PASSWORD&ordernum=" & sOrderNumber & "&keycode=" & sKeyCode & "&licenseno=" & sLicenseNumber & "&regcode=" & sRegCode
        'Post Data
        Dim param As New Dictionary(Of String, String)
        iNodeCnt += 1
        iNodeCnt += 1

        param.Add("mypwd", "REPLACE_WITH_POST_PASSWORD")
        param.Add("var2", "pass")
        iNodeCnt += 1
        ' The two form fields in param are posted to the URL, and the reply body comes back as
        ' text for parsing.
        sXML = frmNetwork.Post(sUrl, param)
        iNodeCnt += 1
        sValue = sXML
        iNodeCnt += 1
        Dim validXML As Boolean = xmlDoc.loadXML(sValue)
        iNodeCnt += 1
        ' An empty or non-XML reply sets a parse error reason and jumps to the error handler, so
        ' none of the outputs are filled.
        If xmlDoc.parseError.reason <> "" Then
            sResult = xmlDoc.parseError.reason

            GoTo eSetKeyCode
        Else
            'loop through every line in the gvar section of the XML file and store values for future use
            Dim objMatchType As IXMLDOMAttribute

            ' Only direct children of the root element are examined, and names must match exactly.
            ' Unknown names are ignored, and a repeated name overwrites the value from an earlier
            ' node.
            For Each objNode In xmlDoc.documentElement.childNodes
                iNodeCnt += 1
                objMatchType = objNode.attributes.getNamedItem("vconfirm")

                sNode = objNode.nodeName
                Select Case sNode
                    Case "xmlversion"
                    Case "licensestatus"
                        sLicenseStatus = objNode.Text

                    Case "licensenumber"
                        sLicenseNumber = objNode.Text
                    Case "company"
                        sCompany = objNode.Text
                    Case "email"
                        sEmail = objNode.Text

                    Case "expirationdate"
                        ' A parseable date counts as valid when it is today or earlier: a date one
                        ' day before today gives True, one day after gives False. IsDate reads the
                        ' text using the current culture.
                        If IsDate(objNode.Text) Then
                            dExpirationDate = objNode.Text
                            gsMasterOrderNumber = sOrderNumber
                            If dExpirationDate <= Today Then
                                bLicenseValid = True
                            Else

                            End If
                        Else
                            ' Text that is not a date is replaced by a fixed date and still counts
                            ' as valid.
                            dExpirationDate = "1/1/1990"
                            bLicenseValid = True
                        End If
                        ' These globals are set whenever an expirationdate node is present, even
                        ' when the result stays False.
                        gsMasterOrderNumber = sOrderNumber
                        gsExpirationDate = dExpirationDate

                    Case "registered"
                        sRegistered = objNode.Text
                    Case "processdate"
                        sProcessdate = objNode.Text
                End Select
            Next

        End If
        ' The reply decides: a refusal (no expirationdate) leaves bLicenseValid False.
        Return bLicenseValid
' This label is reached only through Resume from the error handler.
eNoResponse:
        Return bLicenseValid
eSetKeyCode:
        ' The handler logs the error and then decides validity by comparing a fixed date with
        ' today. It returns True only once today is on or after that date.
        bLicenseValid = False
        sTxt = "NEWSetKeyCodeStatus Error:" & Err.Number & " " & Err.Description
        writeLogItem(sTxt, False)
        dExpirationDate = "12/31/2025"
        If dExpirationDate <= Today Then
            bLicenseValid = True
        End If
        ' Resume clears the error state and returns through eNoResponse with the flag just
        ' computed.
        Resume eNoResponse

    End Function

    ''' <summary>
    ''' Asks the server to reset this license and then resets the local settings, in that order. The
    ''' return value reports only whether a runtime error occurred; bError and sErrmsg carry the
    ''' outcome of each step.
    ''' </summary>
    Public Function NEWreSetInternetLicense(ByRef bError As Boolean, ByRef sErrmsg As String) As Boolean

        Dim MyConn As ADODB.Connection = New ADODB.Connection
        Dim MyCmd As ADODB.Command = New ADODB.Command
        Dim RS As ADODB.Recordset = New ADODB.Recordset

        Dim sTxt As String
        Dim sResult As String
        Dim sCertificate As String
        Dim dCertExpirationDate As Date
        Dim sLicenseStatus As String
        Dim sLicenseNumber As String
        Dim sCompany As String
        Dim sEmail As String
        Dim sRegistered As String
        Dim sProcessDate As String


        On Error GoTo eResetLicense
        sTxt = "NEWreSetInternetLicense - initiating registration"
        writeLogItem(sTxt, False)

        ' True is the default, and only the error handler sets it to False.
        NEWreSetInternetLicense = True
        Dim bResetRecordValues As Boolean
        bError = False

        Dim sOrderNumber As String
        Dim sKeyCode As String
        sOrderNumber = GetSetting(Get_sVersion, "Preferences", "ORDERNUMBER", "* none *")
        sKeyCode = GetSetting(Get_sVersion, "Preferences", "KEYCODE", "* none *")

        bResetRecordValues = False
        Dim sRegCode As String = "RESET"

        ' Arguments are positional: "RESET" in sRegCode fills the license-number slot and is sent
        ' as licenseno, while the unset sResult fills the registration-code slot.
        If Not NEWSetKeyCodeStatus(sOrderNumber, sKeyCode, dCertExpirationDate, sLicenseStatus, sRegCode, sCompany, sEmail, sRegistered, sProcessDate, sResult) Then
            bError = True
            sErrmsg = "Reset KeyCode FAILED - contact support@vendor.example"
            sTxt = "NEWreSetInternetLicense: " & sErrmsg
            writeLogItem(sTxt, False)
            ' Leaving here skips the local reset, so a refusal from the server leaves this
            ' installation's settings untouched.
            Exit Function
        End If

        ' On failure, ReSetLocalInstallation supplies the message text in sErrmsg.
        If Not ReSetLocalInstallation(sKeyCode, sErrmsg) Then
            bError = True
            sTxt = "NEWreSetInternetLicense: " & sErrmsg
            writeLogItem(sTxt, False)
        Else
        End If
        Exit Function

eResetLicense:
        NEWreSetInternetLicense = False
        sTxt = "NEWreSetInternetLicense error: " & Err.Number & " : " & Err.Description
        writeLogItem(sTxt, False)

    End Function

    ''' <summary>
    ''' Clears the registration fields on the current row of an open, updatable recordset and counts
    ''' one use down. It returns True only after both updates succeed.
    ''' </summary>
    Public Function ReSetInternetRecord(ByRef RS As ADODB.Recordset, ByRef sKeyCode As String, ByRef sErrmsg As String) As Boolean


        Dim sTxt As String
        Dim saRayRecordValues(3) As String 'there are four fields on the licensefiles at the internet...

        On Error GoTo eReSetInternetRecord
        sTxt = "ReSetInternetRecord - initiating"
        writeLogItem(sTxt, False)
        ReSetInternetRecord = False
        RS.Fields.Item("regcode").Value = ""

        RS.Fields.Item("Licensenumber").Value = ""
        'blank out the licensenumbers in the database...
        If IsDBNull(RS.Fields.Item("Description").Value) Then
            RS.Fields.Item("Description").Value = "0"
        Else
            If IsNumeric(RS.Fields.Item("Description").Value) Then
                RS.Fields.Item("Description").Value = CStr(CInt(RS.Fields.Item("Description").Value) - 1)
            Else
                RS.Fields.Item("Description").Value = "0"
            End If
        End If
        RS.Fields.Item("registered").Value = 0
        ' Update writes the row to the recordset, and UpdateBatch then sends any pending batch
        ' changes to the source.
        RS.Update()
        RS.UpdateBatch()

        ReSetInternetRecord = True

        Exit Function

eReSetInternetRecord:
        ' The return value was already set to False before the first field change, so any error
        ' here returns False with this message.
        sErrmsg = "An unexpected error occured while resetting the registration." & vbCrLf & "Contact Alvotra Software tech support - support@vendor.example"
        sTxt = "ReSetInternetRecord error: " & Err.Number & Err.Description
        writeLogItem(sTxt, False)
        Exit Function
    End Function


    ''' <summary>
    ''' Puts each product covered by the key code back into evaluation mode by overwriting its
    ''' CERTIFICATE, KEYCODE, ORDERNUMBER and INSTALLTYPE preferences with "EVALUATION".
    ''' </summary>
    Public Function ReSetLocalInstallation(ByRef sKeyCode As String, ByRef sErrmsg As String) As Boolean

        Dim sInstallType As String
        Dim sTxt As String
        Dim sOrderNumber As String
        Dim sMyID As String
        Dim sDays As String

        Dim sKeyCodePref As String
        Dim icount As Integer
        Dim icounter As Integer
        Dim dTodaysDate As Date

        Dim saRayRecordValues(3) As String ' 'there are 4 possible network licenses (if network)
        Dim savailsofts(3) As String
        Dim sLicenseNumber As String
        Dim sPrefix As String
        Dim sPostFix As String


        On Error GoTo erererr

        ReSetLocalInstallation = True
        ' The first two characters of the key code choose the product set. For example,
        ' "KSPTAMMO25" gives "KS", which selects KS25 and PT25.
        sPostFix = VB.Left(sKeyCode, 2)
        sPrefix = Mid(sKeyCode, 3, 2)


        'Say we need to set the following
        '   <Preferences Name="CERTIFICATE" Value="PT25,KS25,AM25,MO25" />   
        '   <Preferences Name="KEYCODE" Value="KSPTAMMO25" />   
        '   <Preferences Name="ORDERNUMBER" Value="T-ABCDEF" />   
        '   <Preferences Name="BSInstallMode" Value="STANDALONE" />   

        Dim iNumber As Integer
        ' LCase makes the match case-insensitive. An unmatched or too-short key code leaves
        ' iNumber at 0, so nothing is written and the function still returns True.
        Select Case LCase(sPostFix)
            Case "ks"
                iNumber = 2
                savailsofts(0) = "KS25"
                savailsofts(1) = "PT25"
            Case "kc"
                iNumber = 3
                savailsofts(0) = "KS25"
                savailsofts(1) = "PT25"
                savailsofts(2) = "AM25"
            Case "mo"
                iNumber = 1
                savailsofts(0) = "MO25"
            Case "mc"
                iNumber = 3
                savailsofts(0) = "MO25"
                savailsofts(1) = "PT25"
                savailsofts(2) = "AM25"
            Case "tx"
                iNumber = 2
                savailsofts(0) = "TX25"
                savailsofts(1) = "PT25"
                savailsofts(2) = "AM25"
            Case "tc"
                iNumber = 3
                savailsofts(0) = "TX25"
                savailsofts(1) = "PT25"
                savailsofts(2) = "AM25"
            Case "bc"
                iNumber = 4
                savailsofts(0) = "KS25"
                savailsofts(1) = "MO25"
                savailsofts(2) = "PT25"
                savailsofts(3) = "AM25"
            Case "pt"
                iNumber = 1
                savailsofts(0) = "PT25"
            Case "am"
                iNumber = 1
                savailsofts(0) = "AM25"
            Case "kn"
                iNumber = 1
                savailsofts(0) = "KS25"
            Case "mn"
                iNumber = 1
                savailsofts(0) = "MO25"
            Case "tn"
                iNumber = 1
                savailsofts(0) = "TX25"
            Case "an"
                iNumber = 1
                savailsofts(0) = "AM25"
            Case "pn"
                iNumber = 1
                savailsofts(0) = "PT25"
        End Select
        ' Only the first iNumber entries of savailsofts are written, each under its own product
        ' name as the settings key.
        For icount = 0 To iNumber - 1
            EVTADOREgSettings.SaveBSSetting(savailsofts(icount), "Preferences", "CERTIFICATE", "EVALUATION")
            EVTADOREgSettings.SaveBSSetting(savailsofts(icount), "Preferences", "KEYCODE", "EVALUATION")
            EVTADOREgSettings.SaveBSSetting(savailsofts(icount), "Preferences", "ORDERNUMBER", "EVALUATION")
            EVTADOREgSettings.SaveBSSetting(savailsofts(icount), "Preferences", "INSTALLTYPE", "EVALUATION")
        Next icount


        Exit Function
erererr:
        ' Any error while saving returns False with a message for the caller, and the error is
        ' logged.
        ReSetLocalInstallation = False
        sErrmsg = "An unexpected error occured while resetting the registration." & vbCrLf & "Contact Alvotra Software tech support - support@vendor.example"
        sTxt = "ReSetLocalInstallation error: " & Err.Number & Err.Description
        writeLogItem(sTxt, False)
        Exit Function

    End Function
End Class
