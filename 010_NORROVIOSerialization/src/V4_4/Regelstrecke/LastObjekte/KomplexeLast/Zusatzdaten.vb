' Holds one serialized extra-data channel: its per-segment start and end items plus a constant
' flag.
Namespace V4_4.Regelstrecke.LastObjekte.KomplexeLast
Public Class Zusatzdaten
    Inherits UpgradableEntity(Of V4_3.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)

#Region "Properties"

    Public Property ZusatzdatenItems As New List(Of ZusatzdatenItem)

    Public Property Konstant As Boolean

#End Region

End Class
End Namespace
