' Event data for an application switch: the constructor stores the new application and the new
' Regelstrecke, and both are exposed read-only with no setters.
Namespace UI.Manager
Public Class ApplikationGewechseltEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Neither argument is checked, so Nothing is passed on to handlers as given.
    ''' </summary>
    Public Sub New(neueApplikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation, neueRegelstrecke As Controls.IRegelstrecke)
        _NeueApplikation = neueApplikation
        _NeueRegelstrecke = neueRegelstrecke
    End Sub
    Private _NeueApplikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation
    Public ReadOnly Property NeueApplikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation
        Get
            Return _NeueApplikation
        End Get
    End Property

    Private _NeueRegelstrecke As NORROVIO.UI.Controls.IRegelstrecke
    Public ReadOnly Property NeueRegelstrecke As NORROVIO.UI.Controls.IRegelstrecke
        Get
            Return _NeueRegelstrecke
        End Get
    End Property

End Class
End Namespace
