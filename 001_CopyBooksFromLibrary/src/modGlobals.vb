Option Strict On
Option Explicit On

Module modGlobals

    ''' <summary>
    ''' The old library's two eBook folders, and the new install folder they are copied into, as
    ''' the installer passes them on the command line. A source folder that doesn't exist is skipped.
    ''' </summary>
    Public g_sSourceFolderA As String = ""
    Public g_sSourceFolderB As String = ""
    Public g_sInstallFolder As String = ""

    ''' <summary>
    ''' 1 = success; LogError sets any other value.
    ''' </summary>
    Public m_iReturn As Integer = 1

    ''' <summary>
    ''' The log in the user's temp folder, which always exists.
    ''' </summary>
    Public m_sLogFileName As String = Path.Combine(Path.GetTempPath(), "CopyBooksFromLibrary.log")
    Private m_swLog As StreamWriter = Nothing

    ''' <summary>
    ''' Marks the run as failed and writes one line to the log. The first call of a run creates
    ''' the log afresh.
    ''' </summary>
    Public Sub LogError(ByVal sSection As String, ByVal sMessage As String)
        m_iReturn = 0
        If m_swLog Is Nothing Then
            m_swLog = New StreamWriter(m_sLogFileName, False)
        End If
        m_swLog.WriteLine(Now.ToString() & "  " & sSection & ": " & sMessage)
        m_swLog.Flush()
    End Sub

    ''' <summary>
    ''' Closes the log so that the viewer can read it.
    ''' </summary>
    Public Sub CloseLog()
        If m_swLog IsNot Nothing Then
            m_swLog.Close()
            m_swLog = Nothing
        End If
    End Sub

End Module
