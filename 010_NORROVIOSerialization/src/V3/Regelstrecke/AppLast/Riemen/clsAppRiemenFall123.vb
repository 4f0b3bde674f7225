' Parameter set for the Riemen load case, kept as V3 data for XML serialization. It adds its own
' values to those inherited from LastFall123 and has no behavior. It is listed among LastFall123's
' XmlInclude types, so it can be stored through that base type.
Namespace V3.Regelstrecke.AppLast.Riemen
    Public Class clsAppRiemenFall123
        Inherits LastFall123

        ''' <summary>
        ''' Distanz to Bolt Center and Drag placment
        ''' </summary>
        Public Property TW_x2 As TechnischerWert

        Public Property TW_Eta As TechnischerWert

        Public Property TW_J2 As TechnischerWert
        Public Property TW_Js As TechnischerWert

        ''' <summary>
        ''' Reibungsgewicht Mi: 1-10
        ''' </summary>
        Public Property Reibkoeffizient_mi As Double

        Public Property TW_d1 As TechnischerWert
        Public Property TW_d2 As TechnischerWert

        ''' <summary>
        ''' Spulenmoment
        ''' </summary>
        Public Property TW_J1 As TechnischerWert
        Public Property TW_Fv As TechnischerWert

        ''' <summary>
        ''' Reibkraft
        ''' </summary>
        Public Property TW_mr As TechnischerWert
        Public Property TW_ds As TechnischerWert

        Public Property TW_Tp As TechnischerWert


        Public Property TW_JL As TechnischerWert

    End Class

End Namespace
