''' <summary>
''' Copies the fields of a task object read from a scheduling service into a fixed snapshot, or
''' builds a placeholder entry from a file. The values are read once, at construction, so later
''' changes to the source object are not reflected. Read-only properties expose the copies.
''' </summary>
Public Class ActiveTask

    Private m_oDefinition As Object
    Private m_sEnabled As String
    Private m_sLastRunTime As String
    Private m_sLastTaskResult As String
    Private m_sName As String
    Private m_sNextRunTime As String
    Private m_sNumberOfMissedRuns As String

    Private m_sPath As String
    ''' <summary>
    ''' Holds the raw integer state from the service, which the State property converts back to the
    ''' enum.
    ''' </summary>
    Private m_iState As Integer
    Private m_sXML As String

    Public Enum ActiveTaskState
        Unknown = 0
        Disabled = 1
        Queued = 2
        Ready = 3
        Running = 4
    End Enum

    ''' <summary>
    ''' Members are read late-bound, so a source object lacking any of them fails here at runtime
    ''' rather than when the property is later used.
    ''' </summary>
    Public Sub New(ByVal oTaskFromService As Object)

        If IsNothing(oTaskFromService) = True Then
            Throw New InvalidOperationException("Task object is nothing")
        Else
            With oTaskFromService
                m_oDefinition = .Definition
                m_sEnabled = .Enabled
                m_sLastRunTime = .LastRunTime
                m_sLastTaskResult = .LastTaskResult
                m_sName = .Name
                m_sNextRunTime = .NextRunTime
                m_sNumberOfMissedRuns = .NumberOfMissedRuns
                m_sPath = .Path
                m_iState = .State
                m_sXML = .XML
            End With
        End If

    End Sub

    Public Sub New(ByVal oFile As System.IO.FileInfo)

        If IsNothing(oFile) = True Then
            Throw New InvalidOperationException("File object is nothing")
        Else
            m_oDefinition = Nothing
            m_sEnabled = String.Empty
            m_sLastRunTime = String.Empty
            m_sLastTaskResult = String.Empty
            ' Replace removes every occurrence of the extension text, not only the trailing one:
            ' "a.xml.xml" gives "a", while "backup.xml" gives "backup".
            m_sName = oFile.Name.Replace(oFile.Extension, "")
            m_sNextRunTime = String.Empty
            m_sNumberOfMissedRuns = String.Empty
            m_sPath = String.Empty
            ' A file-built entry has no service data, so its state is Unknown (0) and every string
            ' field is empty.
            m_iState = ActiveTaskState.Unknown
            m_sXML = String.Empty
        End If

    End Sub

    Public ReadOnly Property Enabled() As Object
        Get
            Return m_sEnabled
        End Get
    End Property

    Public ReadOnly Property LastRunTime() As Object
        Get
            Return m_sLastRunTime
        End Get
    End Property

    Public ReadOnly Property LastTaskResult() As Object
        Get
            Return m_sLastTaskResult
        End Get
    End Property

    Public ReadOnly Property Name() As Object
        Get
            Return m_sName
        End Get
    End Property

    Public ReadOnly Property NextRunTime() As Object
        Get
            Return m_sNextRunTime
        End Get
    End Property

    Public ReadOnly Property NumberOfMissedRuns() As Object
        Get
            Return m_sNumberOfMissedRuns
        End Get
    End Property

    Public ReadOnly Property Path() As Object
        Get
            Return m_sPath
        End Get
    End Property

    ''' <summary>
    ''' A stored integer outside 0 to 4 comes back as an unnamed enum value, not as Unknown.
    ''' </summary>
    Public ReadOnly Property State() As ActiveTaskState
        Get
            Return m_iState
        End Get
    End Property

    Public ReadOnly Property XML() As Object
        Get
            Return m_sXML
        End Get
    End Property

End Class
