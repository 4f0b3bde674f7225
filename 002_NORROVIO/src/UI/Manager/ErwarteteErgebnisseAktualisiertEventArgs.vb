' Event data carrying the list of updated expected calculation results. The list is held by
' reference, so any change made by a handler is visible to the code that raised the event.
Imports System.Collections.Generic
Imports NORROVIO.DriveControl.Entities

Namespace UI.Manager
    Public Class ErwarteteErgebnisseAktualisiertEventArgs
        Inherits EventArgs
        Public Sub New(ergebnisse As List(Of KalkulationsErgebnis))
            _Ergebnisse = ergebnisse
        End Sub
        Private _Ergebnisse As List(Of KalkulationsErgebnis)
        Public ReadOnly Property Ergebnisse() As List(Of KalkulationsErgebnis)
            Get
                Return _Ergebnisse
            End Get
        End Property

    End Class
End Namespace
