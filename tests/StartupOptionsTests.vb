Imports System.IO
Imports PT.My

''' <summary>
''' The start-up dialogs (splash, first run, open option), View > Options, View > Labels,
''' Resize All to Fit and Help Topics.
''' </summary>
Public Class StartupOptionsTests

    ' Sub Main's first-run gate (ModPTC.6.vb): NoOneTime "1" and AtrnyName never saved.
    Private Shared Function FirstRunGateOpen() As Boolean
        ' Both reads use the key from Get_sVersion, so the answer depends on the version current
        ' at the call. NoOneTime is read through EVTADOREgSettings and AtrnyName through plain
        ' GetSetting.
        Dim sVersion As String = ModPTC.Get_sVersion()
        Return EVTADOREgSettings.GetBSSetting(sVersion, "Preferences", "NoOneTime", "1") = "1" AndAlso GetSetting(sVersion, "Preferences", "AtrnyName", "99gt") = "99gt"
    End Function

    ''' <summary>
    ''' Runs once with OK and once with Cancel. After OK the edited values must come back in a fresh
    ''' window; after Cancel the form's defaults must come back, which shows Cancel stored nothing.
    ''' </summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub OptionsSavedOnOkAreShownAgain(ByVal bOK As Boolean)
        OnUi(Sub()
                 ClearSettings()
                 Dim m As MDIForm1 = OpenMain()
                 ' Keyed by control Name. Text boxes store their text; check boxes store their
                 ' CheckState number as a string (Unchecked 0, Checked 1).
                 Dim shown As New Dictionary(Of String, String)
                 Try
                     ' View > Options: every preference changed from its default, then OK or Cancel.
                     Using a As New DialogAnswerer(Function(f, s)
                                                       Dim o As frmOptions = f
                                                       o.ATTORNEYNAME.Text = "Ann Law"
                                                       o.AttorneyFirm.Text = "Law & Co"
                                                       o.StAddress.Text = "1 Main St"
                                                       o.ADDRESS2.Text = "Suite 2"
                                                       o.CityState.Text = "Springfield, IL  62701"
                                                       o.PhoneNo.Text = "(217) 555-0100"
                                                       o.Def_directory.Text = "/tmp/ptfiles/"
                                                       o.txtDefholidayFile.Text = "/tmp/ptfiles/Hol.bhf"
                                                       ' The Cancel branch expects "1" for every box, so
                                                       ' unchecking all five makes each stored value differ
                                                       ' from its default.
                                                       For Each c As CheckBox In {o.ckShowSplash, o.ckShowPrintDialog, o.chkShowNightTime, o.chkShowHolidays, o.chkUseDefHolidayFile}
                                                           c.CheckState = CheckState.Unchecked
                                                       Next
                                                       If bOK Then o.cmdOK.PerformClick() Else o.cmdCancel.PerformClick()
                                                       Return DialogResult.None
                                                   End Function)
                         ' The menu handler is called directly with the menu item as sender, the
                         ' same route a menu click takes.
                         m.mnuPreferences_Click(m.mnuPreferences, EventArgs.Empty)
                     End Using
                     ' As after a restart: a new Options window, filled from the settings.
                     MyProject.Forms.frmOptions = Nothing
                     ' Setting the default instance to Nothing makes My.Forms build a new
                     ' frmOptions on next use, so the values read here can only come from stored
                     ' settings.
                     Using a As New DialogAnswerer(Function(f, s)
                                                       Dim o As frmOptions = f
                                                       For Each t As TextBox In {o.ATTORNEYNAME, o.AttorneyFirm, o.StAddress, o.ADDRESS2, o.CityState, o.PhoneNo, o.Def_directory, o.txtDefholidayFile}
                                                           shown(t.Name) = t.Text
                                                       Next
                                                       For Each c As CheckBox In {o.ckShowSplash, o.ckShowPrintDialog, o.chkShowNightTime, o.chkShowHolidays, o.chkUseDefHolidayFile}
                                                           shown(c.Name) = CStr(CInt(c.CheckState))
                                                       Next
                                                       ' This pass only reads, so it cancels to avoid
                                                       ' saving anything itself.
                                                       o.cmdCancel.PerformClick()
                                                       Return DialogResult.None
                                                   End Function)
                         m.mnuPreferences_Click(m.mnuPreferences, EventArgs.Empty)
                     End Using
                     If bOK Then
                         Assert.Equal("Ann Law", shown("ATTORNEYNAME"))
                         Assert.Equal("Law & Co", shown("AttorneyFirm"))
                         Assert.Equal("1 Main St", shown("StAddress"))
                         Assert.Equal("Suite 2", shown("ADDRESS2"))
                         Assert.Equal("Springfield, IL  62701", shown("CityState"))
                         Assert.Equal("(217) 555-0100", shown("PhoneNo"))
                         Assert.Equal("/tmp/ptfiles/", shown("Def_directory"))
                         Assert.Equal("/tmp/ptfiles/Hol.bhf", shown("txtDefholidayFile"))
                     Else
                         ' With Cancel the form falls back to its built-in defaults, including the
                         ' default directory and holiday file paths.
                         Assert.Equal("Attorney Name", shown("ATTORNEYNAME"))
                         Assert.Equal("Firm Name", shown("AttorneyFirm"))
                         Assert.Equal("Street Address", shown("StAddress"))
                         Assert.Equal("Address 2", shown("ADDRESS2"))
                         Assert.Equal("City, State  ZIP", shown("CityState"))
                         Assert.Equal("(999) 999-9999", shown("PhoneNo"))
                         Assert.Equal("C:\program files\alvotra\support\", shown("Def_directory"))
                         Assert.Equal("C:\program files\alvotra\support\DefHolidays.bhf", shown("txtDefholidayFile"))
                     End If
                     For Each sBox As String In {"ckShowSplash", "ckShowPrintDialog", "chkShowNightTime", "chkShowHolidays", "chkUseDefHolidayFile"}
                         ' "0" after OK and "1" after Cancel for each of the five boxes.
                         Assert.Equal(If(bOK, "0", "1"), shown(sBox))
                     Next
                     ' The night-time shading reads the saved choice.
                     Assert.Equal(Not bOK, ModPTC.GetNightTimeSetting())
                 Finally
                     ' Dropping the instance and clearing settings again keeps the edited
                     ' preferences from leaking into later tests.
                     MyProject.Forms.frmOptions = Nothing
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub LabelsAreSavedAndAppliedToAnOvernightChild()
        OnUi(Sub()
                 ClearSettings()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     ' The queue supplies the child's name to the new-family dialogs; disposing
                     ' the answerer ends its hold before the checks run.
                     Using a = NewFamilyAnswers(1, New Queue(Of String)({"Anna"}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                     End Using
                     ' Single also fails if there is more than one child, or none.
                     Dim anna As frmPTANNUALForm = m.MdiChildren.Cast(Of frmPTANNUALForm)().Single()
                     ' A new overnight calendar gives every day to the father: label F.
                     Assert.Equal("F", anna.DisplayF1Book.get_TextRC(10, 2))
                     ' Legend slots used in this test: 3 for the father, 4 for the mother, 1 for
                     ' the third party.
                     Assert.Equal("Father", anna.Label2(3).Text)
                     ' View > Labels: new labels and names for the three parties.
                     Using a As New DialogAnswerer(Function(f, s)
                                                       ' The callback receives the dialog form; all three
                                                       ' label and name pairs are changed before OK.
                                                       Dim l As frmLabels = f
                                                       l.txtMOMLABEL.Text = "W" : l.txtMOMNAME.Text = "Mary"
                                                       l.txtDADLABEL.Text = "D" : l.txtDADNAME.Text = "Joe"
                                                       l.txtOTHERLABEL.Text = "N" : l.txtOTHERNAME.Text = "Nana"
                                                       l.cmdOK.PerformClick()
                                                       Return DialogResult.None
                                                   End Function)
                         m.mnuLabels_Click(m.mnuLabels, EventArgs.Empty)
                         ' Seen proves the dialog was really shown and answered, not skipped.
                         Assert.Contains("frmLabels", a.Seen)
                     End Using
                     Dim sVersion As String = ModPTC.Get_sVersion()
                     ' The empty default means a missing key fails the comparison instead of
                     ' matching by chance.
                     Assert.Equal({"W", "Mary", "D", "Joe", "N", "Nana"}, {"MOMLABEL", "MOMNAME", "DADLABEL", "DADNAME", "OTHERLABEL", "OTHERNAME"}.Select(Function(k) GetSetting(sVersion, "Preferences", k, "")).ToArray())
                     ' The father's days now carry his new label, and the legend the new names.
                     Assert.Equal("D", anna.DisplayF1Book.get_TextRC(10, 2))
                     ' A second father cell confirms the relabel covers the whole grid, not just
                     ' one cell.
                     Assert.Equal("D", anna.DisplayF1Book.get_TextRC(8, 6))
                     Assert.Equal("Joe", anna.Label2(3).Text)
                     Assert.Equal("Mary", anna.Label2(4).Text)
                     Assert.Equal("Nana", anna.Label2(1).Text)
                 Finally
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ThirdPartySwitchedOffHandsItsDaysToTheParentChosen()
        OnUi(Sub()
                 ClearSettings()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = NewFamilyAnswers(1, New Queue(Of String)({"Anna"}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                     End Using
                     Dim anna As frmPTANNUALForm = m.MdiChildren.Cast(Of frmPTANNUALForm)().Single()
                     ' Setup: two days to the third party (G), one to the mother (M).
                     anna.DisplayF1Book.set_TextRC(10, 2, "G")
                     anna.DisplayF1Book.set_TextRC(10, 3, "G")
                     ' The mother's day is a control: turning off the third party must leave it as
                     ' M.
                     anna.DisplayF1Book.set_TextRC(10, 4, "M")
                     Using a As New DialogAnswerer(Function(f, s)
                                                       Dim l As frmLabels = f
                                                       ' Unchecking the third party while the father option
                                                       ' is chosen should hand every G day to the father,
                                                       ' label F.
                                                       l.chkUseOther.CheckState = CheckState.Unchecked
                                                       l.optReplaceDad.Checked = True
                                                       l.cmdOK.PerformClick()
                                                       Return DialogResult.None
                                                   End Function)
                         m.mnuLabels_Click(m.mnuLabels, EventArgs.Empty)
                     End Using
                     ' The global flag follows the dialog's checkbox.
                     Assert.False(ModPTC.gsUSEOTHERNAME)
                     Assert.Equal("F", anna.DisplayF1Book.get_TextRC(10, 2))
                     Assert.Equal("F", anna.DisplayF1Book.get_TextRC(10, 3))
                     Assert.Equal("M", anna.DisplayF1Book.get_TextRC(10, 4))
                     Assert.Equal("Third Party (NOT AVAILABLE)", anna.Label2(1).Text)
                 Finally
                     ' The flag is module state that outlives this test's forms, so it is put back
                     ' by hand.
                     ModPTC.gsUSEOTHERNAME = True
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub FirstRunDialogSavesWhatItsGateReads()
        OnUi(Sub()
                 ClearSettings()
                 OpenMain()
                 Try
                     ' After ClearSettings the gate must start open, or the later False would
                     ' prove nothing.
                     Assert.True(FirstRunGateOpen())
                     Using a As New DialogAnswerer(Function(f, s)
                                                       Dim ft As frmFirstTime = f
                                                       ft.txtAtrnyName.Text = "Ann Law"
                                                       ft.txtFirm.Text = "Law & Co"
                                                       ft.cmdOK.PerformClick()
                                                       Return DialogResult.None
                                                   End Function)
                         ' The default frmFirstTime instance is shown modally; the answerer fills
                         ' it and clicks OK.
                         MyProject.Forms.frmFirstTime.ShowDialog()
                         Assert.Contains("frmFirstTime", a.Seen)
                     End Using
                     ' Shown once: the next start finds the gate closed.
                     Assert.False(FirstRunGateOpen())
                     ' The Options show the attorney and firm given.
                     ModPTC.SetPTCPrefs()
                     ' The default frmOptions instance is read straight after SetPTCPrefs without
                     ' being shown.
                     Assert.Equal("Ann Law", MyProject.Forms.frmOptions.ATTORNEYNAME.Text)
                     Assert.Equal("Law & Co", MyProject.Forms.frmOptions.AttorneyFirm.Text)
                 Finally
                     ' Both default instances are dropped so later tests get fresh forms.
                     MyProject.Forms.frmOptions = Nothing
                     MyProject.Forms.frmFirstTime = Nothing
                     CloseAll()
                     ClearSettings()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ResizeAllToFitGivesEveryChildTheSameSize()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     ' One New and two Add Child calls take the three queued names in order.
                     Using a = NewFamilyAnswers(0, New Queue(Of String)({"Anna", "Ben", "Cleo"}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                     End Using
                     Assert.Equal(3, m.MdiChildren.Length)
                     m.mnuEnlargeAll_Click(m.mnuEnlargeAll, EventArgs.Empty)
                     ' DoEvents lets pending resize and layout messages run before the sizes are
                     ' read.
                     System.Windows.Forms.Application.DoEvents()
                     ' The main window less 800 twips across and 1600 down, at 15 twips a pixel:
                     ' 53.3 pixels (rounds to 53) and 106.7 pixels (rounds to 107).
                     Dim expected As New Drawing.Size(m.Width - 53, m.Height - 107)
                     ' Size compares width and height together, so a rounding slip in either fails
                     ' the check.
                     For Each c As Form In m.MdiChildren
                         Assert.Equal(expected, c.Size)
                     Next
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpTopicsOpensTheHelpFile()
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 ' The original PATH is kept so Finally can restore it.
                 Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
                 ' A new GUID in "N" form (32 hex digits, no hyphens) gives each run its own
                 ' directory.
                 Dim sDir As String = Path.Combine(Path.GetTempPath(), "pt-xdg-" & Guid.NewGuid().ToString("N"))
                 Dim sLog As String = Path.Combine(sDir, "opened.txt")
                 Try
                     Dim sHelp As String = m.HelpProvider1.HelpNamespace
                     ' The help file must exist before launching, or the later path comparison
                     ' would be meaningless.
                     Assert.True(File.Exists(sHelp), sHelp)
                     ' A stand-in xdg-open that writes down what it was asked to open.
                     Directory.CreateDirectory(sDir)
                     ' printf '%s' writes the first argument with no trailing newline, so the log
                     ' holds exactly the path passed.
                     File.WriteAllText(Path.Combine(sDir, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & sLog & """" & vbLf)
                     ' WaitForExit ensures the script is executable before the menu handler can
                     ' run it.
                     Process.Start("chmod", "+x """ & Path.Combine(sDir, "xdg-open") & """").WaitForExit()
                     ' Putting the directory first on PATH means it is found before any system
                     ' xdg-open.
                     Environment.SetEnvironmentVariable("PATH", sDir & ":" & sPath)
                     m.mnuHelpTopics_Click(m.mnuHelpTopics, EventArgs.Empty)
                     Dim sw As Stopwatch = Stopwatch.StartNew()
                     ' The launch may finish after the handler returns, so the test polls every
                     ' 100 ms for up to 10 s; if the log never appears, ReadAllText throws.
                     Do While Not File.Exists(sLog) AndAlso sw.ElapsedMilliseconds < 10000
                         Threading.Thread.Sleep(100)
                     Loop
                     ' The expected argument is the help path with backslashes turned into forward
                     ' slashes.
                     Assert.Equal(sHelp.Replace("\", "/"), File.ReadAllText(sLog))
                 Finally
                     ' PATH and the temporary directory are restored even when an assertion fails.
                     Environment.SetEnvironmentVariable("PATH", sPath)
                     If Directory.Exists(sDir) Then Directory.Delete(sDir, True)
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Theory>
    <InlineData(True, 1)>
    <InlineData(False, 0)>
    Public Sub OpenOptionNewRunsFileNewAndCancelJustCloses(ByVal bNew As Boolean, ByVal iChildren As Integer)
        OnUi(Sub()
                 Dim m As MDIForm1 = OpenMain()
                 ' The family answerer handles every dialog other than frmOpenOption, so choosing
                 ' New can run through to a named child.
                 Dim family = NewFamilyAnswer(0, New Queue(Of String)({"Anna"}))
                 Dim bClicked As Boolean = False
                 Try
                     Using a As New DialogAnswerer(Function(f, s)
                                                       If Not TypeOf f Is frmOpenOption Then Return family(f, s)
                                                       ' New opens further dialogs: clicked once, after this tick.
                                                       Dim oo As frmOpenOption = f
                                                       If bClicked Then Return DialogResult.None
                                                       bClicked = True
                                                       ' BeginInvoke queues the click to run after this
                                                       ' callback returns, once the modal dialog is up.
                                                       f.BeginInvoke(Sub() If bNew Then oo.cmdNew.PerformClick() Else oo.cmdCancel.PerformClick())
                                                       Return DialogResult.None
                                                   End Function)
                         MyProject.Forms.frmOpenOption.ShowDialog()
                         ' frmScheduleType appears only on the New path.
                         Assert.Equal(bNew, a.Seen.Contains("frmScheduleType"))
                     End Using
                     ' The dialog must end hidden both after New and after Cancel.
                     Assert.False(MyProject.Forms.frmOpenOption.Visible)
                     Assert.Equal(iChildren, m.MdiChildren.Length)
                     ' glNumChildren is a Short, so the expected count is converted to match.
                     Assert.Equal(CShort(iChildren), ModPTC.glNumChildren)
                     If bNew Then
                         Assert.Equal("Anna", m.MdiChildren(0).Text)
                         Assert.Equal(1S, ModPTC.gbScheduleType)
                     End If
                 Finally
                     ' The default instance is dropped so the next ShowDialog starts from a new
                     ' form.
                     MyProject.Forms.frmOpenOption = Nothing
                     CloseAll()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub SplashCountsDownTheSecondsGiven()
        OnUi(Sub()
                 ' The version is set first because Label2 is compared with Get_sFullVersionName.
                 ModPTC.gsVersion = ModPTC.gcPARENTINGTIME
                 Try
                     MyProject.Forms.frmSplash.Show()
                     Dim shown As New List(Of String)
                     ' The handler records every change of text on the countdown label, in order.
                     AddHandler MyProject.Forms.frmSplash.Label1.TextChanged, Sub(o, e) shown.Add(MyProject.Forms.frmSplash.Label1.Text)
                     ModPTC.TimeCountDown(1)
                     ' Distinct allows the same value to be set more than once, while still
                     ' requiring "1" before "0" and nothing else.
                     Assert.Equal({"1", "0"}, shown.Distinct())
                     Assert.Equal(ModPTC.Get_sFullVersionName(), MyProject.Forms.frmSplash.Label2.Text)
                     MyProject.Forms.frmSplash.Close()
                 Finally
                     ' Dropping the splash instance lets later tests create their own.
                     MyProject.Forms.frmSplash = Nothing
                     CloseAll()
                 End Try
             End Sub)
    End Sub

End Class
