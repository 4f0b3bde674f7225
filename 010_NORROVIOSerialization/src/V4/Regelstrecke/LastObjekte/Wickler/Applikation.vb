' Holds the settings of a Wickler Applikation object in the V4 model, which are three enum values
' typed from NORROVIO.DriveControl and seven TechnischerWert values, and converts them to the V4_1
' model. ToV4_1 creates a new V4_1 Wickler.Applikation. It copies the enum values unchanged and
' converts each TechnischerWert through its own ToV4_1.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Wickler
  ''' <summary>
  ''' This explicit name is needed because Spindel.Applikation has the same class name, and
  ''' XmlSerializer needs a distinct XML type name for each of them.
  ''' </summary>
  <Xml.Serialization.XmlType("Wickler.Applikation")>
  Public Class Applikation
    Inherits LastObjekt

    ''' <summary>
    ''' Returns the same Applikationsdaten value as Spindel.Applikation.
    ''' </summary>
    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.Applikationsdaten
      End Get
    End Property

    Public Property Wickelart As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt

    Public Property Wickelrichtung As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung

    Public Property Bewegung As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp

    Public Property AxialerLastangriffspunkt As TechnischerWert

    Public Property Kerndurchmesser As TechnischerWert

    Public Property Startdurchmesser As TechnischerWert

    Public Property MassenträgheitWickelkern As TechnischerWert

    Public Property MasseWickelkern As TechnischerWert

    Public Property Neigung As TechnischerWert

    Public Property Wirkungsgrad As TechnischerWert

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Wickler.Applikation With
        {
          .Wickelart = Me.Wickelart,
          .Wickelrichtung = Me.Wickelrichtung,
          .Bewegung = Me.Bewegung,
          .AxialerLastangriffspunkt = Me.AxialerLastangriffspunkt.ToV4_1(),
          .Kerndurchmesser = Me.Kerndurchmesser.ToV4_1(),
          .Startdurchmesser = Me.Startdurchmesser.ToV4_1(),
          .MassenträgheitWickelkern = Me.MassenträgheitWickelkern.ToV4_1(),
          .MasseWickelkern = Me.MasseWickelkern.ToV4_1(),
          .Neigung = Me.Neigung.ToV4_1(),
          .Wirkungsgrad = Me.Wirkungsgrad.ToV4_1()
        }
    End Function
  End Class
End Namespace
