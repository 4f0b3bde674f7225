' Carries one Einstellung value as event data, which is set by the constructor and can only be
' read afterwards.
Namespace UI.Einstellungen
    Public Class EinstellungenGeaendertEventArgs
        Inherits System.EventArgs

        Private _Einstellung As Einstellung

        Public Sub New(einstellungWert As Einstellung)
            _Einstellung = einstellungWert
        End Sub

        ''' <summary>
        ''' Handlers can read this value but cannot replace it.
        ''' </summary>
        Public ReadOnly Property Einstellung As Einstellung
            Get
                Return _Einstellung
            End Get
        End Property
    End Class

End Namespace
