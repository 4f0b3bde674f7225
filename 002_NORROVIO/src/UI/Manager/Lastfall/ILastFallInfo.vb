' Lastfall is read-only here, so LastFallAktualisieren is the interface's only way to change the
' current case.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace UI.Manager.Lastfall
Public Interface ILastFallInfo
	Sub LastFallAktualisieren(neuerLastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
	ReadOnly Property Lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall


End Interface
End Namespace
