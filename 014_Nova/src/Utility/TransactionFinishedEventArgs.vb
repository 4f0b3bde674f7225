' Passes the way a transaction finished to event handlers; the finish type is fixed in the
' constructor and exposed read-only.
Namespace Utility
    Public Class TransactionFinishedEventArgs
        Inherits EventArgs

        Private _FinishType As TransactionFinishedType

        Public Sub New(finishType As TransactionFinishedType)
            _FinishType = finishType
        End Sub

        Public ReadOnly Property FinishType As TransactionFinishedType
            Get
                Return _FinishType
            End Get
        End Property
    End Class
End Namespace
