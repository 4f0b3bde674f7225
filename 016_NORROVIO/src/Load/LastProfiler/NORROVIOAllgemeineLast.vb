Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Load.Zeitverlauf

Namespace Load.LastProfiler

    ''' <summary>
    ''' Allgemeine Last: die Segmente tragen die Drehzahl der Lastwelle und je Segment
    ''' Massenträgheit J (kgcm²), Prozessmoment Tp (Nm), Axial- und Radialkraft Fa, Fr (N) in der
    ''' Reihenfolge von ZeitIntervall.AllgLastZDType. X2 der Entität (mm) ist der Lastangriffspunkt.
    ''' </summary>
    Public Class NORROVIOAllgemeineLast
        Inherits BasicAppLast

        Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
            MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
            Dim entitaet = TryCast(applikationsdatenInput, AllgemeineLast.AllgemeineLast)
            If entitaet IsNot Nothing Then m_Angriffspunkt = entitaet.X2 / 1000
        End Sub

        Public Overrides Property Angriffspunkt As Double
            Get
                Return m_Angriffspunkt
            End Get
            Set(value As Double)
                m_Angriffspunkt = value
            End Set
        End Property

        Public Overrides Function Abs_n_max() As Double
            Return MaxDrehzahl()
        End Function

        Public Overrides Function Abs_nv_MU0_max() As Double
            Return CalcLastFall.Abs_n_Max()
        End Function

        Public Overrides Function CalculatePositionInfos(intLastSeite As Einstellungen.NORROVIOApps.eLastDynamikSeiten) As LastPositionChecking
            Return PositionInfos()
        End Function

        Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As EinzelSegment, t As Double, v As Double, a As Double, s As Double)
            MyBase.Lastpunkt(punkt, segment, t, v, a, s)
            punkt.J = Zusatzwert(segment, ZeitIntervall.AllgLastZDType.eJ2, t) / 10000
            punkt.Tp = Zusatzwert(segment, ZeitIntervall.AllgLastZDType.eTp, t)
            punkt.Fa = Zusatzwert(segment, ZeitIntervall.AllgLastZDType.eFa, t)
            punkt.Fr = Zusatzwert(segment, ZeitIntervall.AllgLastZDType.eFr, t)
        End Sub

    End Class

    ''' <summary>
    ''' Drehtisch: Drehzahl des Tisches, je Segment Massenträgheit J2 (kgcm²), exzentrische Masse
    ''' mExz (kg) mit dem Schwerpunkt im Ersatzradius R (mm) und Prozessmoment Tp (Nm) nach
    ''' ZeitIntervall.DrehtischZDType. mExz dreht mit dem Tisch; beim Tischwinkel φ = Startwinkel +
    ''' zurückgelegter Winkel (φ = 0: Schwerpunkt am tiefsten Punkt des um die Neigung α geneigten
    ''' Tisches) wirkt ihr Schweremoment mExz·g·R·sin α·sin φ, beim waagrechten Tisch keines; ihre
    ''' Trägheit steckt in J2. Mit dem Wirkungsgrad Eta der Lagerung ist
    ''' Tp = (Tp + mExz·g·R·sin α·sin φ)/η und J = J2/η.
    ''' </summary>
    Public Class NORROVIODrehtisch
        Inherits BasicAppLast

        Public Sub New(norrovioApps As Einstellungen.NORROVIOApps, applikationsdatenInput As Object, betriebsdaten As AppLast.Betriebsdaten)
            MyBase.New(norrovioApps, applikationsdatenInput, betriebsdaten)
            Dim entitaet = TryCast(applikationsdatenInput, Drehtisch.Drehtisch)
            If entitaet IsNot Nothing Then m_Angriffspunkt = entitaet.X2 / 1000
        End Sub

        Public Overrides Property Angriffspunkt As Double
            Get
                Return m_Angriffspunkt
            End Get
            Set(value As Double)
                m_Angriffspunkt = value
            End Set
        End Property

        Public Overrides Function Abs_n_max() As Double
            Return MaxDrehzahl()
        End Function

        Public Overrides Function Abs_nv_MU0_max() As Double
            Return CalcLastFall.Abs_n_Max()
        End Function

        Public Overrides Function CalculatePositionInfos(intLastSeite As Einstellungen.NORROVIOApps.eLastDynamikSeiten) As LastPositionChecking
            Return PositionInfos()
        End Function

        Protected Overrides ReadOnly Property PunkteProSegment As Integer
            Get
                Return 24
            End Get
        End Property

        Protected Overrides Sub Lastpunkt(ByRef punkt As AppLast.ZeitPunktDataStructure, segment As EinzelSegment, t As Double, v As Double, a As Double, s As Double)
            MyBase.Lastpunkt(punkt, segment, t, v, a, s)
            Dim e = If(TryCast(ApplikationsdatenInput, Drehtisch.Drehtisch), New Drehtisch.Drehtisch)
            Dim eta = Wirkungsgrad(e.Eta)
            Dim phi = (e.StartWinkel + s * 6) * Math.PI / 180
            Dim schwere = Zusatzwert(segment, ZeitIntervall.DrehtischZDType.emExz, t) * g * Zusatzwert(segment, ZeitIntervall.DrehtischZDType.eR, t) / 1000 * Math.Sin(e.Neigung * Math.PI / 180) * Math.Sin(phi)
            punkt.J = Zusatzwert(segment, ZeitIntervall.DrehtischZDType.eJ2, t) / 10000 / eta
            punkt.Tp = (Zusatzwert(segment, ZeitIntervall.DrehtischZDType.eTp, t) + schwere) / eta
        End Sub

    End Class

End Namespace
