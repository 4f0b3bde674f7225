' Serialized spur-gear stage with ten technical values. GetStirnradstufe converts each one into a
' field of the DriveControl Zahnradstufe.
Namespace V4_1.Regelstrecke.VerbindungselementTypen
    Public Class Stirnradstufe
        Inherits Verbindungselement

        ''' <summary>
        ''' Reports Zahnradstufe rather than a member named after this class; ToDriveControl relies
        ''' on this value.
        ''' </summary>
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Zahnradstufe

        Public Property TeilkreisZahnrad1 As TechnischerWert
        Public Property TeilkreisZahnrad2 As TechnischerWert
        Public Property MassenträgheitZahnrad1 As TechnischerWert
        Public Property MassenträgheitZahnrad2 As TechnischerWert
        Public Property Torsionssteifigkeit As TechnischerWert
        Public Property SchrägungswinkelVerzahnung As TechnischerWert
        Public Property Reibmoment As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Verdrehspiel As TechnischerWert
        Public Property AxialerLastangriffspunkt As TechnischerWert

    End Class

End Namespace
