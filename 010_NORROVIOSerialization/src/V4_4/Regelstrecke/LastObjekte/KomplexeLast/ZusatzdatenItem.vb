' Holds one segment's extra-data start and end values, both stored as TechnischerWert.
Namespace V4_4.Regelstrecke.LastObjekte.KomplexeLast
Public Class ZusatzdatenItem
    Inherits UpgradableEntity(Of V4_3.Regelstrecke.LastObjekte.KomplexeLast.ZusatzdatenItem)

#Region "Properties"

    Public Property Start As TechnischerWert

    Public Property Ende As TechnischerWert

#End Region

End Class
End Namespace
