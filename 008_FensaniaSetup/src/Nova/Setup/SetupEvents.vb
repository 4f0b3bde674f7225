Namespace Global.Nova.Setup.Events
''' <summary>
''' Reports a step of an install or uninstall: the task, the file just handled and the percent done (0 to 100).
''' </summary>
Public Class SetupProgressEventArgs
    Inherits EventArgs

    Private ReadOnly mTask As SetupTask
    Private ReadOnly mFileSource As IO.FileInfo
    Private ReadOnly mPercent As Integer

    Public Sub New(ByVal pTask As SetupTask, ByVal pFileSource As IO.FileInfo, ByVal pintPercent As Integer)
        mTask = pTask
        mFileSource = pFileSource
        mPercent = pintPercent
    End Sub

    Public ReadOnly Property Task() As SetupTask
        Get
            Return mTask
        End Get
    End Property

    Public ReadOnly Property FileSource() As IO.FileInfo
        Get
            Return mFileSource
        End Get
    End Property

    Public ReadOnly Property Percent() As Integer
        Get
            Return mPercent
        End Get
    End Property
End Class

''' <summary>
''' Hands a failed file operation to the handler: Retry repeats it, Cancel stops the whole run, neither
''' skips the file.
''' </summary>
Public Class SetupExceptionEventArgs
    Inherits EventArgs

    Private ReadOnly mException As Exception

    Public Sub New(ByVal pException As Exception)
        mException = pException
    End Sub

    Public ReadOnly Property Exception() As Exception
        Get
            Return mException
        End Get
    End Property

    Public Property Cancel() As Boolean
    Public Property Retry() As Boolean
End Class
End Namespace
