Imports System.IO
Imports System.Text
Imports NORROVIO.DriveControl.Regelstrecke.Last.Dynamik
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.FileLoader
Imports V3 = NORROVIO.Serialization.V3.Regelstrecke
Imports V4 = NORROVIO.Serialization.V4.Regelstrecke
Imports V5 = NORROVIO.Serialization.V5

Namespace Serialization

    ''' <summary>Saving and opening .rsdx files, and opening older drive-train files through the upgrade chain.</summary>
    Public Class RegelstreckenLoaderTests

        ''' <summary>Writes a file of an older format the way the program of that version did.</summary>
        Friend Shared Function AlsXml(Of T As NorrovioFileBase)(datei As T) As String
            Using ms As New MemoryStream
                Dim serializer As New NovaXMLSerializer(Of T)(datei.EnumsAsString)
                serializer.Serialize(ms, datei)
                ms.Position = 0
                Using reader As New StreamReader(ms, Encoding.UTF8)
                    Return reader.ReadToEnd()
                End Using
            End Using
        End Function

        Private Shared Function V3Wert(wert As Double, Optional einheit As Short = 1) As V3.TechnischerWert
            Return New V3.TechnischerWert(wert, New V3.Einheit With {.EinheitenID = einheit})
        End Function

        Private Shared Function V4Wert(wert As Double, Optional einheit As Short = 1) As V4.TechnischerWert
            Return New V4.TechnischerWert With {.Wert = wert, .EinheitenID = einheit}
        End Function

        <Fact>
        Public Sub V5File_WrittenAndReadBack()
            Dim regelstrecke As New V5.Regelstrecke.Regelstrecke With {
                .Titel = "Achse 1", .Applikation = Applikation.RitzelZahnstange, .Lastfall = Lastfall.Trapezbetrieb,
                .GetriebeProduktschlüssel = "NP090-5-1B", .MotorID = 7,
                .Last = New List(Of V5.Regelstrecke.LastObjekt) From {
                    New V5.Regelstrecke.LastObjekte.Dynamik With {.DynamikAuswahl = Dynamikauswahl.t_n2, .Zeit = New V5.Regelstrecke.TechnischerWert With {.Wert = 0.5, .EinheitenID = 2}}}}

            Dim xml = RegelstreckenLoader.Instance.ToXML(regelstrecke, New V5.Projekt With {.ErstellerNachname = "Muster"})
            Dim gelesen = RegelstreckenLoader.Instance.FromXml("achse", xml)

            Assert.Equal(5.0, RegelstreckenLoader.Instance.GetFileVersion(xml))
            Assert.Equal("Muster", gelesen.Projekt.ErstellerNachname)
            Dim r = Assert.Single(gelesen.Regelstrecken)
            Assert.Equal("Achse 1", r.Titel)
            Assert.Equal(Applikation.RitzelZahnstange, r.Applikation)
            Assert.Equal(Lastfall.Trapezbetrieb, r.Lastfall)
            Assert.Equal("NP090-5-1B", r.GetriebeProduktschlüssel)
            Assert.Equal(7, r.MotorID)
            Dim dynamik = Assert.IsType(Of V5.Regelstrecke.LastObjekte.Dynamik)(Assert.Single(r.Last))
            Assert.Equal(Dynamikauswahl.t_n2, dynamik.DynamikAuswahl)
            Assert.Equal(0.5, dynamik.Zeit.Wert)
            Assert.Equal(2S, dynamik.Zeit.EinheitenID)
        End Sub

        <Fact>
        Public Sub V5TestSavedAsRsdx_KeepsTheDriveTrainOnly()
            Dim test As New V5.RegelstreckenTest.RegelstreckenTest With {
                .Titel = "Prüfling", .Applikation = Applikation.Riemen, .MotorID = 4,
                .Ergebnisse = New List(Of V5.RegelstreckenTest.Ergebnis) From {New V5.RegelstreckenTest.Ergebnis With {.Name = "T2", .Wert = 1}}}

            Dim gelesen = RegelstreckenLoader.Instance.FromXml("pruefling", RegelstreckenLoader.Instance.ToXML(test))

            Dim r = Assert.Single(gelesen.Regelstrecken)
            Assert.IsType(Of V5.Regelstrecke.Regelstrecke)(r)
            Assert.Equal("Prüfling", r.Titel)
            Assert.Equal(4, r.MotorID)
        End Sub

        <Fact>
        Public Sub V4File_UpgradedToV5()
            Dim alt As New V4.Regelstrecke With {
                .Titel = "Alt", .Kommentar = "aus V4", .Applikation = Applikation.Spindel, .Lastfall = Lastfall.Dreieckbetrieb,
                .GetriebeProduktschlüssel = "NW060-5-2A", .MotorID = 3,
                .Last = New List(Of V4.LastObjekt) From {
                    New V4.LastObjekte.Dynamik With {.DynamikAuswahl = Dynamikauswahl.t_s2, .Zeit = V4Wert(0.25), .Strecke = V4Wert(100, 3), .Drehzahl = V4Wert(3000, 5), .Beschleunigung = V4Wert(1)}},
                .Verbindungselemente = New V4.Verbindungselemente(
                    New V4.VerbindungselementTypen.DurchgehendeWelle With {.MassenträgheitGesamtsystem = V4Wert(0.1, 2), .Verdrehsteifigkeit = V4Wert(0, 2)},
                    New V4.VerbindungselementTypen.DurchgehendeWelle With {.MassenträgheitGesamtsystem = V4Wert(0.2, 2), .Verdrehsteifigkeit = V4Wert(50, 2)}),
                .Umgebungsbedingungen = New V4.Umgebungsbedingungen With {
                    .TemperaturUmgebung = V4Wert(20, 2), .TemperaturGetriebe = V4Wert(40, 2), .GetriebeStarttemperatur = V4Wert(20, 2), .Aufstellhöhe = V4Wert(0)}}
            Dim xml = AlsXml(New V4.NORROVIOData(New List(Of V4.Regelstrecke) From {alt}))

            Dim gelesen = RegelstreckenLoader.Instance.FromXml("alt", xml)

            Assert.Equal(4.0, RegelstreckenLoader.Instance.GetFileVersion(xml))
            Dim r = Assert.Single(gelesen.Regelstrecken)
            Assert.Equal("Alt", r.Titel)
            Assert.Equal("aus V4", r.Kommentar)
            Assert.Equal(Applikation.Spindel, r.Applikation)
            Assert.Equal(Lastfall.Dreieckbetrieb, r.Lastfall)
            Assert.Equal("NW060-5-2A", r.GetriebeProduktschlüssel)
            Assert.Equal(3, r.MotorID)
            Dim dynamik = Assert.IsType(Of V5.Regelstrecke.LastObjekte.Dynamik)(Assert.Single(r.Last))
            Assert.Equal(0.25, dynamik.Zeit.Wert)
            Assert.Equal(3S, dynamik.Strecke.EinheitenID)
            Dim welle = Assert.IsType(Of V5.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle)(r.Verbindungselemente.GetriebeLast)
            Assert.Equal(0.2, welle.MassenträgheitGesamtsystem.Wert)
            Assert.Equal(50.0, welle.Verdrehsteifigkeit.Wert)
            Assert.Equal(40.0, r.Umgebungsbedingungen.TemperaturGetriebe.Wert)
        End Sub

        <Fact>
        Public Sub V4_1ToV4_4BeltStage_ReadsItsBacklashAsBacklash()
            Tools.Programm.Starten()
            Dim w = V4Wert(3)
            Dim v4_1 = New V4.VerbindungselementTypen.Riemenstufe With {
                .TeilkreisRiemenrad1 = w, .TeilkreisRiemenrad2 = w, .MassenträgheitRiemenrad1 = w, .MassenträgheitRiemenrad2 = w, .Torsionssteifigkeit = w,
                .Wellenbelastung = w, .Trumkraft = w, .Reibmoment = w, .Wirkungsgrad = w, .Verdrehspiel = w, .AxialerLastangriffspunkt = w}.ToV4_1()
            Dim v4_2 As New NORROVIO.Serialization.V4_2.Regelstrecke.VerbindungselementTypen.Riemenstufe
            v4_2.FillFromPreviousVersion(v4_1)
            Dim v4_3 As New NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.Riemenstufe
            v4_3.FillFromPreviousVersion(v4_2)
            Dim v4_4 As New NORROVIO.Serialization.V4_4.Regelstrecke.VerbindungselementTypen.Riemenstufe
            v4_4.FillFromPreviousVersion(v4_3)

            ' Unit 1 of the backlash is arcmin, its calculation unit, as for the coupling and the gear stage.
            For Each stufe In {v4_1.ToDriveControl(), v4_2.ToDriveControl(), v4_3.ToDriveControl(), v4_4.ToDriveControl()}
                Assert.Equal(3.0, DirectCast(stufe, NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe).s2, 6)
            Next
        End Sub

        <Fact>
        Public Sub V3RsdFile_UpgradedToV5()
            Dim dynamik As New V3.AppLast.Dynamic_Antrieb_Abtrieb With {
                .InputZeit = True, .InputGeschw = True, .Zeit = V3Wert(0.4), .Weg = V3Wert(0), .Geschwindigkeit = V3Wert(1500, 5), .Beschleunigung = V3Wert(0)}
            Dim alt As New V3.Regelstrecke With {
                .Kommentar = "aus V3", .Getriebe = 3,
                .Motor = New V3.Motor With {.Art = "Fensania", .Value = "12"},
                .BauTeile = New V3.BauTeile.BauTeile With {
                    .clsRegelstreckeElemente = New V3.BauTeile.clsRegelstreckeElemente With {
                        .AppLast = New V3.AppLast.AllgemeineLast.clsNORROVIOAllgemeineLast With {
                            .AppLastFall4_Abtrieb = New V3.AppLast.AppLastFall4 With {.AppType = V3.Mappings.eNORROVIOAppType.eAllgLast},
                            .AppLastFall123 = New V3.AppLast.AllgemeineLast.clsAppAllgLastLastfall123 With {
                                .LastDynamikSeite = V3.Mappings.eLastDynamikSeiten.eAbtrieb_Seite, .Dynamic_Abtrieb = dynamik, .ED = 60,
                                .TW_x = V3Wert(0.01, 3), .TW_y = V3Wert(0.02, 3), .TW_Tp = V3Wert(5), .TW_J2 = V3Wert(0.3, 2), .TW_Fr = V3Wert(100), .TW_Fa = V3Wert(50)},
                            .TW_tB = V3Wert(20000, 4), .Nz = 3, .KA = 1.2,
                            .LastFallMode_Abtrieb = V3.Mappings.LastFallMode.eFall2},
                        .VerbindungsElement_Motor_Getriebe = New V3.VerbindungsElementTypen.clsDurchgehendeWelle With {.Jk = V3Wert(0.1, 2), .C = V3Wert(0, 2)},
                        .VerbindungsElement_Getriebe_Last = New V3.VerbindungsElementTypen.clsDurchgehendeWelle With {.Jk = V3Wert(0.2, 2), .C = V3Wert(40, 2)}}},
                .Umgebung = New V3.Umgebung.Umgebung With {
                    .Umgebungsbedingungen = New V3.Umgebung.Umgebungsbedingungen With {
                        .TW_Umgebungs_TUmgebung = V3Wert(25, 2), .TW_Umgebungs_TGetriebe = V3Wert(45, 2), .TW_Umgebungs_TStart = V3Wert(20, 2), .TW_Umgebungs_Hoehe = V3Wert(500)}}}
            Dim xml = AlsXml(alt)

            Dim gelesen = RegelstreckenLoader.Instance.FromXml("Presse", xml)

            Dim r = Assert.Single(gelesen.Regelstrecken)
            ' The title comes from the file name, the product key from the old gearbox ID (CSV resource).
            Assert.Equal("Presse", r.Titel)
            Assert.Equal("NP090-5-1B", r.GetriebeProduktschlüssel)
            Assert.Equal(12, r.MotorID)
            Assert.Equal(Applikation.Allgemein, r.Applikation)
            Assert.Equal(Lastfall.Dreieckbetrieb, r.Lastfall)
            Dim dyn = Assert.IsType(Of V5.Regelstrecke.LastObjekte.Dynamik)(r.Last(0))
            Assert.Equal(Dynamikauswahl.t_n2, dyn.DynamikAuswahl)
            Assert.Equal(1500.0, dyn.Drehzahl.Wert)
            ' Einsatzdauer: the plain numbers of version 3 (here KA) carry no unit.
            Dim einsatz = Assert.Single(r.Last.OfType(Of V5.Regelstrecke.LastObjekte.Einsatzdauer)())
            Assert.Equal(1.2, einsatz.Anwendungsfaktor.Wert)
            Assert.Equal(0S, einsatz.Anwendungsfaktor.EinheitenID)
            Assert.Equal(5.0, Assert.Single(r.Last.OfType(Of V5.Regelstrecke.LastObjekte.AllgemeineLast.Last)()).Prozessmoment.Wert)
            Assert.Equal(45.0, r.Umgebungsbedingungen.TemperaturGetriebe.Wert)
            ' A shaft stiffness of 0 gets the V5 default.
            Assert.Equal(100000.0, DirectCast(r.Verbindungselemente.MotorGetriebe, V5.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle).Verdrehsteifigkeit.Wert)
        End Sub

    End Class

End Namespace
