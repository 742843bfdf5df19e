Imports PT.My

''' <summary>
''' Issue 12: family files. Saving and opening each schedule kind through File > Save and File > Open,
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
                         m.mnuOpen_Click(m.mnuOpen, EventArgs.Empty)

                         Dim kids2 = m.MdiChildren.Cast(Of frmPTMainForm)().OrderBy(Function(k) CInt(k.Tag)).ToArray()
                         Assert.Equal(2, kids2.Length)
                         Assert.DoesNotContain(kids(0), kids2)
                         Assert.Equal(1S, ModPTC.gbScheduleType)
                         Assert.Equal(before, kids2.Select(Function(k) k.Text & "/" & k.Combo1.SelectedIndex & "/" & HourlyCells(k)).ToArray())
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
    Public Sub FiftyTwoWeekFamilyComesBackWithStartDateAndFortnights()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "weeks.PT8")
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 2, New Queue(Of String())({New String() {"Cy", BornYearsAgo(14)}}), New Queue(Of String)({sFile, sFile}))
                         m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
                         Dim cy As frmHrlyAnnual = m.MdiChildren.Cast(Of frmHrlyAnnual)().Single()
                         ' Fortnight 1 whole to Father (336 hours), and in fortnight 2 the first
                         ' 12 hours of the 14 days (168): 504 of 52 x 168 = 8736 hours, 5.8% -> 6%.
                         cy.DisplayF1Book.SetSelection(7, 3, 30, 16)
                         cy.ContextMenuStrip1.Items(2).PerformClick()    ' All to Father
                         cy.Command2(2).PerformClick()
                         cy.DisplayF1Book.SetSelection(7, 3, 18, 16)
                         cy.ContextMenuStrip1.Items(2).PerformClick()
                         Const SHARES As String = "Mother Avg ParentingTime = 94%   -   Father Avg ParentingTime = 6%"
                         Assert.Equal(SHARES, m.StatusBar1.Text)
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

    ' Timer1 ticks with auto-save on: a changed family is written again to its file. Off, or with
    ' a family never saved, nothing is written.
    <Theory>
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

    <Fact>
    Public Sub ImportOfTwoChildFileMakesHourlyChildren()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "family.KS8")
                 IO.File.WriteAllLines(sFile, {"""STATEDATE"",""KS09052012""", """STATEDATE"",""KS09052012""",
                                               """CHILD1NAME"",""Alex""", """CHILD1BIRTHDATE"",""" & BornYearsAgo(10) & """",
                                               """CHILD2BIRTHDATE"",""" & BornYearsAgo(14) & """", """CHILD2NAME"",""Bea"""})
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 0, New Queue(Of String()), New Queue(Of String)({sFile}))
                         m.mnuImport_Click(m.mnuImport, EventArgs.Empty)
                         Assert.DoesNotContain(a.Seen, Function(s) s.Contains("Import Failed"))
                     End Using
                     Dim kids = m.MdiChildren.Cast(Of frmPTMainForm)().OrderBy(Function(k) CInt(k.Tag)).ToArray()
                     Assert.Equal({"Alex", "Bea"}, kids.Select(Function(k) k.Text).ToArray())
                     ' 10 years: 7-12; 14 years: 13-15.
                     Assert.Equal({"7-12", "13-15"}, kids.Select(Function(k) k.Combo1.Text).ToArray())
                     Assert.Equal(2S, ModPTC.glNumChildren)
                     Assert.Equal(1S, ModPTC.gbScheduleType)
                     Assert.True(ModPTC.gbDataChanged)
                 Finally
                     CloseAll()
                     IO.Directory.Delete(sDir, True)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ImportWithNoValidChildSaysImportFailed()
        OnUi(Sub()
                 Dim sDir As String = NewFolder()
                 Dim sFile As String = IO.Path.Combine(sDir, "empty.KS8")
                 ' A child with a name but an empty birth date is no child.
                 IO.File.WriteAllLines(sFile, {"""STATEDATE"",""KS09052012""", """STATEDATE"",""KS09052012""",
                                               """CHILD1NAME"",""Alex""", """CHILD1BIRTHDATE"",""""" })
                 Dim m As MDIForm1 = OpenMain()
                 Try
                     Using a = Answers(m, 0, New Queue(Of String()), New Queue(Of String)({sFile}))
                         m.mnuImport_Click(m.mnuImport, EventArgs.Empty)
                         Assert.Contains(a.Seen, Function(s) s.StartsWith("The file " & sFile) AndAlso s.EndsWith("Import Failed"))
                     End Using
                     Assert.Empty(m.MdiChildren)
                     Assert.Equal(0S, ModPTC.glNumChildren)
                 Finally
                     CloseAll()
                     IO.Directory.Delete(sDir, True)
                 End Try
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
