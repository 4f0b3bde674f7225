Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Filter.Getriebefilter
Imports NORROVIO.Lib.Filter.Motorenfilter
Imports NORROVIO.Lib.Filter.Rad
Imports NORROVIO.Lib.Filter.Ritzel
Imports Telerik.WinControls.Data
Imports FilterDescriptor = NORROVIO.Lib.Filter.FilterDescriptor

Namespace [Lib]

    ''' <summary>
    ''' The product-selection filters on the shipped catalogue, set as 002's selection dialogs set
    ''' them: product filter arguments, grid column filters (converted from the grid's
    ''' descriptors) and the gearbox chosen for pinions and wheels.
    ''' </summary>
    <Collection("Repositories")>
    Public Class FilterTests
        Inherits Katalog

        Private Shared Function Spaltenfilter(feld As String, filterOperator As FilterOperator, wert As Object) As List(Of FilterDescriptor)
            Return New List(Of FilterDescriptor) From {FilterDescriptor.FromTelerik(New Telerik.WinControls.Data.FilterDescriptor(feld, filterOperator, wert))}
        End Function

        <Fact>
        Public Sub Getriebefilter_ChoosesBySeriesRatioAndColumn()
            Dim alle = Repositories.Current.GetriebeRepository.GetGetriebeDetails()
            Using manager As New GetriebefilterManager(0, False)
                ' Series NW, ratio 0 to 6 (NW060-5-2A, NW090-5-2A), then the column filter size > 60.
                manager.Produktfilter.FilterArgs = New GetriebeProduktfilterArgs(
                    New GetriebeRepository.GetriebeDetails({"NW"}, alle.AbtriebswellenAusfuehrungen, alle.Typen, alle.VerdrehspielMin, alle.VerdrehspielMax, 0, 6, alle.Schutzarten),
                    GetriebeLifecycleFilter.Aktuell)
                manager.Spaltenfilter.FilterDescriptors = Spaltenfilter("Baugroesse", FilterOperator.IsGreaterThan, 60)

                Assert.Equal({"NW090-5-2A"}, manager.VerfügbareGetriebe.Select(Function(g) g.Produktschluessel))
                Assert.True(manager(True))
            End Using
        End Sub

        <Fact>
        Public Sub Motorenfilter_ChoosesByMakerAndColumnUnderItsGridName()
            Using manager As New MotorenfilterManager(0)
                manager.Produktfilter.FilterArgs = New MotorenProduktfilterArgs({"Beispielwerk"}, {False}, {"B5", "B14"}, {False}, {Motortyp.Servomotor}, {Motorauslegung.Nenndatenauslegung})
                ' The grid column AuslastungT1max filters the motors' Max_Drehmoment (BW90 K3: 18 Nm, BW60 K1: 4.5 Nm).
                manager.Spaltenfilter.FilterDescriptors = Spaltenfilter("AuslastungT1max", FilterOperator.IsGreaterThan, 10)

                Assert.Equal({"BW90 K3"}, manager.VerfügbareMotoren.Select(Function(m) m.Bezeichnung))

                ' Negated as a whole: NOT (Max_Drehmoment >= 1 AND Max_Drehmoment <= 10) drops BW60 K1.
                Dim nichtZwischen = Telerik.WinControls.Data.CompositeFilterDescriptor.CreateDescriptor(Telerik.WinControls.Data.CompositeFilterDescriptor.DescriptorType.Between, "AuslastungT1max", 1, 10)
                nichtZwischen.NotOperator = True
                manager.Spaltenfilter.FilterDescriptors = New List(Of FilterDescriptor) From {FilterDescriptor.FromTelerik(nichtZwischen)}
                Assert.Equal({"BW90 K3"}, manager.VerfügbareMotoren.Select(Function(m) m.Bezeichnung))

                ' Written back to the grid, a composite keeps each child, also a nested composite.
                Dim verschachtelt As New Telerik.WinControls.Data.CompositeFilterDescriptor With {.LogicalOperator = FilterLogicalOperator.Or}
                verschachtelt.FilterDescriptors.AddRange({New Telerik.WinControls.Data.FilterDescriptor("AuslastungT1max", FilterOperator.IsEqualTo, 0), nichtZwischen})
                Assert.Equal(verschachtelt.Expression, FilterDescriptor.FromTelerik(verschachtelt).ToTelerik().Expression)
                ' NOT (Max_Drehmoment < 1 OR Max_Drehmoment > 10) keeps only BW60 K1.
                Dim nichtAusserhalb = Telerik.WinControls.Data.CompositeFilterDescriptor.CreateDescriptor(Telerik.WinControls.Data.CompositeFilterDescriptor.DescriptorType.NotBetween, "AuslastungT1max", 1, 10)
                nichtAusserhalb.NotOperator = True
                manager.Spaltenfilter.FilterDescriptors = New List(Of FilterDescriptor) From {FilterDescriptor.FromTelerik(nichtAusserhalb)}
                Assert.Equal({"BW60 K1"}, manager.VerfügbareMotoren.Select(Function(m) m.Bezeichnung))
            End Using
        End Sub

        <Fact>
        Public Sub MotorenSchluesselfilter_ANewSpecialTypeBringsItsOwnVoltageAndMotor()
            ' MA60 A2 entered at 230 V: after MA60 A1 at 400 V, choosing A2 moves to 230 V and to A2.
            Dim motoren = Repositories.Current.MotorRepository.GetMotoren
            Dim a2 = motoren.Single(Function(m) m.Bezeichnung = "MA60 A2")
            a2.Spannung = 230
            Dim filter As New MotorenSchluesselFilterManager(motoren, "Muster Antriebe", "MA", "MA60", "A1", New KeyValuePair(Of Double, String)(400, "AC"))

            filter.SetAusgewählterSpezialtyp("A2")

            Assert.Equal(New KeyValuePair(Of Double, String)(230, "AC"), filter.AusgewaehlteSpannung)
            Assert.Same(a2, filter.GetAusgewählterMotor)
        End Sub

        <Fact>
        Public Sub MotorenAuslastungsfilter_KeepsAllMotorsWhenTheCalculationHasNoResults()
            Dim strecke As New Regelstrecke(New AppLast, New RegelstreckeVerbindungselemente, New Umgebungsbedingungen.Umgebungsbedingungen, Nothing, Nothing)
            Dim berechnet As New KalkulationsKern(strecke, False)
            berechnet.DoNewCalculation(False)
            Using manager As New MotorenfilterManager(0)
                manager.Auslastungsfilter.FilterAktiv = True
                manager.Auslastungsfilter.Kalkulation = berechnet

                ' A calculation without results, then none at all, after one with results.
                manager.Auslastungsfilter.Kalkulation = New KalkulationsKern(strecke, False)
                Assert.Equal(5, manager.Auslastungsfilter.VerfügbareMotoren.Count)
                manager.Auslastungsfilter.Kalkulation = berechnet
                manager.Auslastungsfilter.Kalkulation = Nothing
                Assert.Equal(5, manager.Auslastungsfilter.VerfügbareMotoren.Count)
            End Using
        End Sub

        <Fact>
        Public Sub MotorenGeometrieabgleich_ChoosesTheMotorsThatFitTheGearboxMounting()
            Dim getriebe = Repositories.Current.GetriebeRepository.GetGetriebe("NP060-5-1A")
            Using manager As New MotorenfilterManager(0)
                ' Shafts up to 14 mm and at least 20 mm long, centrings from 30 to 60 mm.
                manager.Geometrieabgleich.FilterAktiv = True
                manager.Geometrieabgleich.Getriebe = getriebe
                Assert.Equal({"MA60 A1", "MA60 A2", "BW60 K1"}, manager.Geometrieabgleich.VerfügbareMotoren.Select(Function(m) m.Bezeichnung))

                ' A gearbox stored without a bending limit fits no motor, as without any other limit.
                getriebe.anbau_biege = Nothing
                manager.Geometrieabgleich.Getriebe = getriebe
                Assert.Empty(manager.Geometrieabgleich.VerfügbareMotoren)
            End Using
        End Sub

        <Fact>
        Public Sub Ritzelfilter_ChoosesThePinionsOfTheGearboxInterface()
            Dim getriebe = Repositories.Current.GetriebeRepository.GetGetriebe("NP090-5-1B")
            Dim manager As New RitzelFilterManager(New RitzelFeldFilterFactory(Nothing, False))

            manager.Geometrieabgleich.FilterAktiv = True
            manager.AktualisiereRitzelFeldFilterFactory(New RitzelFeldFilterFactory(getriebe, manager.Geometrieabgleich.FilterAktiv), getriebe)

            Assert.Equal({"PM1"}, manager.VerfuegbareRitzel.Select(Function(r) r.Ritzel_Typ))
        End Sub

        <Fact>
        Public Sub Radfilter_ChoosesTheWheelsOfTheGearboxInterface()
            Dim manager As New RadFilterManager(New RadFeldFilterFactory(Nothing, False))
            Dim getriebe = Repositories.Current.GetriebeRepository.GetGetriebe("NP060-5-1A")

            manager.AktualisiereRadFeldFilterFactory(New RadFeldFilterFactory(getriebe, False), getriebe)
            Assert.Equal({"Laufrad 125"}, manager.VerfuegbareRaeder.Select(Function(r) r.Benennung))

            ' A series without a wheel interface (NW) leaves no wheel.
            getriebe = Repositories.Current.GetriebeRepository.GetGetriebe("NW090-5-2A")
            manager.AktualisiereRadFeldFilterFactory(New RadFeldFilterFactory(getriebe, False), getriebe)
            Assert.Empty(manager.VerfuegbareRaeder)
        End Sub

        <Fact>
        Public Sub Spaltenfilter_TakesAMissingThreadAsNeitherEqualNorContained()
            ' An own motor with a B5 flange whose thread was never entered has no thread text.
            Dim eigen As New Motor With {.Bezeichnung = "Eigen", .Flanschtyp = "B5"}
            Dim motoren = Repositories.Current.MotorRepository.GetMotoren().Concat({eigen}).ToList().AsReadOnly()
            Using filter As New MotorenSpaltenfilterManager(motoren, Spaltenfilter("Gewindegroesse", FilterOperator.IsNotEqualTo, "M5"), Nothing)
                Assert.Equal({"Eigen"}, filter.VerfügbareMotoren.Select(Function(m) m.Bezeichnung))

                filter.FilterDescriptors = Spaltenfilter("Gewindegroesse", FilterOperator.IsContainedIn, "M5 M6")
                Assert.Equal(5, filter.VerfügbareMotoren.Count)
            End Using
        End Sub

        <Fact>
        Public Sub Spaltenfilter_RejectsTheLikeOperator()
            Using manager As New GetriebefilterManager(0, False)
                Dim ex = Assert.Throws(Of InvalidOperationException)(Sub() manager.Spaltenfilter.FilterDescriptors = Spaltenfilter("Serie", FilterOperator.IsLike, "N%"))

                Assert.Contains("Contains", ex.Message)
            End Using
        End Sub

    End Class

End Namespace
