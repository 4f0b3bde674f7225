' Holds the V3 input values for a rack-and-pinion load case and maps them into V4 load objects.
' clsAppRitzelZahnstangeFall123 is a plain property bag of TechnischerWert values plus one Double
' friction coefficient. clsNORROVIORitzelZahnstange reads that bag from the inherited
' AppLastFall123. It requests three V4 objects in a fixed order, Applikation, Last and
' Lastausgleich, and copies each value into one of them through ToV4.
Namespace V3.Regelstrecke.AppLast.RitzelZahnstange

#Region "Applikationsklasse für Lastfall 123"

    ''' <summary>
    ''' Only stores values, with no validation. Any property left unset stays Nothing until the
    ''' mapper reads it.
    ''' </summary>
    Public Class clsAppRitzelZahnstangeFall123
        Inherits LastFall123

        Private _TW_x2 As TechnischerWert
        Public Property TW_x2 As TechnischerWert
            Get
                Return _TW_x2
            End Get
            Set(value As TechnischerWert)
                _TW_x2 = value
            End Set
        End Property

        Private _TW_Eta As TechnischerWert
        Public Property TW_Eta As TechnischerWert
            Get
                Return _TW_Eta
            End Get
            Set(value As TechnischerWert)
                _TW_Eta = value
            End Set
        End Property

        Private _TW_J2 As TechnischerWert
        Public Property TW_J2 As TechnischerWert
            Get
                Return _TW_J2
            End Get
            Set(value As TechnischerWert)
                _TW_J2 = value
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

        Private _TW_Alpha As TechnischerWert
        Public Property TW_Alpha As TechnischerWert
            Get
                Return _TW_Alpha
            End Get
            Set(value As TechnischerWert)
                _TW_Alpha = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as Double rather than TechnischerWert. This is why the mapper wraps it in a new
        ''' TechnischerWert before calling ToV4.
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

        Private _TW_Beta As TechnischerWert
        Public Property TW_Beta As TechnischerWert
            Get
                Return _TW_Beta
            End Get
            Set(value As TechnischerWert)
                _TW_Beta = value
            End Set
        End Property

        Private _TW_mC As TechnischerWert
        Public Property TW_mC As TechnischerWert
            Get
                Return _TW_mC
            End Get
            Set(value As TechnischerWert)
                _TW_mC = value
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

        Private _TW_Fv As TechnischerWert
        Public Property TW_Fv As TechnischerWert
            Get
                Return _TW_Fv
            End Get
            Set(value As TechnischerWert)
                _TW_Fv = value
            End Set
        End Property

    End Class

#End Region

End Namespace

#Region "Mapper"

Namespace V3.Regelstrecke.AppLast.RitzelZahnstange

    ''' <summary>
    ''' Mapper that splits the flat V3 rack-and-pinion values across the V4 Applikation, Last and
    ''' Lastausgleich objects.
    ''' </summary>
    Public Class clsNORROVIORitzelZahnstange
        Inherits AppLastBase


        Protected Overrides Sub AddApplikationLastobjekte(ByVal lastliste As List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekt))
            ' CType fails with InvalidCastException unless AppLastFall123 actually holds a
            ' clsAppRitzelZahnstangeFall123.
            Dim appRitzelZahnstange = CType(AppLastFall123, clsAppRitzelZahnstangeFall123)

            Dim applikation = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation)(lastliste)
            applikation.AxialerLastangriffspunkt = appRitzelZahnstange.TW_x2.ToV4()
            applikation.Teilkreisdurchmesser = appRitzelZahnstange.TW_d.ToV4()
            applikation.MassenträgheitRitzel = appRitzelZahnstange.TW_J2.ToV4()
            applikation.SchrägungswinkelRitzel = appRitzelZahnstange.TW_Beta.ToV4()
            applikation.Neigung = appRitzelZahnstange.TW_Alpha.ToV4()
            ' Wraps the Double friction value so it takes the same ToV4 path as the
            ' TechnischerWert properties.
            applikation.Reibung = New V3.Regelstrecke.TechnischerWert(appRitzelZahnstange.Reibkoeffizient_mi).ToV4()
            applikation.Wirkungsgrad = appRitzelZahnstange.TW_Eta.ToV4()

            Dim last = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.RitzelZahnstange.Last)(lastliste)
            ' Load mass and additional process force go into the Last object rather than
            ' Applikation.
            last.MasseLast = appRitzelZahnstange.TW_m.ToV4()
            last.ZusätzlicheProzesskraft = appRitzelZahnstange.TW_Fp.ToV4()

            ' The third object takes the compensation values. TW_mC becomes the compensation mass
            ' and TW_Fv the compensation force.
            Dim lastausgleich = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich)(lastliste)
            lastausgleich.Ausgleichsmasse = appRitzelZahnstange.TW_mC.ToV4()
            lastausgleich.Ausgleichskraft = appRitzelZahnstange.TW_Fv.ToV4()

        End Sub

    End Class

End Namespace

#End Region
