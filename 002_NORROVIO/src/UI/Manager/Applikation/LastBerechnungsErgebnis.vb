' Bundles the app settings, the basic app load and the app load as one load calculation result.
' Its constructor copies application-specific values from the basic load onto the app load.
' Messages are taken only from the basic load.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.Load.LastProfiler

Namespace UI.Manager.Applikation
    Public Class LastBerechnungsErgebnis
        Implements IMeldungenProvider
        Private _NorrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
        Private _BasicAppLast As BasicAppLast
        Private _AppLast As NORROVIO.DriveControl.Regelstrecke.Last.AppLast.AppLast

        Public Sub New(norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps, basicAppLast As BasicAppLast, appLast As NORROVIO.DriveControl.Regelstrecke.Last.AppLast.AppLast)
            _NorrovioApps = norrovioApps
            _AppLast = appLast
            ' For a rack-and-pinion load, the pinion calculation, the pinion flag and mTW_d are
            ' written into appLast. The passed instance itself is modified, so the caller's object
            ' sees these values.
            If TypeOf basicAppLast Is NORROVIORitzelZahnstange Then
                appLast.RitzelKalkulation = DirectCast(basicAppLast, NORROVIORitzelZahnstange).RitzelKalkulation
                appLast.FensaniaRitzelVerwenden = DirectCast(basicAppLast, NORROVIORitzelZahnstange).FensaniaRitzelVerwenden
                appLast.RitzelZahnstanged0 = DirectCast(basicAppLast, NORROVIORitzelZahnstange).mTW_d
            End If
            ' Steifigkeit is copied for every basic load type. basicAppLast must not be Nothing
            ' here, because the earlier TypeOf test is simply False for Nothing and gives no
            ' protection.
            appLast.Steifigkeit = basicAppLast.Steifigkeit
            ' For a travel drive, the wheel flag and the wheel calculation are copied as well. A
            ' load that matches neither type gets only Steifigkeit.
            If TypeOf basicAppLast Is NORROVIOFahrantrieb Then
                appLast.FensaniaRadVerwenden = DirectCast(basicAppLast, NORROVIOFahrantrieb).FensaniaRadVerwenden
                appLast.RadKalkulation = DirectCast(basicAppLast, NORROVIOFahrantrieb).RadKalkulation
            End If
            _BasicAppLast = basicAppLast
        End Sub

        Public ReadOnly Property NorrovioApps() As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
            Get
                Return _NorrovioApps
            End Get
        End Property

        Public ReadOnly Property BasicAppLast() As BasicAppLast
            Get
                Return _BasicAppLast
            End Get
        End Property

        Public ReadOnly Property AppLast() As NORROVIO.DriveControl.Regelstrecke.Last.AppLast.AppLast
            Get
                Return _AppLast
            End Get
        End Property
        Public Iterator Function MeldungenErmitteln() As IEnumerable(Of Meldung) Implements IMeldungenProvider.MeldungenErmitteln
            ' The messages are read from BasicAppLast each time the sequence is enumerated, so
            ' they reflect its state at that moment.
            For Each einzelMeldung In BasicAppLast.MeldungenErmitteln
                Yield einzelMeldung
            Next
        End Function
    End Class
End Namespace
