' Models the four V5 connecting-element kinds as subclasses of Verbindungselement, each holding
' its technical values as properties. Each class initialises a private _Typ field that its
' read-only Typ returns, so the kind is known without a type test; Verbindungselemente switches on
' Typ and then casts to the matching class. GetPreviousEntityType names the V4_4 class of the same
' name, whose settings an upgrade fills into the V5 object before V5 defaults are applied.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.VerbindungselementTypen

    ''' <summary>
    ''' List all the Verbindungselemente.
    ''' </summary>
    Public Class DurchgehendeWelle
        Inherits Verbindungselement
        Public Sub New()
            MyBase.New()
        End Sub

        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.DurchgehendeWelle

        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return Me._Typ
            End Get
        End Property

        ''' <summary>
        ''' Differs from MassentraegheitGesamtsystem below only by the umlaut; this one holds a
        ''' TechnischerWert, the other a MassentraegheitsRechner.GesamtSystem, and they are separate
        ''' members.
        ''' </summary>
        Public Property MassenträgheitGesamtsystem As TechnischerWert
        ''' <summary>
        ''' When an upgrade finds this value at 0, Verbindungselemente sets it to 100000.
        ''' </summary>
        Public Property Verdrehsteifigkeit As TechnischerWert
        Public Property MassentraegheitGesamtsystem As V5.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As System.Type
            ' The upgrade reads the previous settings as this V4_4 type, so it must stay the class
            ' matching this one.
            Return GetType(NORROVIO.Serialization.V4_4.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle)
        End Function

    End Class

    ''' <summary>
    ''' Zwischen Motor und Getriebe
    ''' </summary>
    Public Class Riemenstufe
        Inherits Verbindungselement
        Public Sub New()
            MyBase.New()
        End Sub

        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Riemenstufe
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return Me._Typ
            End Get
        End Property

        Public Property TeilkreisRiemenrad1 As TechnischerWert
        Public Property TeilkreisRiemenrad2 As TechnischerWert
        Public Property MassenträgheitRiemenrad1 As TechnischerWert
        Public Property MassenträgheitRiemenrad2 As TechnischerWert
        ''' <summary>
        ''' When an upgrade finds this value at 0, Verbindungselemente sets it to 1000.
        ''' </summary>
        Public Property Torsionssteifigkeit As TechnischerWert
        Public Property WellenbelastungsAuswahl As Boolean
        Public Property Wellenbelastung As TechnischerWert
        Public Property Trumkraft As TechnischerWert
        Public Property Reibmoment As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Verdrehspiel As TechnischerWert
        Public Property AxialerLastangriffspunkt As TechnischerWert

        Public Property MassentraegheitGesamtsystemJM3 As V5.MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemJM4 As V5.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_4.Regelstrecke.VerbindungselementTypen.Riemenstufe)
        End Function


    End Class

    ''' <summary>
    ''' Zwischen Getriebe und Last
    ''' </summary>
    Public Class Stirnradstufe
        Inherits Verbindungselement
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The enum has no Stirnradstufe member, so this class reports Zahnradstufe, and
        ''' Verbindungselemente casts any Zahnradstufe element to Stirnradstufe.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Zahnradstufe
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return Me._Typ
            End Get
        End Property

        Public Property TeilkreisZahnrad1 As TechnischerWert
        Public Property TeilkreisZahnrad2 As TechnischerWert
        Public Property MassenträgheitZahnrad1 As TechnischerWert
        Public Property MassenträgheitZahnrad2 As TechnischerWert
        ''' <summary>
        ''' When an upgrade finds this value at 0, Verbindungselemente sets it to 1000.
        ''' </summary>
        Public Property Torsionssteifigkeit As TechnischerWert
        Public Property SchrägungswinkelVerzahnung As TechnischerWert
        Public Property Reibmoment As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Verdrehspiel As TechnischerWert
        Public Property AxialerLastangriffspunkt As TechnischerWert

        Public Property MassentraegheitGesamtsystemJM3 As V5.MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemJM4 As V5.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_4.Regelstrecke.VerbindungselementTypen.Stirnradstufe)
        End Function


    End Class

    ''' <summary>
    ''' Zwischen zwei Arbeitsmaschinen
    ''' </summary>
    Public Class Wellenkupplung
        Inherits Verbindungselement
        Public Sub New()
            MyBase.New()
        End Sub

        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Wellenkupplung
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return Me._Typ
            End Get
        End Property

        ''' <summary>
        ''' Same umlaut and ASCII pair as in DurchgehendeWelle: a TechnischerWert beside a
        ''' GesamtSystem of almost the same name.
        ''' </summary>
        Public Property MassenträgheitGesamtsystem As TechnischerWert
        ''' <summary>
        ''' When an upgrade finds this value at 0, Verbindungselemente sets it to 1000.
        ''' </summary>
        Public Property Verdrehsteifigkeit As TechnischerWert
        Public Property Verdrehspiel As TechnischerWert
        Public Property MassentraegheitGesamtsystem As V5.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(NORROVIO.Serialization.V4_4.Regelstrecke.VerbindungselementTypen.Wellenkupplung)
        End Function

    End Class

End Namespace
