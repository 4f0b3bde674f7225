Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Lib.Rechner.Mtr
Imports Entities = NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace [Lib]

    ''' <summary>The calculators behind 002's UI/Rechner forms and the mass-inertia calculator, in the shipped calculation units (mm, kg, kgcm²).</summary>
    <Collection("Repositories")>
    Public Class RechnerTests
        Inherits Katalog

        <Fact>
        Public Sub Kraftangriffspunkt_AddsTheSecondLengthWholeOrHalved()
            ' 100 mm to the mounting edge plus 40 mm beyond it: 140, or 100 + 40 / 2 = 120 when halved.
            Assert.Equal(140.0, RechnerLogikModul.BerechneKraftangriffspunktRechnerAngriffspunkt(100, 40, False))
            Assert.Equal(120.0, RechnerLogikModul.BerechneKraftangriffspunktRechnerAngriffspunkt(100, 40, True))
        End Sub

        <Fact>
        Public Sub Kraftangriffspunkt_IsAcceptedOnlyOnTheGearboxShaft()
            ' NP060-5-1A: l3 28 mm and l4 20 mm, so its shaft runs from 8 to 28 mm.
            Dim getriebe = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe("NP060-5-1A")
            getriebe.FensaniaGetriebe = New Global.NORROVIO.DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe(getriebe)
            Assert.True(RechnerLogikModul.VerleicheKraftangriffspunktMitGetriebe(getriebe, 18).Value)
            Assert.False(RechnerLogikModul.VerleicheKraftangriffspunktMitGetriebe(getriebe, 4).Value)
            Assert.False(RechnerLogikModul.VerleicheKraftangriffspunktMitGetriebe(getriebe, 30).Value)
        End Sub

        <Fact>
        Public Sub Teilkreis_FromTeethModuleAndHelixAngle()
            ' d = z · m / cos β: 20 · 2 mm / cos 20° = 40 / 0.9396926 mm = 42.5671 mm.
            Assert.Equal(42.5671, RechnerLogikModul.BerechneTeilkreisRechnerDurchmesser(20, 20, 2), 4)
            ' Module and diametral pitch convert by 25.4 / x both ways: 25.4 / 2 = 12.7.
            Assert.Equal(12.7, RechnerLogikModul.BerechneTeilkreisRechnerModulOderDiametralPitch(2), 10)
            Assert.Equal(0.0, RechnerLogikModul.BerechneTeilkreisRechnerModulOderDiametralPitch(0))
        End Sub

        ''' <summary>
        ''' Steel cuboid 100 x 200 x 200 mm on the axis: V = 0.004 m³, m = 0.004 · 7850 = 31.4 kg,
        ''' J = m · (0.2² + 0.2²) / 12 = 31.4 · 0.0066667 = 0.2093333 kgm², centre at 100 / 2 = 50 mm.
        ''' A body of 2 kg and 1000 kgcm² entered directly, 500 mm off the axis, starting at 300 mm:
        ''' J = 0.1 + 2 · 0.5² = 0.6 kgm², centre 300 mm.
        ''' Together: m = 33.4 kg, J = 0.8093333 kgm² = 8093.333 kgcm², centre (31.4 · 50 + 2 · 300) / 33.4 = 64.9701 mm,
        ''' substitute radius 2 · 500 / 33.4 = 29.9401 mm at 0°.
        ''' </summary>
        <Fact>
        Public Sub Gesamtsystem_SumsTwoBodies()
            Dim quader As New Entities.EinzelKoerper With {
                .Koerperform = Koerperform.Quader, .Koerper = New Entities.Quader With {.Laenge = 100, .Hoehe = 200, .Tiefe = 200},
                .Material = MaterialProvider.Finde(Material.Stahl), .Anzahl = 1, .Vorzeichen = Vorzeichen.Positiv,
                .RaeumlicheVerteilung = RaeumlicheVerteilung.AufEinemPunkt}
            Dim allgemein As New Entities.EinzelKoerper With {
                .Koerper = New Entities.AllgemeineKoerperForm With {.Masse = 2, .Traegheit = 1000},
                .Anzahl = 1, .Vorzeichen = Vorzeichen.Positiv, .AchsenAbstand = 500, .AbweichenderStartpunkt = 300,
                .RaeumlicheVerteilung = RaeumlicheVerteilung.AufEinemPunkt}
            Dim entity As New Entities.Gesamtsystem With {.EinzelkoerperListe = New List(Of Entities.EinzelKoerper) From {quader, allgemein}}

            Dim system As New Gesamtsystem(entity)

            Assert.Equal(33.4, entity.Masse, 7)
            Assert.Equal(8093.333, entity.Traegheit, 3)
            Assert.Equal(64.9701, entity.Schwerpunkt, 4)
            Assert.Equal(29.9401, entity.ErsatzRadius, 4)
            Assert.Equal(0.0, entity.ErsatzWinkel)
            Assert.Equal(2, system.EinzelkoerperListe.Count)
        End Sub

        ''' <summary>
        ''' A steel frustum with equal diameters of 200 mm and height 100 mm is a cylinder: V = π · 0.1² · 0.1 = 0.0031416 m³,
        ''' m = 24.6615 kg, J = m · 0.1² / 2 = 0.1233075 kgm² = 1233.075 kgcm².
        ''' </summary>
        <Fact>
        Public Sub Gesamtsystem_TakesAFrustumWithEqualDiametersAsACylinder()
            Dim zylinder As New Entities.EinzelKoerper With {
                .Koerperform = Koerperform.Kegelstumpf, .Koerper = New Entities.Kegelstumpf With {.Hoehe = 100, .DurchmesserUnten = 200, .DurchmesserOben = 200},
                .Material = MaterialProvider.Finde(Material.Stahl), .Anzahl = 1, .Vorzeichen = Vorzeichen.Positiv,
                .RaeumlicheVerteilung = RaeumlicheVerteilung.AufEinemPunkt}
            Dim entity As New Entities.Gesamtsystem With {.EinzelkoerperListe = New List(Of Entities.EinzelKoerper) From {zylinder}}

            Dim system As New Gesamtsystem(entity)

            Assert.Equal(24.6615, entity.Masse, 4)
            Assert.Equal(1233.075, entity.Traegheit, 3)
        End Sub

        <Fact>
        Public Sub Gesamtsystem_SubtractsANegativeBody()
            ' A body of 2 kg, J 0.01 minus a bore of 0.5 kg, J 0.001: 1.5 kg, J 0.009.
            Dim koerper = Function(masse As Double, traegheit As Double, vorzeichen As Vorzeichen) New Entities.EinzelKoerper With {
                .Koerper = New Entities.AllgemeineKoerperForm With {.Masse = masse, .Traegheit = traegheit},
                .Anzahl = 1, .Vorzeichen = vorzeichen, .RaeumlicheVerteilung = RaeumlicheVerteilung.AufEinemPunkt}
            Dim entity As New Entities.Gesamtsystem With {.EinzelkoerperListe = New List(Of Entities.EinzelKoerper) From {
                koerper(2, 0.01, Vorzeichen.Positiv), koerper(0.5, 0.001, Vorzeichen.Negativ)}}

            Dim system As New Gesamtsystem(entity)

            Assert.Equal(1.5, entity.Masse, 10)
            Assert.Equal(0.009, entity.Traegheit, 10)
        End Sub

        <Fact>
        Public Sub Einzelkoerper_WithoutSpatialDistributionIsRejected()
            Dim entity As New Entities.EinzelKoerper With {.Koerper = New Entities.AllgemeineKoerperForm With {.Masse = 1}, .Anzahl = 1, .Vorzeichen = Vorzeichen.Positiv}

            Dim gesamt As New Entities.Gesamtsystem With {.EinzelkoerperListe = New List(Of Entities.EinzelKoerper) From {entity}}

            Assert.Throws(Of PELNOVAN.Tools.UnhandledEnumValueException)(Function() New Gesamtsystem(gesamt))
        End Sub

    End Class

    ''' <summary>The power calculator converts the speed through the unit table, so it runs on the shipped catalogue.</summary>
    <Collection("Repositories")>
    Public Class LeistungsRechnerTests
        Inherits Katalog

        <Fact>
        Public Sub Leistung_FromTorqueAndSpeed()
            ' 600 1/min = 10 Hz; P = 2π · T · f = 2π · 10 Nm · 10 Hz = 628.31853 W = 0.6283185 kW,
            ' and back: T = P / (2π · f) = 10 Nm.
            Assert.Equal(0.6283185, RechnerLogikModul.BerechneLeistungsRechnerLeistung(10, 600), 7)
            Assert.Equal(10.0, RechnerLogikModul.BerechneLeistungsRechnerDrehmoment(0.6283185, 600), 4)
            ' A standing shaft gives torque 0 instead of dividing by zero.
            Assert.Equal(0.0, RechnerLogikModul.BerechneLeistungsRechnerDrehmoment(0.6283185, 0))
        End Sub

    End Class

End Namespace
