''' <summary>
''' Script generation for a scheduled run that publishes to Quality Center. Neither Quality Center
''' nor the Windows Task Scheduler is on this machine, so each member says so.
''' </summary>
Public Class GenerateScript
    Public Function CreateBatchFileToRun(ByVal sTestingTool As String, ByVal sTableType As String, ByVal sTableName As String, ByVal sQCUrl As String, ByVal sQCFolderPath As String, ByVal sQCUser As String, ByVal sQCPassword As String, ByVal sQCDomain As String, ByVal sQCProject As String) As String
        Throw New PlatformNotSupportedException("Script generation needs Quality Center, which is not available on this machine.")
    End Function
End Class

Public Class Task
    Private Const NoScheduler As String = "The Windows Task Scheduler is not available on this machine."

    Public Sub CreateTask(ByVal sMachine As String, ByVal sUserName As String, ByVal sPassword As String, ByVal sStartDate As String, ByVal sStartTime As String, ByVal sProgramPath As String, ByVal sSchedule As String, ByVal sTaskName As String)
        Throw New PlatformNotSupportedException(NoScheduler)
    End Sub

    Public Sub RunTask(ByVal sMachine As String, ByVal sUserName As String, ByVal sPassword As String, ByVal sTaskName As String)
        Throw New PlatformNotSupportedException(NoScheduler)
    End Sub

    Public Sub DeleteTask(ByVal sMachine As String, ByVal sUserName As String, ByVal sPassword As String, ByVal sTaskName As String)
        Throw New PlatformNotSupportedException(NoScheduler)
    End Sub
End Class
