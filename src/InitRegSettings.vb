Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Reads setup values from the per-user Visual Basic settings area of the registry and from an
''' installation file on disk, and decides which install type a run may use. It also turns command
''' lines into arguments and finds an Acrobat executable. Raw registry reads use the ANSI advapi32
''' calls declared here in a fixed order: open a key, ask RegQueryInfoKey for the longest value
''' length, size a string buffer from it, read the value, then close the key.
''' VerifyRequestedInstallType joins the requested and stored single-letter type codes into a
''' two-letter key, and hands the timebased cases to a_BSInfo. Module state shapes results
''' elsewhere: gsFullVersionYear forms the cert file name and gbThinClient changes the network
''' label.
''' </summary>
Module InitRegSettings
	'*******************************************************************************
	'Module:  gSettings (gSettings.bas)
	'
	' 06/03/02 created for .NET conversion
	'
	'This module gets initialization and setup values from either
	'the Registry or from files on the disk which can not be relocated.
	'You can set these in If Statements and declare run relocated at
	'will to your hearts content.
	'Other functions as well.
	'
	'*******************************************************************************
	
	Public gsFullVersionYear As String
    Public giSuccess As Boolean
	Public gbGenDebugFile As Boolean
	''' <summary>
	''' When True, GetTextOfInstallType reports a network ("N") install as THINCLIENT instead of
	''' NETWORK.
	''' </summary>
	Public gbThinClient As Boolean


	''' <summary>
	''' Single-letter install type codes. VerifyRequestedInstallType and GetTextOfInstallType
	''' compare against the same letters written as literals, so editing a constant here does not
	''' change those comparisons. "O" is also the default assumed when no Installtype setting is
	''' stored.
	''' </summary>
	Public Const cEVALTYPE As String = "E"
	Public Const cTIMEBASEDTYPE As String = "T"
	Public Const cSTANDALONETYPE As String = "S"
	Public Const cNETTYPE As String = "N"
	Public Const cVIRGINTYPE As String = "O"
	Public Const cBOGUSTYPE As String = "F"
	Public Const cCASEBASED As String = "C"

    ''' <summary>
    ''' The same limit of 2 days appears as a literal in both timebased branches of
    ''' VerifyRequestedInstallType.
    ''' </summary>
    Const cTBDAYLIMIT As Integer = 2

    ''' <summary>
    ''' Object whose getHiddenInstallDate, get_Reg_LM_Install_date and CheckTValid calls decide the
    ''' timebased outcomes in VerifyRequestedInstallType.
    ''' </summary>
    Private a_BSInfo As BSInfo25.BSInstallInfo

    ''' <summary>
    ''' ANSI entry points; each returns 0 on success. Key handles are held as 32-bit Integers, and
    ''' every key opened here must be released with RegCloseKey.
    ''' </summary>
    Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Public Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    '''UPGRADE_NOTE: Structure FILETIME may require marshalling attributes to be passed as an argument in this Declare statement. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3AE3FB2B-2794-4A4A-B9D4-EFA94D655A6E"'
    Public Declare Function RegQueryInfoKey Lib "advapi32.dll" Alias "RegQueryInfoKeyA" (ByVal hKey As Integer, ByVal lpClass As String, ByRef lpcbClass As Integer, ByVal lpReserved As Integer, ByRef lpcSubKeys As Integer, ByRef lpcbMaxSubKeyLen As Integer, ByRef lpcbMaxClassLen As Integer, ByRef lpcValues As Integer, ByRef lpcbMaxValueNameLen As Integer, ByRef lpcbMaxValueLen As Integer, ByRef lpcbSecurityDescriptor As Integer, ByRef lpftLastWriteTime As FILETIME) As Integer
    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
	'  bckofc registry constants
    Private Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private Const SYNCHRONIZE As Integer = &H100000
    Private Const READ_CONTROL As Integer = &H20000
    Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    Private Const KEY_NOTIFY As Integer = &H10
    Private Const STANDARD_RIGHTS_READ As Integer = (READ_CONTROL)
    ''' <summary>
    ''' Worked value: READ_CONTROL &amp;H20000 Or query-value &amp;H1 Or &amp;H8 Or &amp;H10 gives
    ''' &amp;H20019, and masking out SYNCHRONIZE leaves &amp;H20019 unchanged.
    ''' </summary>
    Private Const KEY_READ As Integer = ((STANDARD_RIGHTS_READ Or &H1 Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY) And (Not SYNCHRONIZE))
    '  bckofc registry targets
    Private Const REG_PRODUCT_KEY As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"


    ''' <summary>
    ''' Two 32-bit halves of a 64-bit timestamp; here it only serves as the output slot
    ''' RegQueryInfoKey requires.
    ''' </summary>
    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    ''' <summary>
    ''' Returns the filtered opening characters of the installation cert file, or an empty string
    ''' when that file does not exist. The name is built from gsFullVersionYear, so that global must
    ''' be set before calling.
    ''' </summary>
    Public Function GetCertContents(ByRef bCheckFloppy As Boolean, ByRef sMediaLocation As String) As Object
        Dim cert_contents As Object
        Dim X As Object
        Dim sFullVersionName As String
        Dim myCertFile As String
        Dim myCertDir As String
        Dim iFileHandle As Short
        Dim sTempHolder As String
        sFullVersionName = gsFullVersionYear

        ' bCheckFloppy picks the folder: the caller's media path, which must end with a separator,
        ' or the application path from GetAppPath.
        If bCheckFloppy Then
            myCertFile = sMediaLocation & "cert" & sFullVersionName & ".ins"
        Else
            myCertFile = EVTADOREgSettings.GetAppPath
            myCertFile = myCertFile & "CERT" & sFullVersionName & ".INS"
        End If

        ' Dir with the Hidden attribute also finds the file when it is hidden; an empty result
        ' means no file, and the function returns "" before opening anything.
        myCertDir = Dir(myCertFile, FileAttribute.Hidden)
        If myCertDir = "" Then
            GetCertContents = ""
            Exit Function
        End If
        iFileHandle = FreeFile
        FileOpen(iFileHandle, myCertFile, OpenMode.Binary, OpenAccess.Read)
        ' In binary mode FileGet reads as many bytes as the string already holds, so this
        ' four-character preset fixes each read at four bytes.
        sTempHolder = "0000"

        ' For a binary-mode file the position argument is a one-based byte offset, so 5 starts
        ' just past the first four bytes and 1 starts at the file's first byte; each read replaces
        ' sTempHolder.
        FileGet(iFileHandle, sTempHolder, 5) 'Get rid of the first 4 bytes which hold the date.
        FileGet(iFileHandle, sTempHolder, 1) 'Get the next byte that starts the cert
        FileClose(iFileHandle)
        cert_contents = ""
        For X = 1 To Len(sTempHolder)
            ' Keeps only characters with codes 48 through 122, which covers digits, upper- and
            ' lowercase letters and a few punctuation marks. For example, "AB-9" becomes "AB9",
            ' because "-" is code 45.
            If Asc(Mid(sTempHolder, X, 1)) > 47 And Asc(Mid(sTempHolder, X, 1)) < 123 Then
                cert_contents = cert_contents & Mid(sTempHolder, X, 1)
            End If
        Next X

        GetCertContents = cert_contents
    End Function

    ''' <summary>
    ''' Stores the default file locations as the Def_file_locs value in the Preferences section,
    ''' under an application name equal to the version string.
    ''' </summary>
    Public Sub save_File_Loc_prefs(ByRef Def_file_locs As String, ByRef App_path As String)
        'Estabishes file save defaults by saving them to registry.
        Dim sFullVersionName As String
        Dim sVersion As String
        sVersion = CStr(Get_sVersion())
        sFullVersionName = CStr(Get_sFullVersionName())
        ' SaveSetting writes under HKEY_CURRENT_USER\Software\VB and VBA Program
        ' Settings\<sVersion>\Preferences, the same root that get_Reg_Install_date opens directly.
        SaveSetting(sVersion, "Preferences", "Def_file_locs", Def_file_locs)
    End Sub

    ''' <summary>
    ''' Fills sInstallDate from the InstallDate value stored directly on this version's per-user
    ''' settings key, not in its Preferences section.
    ''' </summary>
    Sub get_Reg_Install_date(ByRef sInstallDate As String)
        'UPGRADE_ISSUE: Date was upgraded to String which has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Dim sReturnVal As String
        Dim lRetVal As Integer
        Dim hKey As Integer
        Dim sSubKey As String
        Dim lCharsInKey As Integer
        Dim lCbClass As Integer
        Dim sClass As String
        Dim lcSubKeys As Integer
        Dim lMaxSubKeyLen As Integer
        Dim lcValues As Integer
        Dim lMaxValueNameLen As Integer
        Dim lMaxValueLen As Integer
        Dim lDesired As Integer
        Dim lTimeFromSub As Integer
        Dim lCbData As Integer
        Dim sData As String
        Dim lcbSecurityDescriptor As Integer
        Dim lpftLastWriteTime As FILETIME
        Dim lDisposition, lType, lAnswer As Integer
        Dim sVersion As String
        sVersion = CStr(Get_sVersion())
        Call writeLogItem("Getting Registry Information", False)

        'get the sInstallDate from registry for version

        sSubKey = "Software\VB and VBA Program Settings\" & sVersion
        lCharsInKey = Len(sSubKey)
        lRetVal = RegOpenKeyEx(HKEY_CURRENT_USER, sSubKey, lCharsInKey, KEY_READ, hKey)
        ' If the key cannot be opened, sInstallDate is left exactly as the caller passed it.
        If lRetVal = 0 Then

            sClass = Space(255)
            lCbClass = Len(sClass)
            'MAKE SURE TYPELIBRARY IS ERROR FREE AND CORRECT
            lRetVal = RegQueryInfoKey(hKey, sClass, lCbClass, 0, lTimeFromSub, lTimeFromSub, lTimeFromSub, lTimeFromSub, lTimeFromSub, lMaxValueLen, lTimeFromSub, lpftLastWriteTime)
            ' RegQueryInfoKey reports the longest value on the key, so a buffer one character
            ' longer holds any value plus its terminating null.
            sReturnVal = Space(lMaxValueLen + 1)

            lCbData = Len(sReturnVal)
            lRetVal = RegQueryValueEx(hKey, "InstallDate", 0, lType, sReturnVal, lCbData)
            ' lCbData comes back as the stored byte count including the null terminator. For a
            ' 10-character value it returns 11, and Left keeps 10.
            sInstallDate = Left(sReturnVal, lCbData - 1)
            RegCloseKey(hKey)
        End If
    End Sub
    ''' <summary>
    ''' Works out which install type is actually allowed, given the requested code and the code
    ''' already stored for sVersion. The result is returned in sVerifiedInstallType. Any runtime
    ''' error falls through to ErrorCode, which forces "E".
    ''' </summary>
    Public Sub VerifyRequestedInstallType(ByVal sVersion As String, ByVal sRequestedInstallType As String, ByRef sVerifiedInstallType As String, ByRef lDaysInstalled As Integer)
        On Error GoTo ErrorCode
        Dim dInstallDate, dTDate, sDaysInstalled, osVersion, sCurrentInstallType As String
        Dim bCheckTValid, bGotHFInstallDate As Boolean
        Dim lNumDays As Integer
        Dim lInstallDate, lTTempDate, lTDayLimit As String
        Dim saTempData As Object
        Dim sInstallMachine As String
        Dim lRetVal As Integer
        Dim lTimeFromSub As String
        ' Only the first character of the stored Installtype setting counts; a missing setting
        ' reads as "O".
        sCurrentInstallType = (Left(EVTADOREgSettings.GetBSSetting(sVersion, "Preferences", "Installtype", "O"), 1))
        Call writeLogItem("Starting VerifyRequestedInstallType: Requested= " & Trim(sRequestedInstallType) & " - Current= " & Trim(sCurrentInstallType), False)
        ' Both codes are trimmed and joined, requested first. For example, a request of "T" with a
        ' stored "O" selects Case "TO".
        Select Case Trim(sRequestedInstallType) & Trim(sCurrentInstallType)
            ' An evaluation request always yields "E", while requests for "S" or "N" are granted
            ' whatever is stored.
            Case "EE", "ET", "ES", "EN", "EO" 'cant switch from eval to anything else - keep eval
                sVerifiedInstallType = "E"
            Case "SE", "ST", "SS", "SN", "SO" 'anything can switch to Standalone
                sVerifiedInstallType = sRequestedInstallType
            Case "NE", "NT", "NS", "NN", "NO" 'anything can switch to network
                sVerifiedInstallType = sRequestedInstallType
                'from now on only other choice is T   -  all other types will be checked below
            Case "TO" 'can always get a TB from a virgin type
                ' Nothing is stored yet: first look for a hidden install date, then for a
                ' machine-wide one. If neither exists the timebased type is granted; if only the
                ' machine-wide date exists, it becomes evaluation.
                bGotHFInstallDate = a_BSInfo.getHiddenInstallDate(sVersion, lTDayLimit, lInstallDate, lTTempDate, "YOUR_INSTALL_INFO_TOKEN") 'checks if hidden date exists, if yes retrieves data and puts in vars passed
                If bGotHFInstallDate = False Then
                    bGotHFInstallDate = a_BSInfo.get_Reg_LM_Install_date(lTDayLimit, sVersion, lTimeFromSub, "YOUR_INSTALL_INFO_TOKEN")
                    If bGotHFInstallDate = False Then 'no HF exists and no date on reg HL or LM so time stamp it
                        sVerifiedInstallType = "T"
                    Else
                        sVerifiedInstallType = "E" 'HF was not there but LM was so dont timestamp
                        Call writeLogItem("Changing installType to EVAL -No HF exists but LM installdate already on machine", False)
                    End If
                Else 'got an installdate for this version
                    ' A nonzero difference between the stored temp date and the fixed expected
                    ' date means the hidden record does not match, so the result becomes
                    ' evaluation.
                    If DateDiff(CStr(dTDate), CDate(lTTempDate), CDate("12/27/1999")) <> 0 Then 'TB date is wrong
                        sVerifiedInstallType = "E"
                        Call writeLogItem("Changing installType to EVAL -HF exists but HF date not correct", False)
                    Else ' we have a tb and the date is correct - how many days installed?
                        ' Days elapsed from the stored install date to today; outside 0 to 2
                        ' inclusive the result becomes "F". For example, 3 days or -1 day gives
                        ' "F", and 2 days keeps "T".
                        lNumDays = DateDiff(CStr(dTDate), CDate(lInstallDate), Today)
                        If lNumDays > 2 Or lNumDays < 0 Then 'TB date wrong
                            sVerifiedInstallType = "F"
                            Call writeLogItem("Changing installType to BOGUS -HF exists and has correct date but days installed > limit", False)
                        Else 'its a good time based 
                            sVerifiedInstallType = "T"
                            Call writeLogItem("Changing installType to TIMEBASED- HF exists and has correct date and days are within limit", False)
                        End If
                    End If

                End If
            Case "TN" 'change to eval
                sVerifiedInstallType = "E"
                Call writeLogItem("Changing installType to EVAL ", False)
            Case "TS" 'change to eval
                sVerifiedInstallType = "E"
                Call writeLogItem("Changing installType to EVAL ", False)
            Case "TE" 'keep at eval
                sVerifiedInstallType = "E"
                Call writeLogItem("Changing installType to EVAL ", False)
            Case "TT" 'check the current time based install
                dInstallDate = getFullInstallName(sVersion)

                ' An existing timebased install: CheckTValid is given the install name from
                ' getFullInstallName and also returns lNumDays.
                bCheckTValid = a_BSInfo.CheckTValid(sVersion, lNumDays, dInstallDate, "YOUR_INSTALL_INFO_TOKEN")

                If bCheckTValid = False Then 'bogus time stamp or some other error change to eval
                    sVerifiedInstallType = "E"
                    Call writeLogItem("Changing installType to EVAL -CheckTValid = false", False)
                Else 'we have to run some more checks
                    ' When CheckTValid passes, 2 days or fewer gives "F" and more than 2 gives
                    ' "E"; when it fails, the result is "E".
                    If lNumDays <= 2 Then
                        sVerifiedInstallType = "F"
                        Call writeLogItem("Changing installType to BOGUS -  CheckTValid = True - daysinstalled = " & lNumDays, False)
                    Else
                        sVerifiedInstallType = "E"
                        Call writeLogItem("Changing installType to EVAL -  CheckTValid = True - daysinstalled = " & lNumDays, False)
                    End If
                End If

            ' Any other pair, such as "OE" or an empty request joined with a stored code, becomes
            ' evaluation.
            Case Else
                sVerifiedInstallType = "E"
                Call writeLogItem("Changing installType to EVAL -invalid requested type", False)

        End Select


        Call writeLogItem("VerifyRequestedInstallType - sVerifiedInstallType = " & sVerifiedInstallType, False)

        Exit Sub
