Option Strict Off
Option Explicit On
Module modShellEX

    Public Enum EShellShowConstants
        essSW_HIDE = 0
        essSW_SHOWNORMAL = 1
        essSW_SHOWMINIMIZED = 2
        essSW_SHOWMAXIMIZED = 3
        essSW_SHOWNOACTIVATE = 4
        essSW_SHOW = 5
        essSW_MINIMIZE = 6
        essSW_SHOWMINNOACTIVE = 7
        essSW_SHOWNA = 8
        essSW_RESTORE = 9
        essSW_SHOWDEFAULT = 10
    End Enum

    ' Opens a document, folder or address with the program the system gives it; True when it started.
    Public Function ShellEx(ByVal sFile As String, Optional ByVal eShowCmd As EShellShowConstants = EShellShowConstants.essSW_SHOWDEFAULT, Optional ByVal sParameters As String = "", Optional ByVal sDefaultDir As String = "", Optional ByVal sOperation As String = "open", Optional ByVal Owner As Integer = 0) As Boolean
        Dim psi As New ProcessStartInfo(sFile, sParameters)
        On Error GoTo ShellExError
        psi.UseShellExecute = True
        psi.WorkingDirectory = sDefaultDir
        If sOperation <> "" And sOperation <> "open" Then psi.Verb = sOperation
        Select Case eShowCmd
            Case EShellShowConstants.essSW_HIDE
                psi.WindowStyle = ProcessWindowStyle.Hidden
            Case EShellShowConstants.essSW_SHOWMINIMIZED, EShellShowConstants.essSW_MINIMIZE, EShellShowConstants.essSW_SHOWMINNOACTIVE
                psi.WindowStyle = ProcessWindowStyle.Minimized
            Case EShellShowConstants.essSW_SHOWMAXIMIZED
                psi.WindowStyle = ProcessWindowStyle.Maximized
        End Select
        ' Mono runs an existing file only when it is executable and opens no web address: there a
        ' document or an address goes to xdg-open.
        If Environment.OSVersion.Platform = PlatformID.Unix AndAlso (IO.File.Exists(sFile.Replace("\", "/")) OrElse sFile Like "http*://*") AndAlso Not sFile.ToLower().EndsWith(".exe") Then psi.FileName = "xdg-open" : psi.Arguments = """" & sFile.Replace("\", "/") & """"
        Process.Start(psi)
        ShellEx = True
        Exit Function
ShellExError:
        writeLogItem("ShellEx " & sFile & " failed: " & Err.Description, False)
        ShellEx = False
    End Function

End Module
