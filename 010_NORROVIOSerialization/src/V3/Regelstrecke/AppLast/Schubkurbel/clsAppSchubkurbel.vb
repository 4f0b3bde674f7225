' Holds the V3 input values for a slider-crank load case and maps them into four V4 load objects.
' clsAppSchubkurbelFall123 stores crank, connecting-rod, load, counterweight and motion values,
' plus two Boolean flags that travel with the two centre-of-gravity values. clsNORROVIOSchubkurbel
' casts the inherited AppLastFall123 to that class. It then requests Applikation, Last,
' Lastausgleich and Bewegungsprofil in that order and fills each one. Most values pass through
' ToV4, but the two centre-of-gravity values go through ToV4WithCheckState with their flag, and
' the start-position enum is copied unchanged.
Imports NORROVIO.Serialization.V3.Regelstrecke.Mappings

Namespace V3.Regelstrecke.AppLast.Schubkurbel

#Region "Applikationsklasse für Lastfall 123"

    ''' <summary>
    ''' Property bag for the slider-crank case. Nothing here checks ranges or consistency between
    ''' the crank and rod values.
    ''' </summary>
    Public Class clsAppSchubkurbelFall123
        Inherits LastFall123

        ''' <summary>
        ''' Read by the mapper as the V4 Offset. It is separate from TW_x2, which becomes the axial
        ''' load application point.
        ''' </summary>
        Private _TW_x As TechnischerWert
        Public Property TW_x As TechnischerWert
            Get
                Return _TW_x
            End Get
            Set(value As TechnischerWert)
                _TW_x = value
            End Set
        End Property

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

        ''' <summary>
        ''' The mapper writes this value into MassenträgheitSchubstange, the connecting-rod inertia.
        ''' </summary>
        Private _TW_Js As TechnischerWert
        Public Property TW_Js As TechnischerWert
            Get
                Return _TW_Js
            End Get
            Set(value As TechnischerWert)
                _TW_Js = value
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
        ''' A plain Double. The mapper wraps it in a new TechnischerWert before converting it.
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

        Private _TW_lK As TechnischerWert
        Public Property TW_lK As TechnischerWert
            Get
                Return _TW_lK
            End Get
            Set(value As TechnischerWert)
                _TW_lK = value
            End Set
        End Property

        Private _TW_mK As TechnischerWert
        Public Property TW_mK As TechnischerWert
            Get
                Return _TW_mK
            End Get
            Set(value As TechnischerWert)
                _TW_mK = value
            End Set
        End Property

        Private _TW_JK As TechnischerWert
        Public Property TW_JK As TechnischerWert
            Get
                Return _TW_JK
            End Get
            Set(value As TechnischerWert)
                _TW_JK = value
            End Set
        End Property

        Private _TW_Sk As TechnischerWert
        Public Property TW_Sk As TechnischerWert
            Get
                Return _TW_Sk
            End Get
            Set(value As TechnischerWert)
                _TW_Sk = value
            End Set
        End Property

        ''' <summary>
        ''' Paired with TW_Sk. The mapper hands both to ToV4WithCheckState, so this flag reaches V4
        ''' together with the crank centre-of-gravity value.
        ''' </summary>
        Private _AutoSchwerpunktKurbel As Boolean
        Public Property AutoSchwerpunktKurbel As Boolean
            Get
                Return _AutoSchwerpunktKurbel
            End Get
            Set(value As Boolean)
                _AutoSchwerpunktKurbel = value
            End Set
        End Property

        Private _TW_ls As TechnischerWert
        Public Property TW_ls As TechnischerWert
            Get
                Return _TW_ls
            End Get
            Set(value As TechnischerWert)
                _TW_ls = value
            End Set
        End Property

        Private _TW_ms As TechnischerWert
        Public Property TW_ms As TechnischerWert
            Get
                Return _TW_ms
            End Get
            Set(value As TechnischerWert)
                _TW_ms = value
            End Set
        End Property

        Private _TW_Ss As TechnischerWert
        Public Property TW_Ss As TechnischerWert
            Get
                Return _TW_Ss
            End Get
            Set(value As TechnischerWert)
                _TW_Ss = value
            End Set
        End Property

        ''' <summary>
        ''' Paired with TW_Ss in the same way that AutoSchwerpunktKurbel is paired with TW_Sk.
        ''' </summary>
        Private _AutoSchwerpunktStange As Boolean
        Public Property AutoSchwerpunktStange As Boolean
            Get
                Return _AutoSchwerpunktStange
            End Get
            Set(value As Boolean)
                _AutoSchwerpunktStange = value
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

        Private _TW_Fs As TechnischerWert
        Public Property TW_Fs As TechnischerWert
            Get
                Return _TW_Fs
            End Get
            Set(value As TechnischerWert)
                _TW_Fs = value
            End Set
        End Property

        ''' <summary>
        ''' TW_JA, TW_mA, TW_lA and TW_dA together feed the V4 Lastausgleich object.
        ''' </summary>
        Private _TW_JA As TechnischerWert
        Public Property TW_JA As TechnischerWert
            Get
                Return _TW_JA
            End Get
            Set(value As TechnischerWert)
                _TW_JA = value
            End Set
        End Property

        Private _TW_mA As TechnischerWert
        Public Property TW_mA As TechnischerWert
            Get
                Return _TW_mA
            End Get
            Set(value As TechnischerWert)
                _TW_mA = value
            End Set
        End Property

        Private _TW_lA As TechnischerWert
        Public Property TW_lA As TechnischerWert
            Get
                Return _TW_lA
            End Get
            Set(value As TechnischerWert)
                _TW_lA = value
            End Set
        End Property

        Private _TW_dA As TechnischerWert
        Public Property TW_dA As TechnischerWert
            Get
                Return _TW_dA
            End Get
            Set(value As TechnischerWert)
                _TW_dA = value
            End Set
        End Property

        ''' <summary>
        ''' An enum from the Mappings namespace. The mapper assigns it directly to
        ''' Bewegungsprofil.Position, with no ToV4 conversion.
        ''' </summary>
        Private _KurbelStartPos As V3.Regelstrecke.Mappings.eKurbelStartPos
        Public Property KurbelStartPos As V3.Regelstrecke.Mappings.eKurbelStartPos
            Get
                Return _KurbelStartPos
            End Get
            Set(value As V3.Regelstrecke.Mappings.eKurbelStartPos)
                _KurbelStartPos = value
            End Set
        End Property

        Private _TW_sl As TechnischerWert
        Public Property TW_sl As TechnischerWert
            Get
                Return _TW_sl
            End Get
            Set(value As TechnischerWert)
                _TW_sl = value
            End Set
        End Property

        ''' <summary>
        ''' These three are auto-implemented, unlike the explicit backing-field properties above.
        ''' All three are read only for the Bewegungsprofil object.
        ''' </summary>
        Public Property TW_PosMin As TechnischerWert
        Public Property TW_PosMax As TechnischerWert
        Public Property TW_as As TechnischerWert
    End Class

