Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the special output shaft just calculated (MainForm's special output shaft button).
    ''' </summary>
    Public Class SonderwelleBerechnetEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property SonderAbtriebswelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle

        Public Sub New(sonderAbtriebswelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle)
            _SonderAbtriebswelle = sonderAbtriebswelle
        End Sub
    End Class
End Namespace
