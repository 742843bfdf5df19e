Imports PT.My

''' <summary>
''' Family files. Saving and opening each schedule kind through File > Save and File > Open,
''' the recent-file list, auto-save, the import of a child-support file, a file the reader can't take,
''' and the case notes written beside the family file.
''' </summary>
Public Class FamilyFileTests

    Private Const FLAGS As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ' A folder of its own for the files a test writes; deleted in Finally.
    Private Shared Function NewFolder() As String
        Dim sDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "ptfamily" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(sDir)
        Return sDir
    End Function

    ' Forgets what the jobs wrote to the settings: the recent-file list and the auto-save preferences.
    Private Shared Sub ForgetSettings()
        For Each s As String() In {New String() {"FILELIST", Nothing}, New String() {"Preferences", "AutoSave"}, New String() {"Preferences", "AutoSaveMinutes"}}
            Try
                If s(1) Is Nothing Then DeleteSetting(ModPTC.Get_sVersion(), s(0)) Else DeleteSetting(ModPTC.Get_sVersion(), s(0), s(1))
            Catch ex As ArgumentException
            End Try
        Next
        ModPTC.gbAutoSave = False
    End Sub

    ' Mono's file dialogs are a form of their own: the name goes into the dialog's file-name box and
    ' its Open/Save button is clicked, as a user does.
    Private Shared Sub ChooseFile(ByVal dlg As FileDialog, ByVal sPath As String)
        Dim cb As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", FLAGS).GetValue(dlg)
        Dim b As Button = GetType(FileDialog).GetField("openSaveButton", FLAGS).GetValue(dlg)
        cb.Text = sPath
        b.PerformClick()
    End Sub

    ' A left click on a grid cell: the control selects the cell and raises its Click event.
    Private Shared Sub ClickCell(ByVal book As AxVCF150.AxF1Book, ByVal r As Integer, ByVal c As Integer)
        book.SetSelection(r, c, r, c)
        book.SetActiveCell(r, c)
        Dim d As [Delegate] = GetType(AxVCF150.AxF1BookBase).GetField("ClickEventEvent", FLAGS).GetValue(book)
        d.DynamicInvoke(book, New AxVCF150.DF1Events_ClickEvent(r, c))
    End Sub

    ' Birth date n years (by calendar year) before today, as the add-child dialog takes it.
    Private Shared Function BornYearsAgo(ByVal n As Integer) As String
        Return "1/1/" & (Today.Year - n)
    End Function

    ' Answers the dialogs of the file jobs: the schedule kind (iKind = Option2 index), each child's
    ' name and birth date in turn, each file dialog with the next path, Yes to the questions whose
    ' text starts with sYesTo, and No (or OK) to any other message.
    Private Shared Function Answers(ByVal m As MDIForm1, ByVal iKind As Integer, ByVal children As Queue(Of String()), ByVal files As Queue(Of String), Optional ByVal sYesTo As String = Nothing) As DialogAnswerer
        Return New DialogAnswerer(Function(f, s)
                                      If TypeOf f Is frmScheduleType Then
                                          Dim st As frmScheduleType = f
                                          st.Option2(iKind).Checked = True
                                          st.Command1(0).PerformClick()
                                      ElseIf TypeOf f Is frmAddChild Then
                                          Dim ac As frmAddChild = f
                                          Dim kid As String() = children.Dequeue()
                                          ac.txtChildName.Text = kid(0)
                                          If ac.dtChildAge.Visible Then ac.dtChildAge.Text = kid(1)
                                          ac.cmdOK.PerformClick()
                                      ElseIf TypeOf f Is frmNoteModeWarning Then
                                          CType(f, frmNoteModeWarning).cmdOK.PerformClick()
                                      ElseIf f.Text = "Save As" Or f.Text = "Open" Then
                                          If files.Count = 0 Then Return DialogResult.Cancel
                                          ChooseFile(If(f.Text = "Open", CType(m.CommonDialog1Open, FileDialog), m.CommonDialog1Save), files.Dequeue())
                                      ElseIf sYesTo IsNot Nothing AndAlso s.StartsWith(sYesTo) Then
                                          Return DialogResult.Yes
                                      Else
                                          Return DialogResult.No
                                      End If
                                      Return DialogResult.None
                                  End Function)
    End Function

    ' Every cell of the 2-week grid (rows 7-30, columns 3-16) of both the display and the data book.
    Private Shared Function HourlyCells(ByVal child As frmPTMainForm) As String
        Dim sb As New Text.StringBuilder
        For r As Integer = 7 To 30
            For c As Integer = 3 To 16
                sb.Append(child.DisplayF1Book.TextRC(r, c)).Append(child.F1Book1.TextSRC(child.F1Book1.Sheet, r, c)).Append("|")
            Next
        Next
        Return sb.ToString()
    End Function

    ' Label, exchange time and note of every day of an overnight child, as SavePTCFile reads them.
    Private Shared Function OvernightDays(ByVal child As frmPTANNUALForm) As String
        Dim labels(12, 31) As String
        Dim notes(12, 31) As ModPTC.ChildNoteArray
        OVModule.GetOVChildDataArray(child.F1Book1, labels, notes)
        Dim sb As New Text.StringBuilder
        For mo As Integer = 1 To 12
            For d As Integer = 1 To 31
                sb.Append(mo & "/" & d & "=" & labels(mo, d) & "," & notes(mo, d).TransferTime & "," & notes(mo, d).NoteText & "|")
            Next
        Next
        Return sb.ToString()
    End Function

    ' The 26 fortnights of a 52-week child, from sheet 1 where SavePTCFile reads them.
    Private Shared Function FortnightCells(ByVal child As frmHrlyAnnual) As String
        Dim sb As New Text.StringBuilder
        For f As Short = 1 To 26
            Dim iTop As Integer = ModPTC.GetHAArrayUpperLeftCell(f)
            For r As Integer = 0 To 23
                For c As Integer = 2 To 15
                    sb.Append(child.F1Book1.TextSRC(1, iTop + r, c)).Append("|")
                Next
            Next
        Next
        Return sb.ToString()
    End Function

    <Fact>
    Public Sub TwoWeekHourlyFamilyComesBackFromFileOpen()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "hourly.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 ' The third-party name as the program starts with it: the 2-week kind sets none.
                 ModPTC.gsOTHERNAME = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(30)
                 Try
                     Using a = Answers(m, 0, New Queue(Of String())({New String() {"Anna", BornYearsAgo(10)}, New String() {"Ben", BornYearsAgo(2)}}), New Queue(Of String)({sFile, sFile}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                         Dim kids = m.MdiChildren.Cast(Of frmPTMainForm)().OrderBy(Function(k) CInt(k.Tag)).ToArray()
                         ' Anna: the first 8 hours of all 14 days to Father (Mother 224 of 336 hours);
                         ' Ben: the first 8 hours of the first 7 days (Mother 280 of 336). (2/3 + 5/6) / 2 = 75%.
                         For r As Integer = 7 To 14
                             For c As Integer = 3 To 16
                                 kids(0).DisplayF1Book.TextRC(r, c) = "F"
                                 If c <= 9 Then kids(1).DisplayF1Book.TextRC(r, c) = "F"
                             Next
                         Next
                         Const SHARES As String = "Mother Avg ParentingTime = 75%   -   Father Avg ParentingTime = 25%"
                         Assert.Equal(SHARES, m.StatusBar1.Text)
                         Dim before = kids.Select(Function(k) k.Text & "/" & k.Combo1.SelectedIndex & "/" & HourlyCells(k)).ToArray()
                         Assert.Equal({2, 0}, kids.Select(Function(k) k.Combo1.SelectedIndex).ToArray())

                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                         Assert.True(IO.File.Exists(sFile))
                         Assert.False(ModPTC.gbDataChanged)
                         ' The shares handed on to the child-support calculator.
                         Assert.Equal({"""AVGPERCENTMOM"",""75""", """AVGPERCENTDAD"","" 25"""}, IO.File.ReadAllLines(sFile).Where(Function(l) l.StartsWith("""AVGPERCENT")))
                         m.mnuOpen_Click(m.mnuOpen, EventArgs.Empty)

                         Dim kids2 = m.MdiChildren.Cast(Of frmPTMainForm)().OrderBy(Function(k) CInt(k.Tag)).ToArray()
                         Assert.Equal(2, kids2.Length)
                         Assert.DoesNotContain(kids(0), kids2)
                         Assert.Equal(1S, ModPTC.gbScheduleType)
                         Assert.Equal(before, kids2.Select(Function(k) k.Text & "/" & k.Combo1.SelectedIndex & "/" & HourlyCells(k)).ToArray())
                         Assert.Equal(SHARES, m.StatusBar1.Text)
                         Assert.Contains(sFile, m.Text)
                         ' Saved once its folder is gone: the save says so and the family stays unsaved.
                         IO.Directory.Delete(sDir, True)
                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                         Assert.Contains(a.Seen, Function(s) s.StartsWith("Unable to save " & sFile))
                         Assert.True(ModPTC.gbDataChanged)
                         IO.Directory.CreateDirectory(sDir)
                     End Using
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub OvernightFamilyComesBackWithLabelsTimesAndNotes()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "overnight.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 1, New Queue(Of String())({New String() {"Cara"}, New String() {"Dan"}}), New Queue(Of String)({sFile, sFile}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                         Dim kids = m.MdiChildren.Cast(Of frmPTANNUALForm)().OrderBy(Function(k) CInt(k.Tag)).ToArray()
                         ' Cara: the first quarter (the three months shown, up to six weeks each) to
                         ' Mother from the right-click menu.
                         kids(0).Activate()
                         kids(0).DisplayF1Book.SetSelection(7, 2, 20, 24)
                         kids(0).ContextMenuStrip1.Items(1).PerformClick()    ' All to Mom
                         ' Dan, in January's second week (day numbers in row 9, labels in row 10): Monday
                         ' clicked once (Father to Mother), Tuesday twice (to Third Party), and in Note
                         ' Mode an exchange time and a note on Wednesday.
                         kids(1).Activate()
                         Dim days = {3, 4, 5}.Select(Function(c) CInt(kids(1).F1Book1.TextSRC(2, 9, c))).ToArray()
                         ClickCell(kids(1).DisplayF1Book, 10, 3)
                         ClickCell(kids(1).DisplayF1Book, 10, 4)
                         ClickCell(kids(1).DisplayF1Book, 10, 4)
                         kids(1).ckNoteMode.CheckState = CheckState.Checked
                         ClickCell(kids(1).DisplayF1Book, 10, 5)
                         kids(1).gtdTransferTime.Text = "3:00 PM"
                         kids(1).txtNote.Text = "Exchange at school"
                         kids(1).cmdSaveNote.PerformClick()
                         kids(1).ckNoteMode.CheckState = CheckState.Unchecked

                         Dim sYear As String = OVModule.getCurrentYear()
                         Dim labels(12, 31) As String
                         Dim notes(12, 31) As ModPTC.ChildNoteArray
                         OVModule.GetOVChildDataArray(kids(1).F1Book1, labels, notes)
                         Assert.Equal({"M", "G", "F"}, days.Select(Function(d) labels(1, d)).ToArray())
                         Assert.Equal("Exchange at school", notes(1, days(2)).NoteText)
                         Assert.True(IsDate(notes(1, days(2)).TransferTime))
                         ' Of the 2 x n nights of the year: Mother has q (Cara's first quarter) + 1,
                         ' Third Party 1, Father the rest. For 2026: 91 / 730 = 12%, 638 / 730 = 87%, 1%.
                         Dim n As Integer = DateDiff(DateInterval.Day, DateSerial(CInt(sYear), 1, 1), DateSerial(CInt(sYear) + 1, 1, 1))
                         Dim q As Integer = DateDiff(DateInterval.Day, DateSerial(CInt(sYear), 1, 1), DateSerial(CInt(sYear), 4, 1))
                         Dim iMom As Integer = Math.Round((q + 1) / (2 * n) * 100)
                         Dim iDad As Integer = Math.Round((2 * n - q - 2) / (2 * n) * 100)
                         Dim sShares As String = "Mother Avg ParentingTime = " & iMom & "%   -   Father Avg ParentingTime = " & iDad & "%   -   Third Party Avg ParentingTime = " & (100 - iMom - iDad) & "%"
                         Assert.Equal(sShares, m.StatusBar1.Text)
                         Dim before = kids.Select(Function(k) k.Text & "/" & OvernightDays(k)).ToArray()

                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                         Assert.True(IO.File.Exists(sFile))
                         m.mnuOpen_Click(m.mnuOpen, EventArgs.Empty)

                         Dim kids2 = m.MdiChildren.Cast(Of frmPTANNUALForm)().OrderBy(Function(k) CInt(k.Tag)).ToArray()
                         Assert.Equal(2, kids2.Length)
                         Assert.DoesNotContain(kids(0), kids2)
                         Assert.Equal(2S, ModPTC.gbScheduleType)
                         Assert.Equal(sYear, OVModule.getCurrentYear())
                         Assert.Equal(before, kids2.Select(Function(k) k.Text & "/" & OvernightDays(k)).ToArray())
                         Assert.Equal(sShares, m.StatusBar1.Text)
                         Assert.Contains(sFile, m.Text)
                     End Using
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub FiftyTwoWeekFamilyComesBackWithStartDateAndFortnights()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "weeks.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 2, New Queue(Of String())({New String() {"Cy", BornYearsAgo(14)}}), New Queue(Of String)({sFile, sFile}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         Dim cy As frmHrlyAnnual = m.MdiChildren.Cast(Of frmHrlyAnnual)().Single()
                         ' Fortnight 1 (weeks 1-2) whole to Father: 336 of 52 x 168 = 8736 hours, 3.8% -> 4%.
                         ' The other 25 fortnights stay Mother's, so a fortnight read back into the
                         ' wrong place shows.
                         cy.DisplayF1Book.SetSelection(7, 3, 30, 16)
                         cy.ContextMenuStrip1.Items(2).PerformClick()    ' All to Father
                         Const SHARES As String = "Mother Avg ParentingTime = 96%   -   Father Avg ParentingTime = 4%"
                         Assert.Equal(SHARES, m.StatusBar1.Text)
                         Assert.Equal("F", cy.F1Book1.TextSRC(1, ModPTC.GetHAArrayUpperLeftCell(1S) + 23, 15))
                         Assert.Equal("M", cy.F1Book1.TextSRC(1, ModPTC.GetHAArrayUpperLeftCell(2S), 2))
                         Dim before As String = cy.Text & "/" & cy.Combo1.SelectedIndex & "/" & cy.sftmStDate.TextDisplay & "/" & FortnightCells(cy)
                         Assert.Equal(3, cy.Combo1.SelectedIndex)

                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                         Assert.True(IO.File.Exists(sFile))
                         m.mnuOpen_Click(m.mnuOpen, EventArgs.Empty)

                         Dim cy2 As frmHrlyAnnual = m.MdiChildren.Cast(Of frmHrlyAnnual)().Single()
                         Assert.NotSame(cy, cy2)
                         Assert.Equal(3S, ModPTC.gbScheduleType)
                         Assert.Equal(before, cy2.Text & "/" & cy2.Combo1.SelectedIndex & "/" & cy2.sftmStDate.TextDisplay & "/" & FortnightCells(cy2))
                         Assert.Equal(SHARES, m.StatusBar1.Text)
                         Assert.Contains(sFile, m.Text)
                     End Using
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub RecentFilesListBothSavesAndReopenTheOlder()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFirst As String = IO.Path.Combine(sDir, "first.PT8")
                 Dim sSecond As String = IO.Path.Combine(sDir, "second.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 Dim sVer As String = ModPTC.Get_sVersion()
                 Dim anna As frmPTMainForm
                 Try
                     ForgetSettings()
                     Using a = Answers(m, 0, New Queue(Of String())({New String() {"Anna", BornYearsAgo(10)}}), New Queue(Of String)({sFirst, sSecond}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         anna = m.MdiChildren.Single()
                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                         ' The second file holds one hour to Father; the first has none.
                         anna.DisplayF1Book.TextRC(7, 3) = "F"
                         m.mnuSaveAs_Click(m.mnuSaveAs, EventArgs.Empty)

                         Assert.Equal(sSecond, GetSetting(sVer, "FILELIST", "File1"))
                         Assert.Equal(sFirst, GetSetting(sVer, "FILELIST", "File2"))
                         Assert.Equal(sSecond, GetSetting(sVer, "FILELIST", "Currentfile"))
                         Assert.Equal("&1 " & sSecond, m.mnuFile1(1).Text)
                         Assert.Equal("&2 " & sFirst, m.mnuFile1(2).Text)
                         Assert.True(m.mnuFile1(1).Available)
                         Assert.True(m.mnuFile1(2).Available)
                         Assert.False(m.mnuFile1(3).Available)
                         ' A Save As cancelled leaves the change unsaved.
                         ModPTC.gbDataChanged = True
                         m.mnuSaveAs_Click(m.mnuSaveAs, EventArgs.Empty)
                         Assert.True(ModPTC.gbDataChanged)

                         m.mnuFile1(2).PerformClick()
                     End Using
                     Dim anna2 As frmPTMainForm = m.MdiChildren.Single()
                     Assert.NotSame(anna, anna2)
                     Assert.Equal("Anna", anna2.Text)
                     Assert.Equal("M", anna2.DisplayF1Book.TextRC(7, 3))
                     Assert.Equal(sFirst, GetSetting(sVer, "FILELIST", "Currentfile"))
                     Assert.Equal(sFirst, GetSetting(sVer, "FILELIST", "File1"))
                     Assert.Equal(sSecond, GetSetting(sVer, "FILELIST", "File2"))
                     Assert.Contains(sFirst, m.Text)
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    ' Sub Main opens a family file named on the command line through OpenPTfile, before any
    ' family is made. The file is written by hand: Anna, whose first 8 hours of the 14 days are
    ' Father's (Mother 224 of 336 hours, 67%).
    <Fact>
    Public Sub FamilyFileNamedOnTheCommandLineOpensAtStart()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "start.PT8")
                 Dim cells = From r In Enumerable.Range(0, 24) From c In Enumerable.Range(0, 14) Select """CHILD1""," & r & "," & c & If(r < 8, ",""F""", ",""M""")
                 IO.File.WriteAllLines(sFile, {"""VERSION"",""1.0.0""", """SCHEDULETYPE"",1", """MOTHERLABEL"",""M""", """FATHERLABEL"",""F""",
                                               """MOTHERNAME"",""Mother""", """FATHERNAME"",""Father""", """CHILD1NAME"",""Anna""", """CHILD1AGE"",2"}.Concat(cells))
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     ForgetSettings()
                     Using a = Answers(m, 0, New Queue(Of String()), New Queue(Of String))
                         ModPTC.OpenPTfile(sFile)
                         Assert.Empty(a.Seen)
                     End Using
                     Dim anna As frmPTMainForm = m.MdiChildren.Single()
                     Assert.Equal("Anna", anna.Text)
                     Assert.Equal("7-12", anna.Combo1.Text)
                     Assert.Equal({"F", "M"}, {anna.DisplayF1Book.TextRC(14, 16), anna.DisplayF1Book.TextRC(15, 3)})
                     Assert.Equal("Mother Avg ParentingTime = 67%   -   Father Avg ParentingTime = 33%", m.StatusBar1.Text)
                     Assert.Equal(sFile, GetSetting(ModPTC.Get_sVersion(), "FILELIST", "Currentfile"))
                     Assert.Contains(sFile, m.Text)
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    ' Timer1 ticks with auto-save on: a changed family is written again to its file. Off, or with
    ' a family never saved, nothing is written.
    <Theory>
    <InlineData("1", True, True)>
    <InlineData("0", True, False)>
    <InlineData("1", False, False)>
    Public Sub AutoSaveRewritesAChangedFamily(ByVal sAutoSave As String, ByVal bSavedBefore As Boolean, ByVal bWritten As Boolean)
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "auto.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 Dim sVer As String = ModPTC.Get_sVersion()
                 Try
                     Using a = Answers(m, 0, New Queue(Of String())({New String() {"Anna", BornYearsAgo(10)}}), New Queue(Of String)({sFile}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         If bSavedBefore Then m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                     End Using
                     Dim anna As frmPTMainForm = m.MdiChildren.Single()
                     SaveSetting(sVer, "Preferences", "AutoSave", sAutoSave)
                     SaveSetting(sVer, "Preferences", "AutoSaveMinutes", "0")
                     ModPTC.SetGlobalAutoSaveVars(sVer)
                     Assert.Equal(sAutoSave = "1", m.Timer1.Enabled)

                     ClickCell(anna.DisplayF1Book, 7, 3)
                     Assert.Equal("F", anna.F1Book1.TextSRC(anna.F1Book1.Sheet, 7, 3))
                     Assert.True(ModPTC.gbDataChanged)
                     If IO.File.Exists(sFile) Then IO.File.Delete(sFile)
                     GetType(Timer).GetMethod("OnTick", FLAGS).Invoke(m.Timer1, {EventArgs.Empty})

                     Assert.Equal(bWritten, IO.File.Exists(sFile))
                     Assert.Equal(Not bWritten, ModPTC.gbDataChanged)
                     If bWritten Then Assert.Contains("""CHILD1"",0,0,""F""", IO.File.ReadAllLines(sFile))
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    ' A child-support file of two children, as the calculator writes it.
    Private Shared Function TwoChildKS8(ByVal sDir As String) As String
        Dim sFile As String = IO.Path.Combine(sDir, "family.KS8")
        IO.File.WriteAllLines(sFile, {"""STATEDATE"",""KS09052012""", """STATEDATE"",""KS09052012""",
                                      """CHILD1NAME"",""Alex""", """CHILD1BIRTHDATE"",""" & BornYearsAgo(10) & """",
                                      """CHILD2BIRTHDATE"",""" & BornYearsAgo(14) & """", """CHILD2NAME"",""Bea"""})
        Return sFile
    End Function

    <Fact>
    Public Sub ImportOfTwoChildFileMakesHourlyChildren()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = TwoChildKS8(sDir)
                 Dim sSaved As String = IO.Path.Combine(sDir, "imported.PT8")
                 Dim sLast As String = IO.Path.Combine(sDir, "last.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 ' The labels and names as the program starts, before any family: blank; the last
                 ' session's family file still recorded.
                 ModPTC.gsMOMLABEL.Value = "" : ModPTC.gsDADLABEL.Value = "" : ModPTC.gsMOMNAME.Value = "" : ModPTC.gsDADNAME.Value = ""
                 IO.File.WriteAllText(sLast, "last")
                 SaveSetting(ModPTC.Get_sVersion(), "FILELIST", "Currentfile", sLast)
                 Try
                     Using a = Answers(m, 0, New Queue(Of String()), New Queue(Of String)({sFile, sSaved}))
                         m.mnuImport_Click(m.mnuImport, EventArgs.Empty)
                         Assert.DoesNotContain(a.Seen, Function(s) s.Contains("Import Failed"))
                         Dim kids = m.MdiChildren.Cast(Of frmPTMainForm)().OrderBy(Function(k) CInt(k.Tag)).ToArray()
                         Assert.Equal({"Alex", "Bea"}, kids.Select(Function(k) k.Text).ToArray())
                         ' 10 years: 7-12; 14 years: 13-15.
                         Assert.Equal({"7-12", "13-15"}, kids.Select(Function(k) k.Combo1.Text).ToArray())
                         Assert.Equal(2S, ModPTC.glNumChildren)
                         Assert.Equal(1S, ModPTC.gbScheduleType)
                         Assert.True(ModPTC.gbDataChanged)
                         ' Alex's first 8 hours of the 14 days to Father.
                         For r As Integer = 7 To 14
                             For c As Integer = 3 To 16
                                 kids(0).DisplayF1Book.TextRC(r, c) = "F"
                             Next
                         Next
                         ' A new family: Save asks for a name.
                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                     End Using
                     Assert.Equal("last", IO.File.ReadAllText(sLast))
                     ' Saved with the 2-week labels and the father's share the status bar shows.
                     Dim lines = IO.File.ReadAllLines(sSaved)
                     Assert.Contains("""MOTHERLABEL"",""M""", lines)
                     Assert.Contains("""FATHERLABEL"",""F""", lines)
                     Dim sDad As String = lines.Single(Function(l) l.StartsWith("""AVGPERCENTDAD""")).Split(""""c)(3).Trim()
                     Assert.EndsWith("Father Avg ParentingTime = " & sDad & "%", m.StatusBar1.Text)
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    ' File > Import with a saved, unchanged family open: the family closes and the import is a new
    ' family, whose Save asks for a file name and leaves the earlier file as it was.
    <Fact>
    Public Sub ImportAfterASaveIsANewFamily()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = TwoChildKS8(sDir)
                 Dim sOld As String = IO.Path.Combine(sDir, "saved.PT8")
                 Dim sNew As String = IO.Path.Combine(sDir, "imported.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 0, New Queue(Of String())({New String() {"Anna", BornYearsAgo(10)}, New String() {"Ben", BornYearsAgo(2)}}), New Queue(Of String)({sOld, sFile, sNew}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                         Dim saved As Byte() = IO.File.ReadAllBytes(sOld)
                         m.mnuImport_Click(m.mnuImport, EventArgs.Empty)
                         Assert.Equal({"Alex", "Bea"}, m.MdiChildren.Select(Function(k) k.Text).OrderBy(Function(t) t).ToArray())
                         m.mnuSave_Click(m.mnuSave, EventArgs.Empty)
                         Assert.True(IO.File.Exists(sNew))
                         Assert.Equal(saved, IO.File.ReadAllBytes(sOld))
                         ' Import again, cancelled in the file dialog: the family closes, nothing is imported.
                         m.mnuImport_Click(m.mnuImport, EventArgs.Empty)
                         Assert.Empty(m.MdiChildren)
                     End Using
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    ' File > Import of a file whose one child, Alex, was born sBirth; check gets the main window, the
    ' messages seen and the file's path.
    Private Shared Sub ImportAlex(ByVal sBirth As String, ByVal check As Action(Of MDIForm1, List(Of String), String))
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "alex.KS8")
                 IO.File.WriteAllLines(sFile, {"""STATEDATE"",""KS09052012""", """STATEDATE"",""KS09052012""",
                                               """CHILD1NAME"",""Alex""", """CHILD1BIRTHDATE"",""" & sBirth & """"})
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 0, New Queue(Of String()), New Queue(Of String)({sFile}))
                         m.mnuImport_Click(m.mnuImport, EventArgs.Empty)
                         check(m, a.Seen, sFile)
                     End Using
                 Finally
                     CloseAll()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    ' A child with a name but an empty birth date is no child.
    <Fact>
    Public Sub ImportWithNoValidChildSaysImportFailed()
        ImportAlex("", Sub(m, seen, sFile)
                           Assert.Contains(seen, Function(s) s.StartsWith("The file " & sFile) AndAlso s.EndsWith("Import Failed"))
                           Assert.Empty(m.MdiChildren)
                           Assert.Equal(0S, ModPTC.glNumChildren)
                       End Sub)
    End Sub

    ' A child imported before its 19th birthday (a day before) is taken; on the birthday it is over 18.
    <Theory>
    <InlineData(1, True)>
    <InlineData(0, False)>
    Public Sub ImportTakesAChildUntilItsNineteenthBirthday(ByVal iDaysBefore As Integer, ByVal bTaken As Boolean)
        Dim dBorn As Date = Today.AddYears(-19).AddDays(iDaysBefore)
        ImportAlex(dBorn.Month & "/" & dBorn.Day & "/" & dBorn.Year, Sub(m, seen, sFile)
                                                                         Assert.Equal(Not bTaken, seen.Any(Function(s) s.StartsWith("The child named Alex is over the age of 18.")))
                                                                         Assert.Equal(If(bTaken, 1, 0), m.MdiChildren.Length)
                                                                     End Sub)
    End Sub

    ' A file File > Open can't take (an older layout without a schedule type, or a record whose
    ' numbers aren't numbers) opens no child, loads the default labels and says so.
    <Theory>
    <InlineData("""NUMCHILDREN"",1|""CHILD1NAME"",""Old""|""CHILD1"",0,0,""F""")>
    <InlineData("""SCHEDULETYPE"",1|""CHILD1NAME"",""Odd""|""CHILD1"",""x"",0,""F""")>
    Public Sub FileTheReaderCantTakeLoadsDefaults(ByVal sRecords As String)
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "old.PT8")
                 IO.File.WriteAllLines(sFile, {"""VERSION"",""1.0.0"""}.Concat(sRecords.Split("|"c)))
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     ForgetSettings()
                     ModPTC.gsMOMLABEL.Value = "X"
                     ModPTC.gsDADLABEL.Value = "Y"
                     Using a = Answers(m, 0, New Queue(Of String()), New Queue(Of String)({sFile}))
                         m.mnuOpen_Click(m.mnuOpen, EventArgs.Empty)
                         Assert.Contains("Because the file wasn't opened the values displayed are DEFAULT values only.", a.Seen)
                     End Using
                     Assert.Empty(m.MdiChildren)
                     Assert.Equal(0S, ModPTC.glNumChildren)
                     Assert.Equal("M", ModPTC.gsMOMLABEL.Value)
                     Assert.Equal("F", ModPTC.gsDADLABEL.Value)
                     Assert.Equal("", GetSetting(ModPTC.Get_sVersion(), "FILELIST", "Currentfile", ""))
                     Assert.DoesNotContain(sFile, m.Text)
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    ' View > Case Notes on a family never saved: saved first (Save As), then the notes file is
    ' written beside it, one line per child, and handed to the system to open.
    <Fact>
    Public Sub CaseNotesSaveTheFamilyAndWriteTheNotesBesideIt()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "smith.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 0, New Queue(Of String())({New String() {"Anna", BornYearsAgo(10)}, New String() {"Ben", BornYearsAgo(2)}}), New Queue(Of String)({sFile}), "Current data must be saved first")
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
                         m.mnuCaseNotes_Click(m.mnuCaseNotes, EventArgs.Empty)
                         Assert.Contains(a.Seen, Function(s) s.StartsWith("Current data must be saved first"))
                     End Using
                     Assert.True(IO.File.Exists(sFile))
                     Dim sNotes As String = IO.Path.Combine(sDir, "smith.TXT")
                     Assert.True(IO.File.Exists(sNotes))
                     Dim lines As String() = IO.File.ReadAllLines(sNotes)
                     Assert.Equal("ParentingTime® - Case notes", lines(0))
                     Assert.Contains(" * Child 1 : Anna - age bracket : 7-12", lines)
                     Assert.Contains(" * Child 2 : Ben - age bracket : 0-3", lines)
                 Finally
                     CloseAll()
                     ForgetSettings()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub
End Class
