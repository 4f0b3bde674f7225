' Holds the V4 data of a Wickler EnddurchmesserRolle object, which is one
' TechnischerWertMitCheckstate, three TechnischerWert values and an enum selection. ToV4_1
' converts each value through its own ToV4_1 into a new V4_1 EnddurchmesserRolle and copies the
' enum selection unchanged.
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte

Namespace V4.Regelstrecke.LastObjekte.Wickler
  <Xml.Serialization.XmlType("Wickler.EnddurchmesserRolle")>
  Public Class EnddurchmesserRolle
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As NORROVIO.Serialization.LastTyp
      Get
        Return NORROVIO.Serialization.LastTyp.EnddurchmesserRolle
      End Get
    End Property

    ''' <summary>
    ''' Unlike the other values in this class, this one is a TechnischerWertMitCheckstate, so it
    ''' needs the cast shown in ToV4_1.
    ''' </summary>
    Public Property VorgabeEnddurchmesser As TechnischerWertMitCheckstate

    Public Property AnzahlNotwendigerZyklen As TechnischerWert

    Public Property DurchmesserNachNZyklen As TechnischerWert

    Public Property DurchmesserNachN1Zyklen As TechnischerWert

    Public Property DurchmesserAuswahl As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl

    Public Overrides Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekt
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle With
        {
          .VorgabeEnddurchmesser = CType(Me.VorgabeEnddurchmesser.ToV4_1(), NORROVIO.Serialization.V4_1.Regelstrecke.TechnischerWertMitCheckstate),
          .AnzahlNotwendigerZyklen = Me.AnzahlNotwendigerZyklen.ToV4_1(),
          .DurchmesserNachNZyklen = Me.DurchmesserNachNZyklen.ToV4_1(),
          .DurchmesserNachN1Zyklen = Me.DurchmesserNachN1Zyklen.ToV4_1(),
          .DurchmesserAuswahl = Me.DurchmesserAuswahl
        }
    End Function
  End Class
End Namespace
