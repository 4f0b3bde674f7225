' Holds the parameters of a belt stage as a Verbindungselement subclass. The overridden Typ fixes
' its tag, and every other member is a settable TechnischerWert or flag with no validation or
' defaults, so unset properties stay Nothing and the flag stays False.
Namespace V4_1.Regelstrecke.VerbindungselementTypen
    Public Class Riemenstufe
        Inherits Verbindungselement

        ''' <summary>
        ''' This tag selects GetRiemenstufe.
        ''' </summary>
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Riemenstufe

        ''' <summary>
        ''' The properties ending in 1 and 2 hold the values for each pulley separately; nothing
        ''' here checks that both are set.
        ''' </summary>
        Public Property TeilkreisRiemenrad1 As TechnischerWert
        Public Property TeilkreisRiemenrad2 As TechnischerWert
        Public Property MassenträgheitRiemenrad1 As TechnischerWert
        Public Property MassenträgheitRiemenrad2 As TechnischerWert
        Public Property Torsionssteifigkeit As TechnischerWert
        ''' <summary>
        ''' Passed unchanged as InputFvMode. Wellenbelastung and Trumkraft are both kept regardless.
        ''' </summary>
        Public Property WellenbelastungsAuswahl As Boolean
        Public Property Wellenbelastung As TechnischerWert
        Public Property Trumkraft As TechnischerWert
        Public Property Reibmoment As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Verdrehspiel As TechnischerWert
        Public Property AxialerLastangriffspunkt As TechnischerWert

    End Class

End Namespace
