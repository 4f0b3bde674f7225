Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.UI.Manager.Applikation

Namespace Load

    ''' <summary>
    ''' The load's result as LastfallManagerBase builds it: the pinion or wheel that the design's
    ''' accessory wrote into the load's entity reaches the AppLast that the documentation prints.
    ''' </summary>
    Public Class LastBerechnungsErgebnisTests

        Private Shared Function Ergebnis(typ As Type, applikation As Applikation, entity As Object) As LastBerechnungsErgebnis
            Dim apps As New NORROVIOApps(applikation)
            Return New LastBerechnungsErgebnis(apps, DirectCast(Activator.CreateInstance(typ, apps, entity, New Betriebsdaten), Global.NORROVIO.DriveControl.Regelstrecke.Last.BasicAppLast), New Global.NORROVIO.DriveControl.Regelstrecke.Last.AppLast.AppLast)
        End Function

        <Fact>
        Public Sub RitzelZahnstangeUndFahrantrieb_GebenDasRitzelUndDasRadIhrerEntitaet()
            Dim ritzel As New Ritzel With {.Ritzel_Typ = "PM2"}, rad As New Rad With {.Benennung = "Laufrad 200"}

            Dim ritzelKalkulation = Ergebnis(GetType(NORROVIORitzelZahnstange), Applikation.RitzelZahnstange, New Global.NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange With {.FensaniaRitzelVerwenden = True, .Ritzel = ritzel, .RitzelAnbaubar = True}).AppLast.RitzelKalkulation
            Dim radKalkulation = Ergebnis(GetType(NORROVIOFahrantrieb), Applikation.Fahrantrieb, New Global.NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb With {.FensaniaRadVerwenden = True, .Rad = rad, .RadAnbaubar = True}).AppLast.RadKalkulation

            Assert.Equal((ritzel, True), (ritzelKalkulation.Ritzel, ritzelKalkulation.RitzelAnbaubar))
            Assert.Equal((rad, True), (radKalkulation.Rad, radKalkulation.RadAnbaubar))
        End Sub

    End Class

End Namespace
