Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.UI.Manager.Applikation

Namespace Load

    ''' <summary>
    ''' The load's result as LastfallManagerBase builds it: the pinion or wheel that the design's
    ''' accessory wrote into the load's entity reaches the AppLast that the documentation prints
    ''' (issue 45).
    ''' </summary>
    Public Class LastBerechnungsErgebnisTests

        Private Shared Function Ergebnis(typ As Type, applikation As Applikation, entity As Object) As LastBerechnungsErgebnis
            Dim apps As New NORROVIOApps(applikation)
            Return New LastBerechnungsErgebnis(apps, DirectCast(Activator.CreateInstance(typ, apps, entity, New Betriebsdaten), Global.NORROVIO.DriveControl.Regelstrecke.Last.BasicAppLast), New Global.NORROVIO.DriveControl.Regelstrecke.Last.AppLast.AppLast)
        End Function

        <Fact>
        Public Sub RitzelZahnstange_GivesTheEntitysPinion()
            Dim ritzel As New Ritzel With {.Ritzel_Typ = "PM2"}
            Dim entity As New Global.NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange With {.FensaniaRitzelVerwenden = True, .Ritzel = ritzel, .RitzelAnbaubar = True}

            Dim kalkulation = Ergebnis(GetType(NORROVIORitzelZahnstange), Applikation.RitzelZahnstange, entity).AppLast.RitzelKalkulation

            Assert.Same(ritzel, kalkulation.Ritzel)
            Assert.True(kalkulation.RitzelAnbaubar)
        End Sub

        <Fact>
        Public Sub Fahrantrieb_GivesTheEntitysWheel()
            Dim rad As New Rad With {.Benennung = "Laufrad 200"}
            Dim entity As New Global.NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb With {.FensaniaRadVerwenden = True, .Rad = rad, .RadAnbaubar = True}

            Dim kalkulation = Ergebnis(GetType(NORROVIOFahrantrieb), Applikation.Fahrantrieb, entity).AppLast.RadKalkulation

            Assert.Same(rad, kalkulation.Rad)
            Assert.True(kalkulation.RadAnbaubar)
        End Sub

    End Class

End Namespace
