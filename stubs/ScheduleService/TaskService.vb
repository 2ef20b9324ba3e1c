' STAND-IN for the Windows Task Scheduler service (the COM class "Schedule.Service"), which this
' machine does not have. CreateObject("Schedule.Service") finds it by its ProgId once this DLL
' sits beside LorviMex.exe. Like Windows it keeps the task \Folder\Name as the file
' %WinDir%\System32\Tasks\Folder\Name, holding the task's XML; it runs no task.

<System.Runtime.InteropServices.ProgId("Schedule.Service")>
Public Class TaskService

    Private m_sRoot As String

    Public Sub Connect()
        m_sRoot = Path.Combine(Environment.GetEnvironmentVariable("WinDir"), "System32", "Tasks")
    End Sub

    ''' <summary>
    ''' Fails for a folder that has no directory, as the service does.
    ''' </summary>
    Public Function GetFolder(ByVal sPath As String) As TaskFolder
        Dim sDirectory As String = Path.Combine(m_sRoot, sPath.Trim("\"c).Replace("\"c, Path.DirectorySeparatorChar))
        If Not Directory.Exists(sDirectory) Then
            Throw New FileNotFoundException("The system cannot find the file specified.", sPath)
        End If
        Return New TaskFolder(sDirectory, sPath)
    End Function

End Class

Public Class TaskFolder

    Private ReadOnly m_sDirectory As String
    Private ReadOnly m_sPath As String

    Friend Sub New(ByVal sDirectory As String, ByVal sPath As String)
        m_sDirectory = sDirectory
        m_sPath = sPath
    End Sub

    Public Function GetTasks(ByVal iFlags As Integer) As List(Of RegisteredTask)
        Return Directory.GetFiles(m_sDirectory).OrderBy(Function(f) f) _
            .Select(Function(f) New RegisteredTask(f, m_sPath.TrimEnd("\"c) & "\" & Path.GetFileName(f))).ToList()
    End Function

End Class

Public Class RegisteredTask

    ' SCHED_S_TASK_HAS_NOT_RUN: no task here ever runs.
    Public ReadOnly LastTaskResult As Integer = &H41303
    Public ReadOnly LastRunTime As Date = Nothing
    Public ReadOnly NextRunTime As Date = Nothing
    Public ReadOnly NumberOfMissedRuns As Integer = 0
    Public ReadOnly Name As String
    Public ReadOnly Path As String
    Public ReadOnly XML As String
    Public ReadOnly Definition As New XmlDocument
    Public ReadOnly Enabled As Boolean
    ' TASK_STATE_READY (3), or TASK_STATE_DISABLED (1).
    Public ReadOnly State As Integer

    Friend Sub New(ByVal sFile As String, ByVal sPath As String)
        Name = IO.Path.GetFileName(sFile)
        Path = sPath
        XML = File.ReadAllText(sFile)
        Definition.LoadXml(XML)
        Dim oNames As New XmlNamespaceManager(Definition.NameTable)
        oNames.AddNamespace("t", Definition.DocumentElement.NamespaceURI)
        Dim oEnabled As XmlNode = Definition.SelectSingleNode("/t:Task/t:Settings/t:Enabled", oNames)
        Enabled = oEnabled Is Nothing OrElse XmlConvert.ToBoolean(oEnabled.InnerText)
        State = If(Enabled, 3, 1)
    End Sub

End Class
