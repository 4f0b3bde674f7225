' Holds the stored parameters of a belt stage connection element for model version 4.2: pitch
' circles and inertias of both pulleys, stiffness, shaft load, strand force, friction torque,
' efficiency, backlash, axial load point and two inertia calculator results. Every property is a
' plain get/set over its private field. There is no validation, conversion or coupling between
' values, so whatever is assigned is exactly what is read back and stored. The element type is
' fixed and read-only, and GetPreviousEntityType links the class to its V4_1 counterpart of the
' same name.
Imports NORROVIO.Serialization.V4_2.MassentraegheitsRechner

Namespace V4_2.Regelstrecke.VerbindungselementTypen

    Public Class Riemenstufe
        Inherits Verbindungselement

        ''' <summary>
        ''' Assigned only here and never written again in this class, so every instance reports
        ''' Riemenstufe through the read-only Typ property.
        ''' </summary>
        Private _Typ As VerbindungselementTyp = VerbindungselementTyp.Riemenstufe
        Private _TeilkreisRiemenrad1 As TechnischerWert
        Private _TeilkreisRiemenrad2 As TechnischerWert
        Private _MassenträgheitRiemenrad1 As TechnischerWert
        Private _MassenträgheitRiemenrad2 As TechnischerWert
        Private _Torsionssteifigkeit As TechnischerWert
        ''' <summary>
        ''' Defaults to False; this class never reads it, and Wellenbelastung and Trumkraft are both
        ''' stored whatever its value.
        ''' </summary>
        Private _WellenbelastungsAuswahl As Boolean
        Private _Wellenbelastung As TechnischerWert
        Private _Trumkraft As TechnischerWert
        Private _Reibmoment As TechnischerWert
        Private _Wirkungsgrad As TechnischerWert
        Private _Verdrehspiel As TechnischerWert
        Private _AxialerLastangriffspunkt As TechnischerWert
        ''' <summary>
        ''' Inertia calculator results, one for JM3 and one for JM4; unlike the other values they
        ''' are GesamtSystem objects rather than TechnischerWert and stay unset until assigned.
        ''' </summary>
        Private _MassentraegheitGesamtsystemJM3 As GesamtSystem
        Private _MassentraegheitGesamtsystemJM4 As GesamtSystem


        ''' <summary>
        ''' Override without a setter: the value comes from the initialized _Typ field, so it cannot
        ''' be changed from outside.
        ''' </summary>
        Public Overrides ReadOnly Property Typ As VerbindungselementTyp
            Get
                Return _Typ
            End Get
        End Property

        ''' <summary>
        ''' Pitch circle of the first pulley; the 1/2 pairs of pitch circles and inertias are stored
        ''' side by side, and no ratio between them is computed or checked here.
        ''' </summary>
        Public Property TeilkreisRiemenrad1 As TechnischerWert
            Get
                Return _TeilkreisRiemenrad1
            End Get
            Set(value As TechnischerWert)
                _TeilkreisRiemenrad1 = value
            End Set
        End Property

        Public Property TeilkreisRiemenrad2 As TechnischerWert
            Get
                Return _TeilkreisRiemenrad2
            End Get
            Set(value As TechnischerWert)
                _TeilkreisRiemenrad2 = value
            End Set
        End Property

        Public Property MassenträgheitRiemenrad1 As TechnischerWert
            Get
                Return _MassenträgheitRiemenrad1
            End Get
            Set(value As TechnischerWert)
                _MassenträgheitRiemenrad1 = value
            End Set
        End Property

        Public Property MassenträgheitRiemenrad2 As TechnischerWert
            Get
                Return _MassenträgheitRiemenrad2
            End Get
            Set(value As TechnischerWert)
                _MassenträgheitRiemenrad2 = value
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

        ''' <summary>
        ''' Stored and returned as given; neither accessor clears or recomputes Wellenbelastung or
        ''' Trumkraft when the flag changes.
        ''' </summary>
        Public Property WellenbelastungsAuswahl As Boolean
            Get
                Return _WellenbelastungsAuswahl
            End Get
            Set(value As Boolean)
                _WellenbelastungsAuswahl = value
            End Set
        End Property

        Public Property Wellenbelastung As TechnischerWert
            Get
                Return _Wellenbelastung
            End Get
            Set(value As TechnischerWert)
                _Wellenbelastung = value
            End Set
        End Property

        Public Property Trumkraft As TechnischerWert
            Get
                Return _Trumkraft
            End Get
            Set(value As TechnischerWert)
                _Trumkraft = value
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
        ''' Returns the V4_1 class of the same name as the previous entity type; if that class is
        ''' renamed or moved, this reference has to be updated with it.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type

            Return GetType(Serialization.V4_1.Regelstrecke.VerbindungselementTypen.Riemenstufe)
        End Function

    End Class

End Namespace
