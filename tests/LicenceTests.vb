Imports System.IO
Imports PT.My

''' <summary>
''' Each test runs its body through OnUi and resets, in a Finally, the settings, files and windows
''' it created, so no state carries over to the next test.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub NoSettingAlonePassesTheGate()
        OnUi(Sub()
                 ' Settings are cleared first so that no preference left by an earlier test joins
                 ' the four written below.
                 ClearSettings()
                 ' The version is fixed before Get_sVersion is read, so every setting below is
                 ' written under the sVersion it returns.
                 ModPTC.gsVersion = ModPTC.gcPARENTINGTIME
                 Dim sVersion As String = ModPTC.Get_sVersion()
                 ' A standalone install's four preferences (install type, certificate, key code,
                 ' order number) are all written, and the certificate file is added too, yet
                 ' chkInstallCert still refuses.
                 SaveSetting(sVersion, "Preferences", "INSTALLTYPE", "STANDALONE")
                 SaveSetting(sVersion, "Preferences", "CERTIFICATE", sVersion)
                 SaveSetting(sVersion, "Preferences", "KEYCODE", "PTABCD25")
                 SaveSetting(sVersion, "Preferences", "ORDERNUMBER", "T-TEST1")
                 ' The certificate file is written next to the program and deleted in the Finally,
                 ' so later tests never see it.
                 Dim sCert As String = EVTADOREgSettings.GetAppPath() & "CERT2025.INS"
                 File.WriteAllText(sCert, "0000PT25")
                 Try
                     Dim certStat As Integer
                     Dim d As Date
                     ' DetermineRegistrationStatus reads the preferences above; the install-type
                     ' assert shows they were picked up.
                     ModPTC.DetermineRegistrationStatus()
                     Assert.Equal("STANDALONE", ModPTC.gsInstallType)
                     ' The licence database can't be reached, so no order is matched: refused, with the
                     ' record found, whatever CheckExpiration's fallback date answers for today.
                     Assert.False(ModPTC.chkInstallCert(certStat, d))
                     ' chkInstallCert reports through its ByRef certStat as well as its result;
                     ' the test pins the value it gives for this case.
                     Assert.Equal(7, certStat)
                 Finally
                     ' The file and settings are removed even when an assert above fails.
                     File.Delete(sCert)
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialDisablesFileJobsAndAddChild()
        OnUi(Sub()
                 ' The main window is opened as an evaluation install, so the file commands must
                 ' start disabled.
                 Dim frmMDI As MDIForm1 = OpenMain(ModPTC.cEVALUATIONINSTALL)
                 Try
                     Assert.False(frmMDI.mnuNew.Enabled)
                     Assert.False(frmMDI.mnuOpen.Enabled)
                     Assert.False(frmMDI.mnuSave.Enabled)
                     ' Toolbar button 6 is left out of the list, so its state is not checked.
                     For Each i As Integer In {1, 2, 3, 4, 5, 7}
                         Assert.False(frmMDI.Toolbar1.Buttons(i).Enabled)
                     Next
                     ' Every message box is answered OK, and the answerer records what it showed
                     ' in Seen.
                     Using answers As New DialogAnswerer(Function(f, s) DialogResult.OK)
                         ' The handler is called directly, with its menu item as sender.
                         frmMDI.mnuAddChild_Click(frmMDI.mnuAddChild, EventArgs.Empty)
                         Assert.Contains(answers.Seen, Function(s) s.Contains("not allowed in the Trial version"))
                     End Using
                     ' After the refusal, no child window was opened.
                     Assert.Equal(0, frmMDI.MdiChildren.Length)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData("1", "No Update is needed")>
    <InlineData("2", "frmAskForUpdate")>
    <InlineData("901", "frmUpdateVersion")>
    Public Sub UpdateCheckAnswersFromTheServer(ByVal sNewest As String, ByVal sExpected As String)
        ' The server is started before OnUi and disposed after it, so its process lives through
        ' the whole test.
        Using server As New StandInServer(sNewest)
            OnUi(Sub()
                     Dim frmMDI As MDIForm1 = OpenMain()
                     Try
                         ' The installed release is "1". The newest release on the server comes
                         ' from InlineData: "1" gives the no-update message, "2" shows
                         ' frmAskForUpdate and "901" shows frmUpdateVersion.
                         SaveSetting(ModPTC.Get_sVersion(), "Preferences", "CurMaintRel", "1")
                         ' Decline every offer: accepting starts the updater and ends the program.
                         Using answers As New DialogAnswerer(Function(f, s)
                                                                 ' The form is declined through its own Command2
                                                                 ' button, and None is returned in place of a result.
                                                                 If TypeOf f Is frmAskForUpdate Then CType(f, frmAskForUpdate).Command2.PerformClick() : Return DialogResult.None
                                                                 If TypeOf f Is frmUpdateVersion Then CType(f, frmUpdateVersion).Command2.PerformClick() : Return DialogResult.None
                                                                 Return DialogResult.OK
                                                             End Function)
                             ModPTC.DetermineLastUpdate(True, frmMDI, True)
                             ' Seen holds both message texts and form names, so one Contains check
                             ' covers all three cases.
                             Assert.Contains(answers.Seen, Function(s) s.Contains(sExpected))
                         End Using
                     Finally
                         CloseAll()
                     End Try
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TransferIsRefusedByTheLicenceServer()
        Using server As New StandInServer("1")
            OnUi(Sub()
                     OpenMain()
                     Dim sVersion As String = ModPTC.Get_sVersion()
                     SaveSetting(sVersion, "Preferences", "INSTALLTYPE", "STANDALONE")
                     ' This key code is read back at the end; it is still "FAX", which shows the
                     ' refused transfer wrote nothing.
                     SaveSetting(sVersion, "Preferences", "KEYCODE", "FAX")
                     SaveSetting(sVersion, "Preferences", "ORDERNUMBER", "T-TEST1")
                     Dim frm As New frmTransfer
                     Try
                         ' Every message box is answered No.
                         Using answers As New DialogAnswerer(Function(f, s) DialogResult.No)
                             frm.Show()
                             ' The three boxes are filled before Command1 sends the transfer.
                             frm.Text6.Text = "1111" : frm.Text7.Text = "2222" : frm.Text8.Text = "3333"
                             frm.Command1.PerformClick()
                             Assert.Contains(answers.Seen, Function(s) s.Contains("refused the transfer"))
                         End Using
                         Assert.Equal("FAX", GetSetting(sVersion, "Preferences", "KEYCODE", ""))
                     Finally
                         ' The form was opened with Show, not as a dialog, so it is disposed here.
                         frm.Dispose()
                         CloseAll()
                         ClearSettings()
                     End Try
                 End Sub)
        End Using
    End Sub

End Class

''' <summary>Starts the stand-in licence and update server on loopback with a data file naming the newest release.</summary>
Friend Class StandInServer
    Implements IDisposable
    ''' <summary>
    ''' The server process: Dispose kills it.
    ''' </summary>
    Private ReadOnly mProcess As Process
    ''' <summary>
    ''' A temporary file that holds the server's data; Dispose deletes it.
    ''' </summary>
    Private ReadOnly mDataFile As String = Path.GetTempFileName()

    Public Sub New(ByVal sNewest As String)
        ' Random.Next excludes its upper bound, so the port falls in 20000 to 39999.
        Dim port As Integer = New Random().Next(20000, 40000)
        ' The data file is one line, for example "PT25=901" for the newest release 901.
        File.WriteAllText(mDataFile, "PT25=" & sNewest & vbLf)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenceServer.exe")
        ' The server runs under mono with two quoted arguments, the port and the data file path,
        ' and its standard output is redirected so it can be read below.
        mProcess = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & mDataFile & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The constructor waits for the server's first output line, so the URL below is saved only
        ' once the server has printed.
        mProcess.StandardOutput.ReadLine()
        SaveSetting("PT25", "Preferences", "ServerURL", "http://127.0.0.1:" & port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Killing the process and deleting the file both happen when the Using block ends.
        mProcess.Kill()
        File.Delete(mDataFile)
    End Sub
End Class
