' Event data carrying one flag, whether a motor-trace file import was carried out; it is False
' until set.
Namespace UI.Manager.Applikation
Public Class ApplicationsManagerValueChangedEventArgs
    Inherits EventArgs

    Private _MotorTraceDateiImportDurchgefuehrt As Boolean

    Public Property MotorTraceDateiImportDurchgefuehrt As Boolean
        Get
            Return _MotorTraceDateiImportDurchgefuehrt
        End Get
        Set(value As Boolean)
            _MotorTraceDateiImportDurchgefuehrt = value
        End Set
    End Property
End Class
End Namespace
