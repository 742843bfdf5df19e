Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module ModPTC

    ' The schedule kinds gbScheduleType holds; frmScheduleType sets them as 1, 2 and 3.
    Public Const gbSchedByDayofWeek As Short = 1
    Public Const gbScheduleAnnual As Short = 2
    Public Const gbScheduleHourly As Short = 3

    Public Enum PTCScheduleType
        Ann = 1
        Ovtm = 2
        AH = 3
    End Enum

    Public Enum ScheduleType
        RotationalBased = 3
    End Enum

    ' HolidaySave.Include is set from a CheckState, so Yes is 1.
    Public Enum eYesNo
        No = 0
        Yes = 1
    End Enum

    ' Holiday page kinds; ModPTC.16 passes 2 (holidays not included) and 3 (creating the schedule).
    Public Const eOVER6 As Integer = 2
    Public Const eDAILY As Integer = 3
    ' Worksheet 7 holds the overnight user-defined holiday pages (ModPTC.16 selects it first).
    Public Const OVERSIXSHEET As Integer = 7

    Public clHOLFontcolorCS As Integer
    Public clHOLPatternBGCS As Integer
    Public clHOLPatternFGCS As Integer
    Public clHOLPatternStyleCS As Integer
    Public glHolidayCellRow As Integer
    Public glHolidayCellCol As Integer
    Public gsREPLACELABEL As New VB6.FixedLengthString(1)

    Public Function Get_sVersion() As String
        Get_sVersion = gsVersion & GCSVERSIONYEAR
    End Function

    Public Function Get_sFullVersionName() As String
        Get_sFullVersionName = getFullInstallName(Get_sVersion())
    End Function

    Public Sub writeLogItem(Optional ByVal sItem As String = "", Optional ByVal bReWrite As Boolean = False)
        Dim iFile As Short
        Dim fileName As String
        If Not glGenLogFile Then Exit Sub
        On Error GoTo E_Handle
        ' The log lies beside the program; True starts a new one.
        fileName = GetAppPath() & Get_sVersion() & "log.txt"
        iFile = FreeFile()
        If bReWrite = True Then
            FileOpen(iFile, fileName, OpenMode.Output)
        Else
            FileOpen(iFile, fileName, OpenMode.Append)
        End If
        PrintLine(iFile, Now, sItem)
        FileClose(iFile)
        Exit Sub
E_Handle:
        FileClose(iFile)
    End Sub

    Public Function GetNightTimeSetting() As Boolean
        GetNightTimeSetting = (GetSetting(Get_sVersion(), "Preferences", "ShowNightTime", CStr(1)) = CStr(1))
    End Function

    ' The dates the program builds and parses are US ones (M/D/YYYY).
    Public Sub SetEngRegSetting()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

End Module
