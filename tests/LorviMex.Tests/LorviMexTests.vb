''' <summary>
''' Drives fMain and its dialogs under Xvfb, with WinDir and the Tasks folder in a temporary folder.
''' </summary>
<TestFixture>
Public Class LorviMexTests

    ''' <summary>
    ''' Each test gets its own random folder under the temp path, and WinDir points at it, so
    ''' TaskService.Connect reads tasks from its System32\Tasks and TearDown removes everything at
    ''' once.
    ''' </summary>
    Private m_sRoot As String
    ''' <summary>
    ''' Holds every timer WhenShown starts, so TearDown can dispose any whose form never showed and
    ''' keep it from ticking into a later test.
    ''' </summary>
    Private ReadOnly m_oTimers As New List(Of Timer)

    <SetUp>
    Public Sub SetUp()
        m_sRoot = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("WinDir", m_sRoot)
        ' The Tasks folder of the XP path sits at m_sRoot\Tasks, apart from System32\Tasks, so
        ' files made for one path never show up in the other.
        g_oTasksDirectory = Directory.CreateDirectory(Path.Combine(m_sRoot, "Tasks"))
        ' Tests start on the later-Windows path; the XP tests set the flag themselves.
        g_bWinXPorServer2003 = False
    End Sub

    <TearDown>
    Public Sub TearDown()
        m_oTimers.ForEach(Sub(t) t.Dispose())
        ' ToList copies OpenForms first, because closing a form removes it from that collection
        ' while the loop walks it.
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            oForm.Close()
        Next
        Directory.Delete(m_sRoot, True)
    End Sub

    Private Sub AddServiceTask(ByVal sName As String)
        ' TrimStart drops a leading backslash from TASK_FOLDER_NAME, so Path.Combine does not
        ' treat the name as rooted and discard m_sRoot.
        Dim sFolder As String = Path.Combine(m_sRoot, "System32", "Tasks", TASK_FOLDER_NAME.TrimStart("\"c))
        Directory.CreateDirectory(sFolder)
        ' RegisteredTask looks for Task/Settings/Enabled; this bare Task element in the task
        ' namespace has none, so the task counts as enabled (State 3).
        File.WriteAllText(Path.Combine(sFolder, sName), "<Task xmlns=""http://schemas.microsoft.com/windows/2004/02/mit/task""/>")
    End Sub

    Private Shared Function ShowMain() As fMain
        Dim oMain As New fMain()
        oMain.Show()
        Return oMain
    End Function

    Private Shared Function Listed(ByVal oMain As fMain) As String()
        Return oMain.lvTasks.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' Pumps messages until the condition holds, for ten seconds at most.
    ''' </summary>
    Private Shared Function WaitFor(ByVal fCondition As Func(Of Boolean)) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(10)
        ' The condition is tested before the deadline; DoEvents lets the form handle queued
        ' messages between the 50 ms sleeps.
        Do Until fCondition() OrElse Now > dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' A last check, so a condition met just at the deadline still returns True.
        Return fCondition()
    End Function

    ''' <summary>
    ''' Runs the action once a form of that type shows; a UI timer also ticks inside ShowDialog.
    ''' </summary>
    Private Sub WhenShown(ByVal sTypeName As String, ByVal oAction As Action(Of Form))
        ' A Windows Forms timer ticks on the UI thread, so the action can touch controls directly.
        Dim oTimer As New Timer With {.Interval = 100}
        m_oTimers.Add(oTimer)
        AddHandler oTimer.Tick, Sub()
                                    ' The match is by type name, so forms whose types are not
                                    ' referenced here, such as MessageBoxForm, can still be found;
                                    ' only visible forms count.
                                    Dim oForm As Form = Application.OpenForms.Cast(Of Form) _
                                        .FirstOrDefault(Function(f) f.GetType().Name = sTypeName AndAlso f.Visible)
                                    If oForm IsNot Nothing Then
                                        ' The timer is disposed before the action runs, so a modal
                                        ' loop started by the action cannot tick it again and
                                        ' repeat the action.
                                        oTimer.Dispose()
                                        oAction(oForm)
                                    End If
                                End Sub
        oTimer.Start()
    End Sub

    ''' <summary>
    ''' Closes the message box that ErrorHandler shows; the function tells whether one showed.
    ''' </summary>
    Private Function CloseMessageBoxes() As Func(Of Boolean)
        ' Both lambdas share this variable; the returned function reads it after the test has
        ' acted.
        Dim bShown As Boolean = False
        WhenShown("MessageBoxForm", Sub(f)
                                        bShown = True
                                        f.Close()
                                    End Sub)
        Return Function() bShown
    End Function

    ''' <summary>
    ''' Clicks New, fills the dialog and clicks OK; a dialog that stays open is cancelled.
    ''' </summary>
    Private Function NewTask(ByVal oMain As fMain, ByVal sName As String) As DialogResult
        ' Stays at its default, DialogResult.None, if the dialog never shows.
        Dim eResult As DialogResult
        WhenShown("fCreateTask", Sub(f)
                                     Dim fct As fCreateTask = f
                                     fct.txtName.Text = sName
                                     fct.txtProgram.Text = "/bin/true"
                                     fct.cmdOK.PerformClick()
                                     ' cmdOK_Click leaves the dialog open when schtasks fails, so
                                     ' the result is read right after the click.
                                     eResult = fct.DialogResult
                                     ' Cancel ends the modal loop, so the cmdNew click below can
                                     ' return.
                                     If eResult <> DialogResult.OK Then fct.cmdCancel.PerformClick()
                                 End Sub)
        ' The click blocks inside ShowDialog while the timer fills the dialog, so eResult is set
        ' by the time it returns.
        oMain.cmdNew.PerformClick()
        Return eResult
    End Function

    <Test>
    Public Sub Start_ListsTheTasksOfTheServiceFolder()
        AddServiceTask("Backup")
        AddServiceTask("Cleanup")
        Dim asListed As String() = Nothing
        WhenShown("fMain", Sub(f)
                               asListed = Listed(f)
                               f.Close()
                           End Sub)
        ' Run returns only after fMain closes, which the handler above does once it has read the
        ' list.
        Call New Global.LorviMex.My.MyApplication().Run(New String() {})
        ' AreEqual checks the order too; TaskFolder.GetTasks sorts by file name.
        CollectionAssert.AreEqual({"Backup", "Cleanup"}, asListed)
    End Sub

    <Test>
    Public Sub Refresh_ShowsATaskAddedSinceTheLoad()
        ' Before the first task the service has no such folder: the list is empty.
        Dim oMain As fMain = ShowMain()
        Assert.IsEmpty(Listed(oMain))
        AddServiceTask("Backup")
        oMain.RefreshToolStripMenuItem.PerformClick()
        CollectionAssert.AreEqual({"Backup"}, Listed(oMain))
    End Sub

    <Test>
    Public Sub ListXP_ShowsJobFilesAndFollowsTheFolder()
        g_bWinXPorServer2003 = True
        For Each sFile As String In {"Backup.job", "Cleanup.job", "notes.txt"}
            File.WriteAllText(Path.Combine(g_oTasksDirectory.FullName, sFile), "")
        Next
        Dim oMain As fMain = ShowMain()
        ' AreEquivalent ignores the order; notes.txt has no .job extension and must not be listed.
        CollectionAssert.AreEquivalent({"Backup", "Cleanup"}, Listed(oMain))
        File.WriteAllText(Path.Combine(g_oTasksDirectory.FullName, "Nightly.job"), "")
        ' No Refresh click here, so the list has to follow the folder by itself while messages are
        ' pumped.
        Assert.IsTrue(WaitFor(Function() Listed(oMain).Contains("Nightly")))
        File.Delete(Path.Combine(g_oTasksDirectory.FullName, "Backup.job"))
        Assert.IsTrue(WaitFor(Function() Not Listed(oMain).Contains("Backup")))
    End Sub

    <Test>
    Public Sub New_CreatesATaskThatTheListShows()
        Dim oMain As fMain = ShowMain()
        Assert.AreEqual(DialogResult.OK, NewTask(oMain, "Nightly"))
        CollectionAssert.AreEqual({"Nightly"}, Listed(oMain))
    End Sub

    <Test>
    Public Sub NewXP_TheJobFileRefreshesTheList()
        g_bWinXPorServer2003 = True
        Dim oMain As fMain = ShowMain()
        Assert.AreEqual(DialogResult.OK, NewTask(oMain, "Nightly"))
        ' On the XP path the name gets no folder prefix, so the job file lands straight in the
        ' Tasks folder.
        Assert.IsTrue(File.Exists(Path.Combine(g_oTasksDirectory.FullName, "Nightly.job")))
        Assert.IsTrue(WaitFor(Function() Listed(oMain).Contains("Nightly")))
    End Sub

    <Test>
    Public Sub New_WithAnEmptyName_ShowsTheErrorAndWritesNoTask()
        Dim oMain As fMain = ShowMain()
        Dim fErrorShown As Func(Of Boolean) = CloseMessageBoxes()
        ' With no name, schtasks fails and ErrorHandler shows a message box, which
        ' CloseMessageBoxes closes before the dialog is cancelled.
        Assert.AreNotEqual(DialogResult.OK, NewTask(oMain, ""))
        Assert.IsTrue(fErrorShown())
        ' With no System32 folder at all, no task was written anywhere under the service root.
        Assert.IsFalse(Directory.Exists(Path.Combine(m_sRoot, "System32")))
        Assert.IsEmpty(Listed(oMain))
    End Sub

    <Test>
    Public Sub Edit_StartsTheSnapInWithoutAnError()
        Dim oMain As fMain = ShowMain()
        Dim fErrorShown As Func(Of Boolean) = CloseMessageBoxes()
        oMain.cmdEdit.PerformClick()
        Assert.IsFalse(fErrorShown())
    End Sub

    <Test>
    Public Sub About_ShowsTheTitle_AndCloseOrExitCloseTheMainForm()
        Dim oMain As fMain = ShowMain()
        Dim sTitle As String = Nothing
        WhenShown("fAbout", Sub(f)
                                sTitle = CType(f, fAbout).lblTitle.Text
                                CType(f, fAbout).cmdOK.PerformClick()
                            End Sub)
        oMain.AboutToolStripMenuItem.PerformClick()
        Assert.AreEqual("LorviMex", sTitle)
        oMain.cmdClose.PerformClick()
        ' A form shown with Show is disposed when it closes, so IsDisposed shows whether the
        ' button closed it.
        Assert.IsTrue(oMain.IsDisposed)
        oMain = ShowMain()
        oMain.ExitToolStripMenuItem.PerformClick()
        Assert.IsTrue(oMain.IsDisposed)
    End Sub

    <Test>
    Public Sub MakeFolderFormat_AddsOneTrailingBackslash()
        Assert.AreEqual("C:\Tasks\", MakeFolderFormat("C:\Tasks"))
        ' A path that already ends in a backslash gets no second one.
        Assert.AreEqual("C:\Tasks\", MakeFolderFormat("C:\Tasks\"))
    End Sub

End Class
