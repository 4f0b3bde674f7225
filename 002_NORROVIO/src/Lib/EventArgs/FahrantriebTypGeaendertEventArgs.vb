Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the travel-drive type just chosen (Application.RaiseFahrantriebTypGeaendert).
    ''' </summary>
    Public Class FahrantriebTypGeaendertEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property FahrantriebTyp As DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp

        Public Sub New(fahrantriebTyp As DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp)
            _FahrantriebTyp = fahrantriebTyp
        End Sub
    End Class
End Namespace
