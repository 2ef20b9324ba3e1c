Imports System.IO

Public Class fMain

    Private Delegate Sub DelegateRefreshTasks()

    Private WithEvents m_ofswTasksFolder As FileSystemWatcher = Nothing

    ''' <summary>
    ''' Handles the FormClosing event of the fMain control.
    ''' Disposes the folder watcher
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <seealso cref="System.Windows.Forms.FormClosingEventArgs"/> instance containing the event data.</param>
    Private Sub fMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        ' Disposing the watcher stops further events, so none are marshalled into a form that is
        ' closing.
        If Not IsNothing(m_ofswTasksFolder) Then
            m_ofswTasksFolder.Dispose()
        End If
        ' Clearing a WithEvents field also detaches its Handles subscriptions.
        m_ofswTasksFolder = Nothing
    End Sub

#Region "Management"

    ''' <summary>
    ''' Handles the Load event of the fMain control.
    ''' Setup the form default properties and create the object references 
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <seealso cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub fMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.Icon_Application_Car
        Me.Text = My.Application.Info.Title

        pbHeader.Image = My.Resources.Icon_Application_Car.ToBitmap
        lblHeader.Text = Me.Text

        ' Only Created, Deleted and Renamed of *.job files trigger a refresh; edits to an existing
        ' job do not. g_oTasksDirectory must be set before the form loads.
        m_ofswTasksFolder = New FileSystemWatcher(g_oTasksDirectory.FullName, SEARCH_PATTERN_JOB) With {.EnableRaisingEvents = True}

        ' now populate the list
        RefreshTasks()

    End Sub

#End Region

#Region "Menu and Button Manage"

    ''' <summary>
    ''' Handles the Click event of the cmdClose control (aka Exit Application).
    ''' Closes this Form
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <seealso cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdClose.Click, ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles the Click event of the cmdEdit control and the double click on the list.
    ''' Opens the Tasks folder or launches Task Scheduler snap-in.
    ''' </summary>
    Private Sub EditTasks() _
        Handles cmdEdit.Click, lvTasks.MouseDoubleClick

        Try
            ' XP/Server 2003 store tasks as .job files, so the folder is opened in the shell;
            ' later versions use the Task Scheduler snap-in.
            If g_bWinXPorServer2003 Then
                Process.Start(g_oTasksDirectory.FullName)
            Else
                Process.Start("taskschd.msc")
            End If
        Catch oEx As Exception
            ' A failure to start the folder or snap-in is reported to the user instead of ending
            ' the application.
            ErrorHandler(oEx)
        End Try

    End Sub

    ''' <summary>
    ''' Handles the Click event of the RefreshToolStripMenuItem control and the changes in the Tasks folder.
    ''' Updates the ListView.
    ''' </summary>
    Private Sub RefreshTasks() _
        Handles RefreshToolStripMenuItem.Click,
                m_ofswTasksFolder.Renamed,
                m_ofswTasksFolder.Deleted,
                m_ofswTasksFolder.Created

        Dim activeTasks As List(Of ActiveTask) = Nothing

        ' FileSystemWatcher raises its events on a thread pool thread, so the refresh is re-run on
        ' the UI thread. Invoke blocks the watcher thread until the list is rebuilt.
        If Me.InvokeRequired Then
            Me.Invoke(New DelegateRefreshTasks(AddressOf RefreshTasks))
            Return
        End If

        ' lets start from scratch
        lvTasks.Items.Clear()
        If g_bWinXPorServer2003 Then
            activeTasks = ReturnTasksFileSystem()
        Else
            activeTasks = ReturnTasksService()
        End If

        For Each at As ActiveTask In activeTasks
            lvTasks.Items.Add(at.Name)
        Next

    End Sub

#End Region

#Region "Form Manipulation"

    ''' <summary>
    ''' Handles the Click event of the cmdNew control.
    ''' Launches fCreateTask.vb
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <seealso cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        ' A form shown with ShowDialog is not disposed when it closes, so Using releases it.
        Using fct As New fCreateTask()

            If fct.ShowDialog() = DialogResult.OK Then
                ' On XP/Server 2003 the new .job file raises the watcher's Created event, which
                ' already refreshes the list.
                If Not g_bWinXPorServer2003 Then
                    RefreshTasks()
                End If
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Handles the Click event of the AboutToolStripMenuItem control.
    ''' Shows the fAbout.vb Form
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles AboutToolStripMenuItem.Click

        Using fa As New fAbout()
            fa.ShowDialog()
        End Using

    End Sub

#End Region

End Class
