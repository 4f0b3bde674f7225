' Four serializable connection-element classes. Each derives from Verbindungselement and reports a
' fixed VerbindungselementTyp through its overridden read-only Typ property. That property returns
' a private field which is initialised to the matching enum value when the object is created.
' Apart from that tag, the classes hold only data: TechnischerWert properties and, in Riemenstufe,
' one Boolean. None of them contains logic of its own.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports PELNOVAN.Tools

Namespace V4.Regelstrecke.VerbindungselementTypen
    Public Class DurchgehendeWelle
        Inherits Verbindungselement

        ''' <summary>
        ''' The tag comes from a field initialiser, so every instance reports DurchgehendeWelle from
        ''' construction on, and nothing in the class can change it.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.DurchgehendeWelle
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property Verdrehsteifigkeit As TechnischerWert
    End Class

    Public Class Riemenstufe
        Inherits Verbindungselement

        ''' <summary>
        ''' Riemenstufe fixes its tag the same way, so the value Typ returns always matches the
        ''' concrete class.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Riemenstufe
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

        Public Property TeilkreisRiemenrad1 As TechnischerWert

        Public Property TeilkreisRiemenrad2 As TechnischerWert

        Public Property MassenträgheitRiemenrad1 As TechnischerWert

        Public Property MassenträgheitRiemenrad2 As TechnischerWert

        Public Property Torsionssteifigkeit As TechnischerWert

        ''' <summary>
        ''' This is the only non-TechnischerWert property in these classes, and it defaults to False
        ''' when it is not set.
        ''' </summary>
        Public Property WellenbelastungsAuswahl As Boolean

        Public Property Wellenbelastung As TechnischerWert

        Public Property Trumkraft As TechnischerWert

        Public Property Reibmoment As TechnischerWert

        Public Property Wirkungsgrad As TechnischerWert

        Public Property Verdrehspiel As TechnischerWert

        Public Property AxialerLastangriffspunkt As TechnischerWert
    End Class

    Public Class Stirnradstufe
        Inherits Verbindungselement

        ''' <summary>
        ''' Stirnradstufe reports VerbindungselementTyp.Zahnradstufe, so any code that switches on
        ''' Typ meets this class under that enum name.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Zahnradstufe
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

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

    Public Class Wellenkupplung
        Inherits Verbindungselement

        ''' <summary>
        ''' Wellenkupplung has the same inertia and stiffness pair as DurchgehendeWelle, plus
        ''' Verdrehspiel, but carries its own distinct tag.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Wellenkupplung
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property Verdrehsteifigkeit As TechnischerWert
        Public Property Verdrehspiel As TechnischerWert

    End Class

End Namespace
