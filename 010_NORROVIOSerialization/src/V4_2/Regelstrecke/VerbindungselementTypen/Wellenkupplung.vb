' Holds the stored parameters of a shaft coupling connection element for model version 4.2: a
' total inertia value, torsional stiffness, backlash and an inertia calculator result. Properties
' are plain get/set over private fields. The type is fixed to Wellenkupplung, and
' GetPreviousEntityType points to the V4_1 class of the same name.
Imports NORROVIO.Serialization.V4_2.MassentraegheitsRechner

Namespace V4_2.Regelstrecke.VerbindungselementTypen

    Public Class Wellenkupplung
        Inherits Verbindungselement

        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Wellenkupplung
        Private _MassenträgheitGesamtsystem As TechnischerWert
        Private _Verdrehsteifigkeit As TechnischerWert
        Private _Verdrehspiel As TechnischerWert
        ''' <summary>
        ''' Differs from _MassenträgheitGesamtsystem only in spelling (ae instead of ä) and holds a
        ''' GesamtSystem rather than a TechnischerWert; the two are separate fields with separate
        ''' properties, so picking the wrong spelling binds to the wrong type.
        ''' </summary>
        Private _MassentraegheitGesamtsystem As GesamtSystem


        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

        Public Property MassenträgheitGesamtsystem As TechnischerWert
            Get
                Return _MassenträgheitGesamtsystem
            End Get
            Set(value As TechnischerWert)
                _MassenträgheitGesamtsystem = value
            End Set
        End Property

        Public Property Verdrehsteifigkeit As TechnischerWert
            Get
                Return _Verdrehsteifigkeit
            End Get
            Set(value As TechnischerWert)
                _Verdrehsteifigkeit = value
            End Set
        End Property

        Public Property Verdrehspiel As TechnischerWert
            Get
                Return _Verdrehspiel
            End Get
            Set(value As TechnischerWert)
                _Verdrehspiel = value
            End Set
        End Property


        Public Property MassentraegheitGesamtsystem As GesamtSystem
            Get
                Return _MassentraegheitGesamtsystem
            End Get
            Set(value As GesamtSystem)
                _MassentraegheitGesamtsystem = value
            End Set
        End Property


        Public Overrides Function GetPreviousEntityType() As Type

            Return GetType(Serialization.V4_1.Regelstrecke.VerbindungselementTypen.Wellenkupplung)
        End Function
    End Class

End Namespace
