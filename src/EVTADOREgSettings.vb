Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Keeps the program's settings in two registry places and handles licensing and update data read
''' from files in the program folder. One place is the per-user Visual Basic settings store, written
''' by GetSetting/SaveSetting. The other is a machine-wide key under HKLM\SOFTWARE built from
''' appName and Section. GetBSSetting reads the per-user store first, falls back to the machine key,
''' and copies what it found into the per-user store. SaveBSSetting writes to both places.
''' ReadXENThinClientSettingsFile and PutUpdatesToRegistry build on these helpers to check a
''' registration file and to apply values from an update file.
''' </summary>
Module EVTADOREgSettings
	
	Private a_BSInfo As BSInfo25.BSInstallInfo
    ''' <summary>
    ''' Key that GetOSVersion opens to read ProductName when the NT major version is 6.
    ''' </summary>
    Const REG_PRODUCT_KEY As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"
    ''' <summary>
    ''' Passed to RegCreateKeyEx in SaveBSSetting; nLength is filled with the structure's own size,
    ''' and a zero descriptor asks for default security.
    ''' </summary>
    Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure
    Public Function GetBSSetting(ByRef appName As String, ByRef Section As String, ByRef key As String, Optional ByRef Default_Renamed As String = "") As String
        Dim sSetting As String
        On Error GoTo GetSettingError
        Dim RegVal As String
        Dim RegSuccess As Boolean

        ' The "nada" default works as a sentinel, so a missing per-user value can be told apart
        ' from a stored one.
        sSetting = GetSetting(appName, Section, key, "nada")

        ' An empty stored value is treated the same as a missing one and also falls back to the
        ' machine key.
        If sSetting = "nada" Or sSetting = "" Then
            Call writeLogItem("BEFORE GetRegKeyValue", False)
            RegSuccess = GetRegKeyValue(HKEY_LOCAL_MACHINE, "SOFTWARE\Alvotra Software\" & appName & "\" & Section, key, RegVal)

            If RegSuccess = True Then
                Call writeLogItem("GetRegKeyValue = true = " & RegVal, False)
                If Trim(RegVal) <> "" Then
                    sSetting = RegVal
                Else
                    If Default_Renamed <> "" Then
                        sSetting = Default_Renamed ' No user registry key_name, use the default.
                    Else
                        sSetting = "" ' No user registry key_name.
                    End If
                End If
            Else
                Call writeLogItem("GetRegKeyValue = false", False)
                If Default_Renamed <> "" Then
                    sSetting = Default_Renamed ' No or bad LAST setting. Use the default.
                Else
                    sSetting = "" ' No user registry key_name.
                End If
            End If
            ' Caches the chosen value, or the default, in the per-user store so later calls return
            ' at the first read without touching HKLM.
            SaveSetting(appName, Section, key, sSetting) ' Use the default value and save it.
        End If
        GetBSSetting = sSetting

        Exit Function
' On any error the caller gets the default and the user sees a message box; nothing is saved.
GetSettingError:
        GetBSSetting = Default_Renamed
        MsgBox(Err.Number & Err.Description)
    End Function
    Public Function SaveBSSetting(ByRef appName As String, ByRef Section As String, ByRef key As String, ByRef sDataa As String) As String
        Dim lRetVal As Integer
        Dim phkResult As Integer
        Dim sSecurity As SECURITY_ATTRIBUTES
        Dim bytDummyData() As Byte
        Dim lngX As Integer
        Dim sRegBCFValue As String
        Dim REGSTRING As String
        Dim lThrowawayLong As Integer
        Dim sThrowawayString As String

        On Error GoTo SaveSettingError

        REGSTRING = "SOFTWARE\Alvotra Software\" & appName & "\" & Section
        ' KEY_ALL_ACCESS is needed because the same handle is later used to write the value.
        lRetVal = RegOpenKeyEx(HKEY_LOCAL_MACHINE, REGSTRING, 0, KEY_ALL_ACCESS, phkResult)
        ' If the key cannot be opened, it is created and then reopened, because RegCreateKeyEx's
        ' handle goes to lngX and is closed at once, while the write below uses phkResult.
        If lRetVal <> NO_ERROR Then
            Call writeLogItem("SaveBSSetting - set LM\" & REGSTRING & "-" & key & " =" & sDataa, False)
            sRegBCFValue = REGSTRING
            sSecurity.nLength = Len(sSecurity)
            sSecurity.lpSecurityDescriptor = 0
            sSecurity.bInheritHandle = True
            lRetVal = RegCreateKeyEx(HKEY_LOCAL_MACHINE, sRegBCFValue, 0, vbNullString, 0, KEY_ALL_ACCESS, sSecurity, lngX, lThrowawayLong)
            If lRetVal = NO_ERROR Then
                Call RegCloseKey(lngX)
                lRetVal = RegOpenKeyEx(HKEY_LOCAL_MACHINE, REGSTRING, 0, KEY_ALL_ACCESS, phkResult)
            End If
        Else
            ' The current value is read only so it can be logged; GetRegistryValue returns
            ' "<Error>" if the value does not exist yet.
            sThrowawayString = GetRegistryValue(phkResult, key)
            Call writeLogItem("SaveBSSetting - Found LM Value " & REGSTRING & " kEY=" & CStr(phkResult) & " data=" & sThrowawayString, False)
        End If

        ' Written as REG_SZ with a length of Len(sDataa) characters.
        lRetVal = RegSetValueExString(phkResult, key, 0, REG_SZ, sDataa, Len(sDataa))
        Call writeLogItem("SaveBSSetting - lRetVal=" & CStr(lRetVal), False)
        lRetVal = RegCloseKey(phkResult)
        ' Mirrors the value into the per-user store, since GetBSSetting reads there first and
        ' would otherwise keep returning an old cached value.
        SaveSetting(appName, Section, key, sDataa)
        System.Windows.Forms.Application.DoEvents()

        Exit Function
SaveSettingError:
        Call writeLogItem("SaveBSSetting Error =" & Err.Number & Err.Description, False)
        ' Resume Next logs a failed step and carries on with the next one, so the per-user copy is
        ' still written even if the HKLM write raises an error.
        Resume Next
    End Function
    Public Function DeleteBSSetting(ByRef appName As String, ByRef Section As String, ByRef key As String) As Integer
        Dim hKey As Integer
        Dim lRetVal As Integer
        Dim sRegBCFValue As String
        Dim REGSTRING As String

        REGSTRING = "SOFTWARE\Alvotra Software\" & appName & "\" & Section
        sRegBCFValue = REGSTRING
        ' None of the return codes are checked, and the function's result is never assigned, so
        ' callers always get 0.
        lRetVal = RegOpenKeyEx(HKEY_LOCAL_MACHINE, sRegBCFValue, 0, KEY_ALL_ACCESS, hKey)
        lRetVal = RegDeleteValueEx(hKey, key)
        lRetVal = RegCloseKey(hKey)
    End Function
    Public Function ReadXENThinClientSettingsFile() As Boolean
        On Error GoTo err_ReadXENThinClientSettingsFile
        Dim zData As Object
        Dim ifile As Object
        Dim cData As Object
        Dim i As Object
        Dim mdata As String
        Dim sORDERNUMBER As String
        Dim sKeyCode As String
        Dim RawTextLine As String
        Dim iFileNum As Integer
        Dim SettingsFileName As String
        Dim sVersion As String
        Dim DerivedOrderNumber As String
        Dim DerivedKeyCode As String
        Dim iChar As Integer
        Dim DerivedVersionNumber As Integer

        ' The result stays False unless the settings file exists and its decoded version, order
        ' number and key code all match.
        ReadXENThinClientSettingsFile = False

        sVersion = Get_sVersion()
        sORDERNUMBER = GetBSSetting(sVersion, "Preferences", "ORDERNUMBER", "NADAS")
        ' "NADAS" means no order number is stored yet, so the registration dialog is shown modally
        ' to collect the order number and key code.
        If sORDERNUMBER = "NADAS" Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            frmRegCodeEntry.ShowDialog()
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            sKeyCode = frmRegCodeEntry.txtKeyCode.Text
            sORDERNUMBER = frmRegCodeEntry.txtOrderNumber.Text
            frmRegCodeEntry.Close()
            ' gbCloseTheAPP is read after the dialog closes; when it is set, the program ends
            ' here.
            If gbCloseTheAPP Then
                MsgBox("The program will close now", , "Program closing")
                End
            End If
        Else
            sKeyCode = GetBSSetting(Get_sVersion(), "Preferences", "KEYCODE", "NADAS")
        End If
        ' The file name uses the last five characters of the order number; for example,
        ' "AB-123456" gives "23456".
        DerivedOrderNumber = Right(sORDERNUMBER, 5)
        SettingsFileName = My.Application.Info.DirectoryPath & "\" & Get_sVersion() & DerivedOrderNumber & ".bcf"
        ' A missing settings file returns False without raising an error.
        If Dir(SettingsFileName) = "" Then Exit Function
        iFileNum = FreeFile()
        FileOpen(iFileNum, SettingsFileName, OpenMode.Input)
        ' Input reads only the first field of the file, up to a comma or the end of the line.
        Input(iFileNum, RawTextLine)
        FileClose(iFileNum)

        mdata = ""
        ' The shift is the last two characters of the version string taken as a number. For
        ' example, a version ending in "07" turns character code 104 back into 97.
        DerivedVersionNumber = Right(Get_sVersion(), 2)
        For i = 1 To Len(RawTextLine)
            iChar = Asc(Mid(RawTextLine, i, 1)) - DerivedVersionNumber
            mdata = mdata & Chr(iChar)
        Next

        ' The decoded text is split as four characters of version, then the order number up to
        ' "|", then the key code. For example, "ABCD12345|XYZ" gives "ABCD", Mid(5, 10-5) =
        ' "12345", and Right(13-10) = "XYZ".
        cData = Left(mdata, 4)
        zData = Mid(mdata, 5, InStr(1, mdata, "|") - 5)
        ifile = Right(mdata, Len(mdata) - InStr(1, mdata, "|"))

        If cData = Get_sVersion() Then
            If zData = sORDERNUMBER Then
                If ifile = sKeyCode Then
                    Dim throwaway As String
                    ' Order number and key code are saved only if none is stored yet, which is the
                    ' case when they came from the dialog.
                    throwaway = GetBSSetting(Get_sVersion(), "Preferences", "ORDERNUMBER", "NADAS")
                    If throwaway = "NADAS" Then
                        Call SaveBSSetting(Get_sVersion(), "Preferences", "ORDERNUMBER", sORDERNUMBER)
                        Call SaveBSSetting(Get_sVersion(), "Preferences", "KEYCODE", sKeyCode)
                    End If
                    ReadXENThinClientSettingsFile = True
                    Exit Function
                End If
            End If
        End If
end_ReadXENThinClientSettingsFile:
        Exit Function
err_ReadXENThinClientSettingsFile:
        Call writeLogItem("Error in end_ReadXENThinClientSettingsFile: " & Err.Number & ": " & Err.Description, False)
        Resume end_ReadXENThinClientSettingsFile
    End Function
    Function GetOSVersion() As String
        Dim lRet As Integer
        Dim os As OSVERSIONINFO
        Dim hKey As Integer
        Dim OSName As String
        Dim sProductName As String

        ' 148 is the size of the ANSI OSVERSIONINFO structure: five 4-byte fields plus the
        ' 128-character szCSDVersion buffer.
        os.dwOSVersionInfoSize = 148
        os.szCSDVersion = Space$(128)
        Call GetVersionExA(os)
        OSName = "Unknown"
        Select Case os.dwPlatformId
            Case VER_PLATFORM_WIN32s
                OSName = "Win 3.1"
            Case VER_PLATFORM_WIN32_WINDOWS
                Select Case os.dwMinorVersion
                    Case 0
                        OSName = "Win95"
                    Case 10
                        OSName = "Win98"
                    Case 90
                        OSName = "WinME"
                    Case Else
                        OSName = "Unknown Win32"
                End Select
            Case VER_PLATFORM_WIN32_NT
                Select Case os.dwMajorVersion
                    Case 3
                        OSName = "NT 3.51"
                    Case 4
                        OSName = "NT 4.0"
                    Case 5
                        Select Case os.dwMinorVersion
                            Case 0
                                OSName = "Win2000"
                            Case 1
                                OSName = "WinXP"
                            Case 2
                                OSName = "Win2003"
                        End Select
                    ' Major version 6 alone does not tell the editions apart, so the ProductName
                    ' text from the registry is searched for "vista" or "server".
                    Case 6
                        Dim xerror As Object

                        If RegOpenKeyEx(HKEY_LOCAL_MACHINE, REG_PRODUCT_KEY, 0, KEY_QUERY_VALUE, hKey) <> ERROR_SUCCESS Then
                            sProductName = ""
                        Else
                            sProductName = GetRegistryValue(hKey, "ProductName")
                            xerror = RegCloseKey(hKey)
                            If xerror <> ERROR_SUCCESS Then
                                MsgBox("Error closing key.")
                            End If
                        End If
                        sProductName = LCase(sProductName)
                        If InStr(sProductName, "vista") > 0 Then
                            OSName = "Vista"
                        ElseIf InStr(sProductName, "server") > 0 Then
                            OSName = "Win2008"
                        Else
                            OSName = "Unknown Win32NT6 " & sProductName
                        End If
                    Case Else
                        OSName = "Unknown Win32NT"
                End Select
            Case VER_PLATFORM_WIN32_CE
                OSName = "Win CE"
            ' A platform id of 4 is reported as "Unix".
            Case 4
                OSName = "Unix"
        End Select
        GetOSVersion = OSName
    End Function
    Private Function GetRegistryValue(hKey As Integer, subkey_name As String) As String
        Dim result As String
        Dim value_type As Integer
        Dim value_len As Integer
        Dim i As Integer
        Dim ReturnCode As Integer

        ' Set value_len ahead of time to
        ' indicate the maximum result length.
        value_len = 256
        ' value_len is both input and output: it passes the 256-character buffer size in and gets
        ' the stored length back.
        result = Space$(value_len)

        ' Find the value.
        ReturnCode = RegQueryValueEx(hKey, subkey_name, 0, value_type, result, value_len)
        If ReturnCode <> ERROR_SUCCESS Then
            result = "<Error>"
        Else
            ' The returned length of a string value counts its terminating null, so one character
            ' is dropped.
            result = Left$(result, value_len - 1)
        End If

        GetRegistryValue = result
    End Function
    Structure RegistryData
        Dim KeyName As String
        Dim Setting As String
    End Structure

    Public Function PutUpdatesToRegistry() As Boolean
        Dim GetLatestOK
        Dim RegistryData() As RegistryData
        Dim UpdateDatabaseOK
        Dim UpdateSupportDllsOK
        Dim i As Integer
        Dim j As Integer
        Dim UpdateInFileValue
        Dim lFileHandle As Integer
        Dim SettingName
        ' Slots 1 to 3 hold the three maintained settings; slot 0 is not used, matching
        ' RegistryData, which is also filled from index 1.
        Dim UpdateModulesArray(3) As RegistryData
        Dim CurrentSettingValue
        Dim UpdateCount As Integer
        Dim sPath As String
        On Error GoTo PutUpdatesToRegistryError
        Call writeLogItem("PutUpdatesToRegistry started", False)

        PutUpdatesToRegistry = False
        sPath = My.Application.Info.DirectoryPath
        If Right(sPath, 1) <> "/" And Right(sPath, 1) <> "\" Then
            sPath = sPath & "\"
        End If
        sPath = sPath & Get_sVersion() & "update.txt"
        If Dir(sPath) = "" Then
            Exit Function
        Else
            Call writeLogItem("PutUpdatesToRegistry found update file", False)
        End If

        ' Read the update file
        lFileHandle = FreeFile()

        FileOpen(lFileHandle, sPath, OpenMode.Input)
        ' Now, read the update settings from the update file.
        UpdateCount = 1
        ' The update file holds name, value pairs read with Input, so a pair may be split by
        ' commas or by line breaks.
        Do While EOF(lFileHandle) = False
            Input(lFileHandle, SettingName)
            Input(lFileHandle, UpdateInFileValue)
            ' ReDim Preserve grows the array by one for each pair, keeping index equal to pair
            ' number.
            ReDim Preserve RegistryData(UpdateCount)
            RegistryData(UpdateCount).KeyName = SettingName
            RegistryData(UpdateCount).Setting = UpdateInFileValue
            UpdateCount = UpdateCount + 1
        Loop
        FileClose(lFileHandle)

        UpdateModulesArray(1).KeyName = "CurMaintRel"
        UpdateModulesArray(1).Setting = GetBSSetting(Get_sVersion(), "Preferences", "CurMaintRel", "0")
        UpdateModulesArray(2).KeyName = "NumDaysUntilWarn"
        UpdateModulesArray(2).Setting = GetBSSetting(Get_sVersion(), "Preferences", "NumDaysUntilWarn", "0")
        UpdateModulesArray(3).KeyName = "UpdateLastChecked"
        ' Without a stored value, UpdateLastChecked defaults to today's date.
        UpdateModulesArray(3).Setting = GetBSSetting(Get_sVersion(), "Preferences", "UpdateLastChecked", Today)

        ' Look for the file version in the update file and the current version here.
        For i = 1 To UBound(RegistryData)
            If RegistryData(i).KeyName = "CurMaintRel" Then
                UpdateDatabaseOK = True
                ' Exit For leaves i on the CurMaintRel entry, and the comparison below relies on
                ' that index.
                Exit For
            End If
        Next i

        If UpdateDatabaseOK = True Then
            UpdateDatabaseOK = False ' Assume failure
            If IsNumeric(UpdateModulesArray(1).Setting) And IsNumeric(RegistryData(i).Setting) Then
                ' Updates are applied only when both values are numeric and the file's release is
                ' higher. For example, a stored 3 and a file value of 5 applies it, while 5
                ' against 5 does not.
                If CInt(UpdateModulesArray(1).Setting) < CInt(RegistryData(i).Setting) Then
                    UpdateDatabaseOK = True
                End If
            End If
            If UpdateDatabaseOK Then
                ' Each maintained setting takes the file's value if the file names it, and
                ' otherwise keeps its current value.
                For j = 1 To UBound(UpdateModulesArray)
                    For i = 1 To UBound(RegistryData)
                        If UpdateModulesArray(j).KeyName = RegistryData(i).KeyName Then
                            UpdateModulesArray(j).Setting = RegistryData(i).Setting
                            Exit For
                        End If
                    Next i
                Next j
                SaveBSSetting(Get_sVersion(), "Preferences", "CurMaintRel", UpdateModulesArray(1).Setting)
                SaveSetting(Get_sVersion(), "Preferences", "CurMaintRel", UpdateModulesArray(1).Setting)
                SaveBSSetting(Get_sVersion(), "Preferences", "NumDaysUntilWarn", UpdateModulesArray(2).Setting)
                SaveSetting(Get_sVersion(), "Preferences", "NumDaysUntilWarn", UpdateModulesArray(2).Setting)
                SaveBSSetting(Get_sVersion(), "Preferences", "UpdateLastChecked", UpdateModulesArray(3).Setting)
                SaveSetting(Get_sVersion(), "Preferences", "UpdateLastChecked", UpdateModulesArray(3).Setting)
                PutUpdatesToRegistry = True
                Exit Function
            End If
        End If
PutUpdatesToRegistryExit:
        Exit Function
PutUpdatesToRegistryError:
        Call writeLogItem("ERROR in PutUpdatesToRegistry:" & Err.Number & Err.Description, False)
        ' lFileHandle is non-zero only after FreeFile, so the file is closed only if it was
        ' allocated.
        If lFileHandle <> 0 Then FileClose(lFileHandle)
        Resume PutUpdatesToRegistryExit
    End Function
    Function GetAppPath() As String
        GetAppPath = My.Application.Info.DirectoryPath
        ' Ensures the returned folder path always ends in a separator, so file names can be
        ' appended directly.
        If Right(GetAppPath, 1) <> "\" And Right(GetAppPath, 1) <> "/" Then GetAppPath = GetAppPath & "\"
    End Function
    ''' <summary>
    ''' Same fallback logic as GetBSSetting, but it reads only the HKLM key and never writes the
    ''' result back to the per-user store.
    ''' </summary>
    Public Function GetLMBSSetting(ByRef appName As String, ByRef Section As String, ByRef key As String, Optional ByRef Default_Renamed As String = "") As String
        Dim sSetting As String
        On Error GoTo GetSettingError

        Dim RegVal As String
        Dim RegSuccess As Boolean

        Call writeLogItem("BEFORE GetRegKeyValue", False)
        RegSuccess = GetRegKeyValue(HKEY_LOCAL_MACHINE, "SOFTWARE\Alvotra Software\" & appName & "\" & Section, key, RegVal)

        If RegSuccess = True Then
            Call writeLogItem("GetRegKeyValue = true = " & RegVal, False)
            If Trim(RegVal) <> "" Then
                sSetting = RegVal
            Else
                If Default_Renamed <> "" Then
                    sSetting = Default_Renamed ' No user registry key_name, use the default.
                Else
                    sSetting = "" ' No user registry key_name.
                End If
            End If
        Else
            Call writeLogItem("GetRegKeyValue = false", False)
            If Default_Renamed <> "" Then
                sSetting = Default_Renamed ' No or bad LAST setting. Use the default.
            Else
                sSetting = "" ' No user registry key_name.
            End If
        End If
        GetLMBSSetting = sSetting
        Exit Function
GetSettingError:
        GetLMBSSetting = Default_Renamed
        MsgBox(Err.Number & Err.Description)
    End Function
End Module
