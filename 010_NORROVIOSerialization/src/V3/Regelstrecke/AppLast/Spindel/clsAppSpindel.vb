' Holds the V3 input values for a ball-screw spindle load case and maps them into V4 load objects.
' clsAppSpindelFall123 stores TechnischerWert values plus two separate Double friction
' coefficients. clsNORROVIOSpindel casts the inherited AppLastFall123 to that class, fills a V4
' Applikation object and then a Last object, and wraps each Double in a TechnischerWert so it can
' take the ToV4 path.
Namespace V3.Regelstrecke.AppLast.Spindel

#Region "Applikationsklasse für Lastfall 123"

    ''' <summary>
    ''' Property bag only. Unset TechnischerWert properties stay Nothing.
    ''' </summary>
    Public Class clsAppSpindelFall123
        Inherits LastFall123

        Private _TW_Eta As TechnischerWert
        Public Property TW_Eta As TechnischerWert
            Get
                Return _TW_Eta
            End Get
            Set(value As TechnischerWert)
                _TW_Eta = value
            End Set
        End Property

        Private _TW_P As TechnischerWert
        Public Property TW_P As TechnischerWert
            Get
                Return _TW_P
            End Get
            Set(value As TechnischerWert)
                _TW_P = value
            End Set
        End Property

        Private _TW_d As TechnischerWert
        Public Property TW_d As TechnischerWert
            Get
                Return _TW_d
            End Get
            Set(value As TechnischerWert)
                _TW_d = value
            End Set
        End Property

        Private _TW_Js As TechnischerWert
        Public Property TW_Js As TechnischerWert
            Get
                Return _TW_Js
            End Get
            Set(value As TechnischerWert)
                _TW_Js = value
            End Set
        End Property

        ''' <summary>
        ''' One of two friction coefficients. This one is mapped to
        ''' ReibkoeffizientSpindelUmlaufmutter, while Reibkoeffizient_mi goes to the general
        ''' Reibkoeffizient.
        ''' </summary>
        Private _Reibkoeffizient_miS As Double
        Public Property Reibkoeffizient_miS As Double
            Get
                Return _Reibkoeffizient_miS
            End Get
            Set(value As Double)
                _Reibkoeffizient_miS = value
            End Set
        End Property

        Private _TW_Alpha As TechnischerWert
        Public Property TW_Alpha As TechnischerWert
            Get
                Return _TW_Alpha
            End Get
            Set(value As TechnischerWert)
                _TW_Alpha = value
            End Set
        End Property

        Private _TW_mT As TechnischerWert
        Public Property TW_mT As TechnischerWert
            Get
                Return _TW_mT
            End Get
            Set(value As TechnischerWert)
                _TW_mT = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the rack-and-pinion case, this compensation mass is written into
        ''' Applikation.Ausgleichsmasse. No separate Lastausgleich object is created for the
        ''' spindle.
        ''' </summary>
        Private _TW_mC As TechnischerWert
        Public Property TW_mC As TechnischerWert
            Get
                Return _TW_mC
            End Get
            Set(value As TechnischerWert)
                _TW_mC = value
            End Set
        End Property

        ''' <summary>
        ''' The second friction coefficient, kept apart from Reibkoeffizient_miS and mapped to
        ''' Applikation.Reibkoeffizient.
        ''' </summary>
        Private _Reibkoeffizient_mi As Double
        Public Property Reibkoeffizient_mi As Double
            Get
                Return _Reibkoeffizient_mi
            End Get
            Set(value As Double)
                _Reibkoeffizient_mi = value
            End Set
        End Property

        Private _TW_m As TechnischerWert
        Public Property TW_m As TechnischerWert
            Get
                Return _TW_m
            End Get
            Set(value As TechnischerWert)
                _TW_m = value
            End Set
        End Property

        Private _TW_Fp As TechnischerWert
        Public Property TW_Fp As TechnischerWert
            Get
                Return _TW_Fp
            End Get
            Set(value As TechnischerWert)
                _TW_Fp = value
            End Set
        End Property

    End Class

#End Region

End Namespace

#Region "Mapper"

Namespace V3.Regelstrecke.AppLast.Spindel

    ''' <summary>
    ''' Mapper producing only two V4 objects for the spindle: Applikation and Last.
    ''' </summary>
    Public Class clsNORROVIOSpindel
        Inherits AppLastBase

        Protected Overrides Sub AddApplikationLastobjekte(ByVal lastliste As List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekt))

            ' CType throws InvalidCastException if the base holds a load case other than a spindle
            ' case.
            Dim appSpindel = CType(AppLastFall123, clsAppSpindelFall123)

            Dim applikation = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Spindel.Applikation)(lastliste)
            applikation.Gewindesteigung = appSpindel.TW_P.ToV4()
            applikation.Durchmesser = appSpindel.TW_d.ToV4()
            applikation.Massenträgheit = appSpindel.TW_Js.ToV4()
            ' Each Double coefficient is wrapped in a new TechnischerWert before ToV4. Swapping
            ' Reibkoeffizient_miS and Reibkoeffizient_mi here would silently exchange the two
            ' friction values in V4.
            applikation.ReibkoeffizientSpindelUmlaufmutter = New V3.Regelstrecke.TechnischerWert(appSpindel.Reibkoeffizient_miS).ToV4()
            applikation.Neigung = appSpindel.TW_Alpha.ToV4()
            applikation.MasseTisch = appSpindel.TW_mT.ToV4()
            applikation.Ausgleichsmasse = appSpindel.TW_mC.ToV4()
            applikation.Reibkoeffizient = New V3.Regelstrecke.TechnischerWert(appSpindel.Reibkoeffizient_mi).ToV4()
            applikation.Wirkungsgrad = appSpindel.TW_Eta.ToV4()

            ' Load mass and additional process force go into the separate Last object, requested
            ' after Applikation.
            Dim last = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Spindel.Last)(lastliste)
            last.MasseLast = appSpindel.TW_m.ToV4()
            last.ZusätzlicheProzesskraft = appSpindel.TW_Fp.ToV4()

        End Sub

    End Class

End Namespace

#End Region
