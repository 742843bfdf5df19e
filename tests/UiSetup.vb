Imports System.Threading
Imports PT.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: every test runs on one UI thread, behind the licence gate, from the state Sub Main
''' reaches after a passed check (install type set, the main window configured and shown).
''' </summary>
Friend Module UiSetup
    Private mThread As Thread
    Private mWork As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private mDataCleared As Boolean

    ' Runs the action on the test UI thread and rethrows what it threw.
    Public Sub OnUi(ByVal work As Action)
        If mThread Is Nothing Then
            mThread = New Thread(AddressOf UiLoop)
            mThread.SetApartmentState(ApartmentState.STA)
            mThread.IsBackground = True
            mThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim(False)
        mWork.Add(Sub()
                      Try
                          work()
                      Catch ex As Exception
                          failure = ex
                      Finally
                          done.Set()
                      End Try
                  End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub UiLoop()
        For Each a As Action In mWork.GetConsumingEnumerable()
            a()
        Next
    End Sub

    ''' <summary>What Sub Main does after chkInstallCert passed, for a licensed (or given) install type.</summary>
    Public Function OpenMain(Optional ByVal installType As String = "STANDALONE") As MDIForm1
        ModPTC.gsVersion = ModPTC.gcPARENTINGTIME
        ' The children's workbooks are copied from the templates only when missing: start from fresh copies.
        Dim sData As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Alvotra")
        If Not mDataCleared AndAlso IO.Directory.Exists(sData) Then IO.Directory.Delete(sData, True)
        mDataCleared = True
        ModPTC.gsInstallType = installType
        Dim frmMDI As MDIForm1 = MyProject.Forms.MDIForm1
        frmMDI.StatusBar1.Tag = 0
        ModPTC.SetEvaluationVersion(installType = ModPTC.cEVALUATIONINSTALL)
        frmMDI.Show()
        frmMDI.HelpProvider1.HelpNamespace = EVTADOREgSettings.GetAppPath() & ModPTC.Get_sVersion() & "w.chm"
        ModPTC.SetEngRegSetting()
        System.Windows.Forms.Application.DoEvents()
        Return frmMDI
    End Function

    ''' <summary>Closes every child window and the main window, and forgets the family.</summary>
    Public Sub CloseAll()
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        MyProject.Forms.MDIForm1 = Nothing
        ' What the closed windows leave to the finalizer is freed now, while nothing paints:
        ' libgdiplus under Mono is not safe from the finalizer thread while the UI thread draws.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ModPTC.glNumChildren = 0
        ModPTC.gbDataChanged = False
        ModPTC.gbCANCEL = False
        ModPTC.gbScheduleType = 0
        ModPTC.gbChild1Exist = False : ModPTC.gbChild2Exist = False : ModPTC.gbChild3Exist = False
        ModPTC.gbChild4Exist = False : ModPTC.gbChild5Exist = False : ModPTC.gbChild6Exist = False
    End Sub

    ''' <summary>
    ''' Answers File > New and Children > Add a Child: the schedule kind (frmScheduleType's Option2
    ''' index: 0 2-week hourly, 1 overnight, 2 52-week hourly) and each child's name in turn, born
    ''' 1/2/2015; any other message OK.
    ''' </summary>
    Friend Function NewFamilyAnswers(ByVal iKind As Integer, ByVal names As Queue(Of String)) As DialogAnswerer
        Return New DialogAnswerer(NewFamilyAnswer(iKind, names))
    End Function

    ''' <summary>The answer NewFamilyAnswers gives, for an answerer that also answers other dialogs.</summary>
    Friend Function NewFamilyAnswer(ByVal iKind As Integer, ByVal names As Queue(Of String)) As Func(Of Form, String, DialogResult)
        Return Function(f, s)
                   If TypeOf f Is frmScheduleType Then
                       Dim st As frmScheduleType = f
                       st.Option2(iKind).Checked = True
                       st.Command1(0).PerformClick()
                   ElseIf TypeOf f Is frmAddChild Then
                       Dim ac As frmAddChild = f
                       ac.txtChildName.Text = If(names.Count > 0, names.Dequeue(), "")
                       ac.dtChildAge.Text = "1/2/2015"
                       ac.cmdOK.PerformClick()
                   Else
                       Return DialogResult.OK
                   End If
                   Return DialogResult.None
               End Function
    End Function

    ''' <summary>
    ''' File > New of the kind (as NewFamilyAnswers) with the first child, then Children > Add a Child
    ''' for each further name; returns their windows in that order.
    ''' </summary>
    Friend Function NewFamily(ByVal m As MDIForm1, ByVal iKind As Integer, ByVal ParamArray names() As String) As Form()
        Using a = NewFamilyAnswers(iKind, New Queue(Of String)(names))
            m.mnuNew_Click(m.mnuNew, EventArgs.Empty)
            For i As Integer = 1 To names.Length - 1
                m.mnuAddChild_Click(m.mnuAddChild, EventArgs.Empty)
            Next
        End Using
        Return names.Select(Function(s) m.MdiChildren.Single(Function(c) c.Text = s)).ToArray()
    End Function

    ''' <summary>Removes the program's saved settings, so a test starts as a first run.</summary>
    Public Sub ClearSettings()
        Try
            DeleteSetting(ModPTC.Get_sVersion())
        Catch ex As ArgumentException
        End Try
    End Sub
End Module

''' <summary>
''' Answers the modal dialogs a job opens while it runs: a message box is read into Seen (its text)
''' and closed with the answer given for it; another modal form is handed to the answer, which
''' clicks its buttons itself and returns DialogResult.None.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly mAnswer As Func(Of Form, String, DialogResult)
    Private WithEvents mTimer As New System.Windows.Forms.Timer With {.Interval = 100}

    Public Sub New(ByVal answer As Func(Of Form, String, DialogResult))
        mAnswer = answer
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim sText As String = f.GetType().Name
            Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If fld IsNot Nothing Then sText = CStr(fld.GetValue(f))
            Seen.Add(sText)
            Dim result As DialogResult = mAnswer(f, sText)
            If result <> DialogResult.None Then f.DialogResult = result
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class
