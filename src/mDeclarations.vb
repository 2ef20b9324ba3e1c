' Shared settings that pick between reading .job files and querying the Task Scheduler service.
Imports System.IO

Module mDeclarations

    Public Const SEARCH_PATTERN_JOB = "*.job"
    Public Const TASK_FOLDER_NAME = "\Northwind Casework"
    ''' <summary>
    ''' True lists .job files from g_oTasksDirectory; False queries the scheduler service.
    ''' </summary>
    Public g_bWinXPorServer2003 As Boolean = False
    ''' <summary>
    ''' Must be set before fMain loads, because its watcher and file listing use it.
    ''' </summary>
    Public g_oTasksDirectory As DirectoryInfo = Nothing


End Module
