' Provides a lazily created log4net logger that writes optimization diagnostics to a size-rolled
' file in the user's roaming application-data folder. The first read of Log builds the logger
' under a lock, and every later read reuses the same instance. Whether the file appender is
' attached is decided once, from the setting's value at that first read.
Imports log4net
Imports log4net.Appender
Imports log4net.Repository.Hierarchy

Namespace AMA.Common
Public Class OptimizationLog
    Private Const OptimizationLogName As String = "Optimization_Log"
    Private Shared ReadOnly log_file_path As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA\ama-diagnostic.log")
    Private Shared ReadOnly _syncRoot As Object = New Object()
    Private Shared _log As ILog = Nothing
    Public Shared ReadOnly Property Log() As ILog
        Get

            ' Double-checked locking: the outer test skips the lock once the logger exists, and
            ' the inner test stops two threads from both running Init.
            If Nothing Is _log Then
                SyncLock _syncRoot
                    If Nothing Is _log Then
                        Init()
                    End If
                End SyncLock
            End If

            Return _log

        End Get
    End Property

    Private Shared Sub Init()

        Dim hierarchy As Hierarchy = CType(LogManager.GetRepository(), Hierarchy)
        Dim mainLogger As Logger = hierarchy.LoggerFactory.CreateLogger(hierarchy, OptimizationLogName)
        mainLogger.Hierarchy = hierarchy
        Dim mainAppender As IAppender = CreateFileAppender(log_file_path)
        ' When the setting is off, the logger gets no file appender of its own. Because _log is
        ' cached, changing the setting later does not attach the appender.
        If Settings.Instance.WriteOptimizationLog Then
            mainLogger.AddAppender(mainAppender)
        End If

        mainLogger.Repository.Configured = True
        mainLogger.Level = log4net.Core.Level.Debug

        _log = New log4net.Core.LogImpl(mainLogger)


    End Sub

    Private Shared Function CreateFileAppender(ByVal path As String) As IAppender
        Dim layout As New log4net.Layout.PatternLayout()
        layout.ConversionPattern =
            "%date{yyyy-MM-dd HH:mm:ss.fff} [%-6thread] %-5level %-40class - %message%newline%exception"
        layout.ActivateOptions()

        Dim appender As New RollingFileAppender()
        appender.Name = OptimizationLogName
        appender.File = path
        appender.AppendToFile = True
        ' Rolls by size: when the file reaches 50MB it becomes a backup, and at most two backups
        ' are kept.
        appender.MaxSizeRollBackups = 2
        appender.RollingStyle = RollingFileAppender.RollingMode.Size
        appender.MaximumFileSize = "50MB"
        appender.Layout = layout
        ' MinimalLock opens the file only for each write, so other processes can read it between
        ' writes.
        appender.LockingModel = New log4net.Appender.FileAppender.MinimalLock
        appender.StaticLogFileName = True
        ' ActivateOptions must come after all the property assignments, since it is the call that
        ' applies them.
        appender.ActivateOptions()
        Return appender
    End Function

End Class
End Namespace
