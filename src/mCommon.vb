Module mCommon

    ''' <summary>
    ''' Displays the error passed as an exception and logs those details to the Event Viewer (Application)
    ''' </summary>
    ''' <param name="oEx">Current exception</param>
    ''' <param name="bShowMessage">Show message?</param>
    Public Sub ErrorHandler(ByVal oEx As System.Exception, Optional ByVal bShowMessage As Boolean = True)

        ' Traced first so the error is recorded even if the event log write fails.
        WriteDebugInfo(oEx.ToString())

        Try
            ' Writing under an unregistered event source can fail without admin rights; the
            ' failure is traced so the user still sees the message.
            EventLog.WriteEntry(My.Application.Info.Title, _
                                oEx.ToString(), _
                                EventLogEntryType.Error)
        Catch ex As Exception
            WriteDebugInfo(ex.ToString)
        End Try

        ' notify the user, unless the caller only logs the error
        If Not bShowMessage Then Return

        MsgBox(oEx.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.Title)

        ' Holding Ctrl shows the full exception with its stack trace.
        If My.Computer.Keyboard.CtrlKeyDown Then
            MsgBox(oEx.ToString(), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground _
                    , My.Application.Info.Title)
        End If

    End Sub

    ''' <summary>
    ''' Makes a string as folder format, assuming a \ on the end
    ''' </summary>
    Public Function MakeFolderFormat(ByVal sPath As String)

        ' "C:\Tasks" becomes "C:\Tasks\"; "C:\Tasks\" is returned unchanged.
        Return IIf(sPath.EndsWith("\"), sPath, sPath + "\")

    End Function


    ''' <summary>
    ''' Writes trace information for debugging to the default trace listener.
    ''' </summary>
    Public Sub WriteDebugInfo(ByVal sMessage As String)

        ' Any trace failure is ignored, since this runs inside error handling.
        Try

            Using oDefTraceListener As New DefaultTraceListener

                With oDefTraceListener
                    .WriteLine(String.Format("[T&H] {0}", sMessage))
                End With

            End Using

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns one task for each .job file of the Tasks folder (Windows XP and Server 2003).
    ''' </summary>
    Public Function ReturnTasksFileSystem() As List(Of ActiveTask)

        Dim activeTasks As New List(Of ActiveTask)

        For Each oFile As System.IO.FileInfo In g_oTasksDirectory.GetFiles(SEARCH_PATTERN_JOB)
            activeTasks.Add(New ActiveTask(oFile))
        Next

        Return activeTasks

    End Function

    ''' <summary>
    ''' Returns the tasks of the task folder from the Task Scheduler service (later Windows).
    ''' </summary>
    Public Function ReturnTasksService() As List(Of ActiveTask)

        Dim activeTasks As New List(Of ActiveTask)
        Dim oService As Object = CreateObject("Schedule.Service")
        Dim oFolder As Object = Nothing

        oService.Connect()
        Try
            oFolder = oService.GetFolder(TASK_FOLDER_NAME)
        Catch oEx As System.IO.FileNotFoundException
            ' The folder only exists once its first task has been created.
            WriteDebugInfo(oEx.Message)
            Return activeTasks
        End Try

        For Each oTask As Object In oFolder.GetTasks(0)
            activeTasks.Add(New ActiveTask(oTask))
        Next

        Return activeTasks

    End Function

End Module
