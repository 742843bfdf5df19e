Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module ModPTC

    ''' <summary>
    ''' Works out the install type from the installation record and sets gsInstallType in the
    ''' words the program compares (EVALUATION, TIMEBASED, STANDALONE, NETWORK, THINCLIENT,
    ''' CASEBASED). With no record gsInstallType stays "", and chkInstallCert then refuses.
    ''' </summary>
    Public Sub DetermineRegistrationStatus()
        Dim sVersion As String
        Dim sInstallType As String
        Dim sVerifiedInstallType As String
        Dim lDaysInstalled As Integer

        On Error GoTo ErrDetermineRegistrationStatus
        writeLogItem("DetermineRegistrationStatus", False)

        sVersion = Get_sVersion()
        ' The certificate file is CERT2025.INS for the 25 version.
        gsFullVersionYear = "20" & GCSVERSIONYEAR
        gbThinClient = (EVTADOREgSettings.GetBSSetting(sVersion, "Preferences", "BSInstallMode", "NADA") = cTHINCLIENTINSTALL)
        gsInstallType = ""

        sInstallType = EVTADOREgSettings.GetBSSetting(sVersion, "Preferences", "INSTALLTYPE", "NADA")
        If sInstallType = "NADA" Or sInstallType = "" Then
            writeLogItem("DetermineRegistrationStatus - no installation record", False)
            Exit Sub
        End If

        ' The record holds the word or its first letter (E, T, S, N, C).
        VerifyRequestedInstallType(sVersion, VB.Left(sInstallType, 1), sVerifiedInstallType, lDaysInstalled)
        gsInstallType = GetTextOfInstallType(sVerifiedInstallType)
        writeLogItem("DetermineRegistrationStatus - gsInstallType = " & gsInstallType, False)
        Exit Sub

ErrDetermineRegistrationStatus:
        gsInstallType = ""
        writeLogItem("DetermineRegistrationStatus - ERROR - " & Err.Number & " - desc=" & Err.Description, False)
    End Sub

    ''' <summary>
    ''' Checks the installation record of the install type DetermineRegistrationStatus found.
    ''' No setting passes it alone: a trial needs the licence component's hidden install date, a
    ''' time-based install its CheckTValid, a licensed install an order the licence database
    ''' matched (gsMasterOrderNumber set) and that has not expired. d gets the install date (trial,
    ''' time-based) or the expiry date.
    ''' certStat: -1 no installation record (or an unknown install type); 7 the record is there but
    ''' the licence component, the licence database or the thin-client file did not confirm it.
    ''' On True: 1 EVALUATION, 2 TIMEBASED, 3 STANDALONE, 4 NETWORK, 5 THINCLIENT, 6 CASEBASED.
    ''' </summary>
    Public Function chkInstallCert(ByRef certStat As Integer, ByRef d As Date) As Boolean
        Dim sVersion As String
        Dim sCertificate As String
        Dim sKeyCode As String
        Dim sOrderNumber As String
        Dim lTDayLimit, lInstallDate, lTTempDate As String
        Dim lNumDays As Integer
        Dim oBSInfo As BSInfo25.BSInstallInfo

        chkInstallCert = False
        certStat = -1
        On Error GoTo ErrChkInstallCert
        writeLogItem("chkInstallCert - gsInstallType = " & gsInstallType, False)

        sVersion = Get_sVersion()
        sCertificate = EVTADOREgSettings.GetBSSetting(sVersion, "Preferences", "CERTIFICATE", "NADA")
        If gsInstallType = "" Or sCertificate = "NADA" Or sCertificate = "" Then Exit Function
        If GetCertContents(False, "") = "" Then
            writeLogItem("chkInstallCert - no certificate file", False)
            Exit Function
        End If

        certStat = 7
        Select Case gsInstallType
            Case cEVALUATIONINSTALL
                oBSInfo = New BSInfo25.BSInstallInfo
                If oBSInfo.getHiddenInstallDate(sVersion, lTDayLimit, lInstallDate, lTTempDate, "YOUR_INSTALL_INFO_TOKEN") Then
                    d = CDate(lInstallDate)
                    certStat = 1
                    chkInstallCert = True
                End If

            Case cTIMEBASEDINSTALL
                oBSInfo = New BSInfo25.BSInstallInfo
                If oBSInfo.CheckTValid(sVersion, lNumDays, getFullInstallName(sVersion), "YOUR_INSTALL_INFO_TOKEN") Then
                    If lNumDays >= 0 And lNumDays <= 2 Then
                        d = DateAdd(DateInterval.Day, -lNumDays, Today)
                        certStat = 2
                        chkInstallCert = True
                    End If
                End If

            Case cSTANDALONEINSTALL, cNETWORKINSTALL, cTHINCLIENTINSTALL, cCASEBASEDINSTALL
                ' A thin client's order number and key code must match its settings file first.
                If gsInstallType = cTHINCLIENTINSTALL Then
                    If Not ReadXENThinClientSettingsFile() Then Exit Function
                End If
                sKeyCode = EVTADOREgSettings.GetBSSetting(sVersion, "Preferences", "KEYCODE", "NADAS")
                sOrderNumber = EVTADOREgSettings.GetBSSetting(sVersion, "Preferences", "ORDERNUMBER", "NADAS")
                If sKeyCode = "NADAS" Or sOrderNumber = "NADAS" Or InStr(sCertificate, sVersion) = 0 Then Exit Function
                ' CheckExpiration is True for an expired, unknown or unconfirmed order; only a matched
                ' order sets gsMasterOrderNumber, so an unreachable database passes no clock.
                gsMasterOrderNumber = ""
                If Not CheckExpiration(sVersion, sOrderNumber, d) And gsMasterOrderNumber <> "" Then
                    Select Case gsInstallType
                        Case cSTANDALONEINSTALL
                            certStat = 3
                        Case cNETWORKINSTALL
                            certStat = 4
                        Case cTHINCLIENTINSTALL
                            certStat = 5
                        Case cCASEBASEDINSTALL
                            certStat = 6
                    End Select
                    chkInstallCert = True
                End If

            Case Else
                certStat = -1
        End Select
        writeLogItem("chkInstallCert = " & chkInstallCert & " - certStat = " & certStat, False)
        Exit Function

ErrChkInstallCert:
        chkInstallCert = False
        writeLogItem("chkInstallCert - ERROR - " & Err.Number & " - desc=" & Err.Description, False)
    End Function

    ''' <summary>
    ''' After the "subscription has expired" warning: says where the update comes from.
    ''' </summary>
    Public Sub ShowVersionWarningHelp()
        Dim sMsgString As String
        writeLogItem("ShowVersionWarningHelp", False)
        sMsgString = "To renew your " & Get_sVersion() & " subscription click on HELP > To Purchase a license." & vbCrLf & vbCrLf
        sMsgString = sMsgString & "To get the latest update click on HELP > Check Internet for Program Updates" & vbCrLf
        sMsgString = sMsgString & "or go to www.software-updates.example and look on the left for the UPDATES page."
        MsgBox(sMsgString, MsgBoxStyle.Information, Get_sFullVersionName() & " - Update")
    End Sub

End Module
