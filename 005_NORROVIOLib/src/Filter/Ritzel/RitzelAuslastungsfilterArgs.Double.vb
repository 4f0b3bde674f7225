' Holds the settings for the pinion utilisation filter: a preselected pinion and two percentage
' limits, each with its own on/off flag.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel
Public Class RitzelAuslastungsfilterArgs

    Public Property VorselektiertesRitzel As Entities.Ritzel

    Public Property AuslastungDrehmomentRitzelAktiv As Boolean
    Public Property AuslastungDrehmomentRitzel As Double

    Public Property AuslastungDrehmomentSchnittstelleAktiv As Boolean
    Public Property AuslastungDrehmomentSchnittstelle As Double

End Class
End Namespace
