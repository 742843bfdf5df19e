Option Strict Off
Option Explicit On
' Stand-in for Windows Explorer (explorer.exe), which File > Open Default File Location
' (mnuOpenDefFiles_Click, MDIForm1.vb) starts with "/e, <folder>". It opens the folder it is given
' (for a file, the file's folder) with xdg-open. It lands beside PT.exe, where Shell looks first.
Module Explorer

    Sub Main()
        Dim sPath As String = String.Join(" ", Environment.GetCommandLineArgs().Skip(1)).Trim()
        If sPath.StartsWith("/e,") Then sPath = sPath.Substring(3).Trim()
        sPath = Replace(sPath, "\", "/")
        If IO.File.Exists(sPath) Then sPath = IO.Path.GetDirectoryName(sPath)
        Process.Start(New ProcessStartInfo("xdg-open", """" & sPath & """") With {.UseShellExecute = False})
    End Sub

End Module
