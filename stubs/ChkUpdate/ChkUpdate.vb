Option Strict Off
Option Explicit On
' Stand-in for the maker's updater program 2025ChkUpdate.exe, which the update check
' (DetermineLastUpdate, modPTC.4.vb) starts from the program's folder with "PT Y" (a newer
' maintenance release) or "PT Y Y" (the next version). It updates nothing: it appends the time
' and what it was asked to 2025ChkUpdate.log beside itself (the program starts it by a path
' joined with "\", hence the Replace).
Module ChkUpdate

    Sub Main()
        Dim sDir As String = IO.Path.GetDirectoryName(Replace(Reflection.Assembly.GetEntryAssembly().Location, "\", "/"))
        IO.File.AppendAllText(IO.Path.Combine(sDir, "2025ChkUpdate.log"), Now.ToString("s") & " " & Command() & vbNewLine)
    End Sub

End Module
