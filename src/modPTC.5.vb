' Reads the program's saved display and contact preferences, takes command-line arguments, parses
' parenting-time percentages out of the main status bar, lets the user pick an import file, reads
' one child's name and birth date from a data file, and fetches install details from the registry.
' Preferences come from GetSetting under the name returned by Get_sVersion, so any missing key
' yields the default coded beside it. The three percent functions rely on gsMOMNAME, gsDADNAME and
' gsOTHERNAME being filled first, and on status text made of "<name> Avg ParentingTime =" segments
' joined by "%   -   ". GetChildCSCData checks a file's header to decide whether the rest of the
' file must be decrypted with CSCEncrypt.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module ModPTC

    ''' <summary>
    ''' Base key passed to CSCEncrypt to decode a file's header; joined with the decoded header
    ''' value, it also forms the key for that file's remaining pairs.
    ''' </summary>
    Public Const CIENCRPWD As String = "<ENCRYPTION-PASSWORD>"
    ''' <summary>
    ''' Fallback for both DSL colours when neither has been saved.
    ''' </summary>
    Public Const cCOLORLIGHTGREEN As Integer = 12648384
    ''' <summary>
    ''' A child file's STATEDATE value must start with one of these two prefixes, or GetChildCSCData
    ''' stops before reading any child keys.
    ''' </summary>
    Public Const gcMISSOURI As String = "MO"
    Public Const gcKANSAS As String = "KS"

    ''' <summary>
    ''' Fixed 30-character buffers that pad shorter values, which is why every reader trims them
    ''' before building search text.
    ''' </summary>
    Public gsMOMNAME As New VB6.FixedLengthString(30)
    Public gsDADNAME As New VB6.FixedLengthString(30)
    Public gsOTHERNAME As New VB6.FixedLengthString(30)

    ''' <summary>
    ''' Fills every ByRef argument from the Preferences section, one key per argument. Colour
    ''' defaults are built with ColorTranslator.ToOle and stored as text, so CInt parses them back;
    ''' for example, White becomes "16777215" and then 16777215. A saved value that is not numeric
    ''' makes CInt throw, and there is no handler here, so the caller receives the exception.
    ''' </summary>
    Public Sub getCellSettings(ByRef lMOMFontcolor As Integer, ByRef sMOMFontName As String, ByRef lMOMPatternBG As Integer, ByRef lMOMPatternFG As Integer, ByRef lMOMPatternStyle As Integer, ByRef lDadFontColor As Integer, ByRef sDadFontName As String, ByRef lDadPatternBG As Integer, ByRef lDadPatternFG As Integer, ByRef lDadPatternStyle As Integer, ByRef lNightBackColor As Integer, ByRef lNightForeColor As Integer, ByRef lDSLFontColor As Integer, ByRef sDSLFontName As String, ByRef lDSLBackColor As Integer, ByRef lDSLForeColor As Integer, ByRef lDSLPatternStyle As Integer, ByRef lOtherFontColor As Integer, ByRef sOTHERFontName As String, ByRef lOTHERPatternBG As Integer, ByRef lOTHERPatternFG As Integer, ByRef lOTHERPatternStyle As Integer)

        lMOMFontcolor = CInt(GetSetting(Get_sVersion(), "Preferences", "MOMFontColor", CStr(0)))
        lMOMPatternStyle = CInt(GetSetting(Get_sVersion(), "Preferences", "MOMPatternStyle", CStr(1)))
        sMOMFontName = GetSetting(Get_sVersion(), "Preferences", "MOMFontName", "Arial")
        lMOMPatternFG = CInt(GetSetting(Get_sVersion(), "Preferences", "MOMPatternFG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))
        lMOMPatternBG = CInt(GetSetting(Get_sVersion(), "Preferences", "MOMPatternBG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))

        lDadFontColor = CInt(GetSetting(Get_sVersion(), "Preferences", "DadFontColor", CStr(0)))
        lDadPatternStyle = CInt(GetSetting(Get_sVersion(), "Preferences", "DadPatternStyle", CStr(14)))
        sDadFontName = GetSetting(Get_sVersion(), "Preferences", "DadFontName", "Arial")
        lDadPatternFG = CInt(GetSetting(Get_sVersion(), "Preferences", "DadPatternFG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Black).ToString))
        lDadPatternBG = CInt(GetSetting(Get_sVersion(), "Preferences", "DadPatternBG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))

        lNightBackColor = CInt(GetSetting(Get_sVersion(), "Preferences", "NightBackColor", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Cyan).ToString))

        lNightForeColor = CInt(GetSetting(Get_sVersion(), "Preferences", "NightForeColor", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Cyan).ToString))
        lDSLFontColor = CInt(GetSetting(Get_sVersion(), "Preferences", "DSLFontColor", CStr(0)))
        lDSLPatternStyle = CInt(GetSetting(Get_sVersion(), "Preferences", "DSLPatternStyle", CStr(1)))
        sDSLFontName = GetSetting(Get_sVersion(), "Preferences", "DSLFontName", "Arial")
        lDSLForeColor = CInt(GetSetting(Get_sVersion(), "Preferences", "DSLForeColor", CStr(cCOLORLIGHTGREEN)))
        lDSLBackColor = CInt(GetSetting(Get_sVersion(), "Preferences", "DSLBackColor", CStr(cCOLORLIGHTGREEN)))

        lOtherFontColor = CInt(GetSetting(Get_sVersion(), "Preferences", "OtherFontColor", CStr(255)))
        lOTHERPatternStyle = CInt(GetSetting(Get_sVersion(), "Preferences", "OtherPatternStyle", CStr(1)))
        sOTHERFontName = GetSetting(Get_sVersion(), "Preferences", "OtherFontName", "Arial")
        lOTHERPatternFG = CInt(GetSetting(Get_sVersion(), "Preferences", "OtherPatternFG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))
        lOTHERPatternBG = CInt(GetSetting(Get_sVersion(), "Preferences", "OtherPatternBG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))

    End Sub
    ''' <summary>
    ''' Reads two more cell styles, HOL and NORMDATE, with the same key pattern and defaults as the
    ''' MOM group in getCellSettings: font colour 0, style 1, Arial and white pattern colours.
    ''' </summary>
    Public Sub getHOLCellSettings(ByRef lHOLFontcolor As Integer, ByRef sHOLFontName As String, ByRef lHOLPatternBG As Integer, ByRef lHOLPatternFG As Integer, ByRef lHOLPatternStyle As Integer, ByRef lNORMDATEFontColor As Integer, ByRef sNORMDATEFontName As String, ByRef lNORMDATEPatternBG As Integer, ByRef lNORMDATEPatternFG As Integer, ByRef lNORMDATEPatternStyle As Integer)
        lHOLFontcolor = CInt(GetSetting(Get_sVersion(), "Preferences", "HOLFontColor", CStr(0)))
        lHOLPatternStyle = CInt(GetSetting(Get_sVersion(), "Preferences", "HOLPatternStyle", CStr(1)))
        sHOLFontName = GetSetting(Get_sVersion(), "Preferences", "HOLFontName", "Arial")
        lHOLPatternFG = CInt(GetSetting(Get_sVersion(), "Preferences", "HOLPatternFG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))
        lHOLPatternBG = CInt(GetSetting(Get_sVersion(), "Preferences", "HOLPatternBG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))
        lNORMDATEFontColor = CInt(GetSetting(Get_sVersion(), "Preferences", "NORMDATEFontColor", CStr(0)))
        lNORMDATEPatternStyle = CInt(GetSetting(Get_sVersion(), "Preferences", "NORMDATEPatternStyle", CStr(1)))
        sNORMDATEFontName = GetSetting(Get_sVersion(), "Preferences", "NORMDATEFontName", "Arial")
        lNORMDATEPatternFG = CInt(GetSetting(Get_sVersion(), "Preferences", "NORMDATEPatternFG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))
        lNORMDATEPatternBG = CInt(GetSetting(Get_sVersion(), "Preferences", "NORMDATEPatternBG", System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White).ToString))
    End Sub

    ''' <summary>
    ''' Looks for the keys CHILDnNAME and CHILDnBIRTHDATE for the given child. bChildDataFound ends
    ''' True after one or two non-empty matches, and False if the header is rejected, a matched
    ''' value is empty, or neither key occurs. sChildName and sChildBDate keep their old values when
    ''' their key is not read.
    ''' </summary>
    Public Sub GetChildCSCData(ByRef fName As String, ByRef iChildNumber As Short, ByRef bChildDataFound As Boolean, ByRef sChildName As String, ByRef sChildBDate As String)
        Dim sKeyString As String
        Dim sKeyValue As String
        Dim iFile As Short
        Dim sChildNameKey As String
        Dim sChildBDateKey As String
        Dim bEncrypted As Boolean
        Dim sEncrypt As String
        Dim sPassword As String

        writeLogItem("GetChildCSCData - from " & fName, False)

        ' Cleared first so that a header rejection or a read error reports no data.
        bChildDataFound = False
        iFile = FreeFile
        ' The error handler is set after this call, so a failure to open the file is raised to the
        ' caller rather than handled at the label below.
        FileOpen(iFile, fName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        ' Any read error, such as reading past the end, jumps to the label that closes the file.
        ' The flag keeps whatever value it had at that point.
        On Error GoTo GetChildCSCDataError

        Err.Clear()

        ' Two header pairs are read, and only the second pair is tested below.
        Input(iFile, sKeyString) 'STATEDATE
        Input(iFile, sKeyValue) 'ksmo 09052012
        Input(iFile, sKeyString) 'STATEDATE
        Input(iFile, sKeyValue) 'ksmo 09052012
        ' Plain header: a value such as "KS..." passes, while "IL..." ends the read with no data.
        If sKeyString = "STATEDATE" Then
            If Left(sKeyValue, 2) <> gcKANSAS And Left(sKeyValue, 2) <> gcMISSOURI Then
                GoTo GetChildCSCDataError
            End If
            bEncrypted = False
        Else
            ' Otherwise the key is decoded with the base key. If it decodes to STATEDATE, the file
            ' is treated as encrypted and the decoded value must pass the same prefix test.
            If CSCEncrypt(sKeyString, CIENCRPWD, False) = "STATEDATE" Then
                If Left(CSCEncrypt(sKeyValue, CIENCRPWD, False), 2) <> gcKANSAS And Left(CSCEncrypt(sKeyValue, CIENCRPWD, False), 2) <> gcMISSOURI Then
                    GoTo GetChildCSCDataError
                End If
                sEncrypt = CSCEncrypt(sKeyValue, CIENCRPWD, False)
                ' Each file gets its own key for the body pairs: the base key followed by the
                ' decoded header value.
                sPassword = CIENCRPWD & sEncrypt
                bEncrypted = True
            Else
                GoTo GetChildCSCDataError
            End If
        End If

        ' For example, child 2 gives "CHILD2BIRTHDATE" and "CHILD2NAME". CStr adds no leading
        ' space to the number.
        sChildBDateKey = "CHILD" + CStr(iChildNumber) + "BIRTHDATE"

        sChildNameKey = "CHILD" + CStr(iChildNumber) + "NAME"

        ' Reads key/value pairs until the end of the file. Pairs with other keys are skipped.
        Do Until EOF(iFile)

            Input(iFile, sKeyString)
            Input(iFile, sKeyValue)
            If bEncrypted Then
                sKeyString = CSCEncrypt(sKeyString, sPassword, False)
                sKeyValue = CSCEncrypt(sKeyValue, sPassword, False)
            End If
            If sKeyString = sChildNameKey Then
                If sKeyValue <> "" Then
                    sChildName = sKeyValue
                Else
                    'what is going on here, no data for the child
                    bChildDataFound = False
                    Exit Do
                End If
                ' The flag acts as a "one key seen" marker, so the second match of either key ends
                ' the search. A repeated NAME key would also end it, before the birth date is
                ' read.
                If bChildDataFound Then
                    'We have found all the data we need
                    Exit Do
                Else
                    bChildDataFound = True
                End If
            ElseIf sKeyString = sChildBDateKey Then
                If sKeyValue <> "" Then
                    sChildBDate = sKeyValue
                Else
                    'what is going on here, no data for the child
                    bChildDataFound = False
                    Exit Do
                End If
                If bChildDataFound Then
                    'We have found all the data we need
                    Exit Do
                Else
                    bChildDataFound = True
                End If
            End If
        Loop

' Both the normal exit and the error path reach this point, so an opened file is closed on every
' path.
GetChildCSCDataError:

        FileClose(iFile)

    End Sub

    ''' <summary>
    ''' Splits the command line on tab characters only, so spaces stay inside an argument. Runs of
    ''' tabs do not create empty arguments. For example, "a b", tab, tab, "c" gives element 1 = "a
    ''' b" and element 2 = "c". When MaxArgs is not supplied, it defaults to gcXCHSHEET.
    ''' </summary>
    Public Function GetCommandLine(Optional ByRef MaxArgs As Object = Nothing) As Object
    Dim i As Object
    Dim CmdLine As Object
    Dim NumArgs As Object
    Dim c As Object
    Dim InArg As Object
    Dim CmdLineVals() As Object
    
    If IsNothing(MaxArgs) Then MaxArgs = gcXCHSHEET
    writeLogItem("GetCommandLine - maxargs= " & MaxArgs, False)

    ' Element 0 is never filled, because arguments are stored from index 1.
    ReDim CmdLineVals(MaxArgs)
    NumArgs = 0
    InArg = False
        
    'Get command line arguments.
    CmdLine = VB.Command()

    'Parse command line arguments into the command line values array: CmdLineVals().
    For i = 1 To Len(CmdLine)
        c = Mid(CmdLine, i, 1)
        If c <> vbTab Then
            If Not InArg Then
                ' Parsing stops only when a new argument would exceed MaxArgs; the last allowed
                ' argument still collects its characters up to the next tab.
                If NumArgs = MaxArgs Then Exit For
                NumArgs = NumArgs + 1
                InArg = True
            End If
            CmdLineVals(NumArgs) = CmdLineVals(NumArgs) & c
        Else
            InArg = False
        End If
    Next i

    ' Shrinks the array so its upper bound equals the number of arguments found. With no
    ' arguments, only the empty element 0 remains.
    ReDim Preserve CmdLineVals(NumArgs)

    GetCommandLine = VB6.CopyArray(CmdLineVals)

