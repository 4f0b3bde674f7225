Namespace [Lib].EventArgs
    ''' <summary>
    ''' Tells whether the motor-trace import mode is now on.
    ''' </summary>
    Public Class MotorTraceModusEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property MotorTraceImportModusAktiv As Boolean

        Public Sub New(motorTraceImportModusAktiv As Boolean)
            _MotorTraceImportModusAktiv = motorTraceImportModusAktiv
        End Sub
    End Class
End Namespace
