Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the load case chosen with the load-input toggle buttons.
    ''' </summary>
    Public Class LasteingabeGeändertEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property Lasteingabe As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

        Public Sub New(lasteingabe As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
            _Lasteingabe = lasteingabe
        End Sub
    End Class
End Namespace