End Function
    ''' <summary>
    ''' Returns the text between "&lt;dad&gt; Avg ParentingTime =" and the next "%   -
    ''' &lt;other&gt;". For "Bob Avg ParentingTime = 60%   -   Cy Avg..." with Bob as the father,
    ''' the result is " 60", with a leading space because the skipped label ends at "=".
    ''' </summary>
    Public Function getDadPercent() As String
        Dim kscmdate As Object
        Dim instartnum As Integer
        Dim instopnum As Integer
        Dim sTemp2 As String
        writeLogItem("getDadPercent", False)

        kscmdate = MDIForm1.StatusBar1.Text 'ksmo 09052012
        ' An empty status bar, or a father's name that is not found, yields "0".
        If kscmdate = "" Then
            getDadPercent = "0"
            Exit Function
        End If

        sTemp2 = Trim(gsDADNAME.Value)

        instartnum = InStr(1, kscmdate, sTemp2 & " Avg")
        If instartnum > 0 Then
            ' Moves the start past the label text to land just after "=".
            instartnum = instartnum + Len(sTemp2 & " Avg ParentingTime =")
        End If

        ' Searched from the father's share on: an empty third-party name matches every separator.
        instopnum = InStr(instartnum + 1, kscmdate, "%   -   " & Trim(gsOTHERNAME.Value))
        ' With no separator, the end of the text is used. Mid then takes Len minus start
        ' characters, which leaves out the final character, such as a closing "%".
        If instopnum <= 0 Then
            instopnum = Len(kscmdate)
        End If

        If instartnum <> 0 And instopnum > instartnum Then
            getDadPercent = Mid(kscmdate, instartnum, instopnum - instartnum)
        Else
            getDadPercent = "0" 'ksmo 09052012
        End If
    End Function

    ''' <summary>
    ''' Same extraction as getDadPercent, but the end is always the end of the status text minus its
    ''' last character. "... Cy Avg ParentingTime = 25%" gives " 25".
    ''' </summary>
    Public Function getOtherPercent() As String
        Dim kscmdate As Object
        Dim instartnum As Integer
        Dim instopnum As Integer
        Dim sTemp2 As String
        writeLogItem("getOtherPercent", False)

        kscmdate = MDIForm1.StatusBar1.Text 'ksmo 09052012
        If kscmdate = "" Then
            getOtherPercent = "0"
            Exit Function
        End If

        sTemp2 = Trim(gsOTHERNAME.Value)

        instartnum = InStr(1, kscmdate, sTemp2 & " Avg")
        If instartnum > 0 Then
            instartnum = instartnum + Len(sTemp2 & " Avg ParentingTime =")
        End If

        instopnum = Len(kscmdate)

        If instartnum <> 0 And instopnum > instartnum Then
            getOtherPercent = Mid(kscmdate, instartnum, instopnum - instartnum)
        Else
            getOtherPercent = "0" 'ksmo 09052012
        End If
    End Function

    ''' <summary>
    ''' Shows the open dialog with the second, 1-based, filter preselected, starting in the saved
    ''' default folder. It returns the chosen path and sets gbTemp False. On cancel it returns ""
    ''' and sets gbTemp True.
    ''' </summary>
    Public Function GetImportFileName() As Object
        Dim sFileName As Object
        Dim strErrMsg As Object
        Dim sNewFileLoc As Object

        writeLogItem("GetImportFileName", False)

        'Set the variables to null
        sFileName = ""
        On Error GoTo GetBackupFileNameError

        'Note: MDIForm1.CommonDialog1Open.DefaultEXT was not supported in cDialog so
        'it is not being assigned.

        MDIForm1.CommonDialog1Open.Filter = "All Files (*.*)|*.*|KS CSC Files (*.KS8)|*.KS8" 'ksmo 09052012
        MDIForm1.CommonDialog1Open.FilterIndex = 2 'ksmo 09052012

        MDIForm1.CommonDialog1Open.InitialDirectory = GetSetting(Get_sVersion(), "Preferences", "Def_file_locs", "C:\Program files\Alvotra\support\") 'ksmo 09052012

        If MDIForm1.CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            gbTemp = True
            GetImportFileName = sFileName
            Exit Function
        End If

        strErrMsg = VB.Err.Description
        ' A pending error number 2 is treated like a cancel: the name is empty and gbTemp is True.
        If VB.Err.Number = 2 Then
            gbTemp = True
        Else
            gbTemp = False
            sNewFileLoc = MDIForm1.CommonDialog1Open.FileName
            writeLogItem("filename being opened is: " & sNewFileLoc, False)

            GetImportFileName = sNewFileLoc

            Exit Function
        End If

        GetImportFileName = sFileName

        Exit Function

' Any error inside the dialog code returns an empty name and leaves gbTemp unchanged.
GetBackupFileNameError:

        GetImportFileName = sFileName
    End Function

    ''' <summary>
    ''' Unlike the father and other readers, this label includes the space after "=", so "Ann Avg
    ''' ParentingTime = 40%   -   Bob..." gives "40". The end is the separator before the father's
    ''' name, and it must fall after the start, or the result is "0".
    ''' </summary>
    Public Function getMomPercent() As String
        Dim kscmdate As Object
        Dim instartnum As Integer
        Dim instopnum As Integer
        Dim sTemp2 As String
        writeLogItem("getMomPercent", False)

        kscmdate = MDIForm1.StatusBar1.Text 'ksmo 09052012
        If kscmdate = "" Then
            getMomPercent = "0"
            Exit Function
        End If

        sTemp2 = Trim(gsMOMNAME.Value)

        instartnum = InStr(1, kscmdate, sTemp2 & " Avg")
        If instartnum > 0 Then
            instartnum = instartnum + Len(sTemp2 & " Avg ParentingTime = ")
        End If

        instopnum = InStr(1, kscmdate, "%   -   " & Trim(gsDADNAME.Value))

        If instartnum <> 0 And instopnum > instartnum Then
            getMomPercent = Mid(kscmdate, instartnum, instopnum - instartnum)
        Else
            getMomPercent = "0" 'ksmo 09052012
        End If
    End Function

    ''' <summary>
    ''' Opens HKEY_CURRENT_USER at the key where GetSetting stores this program's settings, and
    ''' reads three values held directly under it rather than in a section. Each output is left
    ''' unchanged when the key or its value cannot be read.
    ''' </summary>
    Public Sub get_Reg_Install_info(ByRef sCompany As String, ByRef sInstallDate As String, ByRef sName As String)
        Dim error_code As Integer
        Dim hKey As Integer
        Dim sKey As String
        Dim ulOption As Integer
        Dim sVersion As String

        Dim sClass As String
        Dim lcClass As Integer
        Dim lpReserved As Integer
        Dim lpcSubKeys As Integer
        Dim lpcbMaxSubKeyLen As Integer
        Dim lpcbMaxClassLen As Integer
        Dim lpcValues As Integer
        Dim lpcbMaxValueNameLen As Integer
        Dim lpcbMaxValueLen As Integer
        Dim lpcbSecurityDescriptor As Integer
        Dim lpftLastWriteTime As InitRegSettings.FILETIME
        Dim ksValue As String
        Dim lpcbData_valname As Integer
        Dim lpType_valname As Integer
        Dim lpReserved_valname As Integer

        sVersion = Get_sVersion()
        writeLogItem("Getting Registry Information", False)
        sKey = "Software\VB and VBA Program Settings\" & sVersion

        ulOption = VB.Len(sKey)

        error_code = RegOpenKeyEx(&H80000001, sKey, ulOption, -1, hKey)

        If error_code = 0 Then
            sClass = Space(255)
            lcClass = VB.Len(sClass)
            ' Used for lpcbMaxValueLen, the size of the largest value's data under the key, so
            ' each buffer below can hold any of the three values.
            error_code = RegQueryInfoKey(hKey, sClass, lcClass, lpReserved, lpcSubKeys, lpcbMaxSubKeyLen, lpcbMaxClassLen, lpcValues, lpcbMaxValueNameLen, lpcbMaxValueLen, lpcbSecurityDescriptor, lpftLastWriteTime)

            ksValue = Space(lpcbMaxValueLen + 1)
            lpcbData_valname = VB.Len(ksValue)
            error_code = RegQueryValueEx(hKey, "Company", lpReserved_valname, lpType_valname, ksValue, lpcbData_valname)
            ' The size written back counts the terminating null, which the minus one drops.
            If error_code = 0 Then sCompany = Left(ksValue, lpcbData_valname - 1)

            ksValue = Space(lpcbMaxValueLen + 1)
            lpcbData_valname = VB.Len(ksValue)
            error_code = RegQueryValueEx(hKey, "InstallDate", lpReserved_valname, lpType_valname, ksValue, lpcbData_valname)
            If error_code = 0 Then sInstallDate = Left(ksValue, lpcbData_valname - 1)

            ksValue = Space(lpcbMaxValueLen + 1)
            lpcbData_valname = VB.Len(ksValue)
            error_code = RegQueryValueEx(hKey, "Name", lpReserved_valname, lpType_valname, ksValue, lpcbData_valname)
            If error_code = 0 Then sName = Left(ksValue, lpcbData_valname - 1)

            ' Closed only inside this branch, because a handle exists only when the open
            ' succeeded.
            RegCloseKey(hKey)


        End If

    End Sub
    ''' <summary>
    ''' Loads contact fields, shown with placeholder text until saved, along with the splash and
    ''' print-dialog switches, which are parsed with CShort and default to 1. The default folder
    ''' path ends with sVersion followed by a backslash.
    ''' </summary>
    Public Sub GetPTCPrefs(ByVal sVersion As String, ByRef AttorneyFirm As String, ByRef ATTORNEYNAME As String, ByRef StAddress As String, ByRef ADDRESS2 As String, ByRef CityState As String, ByRef PhoneNo As String, ByRef ckShowSplash As Short, ByRef Def_Dir As String, ByRef showPrintDialog As Short)
        Dim sdirtemp As Object
        writeLogItem("GetPTCPrefs", False)

        ATTORNEYNAME = GetSetting(sVersion, "Preferences", "Attorney", "Attorney Name")
        AttorneyFirm = GetSetting(sVersion, "Preferences", "Firm", "Firm Name")
        StAddress = GetSetting(sVersion, "Preferences", "StAddress", "Street Address")
        ADDRESS2 = GetSetting(sVersion, "Preferences", "ADDRESS2", "Address 2")
        CityState = GetSetting(sVersion, "Preferences", "CityState", "City, State  ZIP")
        PhoneNo = GetSetting(sVersion, "Preferences", "PhoneNo", "(999) 999-9999")
        ckShowSplash = CShort(GetSetting(sVersion, "Preferences", "ShowSplash", CStr(1)))

        sdirtemp = GetSetting(sVersion, "Preferences", "Def_file_locs", "C:\program files\alvotra\" & sVersion & "\")
        If Not sdirtemp Is Nothing Then
            Def_Dir = sdirtemp
        Else
            Def_Dir = "C:\program files\alvotra\" & sVersion & "\"
        End If
        showPrintDialog = CShort(GetSetting(sVersion, "Preferences", "ShowPrintDialog", CStr(1)))
    End Sub
End Module
