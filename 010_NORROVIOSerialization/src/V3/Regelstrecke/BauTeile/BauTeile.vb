' Groups the parts of a controlled system: the application load and the two connection elements,
' motor to gear and gear to load.
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast
Imports NORROVIO.Serialization.V3.Regelstrecke.VerbindungsElementTypen

Namespace V3.Regelstrecke.BauTeile
    Public Class BauTeile
        Public Property clsRegelstreckeElemente As clsRegelstreckeElemente
    End Class

    Public Class clsRegelstreckeElemente
        ''' <summary>
        ''' Regelstrecke.ToV4 reads this and both connection elements without null checks, so all
        ''' three must be set before conversion.
        ''' </summary>
        Public Property AppLast As AppLastBase
        Public Property VerbindungsElement_Motor_Getriebe As VerbindungsElementTypBase
        Public Property VerbindungsElement_Getriebe_Last As VerbindungsElementTypBase

    End Class

End Namespace
