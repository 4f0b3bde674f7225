Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Serialization.FileLoader
Imports V4 = NORROVIO.Serialization.V4
Imports V4_1 = NORROVIO.Serialization.V4_1
Imports V5 = NORROVIO.Serialization.V5

Namespace Serialization

    ''' <summary>Older .rsdt, .lpdx and .mtrx files opened through their loaders come out as the V5 model.</summary>
    Public Class LoaderUpgradeTests

        Private Shared Function V4Wert(wert As Double, Optional einheit As Short = 1) As V4.Regelstrecke.TechnischerWert
            Return New V4.Regelstrecke.TechnischerWert With {.Wert = wert, .EinheitenID = einheit}
        End Function

        <Fact>
        Public Sub V4_1RsdtFile_UpgradedToV5()
            Dim test As New V4_1.RegelstreckenTest.RegelstreckenTest With {
                .Titel = "Prüfstand", .GetriebeProduktschlüssel = "NW090-10-2A",
                .Ergebnisse = New List(Of V4_1.RegelstreckenTest.Ergebnis) From {
                    New V4_1.RegelstreckenTest.Ergebnis With {.Gruppe = "Getriebe", .Name = "T2", .Wert = 12.5, .EinheitenID = 1}}}
            Dim xml = RegelstreckenLoaderTests.AlsXml(New V4_1.RegelstreckenTest.NORROVIOData(New List(Of V4_1.RegelstreckenTest.RegelstreckenTest) From {test}))

            Dim gelesen = RegelstreckenTestLoader.Instance.FromXml("pruefung", xml)

            Dim r = Assert.Single(gelesen.Regelstrecken)
            Assert.Equal("Prüfstand", r.Titel)
            Assert.Equal("NW090-10-2A", r.GetriebeProduktschlüssel)
            ' 4.1 files could leave application and load case open; 4.2 fills in the defaults.
            Assert.Equal(Applikation.Allgemein, r.Applikation)
            Assert.Equal(Lastfall.Trapezbetrieb, r.Lastfall)
            Dim ergebnis = Assert.Single(r.Ergebnisse)
            Assert.Equal("T2", ergebnis.Name)
            Assert.Equal(12.5, ergebnis.Wert)
        End Sub

        <Fact>
        Public Sub V4LpdxFile_UpgradedToV5()
            Dim bewegung As New V4.Regelstrecke.LastObjekte.KomplexeLast.Bewegung With {
                .Beschreibung = "Hub", .Profiltyp = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Linear,
                .Zeit = V4Wert(2), .Weg = V4Wert(300, 3), .StartGeschwindigkeit = V4Wert(0), .EndGeschwindigkeit = V4Wert(0),
                .AuswahlZeit = True, .AuswahlWeg = True, .Zusatzdaten = New List(Of V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten),
                .RuckProzentBeschleunigen = V4Wert(50), .RuckProzentBremsen = V4Wert(50), .RuckAbsolutBeschleunigen = V4Wert(0), .RuckAbsolutBremsen = V4Wert(0),
                .MaxGeschwindigkeit = V4Wert(0.5), .Beschleunigen = V4Wert(1), .Bremsen = V4Wert(1), .Pause = V4Wert(0.2),
                .Beschleunigungsregel = NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2, .RuckEingabetyp = NORROVIO.Load.Zeitverlauf.RuckEingabetyp.Absolut}
            Dim last As New V4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast
            last.Zeitintervalle.Add(bewegung)
            Dim xml = RegelstreckenLoaderTests.AlsXml(New V4.KomplexeLast.NORROVIOData(last))

            Dim gelesen = KomplexeLastLoader.Instance.FromXml("lastprofil", xml)

            Dim intervall = Assert.IsType(Of V5.Regelstrecke.LastObjekte.KomplexeLast.Bewegung)(Assert.Single(gelesen.KomplexeLast.Zeitintervalle))
            Assert.Equal("Hub", intervall.Beschreibung)
            Assert.Equal(300.0, intervall.Weg.Wert)
            Assert.True(intervall.AuswahlZeit AndAlso intervall.AuswahlWeg AndAlso Not intervall.AuswahlGeschwindigkeit)
            Assert.Equal(0.2, intervall.Pause.Wert)
            Assert.Equal(NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2, intervall.Beschleunigungsregel)

            ' The V4 movement taken straight to the live model keeps its absolute jerk input, and is read back with it.
            Tools.Programm.Starten()
            Dim apps As New NORROVIOApps(Applikation.RitzelZahnstange)
            apps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Linear
            ' Opened as the program opens it, the movement without extra data reaches the live model with its jerk input.
            Dim geoeffnet = Assert.IsType(Of NORROVIO.Load.Zeitverlauf.Bewegung)(Assert.Single(gelesen.KomplexeLast.ToDriveControl(apps).ZeitIntervalle))
            Assert.Equal(NORROVIO.Load.Zeitverlauf.RuckEingabetyp.Absolut, geoeffnet.EndRuckInputType)
            Dim lastfall = last.ToDriveControl(apps)
            Dim lebend = Assert.IsType(Of NORROVIO.Load.Zeitverlauf.Bewegung)(Assert.Single(lastfall.ZeitIntervalle))
            Assert.Equal({NORROVIO.Load.Zeitverlauf.RuckEingabetyp.Absolut, NORROVIO.Load.Zeitverlauf.RuckEingabetyp.Absolut}, {lebend.AnfangsRuckInputType, lebend.EndRuckInputType})
            Assert.Equal(NORROVIO.Load.Zeitverlauf.RuckEingabetyp.Absolut, V4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(lastfall, apps).Zeitintervalle.Single().RuckEingabetyp)
            ' So do the 4.1 to 4.4 formats, saved from the live model and taken back to it.
            For Each fall In {V4_1.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(lastfall, apps).ToDriveControl(apps),
                              NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(lastfall, apps).ToDriveControl(apps),
                              NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(lastfall, apps).ToDriveControl(apps),
                              NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(lastfall, apps).ToDriveControl(apps)}
                Dim b = Assert.IsType(Of NORROVIO.Load.Zeitverlauf.Bewegung)(Assert.Single(fall.ZeitIntervalle))
                Assert.Equal({NORROVIO.Load.Zeitverlauf.RuckEingabetyp.Absolut, NORROVIO.Load.Zeitverlauf.RuckEingabetyp.Absolut}, {b.AnfangsRuckInputType, b.EndRuckInputType})
            Next
        End Sub

        <Fact>
        Public Sub V4MtrxFile_UpgradedToV5()
            Dim koerper As New V4.MassentraegheitsRechner.Einzelkoerper With {
                .Koerper = New V4.MassentraegheitsRechner.Formen.Quader With {.Laenge = 0.2, .Hoehe = 0.1, .Tiefe = 0.05},
                .MaterialID = NORROVIO.DriveControl.Rechner.Mtr.Enums.Material.Stahl, .Beschreibung = "Platte", .Achsenabstand = 0.3,
                .Vorzeichen = NORROVIO.DriveControl.Rechner.Mtr.Enums.Vorzeichen.Positiv, .Anzahl = 2,
                .RaeumlicheVerteilung = NORROVIO.DriveControl.Rechner.Mtr.Enums.RaeumlicheVerteilung.AufEinemPunkt}
            Dim system As New V4.MassentraegheitsRechner.GesamtSystem With {
                .AbweichenderSchwerpunkt = 0.01, .EinzelkoerperListe = New List(Of V4.MassentraegheitsRechner.Einzelkoerper) From {koerper}}
            Dim xml = RegelstreckenLoaderTests.AlsXml(New V4.MassentraegheitsRechner.NORROVIOData(system))

            Dim gelesen = GesamtsystemLoader.Instance.FromXml("scheibe", xml)

            Assert.Equal(0.01, gelesen.GesamtSystem.AbweichenderSchwerpunkt)
            Dim k = Assert.Single(gelesen.GesamtSystem.EinzelkoerperListe)
            Assert.Equal("Platte", k.Beschreibung)
            Assert.Equal(NORROVIO.DriveControl.Rechner.Mtr.Enums.Material.Stahl, k.MaterialID)
            Assert.Equal(2, k.Anzahl)
            Dim quader = Assert.IsType(Of V5.MassentraegheitsRechner.Formen.Quader)(k.Koerper)
            Assert.Equal(0.1, quader.Hoehe)
            ' A system without a body list, as a new file holds it, converts to an empty one in every format.
            For Each leer In {New V4.MassentraegheitsRechner.GesamtSystem().InEntitaetLaden(), New V4_1.MassentraegheitsRechner.GesamtSystem().InEntitaetLaden(),
                              New NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem().InEntitaetLaden(), New NORROVIO.Serialization.V4_3.MassentraegheitsRechner.GesamtSystem().InEntitaetLaden(),
                              New NORROVIO.Serialization.V4_4.MassentraegheitsRechner.GesamtSystem().InEntitaetLaden()}
                Assert.Empty(leer.EinzelkoerperListe)
            Next
        End Sub

        <Fact>
        Public Sub AFileOfAnotherType_IsRejected()
            ' A version 3 drive train (.rsd) is older than any complex load format.
            Dim rsd = RegelstreckenLoaderTests.AlsXml(New NORROVIO.Serialization.V3.Regelstrecke.Regelstrecke With {.Kommentar = "x"})

            Dim fehler = Assert.Throws(Of InvalidOperationException)(Function() KomplexeLastLoader.Instance.FromXml("falsch", rsd))
            Assert.Contains(NameOf(NORROVIO.Serialization.IUpgradableEntity), fehler.Message)
        End Sub

        <Fact>
        Public Sub ADamagedOrNewerFile_IsRejected()
            Dim xml = RegelstreckenLoader.Instance.ToXML(New V5.Regelstrecke.Regelstrecke With {.Titel = "A", .Applikation = Applikation.Drehtisch})

            Assert.Throws(Of System.Xml.XmlException)(Function() RegelstreckenLoader.Instance.FromXml("kaputt", xml.Substring(0, xml.Length \ 2)))
            Assert.Throws(Of ArgumentException)(Function() RegelstreckenLoader.Instance.FromXml("neu", xml.Replace("FileVersion=""5""", "FileVersion=""6""")))
        End Sub

    End Class

End Namespace
