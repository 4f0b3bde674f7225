' Event data carrying the changed IRegelstrecke, passed in the constructor and read-only
' afterwards.
Imports NORROVIO.UI.Controls

Namespace UI
Public Class RegelstreckeGeaendertEventArgs
    Inherits EventArgs

    Public Sub New(regelstrecke As IRegelstrecke)
        Me.Regelstrecke = regelstrecke
    End Sub

    Public ReadOnly Property Regelstrecke As IRegelstrecke
End Class
End Namespace
