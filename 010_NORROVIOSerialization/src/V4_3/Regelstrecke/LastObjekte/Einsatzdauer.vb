' Duty data for a load, reported as LastTyp.Einsatzdauer and serialized under its plain class name
' because it has no XmlType attribute.
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte
  Public Class Einsatzdauer
    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Einsatzdauer
      End Get
    End Property

    ''' <summary>
    ''' The class applies no logic to EingabeTyp, so all four values below are stored whatever input
    ''' type is chosen.
    ''' </summary>
    Public Property EingabeTyp As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp
    Public Property Betriebsdauer As TechnischerWert
    Public Property AnzahlZyklen As TechnischerWert
    Public Property Einschaltdauer As TechnischerWert
    Public Property Anwendungsfaktor As TechnischerWert


    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.Einsatzdauer)
    End Function
  End Class
End Namespace
