' Holds the stored parameters of a spur gear stage connection element for model version 4.2: pitch
' circles and inertias of both gears, torsional stiffness, helix angle, friction torque,
' efficiency, backlash, axial load point and two inertia calculator results. Its layout matches
' the belt stage, with the helix angle taking the place of the shaft load flag, shaft load and
' strand force. All properties are plain get/set over private fields with no checks. The type is
' fixed and read-only, and GetPreviousEntityType points to the V4_1 class of the same name.
Imports NORROVIO.Serialization.V4_2.MassentraegheitsRechner

Namespace V4_2.Regelstrecke.VerbindungselementTypen
    Public Class Stirnradstufe
        Inherits Verbindungselement

        ''' <summary>
        ''' The class is named Stirnradstufe but reports VerbindungselementTyp.Zahnradstufe; this
        ''' initializer is the only place the value is set, so every instance reports Zahnradstufe.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Zahnradstufe
        Private _TeilkreisZahnrad1 As TechnischerWert
        Private _TeilkreisZahnrad2 As TechnischerWert
        Private _MassenträgheitZahnrad1 As TechnischerWert
        Private _MassenträgheitZahnrad2 As TechnischerWert
        Private _Torsionssteifigkeit As TechnischerWert
        ''' <summary>
        ''' The only field not shared with Riemenstufe; stored as given, with no range or unit check
        ''' on the angle.
        ''' </summary>
        Private _SchrägungswinkelVerzahnung As TechnischerWert
        Private _Reibmoment As TechnischerWert
        Private _Wirkungsgrad As TechnischerWert
        Private _Verdrehspiel As TechnischerWert
        Private _AxialerLastangriffspunkt As TechnischerWert
        ''' <summary>
        ''' Inertia calculator results for JM3 and JM4, typed GesamtSystem rather than
        ''' TechnischerWert and left unset until a caller assigns them.
        ''' </summary>
        Private _MassentraegheitGesamtsystemJM3 As GesamtSystem
        Private _MassentraegheitGesamtsystemJM4 As GesamtSystem


        ''' <summary>
        ''' Read-only override backed by the initialized _Typ field, so the element type cannot be
        ''' reassigned.
        ''' </summary>
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

        ''' <summary>
        ''' Pitch circles and inertias come in pairs for gear 1 and gear 2; no ratio between the two
        ''' is computed here.
        ''' </summary>
        Public Property TeilkreisZahnrad1 As TechnischerWert
            Get
                Return _TeilkreisZahnrad1
            End Get
            Set(value As TechnischerWert)
                _TeilkreisZahnrad1 = value
            End Set
        End Property

        Public Property TeilkreisZahnrad2 As TechnischerWert
            Get
                Return _TeilkreisZahnrad2
            End Get
            Set(value As TechnischerWert)
                _TeilkreisZahnrad2 = value
            End Set
        End Property

        Public Property MassenträgheitZahnrad1 As TechnischerWert
            Get
                Return _MassenträgheitZahnrad1
            End Get
            Set(value As TechnischerWert)
                _MassenträgheitZahnrad1 = value
            End Set
        End Property

        Public Property MassenträgheitZahnrad2 As TechnischerWert
            Get
                Return _MassenträgheitZahnrad2
            End Get
            Set(value As TechnischerWert)
                _MassenträgheitZahnrad2 = value
            End Set
        End Property

        Public Property Torsionssteifigkeit As TechnischerWert
            Get
                Return _Torsionssteifigkeit
            End Get
            Set(value As TechnischerWert)
                _Torsionssteifigkeit = value
            End Set
        End Property

        Public Property SchrägungswinkelVerzahnung As TechnischerWert
            Get
                Return _SchrägungswinkelVerzahnung
            End Get
            Set(value As TechnischerWert)
                _SchrägungswinkelVerzahnung = value
            End Set
        End Property

        Public Property Reibmoment As TechnischerWert
            Get
                Return _Reibmoment
            End Get
            Set(value As TechnischerWert)
                _Reibmoment = value
            End Set
        End Property

        Public Property Wirkungsgrad As TechnischerWert
            Get
                Return _Wirkungsgrad
            End Get
            Set(value As TechnischerWert)
                _Wirkungsgrad = value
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

        Public Property AxialerLastangriffspunkt As TechnischerWert
            Get
                Return _AxialerLastangriffspunkt
            End Get
            Set(value As TechnischerWert)
                _AxialerLastangriffspunkt = value
            End Set
        End Property

        Public Property MassentraegheitGesamtsystemJM3 As GesamtSystem
            Get
                Return _MassentraegheitGesamtsystemJM3
            End Get
            Set(value As GesamtSystem)
                _MassentraegheitGesamtsystemJM3 = value
            End Set
        End Property

        Public Property MassentraegheitGesamtsystemJM4 As GesamtSystem
            Get
                Return _MassentraegheitGesamtsystemJM4
            End Get
            Set(value As GesamtSystem)
                _MassentraegheitGesamtsystemJM4 = value
            End Set
        End Property

        ''' <summary>
        ''' Names the V4_1 Stirnradstufe as the previous entity type; if that class is renamed or
        ''' moved, this reference has to follow.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type

            Return GetType(Serialization.V4_1.Regelstrecke.VerbindungselementTypen.Stirnradstufe)
        End Function

    End Class

End Namespace
