Option Strict Off
Option Explicit On
' Stand-in for the maker's licence and update server (the hosts the program posts to in
' GetNEWMRUpdateNum, ModPTC.16.vb, and frmTransfer.NEWSetKeyCodeStatus). Listens on 127.0.0.1
' only. It answers the update query (getBSData.asp) from its data file of newest maintenance
' releases and refuses every other request, every licence request among them.
' Start: mono LicenceServer.exe PORT [DATAFILE] [/point]
'   DATAFILE: default releases.txt beside this program (see the sample); read on every query.
'   /point: saves PT25 Preferences\ServerURL = http://127.0.0.1:PORT, so the program posts here.
Imports System.IO
Imports System.Net
Imports System.Text

Module LicenceServer

    Sub Main(ByVal args As String())
        Dim sPort As String = args(0)
        Dim sDataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "releases.txt")
        Dim i As Integer
        For i = 1 To UBound(args)
            If args(i) = "/point" Then
                SaveSetting("PT25", "Preferences", "ServerURL", "http://127.0.0.1:" & sPort)
            Else
                sDataFile = Path.GetFullPath(args(i))
            End If
        Next

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & sPort & "/")
        listener.Start()
        Console.WriteLine("LicenceServer on http://127.0.0.1:" & sPort & "/ data file " & sDataFile)

        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim iStatus As Integer
            Dim sReply As String
            If ctx.Request.Url.AbsolutePath.ToLower().EndsWith("/getbsdata.asp") Then
                sReply = NewestRelease(sDataFile, ctx.Request.QueryString("progversion"))
                If sReply = "" Then
                    iStatus = 404
                Else
                    iStatus = 200
                    sReply = "<?xml version=""1.0""?><bsdata><xmlversion>1.0</xmlversion><mr>" & sReply & "</mr></bsdata>"
                End If
            Else
                iStatus = 403
                sReply = "<?xml version=""1.0""?><bslicense><xmlversion>1.0</xmlversion><licensestatus>REFUSED</licensestatus></bslicense>"
            End If
            Console.WriteLine(Now.ToString("s") & " " & ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath & " -> " & iStatus & " " & sReply)

            Dim bytes As Byte() = Encoding.UTF8.GetBytes(sReply)
            ctx.Response.StatusCode = iStatus
            ctx.Response.ContentType = "text/xml"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ' The number after "VERSION=" in the data file, or "" when the version is not listed.
    Function NewestRelease(ByVal sDataFile As String, ByVal sVersion As String) As String
        Dim sLine As String
        NewestRelease = ""
        For Each sLine In File.ReadAllLines(sDataFile)
            If sLine.StartsWith(sVersion & "=") Then
                NewestRelease = Trim(Mid(sLine, Len(sVersion) + 2))
            End If
        Next
    End Function

End Module
