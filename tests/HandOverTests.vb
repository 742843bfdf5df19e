Imports System.IO
Imports PT.My

''' <summary>
''' The jobs that hand over to another program: File > Export to CSC (the child-support
''' calculator), File > Open Default File Location (Explorer) and Help > Purchase a License > via
''' the Internet (the browser, through xdg-open).
''' </summary>
Public Class HandOverTests

    ' Runs the job with a stand-in xdg-open first on the PATH (in a folder of its own, which the
    ' job gets) and returns what it was asked to open; the PATH, the settings and the folder are
    ' put back afterwards.
    Private Shared Function OpenedThroughXdgOpen(ByVal job As Action(Of MDIForm1, String)) As String
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "pt-open-" & Guid.NewGuid().ToString("N"))
        Dim sLog As String = Path.Combine(sDir, "opened.txt")
        Directory.CreateDirectory(sDir)
        File.WriteAllText(Path.Combine(sDir, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & sLog & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(sDir, "xdg-open") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", sDir & ":" & sPath)
        Try
            job(OpenMain(), sDir)
            Dim sw As Stopwatch = Stopwatch.StartNew()
            Do While Not File.Exists(sLog) AndAlso sw.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(100)
            Loop
            Return File.ReadAllText(sLog)
        Finally
            Environment.SetEnvironmentVariable("PATH", sPath)
            CloseAll()
            ClearSettings()
            Directory.Delete(sDir, True)
        End Try
    End Function

    <Fact>
    Public Sub ExportHandsTheSharesToTheCalculatorAndBringsItToTheFront()
        OnUi(Sub()
                 Dim sDir As String = Path.Combine(Path.GetTempPath(), "pt-export-" & Guid.NewGuid().ToString("N"))
                 Directory.CreateDirectory(sDir)
                 ' As the calculator starts the program: Spawned on.
                 SaveSetting("PT25", "Preferences", "Spawned", "True")
                 SaveSetting("PT25", "Preferences", "Def_file_locs", sDir & "/")
                 Dim calc As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ChildSupportCalculator.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                 calc.StandardOutput.ReadLine() ' its window is open and has the focus
                 Try
                     Dim m As MDIForm1 = OpenMain()
                     ' As a window manager gives the focus to each window as it opens.
                     AppActivate("Kansas Child Support Calculator")
                     AppActivate(m.Text)
                     Dim kid As frmPTMainForm = NewFamily(m, 0, "Anna")(0)
                     ' The first 8 hours of all 14 days to Father: Mother 224 of 336 hours.
                     For r As Integer = 7 To 14
                         For c As Integer = 3 To 16
                             kid.DisplayF1Book.TextRC(r, c) = "F"
                         Next
                     Next
                     ' The family has been saved before: Export saves it again under the same name.
                     SaveSetting("PT25", "FILELIST", "Currentfile", Path.Combine(sDir, "family.PT8"))
                     m.mnuExport_Click(m.mnuExport, EventArgs.Empty)
                     ' The calculator shows what it read when it got the focus.
                     Dim sLine = calc.StandardOutput.ReadLineAsync()
                     Assert.True(sLine.Wait(10000), "the calculator was not activated")
                     Assert.Equal("Mother 67%   Father 33%", sLine.Result)
                 Finally
                     calc.Kill()
                     CloseAll()
                     ClearSettings()
                     Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenDefaultFileLocationOpensTheFolderThroughExplorer()
        OnUi(Sub()
                 Dim sFolder As String = ""
                 Dim sOpened As String = OpenedThroughXdgOpen(Sub(m, sDir)
                                                                  sFolder = sDir & "/"
                                                                  SaveSetting("PT25", "Preferences", "Def_Holiday_file", sFolder)
                                                                  m.mnuOpenDefFiles_Click(m.mnuOpenDefFiles, EventArgs.Empty)
                                                              End Sub)
                 Assert.Equal(sFolder, sOpened)
             End Sub)
    End Sub

    <Fact>
    Public Sub PurchaseViaTheInternetHandsTheOrderPageToXdgOpen()
        OnUi(Sub()
                 Dim sOpened As String = OpenedThroughXdgOpen(Sub(m, sDir)
                                                                  Using a As New DialogAnswerer(Function(f, s) DialogResult.OK)
                                                                      m.mnuPurchaseMethod_Click(m._mnuPurchaseMethod_2, EventArgs.Empty)
                                                                  End Using
                                                              End Sub)
                 Assert.Equal("https://alvotrasoftware.example/purchase2025.asp", sOpened)
             End Sub)
    End Sub

End Class