' The error path always yields "E" and logs the error number and description.
ErrorCode:
        sVerifiedInstallType = "E"
        Call writeLogItem("VerifyRequestedInstallType - ERROR - " & Err.Number & " - desc=" & Err.Description, False)

    End Sub

    ''' <summary>
    ''' Maps a type code to its display word. Codes it does not list, such as "O" or "F", leave the
    ''' result at Nothing.
    ''' </summary>
    Public Function GetTextOfInstallType(ByVal sInstalltype As String) As String

        Select Case sInstalltype
            Case "E"
                GetTextOfInstallType = "EVALUATION"
            Case "T"
                GetTextOfInstallType = "TIMEBASED"
            Case "S"
                GetTextOfInstallType = "STANDALONE"
            Case "N"
                If (gbThinClient) Then
                    GetTextOfInstallType = "THINCLIENT"
                Else
                    GetTextOfInstallType = "NETWORK"
                End If
            Case "C"
                GetTextOfInstallType = "CASEBASED"
        End Select

    End Function

    ''' <summary>
    ''' Builds an 11-character string from today: two-digit day, four-digit year and two-digit
    ''' month, followed by the first three letters of the weekday name.
    ''' </summary>
    Public Function genPass() As String
        genPass = VB6.Format(Today, "ddyyyymm") & Left(VB6.Format(Today, "dddd"), 3)
    End Function


    ''' <summary>
    ''' Splits cCmdLine into at most three tokens separated by spaces or tabs, and returns the count
    ''' in iNumArgs. Despite its name, bInQuotes only tracks being inside a token; quotation marks
    ''' get no special handling and are kept as ordinary characters.
    ''' </summary>
    Public Function ParseCommandLine(ByVal cCmdLine As String, ByRef iNumArgs As Short, ByRef sArg1 As String, ByRef sArg2 As String, ByRef sArg3 As String) As Boolean
        'Parses the sCmdLine input into three arguements.
        Dim cTempChar As Object
        Dim i As Object
        Dim iArgNum As Integer
        Dim iCmdLineLen As Integer
        Dim bInQuotes As Boolean
        sArg1 = "" : sArg2 = "" : sArg3 = "" : iNumArgs = 0

        iArgNum = 1 : iCmdLineLen = Len(cCmdLine)

        For i = 1 To iCmdLineLen
            cTempChar = Mid(cCmdLine, i, 1)

            ' Any character that is not a space or tab either starts a new token or extends the
            ' current one.
            If cTempChar <> " " And cTempChar <> vbTab Then
                If Not bInQuotes Then
                    ' A fourth token is never started. Example: "/a  f.txt x y" gives "/a",
                    ' "f.txt" and "x", with iNumArgs 3.
                    If iNumArgs = 3 Then 'we already have the 3 possible options
                        Exit For
                    End If
                    iNumArgs = iNumArgs + 1
                    bInQuotes = True
                End If
                If iArgNum = 1 Then
                    sArg1 = sArg1 & cTempChar
                ElseIf iArgNum = 2 Then
                    sArg2 = sArg2 & cTempChar
                Else 'iArgNum=3
                    sArg3 = sArg3 & cTempChar
                End If
            ElseIf bInQuotes Then
                ' The first space or tab after a token closes it and moves on to the next slot;
                ' runs of blanks do nothing more.
                bInQuotes = False
                If iArgNum = 1 Then
                    iArgNum = 2
                ElseIf iArgNum = 2 Then
                    iArgNum = 3
                Else 'iArgNum=3
                    ' Once the third token has closed, scanning stops and any remaining text is
                    ' ignored.
                    Exit For
                End If
            End If
        Next i
   ' The result is True for every input, including an empty string, which leaves all three args
   ' empty and iNumArgs at 0.
   ParseCommandLine = True
    End Function


    ''' <summary>
    ''' Probes 28 registry keys for an Acrobat install path and stops at the first one that opens.
    ''' On success it returns True and puts the full executable path in sEXEpath. If no key opens,
    ''' or the executable is not in the folder, it returns False; any runtime error also clears
    ''' sEXEpath.
    ''' </summary>
    Public Function findAcroBat(ByRef sEXEpath As String) As Boolean
        On Error GoTo Errorhandler
        'UPGRADE_WARNING: Couldn't resolve default property of object Dir(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim sFileExe As Object
        Dim sSub As String
        Dim j, lRetVal, hKey As Integer
        Dim lCharsInKey As Integer
        Dim sClass As String
        Dim lCbClass As Integer
        Dim lcSubKeys As Integer
        Dim lTimeFromSub As Integer
        Dim lpftLastWriteTime As FILETIME
        Dim sReturnVal As String
        Dim lCbData As Integer
        Dim sData As String
        Dim sFullVersionName As String
        Dim sVersion As String
        Dim lType As Integer
        Dim lReadHKey, lMaxValueLen As Integer
        Dim sAppName As String
        Dim bCurrentUser As Boolean
        Dim large As Object
        sVersion = CStr(Get_sVersion())
        Call writeLogItem("Getting Acrobat Information", False)
        bCurrentUser = False
        ' The search order is: per-user Reader 4.0 to 10.0 (1-7), per-user Acrobat (8-14), then
        ' the same 14 keys under the local machine (15-28). The hive and executable name are only
        ' set at the start of each group and carry over to the cases after it.
        For j = 1 To 28 Step 1
            Select Case j
                Case 1
                    bCurrentUser = True
                    lReadHKey = HKEY_CURRENT_USER
                    sAppName = "AcroRd32.exe"
                    sSub = "Software\Adobe\Acrobat Reader\4.0\Installpath"
                Case 2
                    sSub = "Software\Adobe\Acrobat Reader\5.0\Installpath"
                Case 3
                    sSub = "Software\Adobe\Acrobat Reader\6.0\Installpath"
                Case 4
                    sSub = "Software\Adobe\Acrobat Reader\7.0\Installpath"
                Case 5
                    sSub = "Software\Adobe\Acrobat Reader\8.0\Installpath"
                Case 6
                    sSub = "Software\Adobe\Acrobat Reader\9.0\Installpath"
                Case 7
                    sSub = "Software\Adobe\Acrobat Reader\10.0\Installpath"
                Case 8
                    sAppName = "Acrobat.exe"
                    sSub = "Software\Adobe\Adobe Acrobat\4.0\Installpath"
                Case 9
                    sSub = "Software\Adobe\Adobe Acrobat\5.0\Installpath"
                Case 10
                    sSub = "Software\Adobe\Adobe Acrobat\6.0\InstallPath"
                Case 11
                    sSub = "Software\Adobe\Adobe Acrobat\7.0\Installpath"
                Case 12
                    sSub = "Software\Adobe\Adobe Acrobat\8.0\Installpath"
                Case 13
                    sSub = "Software\Adobe\Adobe Acrobat\9.0\Installpath"
                Case 14
                    sSub = "Software\Adobe\Adobe Acrobat\10.0\Installpath"
                Case 15
                    lReadHKey = HKEY_LOCAL_MACHINE
                    sAppName = "AcroRd32.exe"
                    sSub = "Software\Adobe\Acrobat Reader\4.0\Installpath"
                Case 16
                    sSub = "Software\Adobe\Acrobat Reader\5.0\Installpath"
                Case 17
                    sSub = "Software\Adobe\Acrobat Reader\6.0\Installpath"
                Case 18
                    sSub = "Software\Adobe\Acrobat Reader\7.0\Installpath"
                Case 19
                    sSub = "Software\Adobe\Acrobat Reader\8.0\Installpath"
                Case 20
                    sSub = "Software\Adobe\Acrobat Reader\9.0\Installpath"
                Case 21
                    sSub = "Software\Adobe\Acrobat Reader\10.0\Installpath"
                Case 22
                    sAppName = "Acrobat.exe"
                    sSub = "Software\Adobe\Adobe Acrobat\4.0\Installpath"
                Case 23
                    sSub = "Software\Adobe\Adobe Acrobat\5.0\Installpath"
                Case 24
                    sSub = "Software\Adobe\Adobe Acrobat\6.0\Installpath"
                Case 25
                    sSub = "Software\Adobe\Adobe Acrobat\7.0\Installpath"
                Case 26
                    sSub = "Software\Adobe\Adobe Acrobat\8.0\Installpath"
                Case 27
                    sSub = "Software\Adobe\Adobe Acrobat\9.0\Installpath"
                Case 28
                    sSub = "Software\Adobe\Adobe Acrobat\10.0\Installpath"
            End Select
            lCharsInKey = Len(sSub)
            lRetVal = RegOpenKeyEx(lReadHKey, sSub, lCharsInKey, KEY_READ, hKey)
            ' RegOpenKeyEx returns 0 on success, and 0 equals False here, so a successful open
            ' ends the search with hKey still open.
            If lRetVal = False Then Exit For
            ' If the last probe also fails, control jumps to the error path, which reports no
            ' Acrobat.
            If j = 28 Then GoTo Errorhandler
        Next j

        'get install path
        sClass = Space(255)
        lCbClass = Len(sClass)
        lTimeFromSub = 0
        ' RegQueryInfoKey is used only to learn the longest value length, so the buffer below fits
        ' the path; the other count outputs all go into one scratch variable.
        lRetVal = RegQueryInfoKey(hKey, sClass, lCbClass, 0, lTimeFromSub, lTimeFromSub, lTimeFromSub, lTimeFromSub, lTimeFromSub, lMaxValueLen, lTimeFromSub, lpftLastWriteTime)
        sReturnVal = Space(lMaxValueLen + 1)
        lCbData = Len(sReturnVal)

        ' vbNullString as the value name reads the key's default value, which holds the install
        ' folder.
        lRetVal = RegQueryValueEx(hKey, vbNullString, 0, lType, sReturnVal, lCbData)
        RegCloseKey(hKey)
        ' Drops the trailing null counted in lCbData, as in get_Reg_Install_date.
        sEXEpath = Left(sReturnVal, lCbData - 1)
        'to ensure directory path is valid
        sFileExe = Dir(sEXEpath & "\" & sAppName)
        'UPGRADE_WARNING: Couldn't resolve default property of object sFileExe. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If sFileExe <> "" Then 'valid file type and path
            ' The folder counts only if the expected executable is actually in it; the returned
            ' path then includes the file name.
            findAcroBat = True
            sEXEpath = sEXEpath & "\" & sAppName
        Else 'invalid access path or file type
            findAcroBat = False
        End If
        'log if acrobat found
        'UPGRADE_WARNING: Couldn't resolve default property of object sFileExe. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Call writeLogItem("Acrobat: " & sFileExe, False)
        Exit Function
' Reached when no key opened or on any runtime error; sEXEpath is cleared and the error is logged
' before returning False.
Errorhandler:
        ' If we get here then no Acrobat was found
        sEXEpath = ""
        Call writeLogItem("Acrobat: " & sFileExe, False)
        Call writeLogItem("Acrobat Error: " & Err.Number & " - " & Err.Description, False)
        findAcroBat = False
    End Function

End Module