#End Region

End Namespace

#Region "Mapper"

Namespace V3.Regelstrecke.AppLast.Schubkurbel

    ''' <summary>
    ''' Mapper that spreads the slider-crank values over four V4 objects.
    ''' </summary>
    Public Class clsNORROVIOSchubkurbel
        Inherits AppLastBase


        Protected Overrides Sub AddApplikationLastobjekte(ByVal lastliste As List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekt))
            ' Throws InvalidCastException if AppLastFall123 holds a case other than the
            ' slider-crank one.
            Dim appSchubkurbel = CType(AppLastFall123, clsAppSchubkurbelFall123)

            Dim applikation = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Schubkurbel.Applikation)(lastliste)
            applikation.AxialerLastangriffspunkt = appSchubkurbel.TW_x2.ToV4()
            applikation.LängeKurbel = appSchubkurbel.TW_lK.ToV4()
            applikation.MasseKurbel = appSchubkurbel.TW_mK.ToV4()
            applikation.MassenträgheitKurbel = appSchubkurbel.TW_JK.ToV4()
            ' Uses ToV4WithCheckState instead of ToV4 so the AutoSchwerpunktKurbel flag is passed
            ' along with the value.
            applikation.SchwerpunktKurbel = appSchubkurbel.TW_Sk.ToV4WithCheckState(appSchubkurbel.AutoSchwerpunktKurbel)
            applikation.LängeSchubstange = appSchubkurbel.TW_ls.ToV4()
            applikation.MasseSchubstange = appSchubkurbel.TW_ms.ToV4()
            applikation.MassenträgheitSchubstange = appSchubkurbel.TW_Js.ToV4()
            ' Same pattern as the crank, using the rod centre of gravity and its own flag.
            applikation.SchwerpunktSchubstange = appSchubkurbel.TW_Ss.ToV4WithCheckState(appSchubkurbel.AutoSchwerpunktStange)
            applikation.Neigung = appSchubkurbel.TW_Alpha.ToV4()
            applikation.Offset = appSchubkurbel.TW_x.ToV4()
            applikation.Wirkungsgrad = appSchubkurbel.TW_Eta.ToV4()
            ' Wraps the Double friction coefficient so it can be converted like the other values.
            applikation.Reibung = New V3.Regelstrecke.TechnischerWert(appSchubkurbel.Reibkoeffizient_mi).ToV4()

            Dim last = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Schubkurbel.Last)(lastliste)
            last.MasseLast = appSchubkurbel.TW_m.ToV4()
            last.Schubkraft = appSchubkurbel.TW_Fs.ToV4()

            ' The counterweight data goes into its own Lastausgleich object, not into Applikation.
            Dim lastausgleich = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Schubkurbel.Lastausgleich)(lastliste)
            lastausgleich.AusgleichsmasseKurbel = appSchubkurbel.TW_mA.ToV4()
            lastausgleich.MassenträgheitAusgleichsmasse = appSchubkurbel.TW_JA.ToV4()
            lastausgleich.AbstandAusgleichsmasseKurbeldrehpunkt = appSchubkurbel.TW_lA.ToV4()
            lastausgleich.WinkelAusgleichsmasseKurbel = appSchubkurbel.TW_dA.ToV4()

            ' The motion profile mixes converted values with two fields copied as they are.
            Dim _bewegung = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil)(lastliste)
            ' LastDynamikSeite is not declared in this file, so it comes from LastFall123. It is
            ' assigned directly with no conversion.
            _bewegung.Bewegung = appSchubkurbel.LastDynamikSeite
            ' The enum is assigned as is. This relies on the V4 Position property accepting this
            ' Mappings enum value.
            _bewegung.Position = appSchubkurbel.KurbelStartPos
            _bewegung.StartpositionLast = appSchubkurbel.TW_sl.ToV4()
            _bewegung.MinimalePosition = appSchubkurbel.TW_PosMin.ToV4()
            _bewegung.MaximalePosition = appSchubkurbel.TW_PosMax.ToV4()
            _bewegung.StartwinkelKurbel = appSchubkurbel.TW_as.ToV4()

        End Sub

    End Class

End Namespace

#End Region
