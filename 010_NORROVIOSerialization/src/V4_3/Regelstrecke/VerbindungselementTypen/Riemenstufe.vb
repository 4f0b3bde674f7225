Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner

Namespace V4_3.Regelstrecke.VerbindungselementTypen
  '''<summary>Flachriemenstufe</summary>
  Public Class Riemenstufe
    Inherits Verbindungselement

    ''' <summary>
    ''' Fixed per subclass, so a saved belt stage always carries this type value.
    ''' </summary>
    Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Riemenstufe
    '''<summary>Teilkreis Motorwelle</summary>
    Public Property TeilkreisRiemenrad1 As TechnischerWert
    ''' <summary>Teilkreis Getriebeseite</summary>
    Public Property TeilkreisRiemenrad2 As TechnischerWert
    '''<summary>Massenlträgheit Motorwellenseite</summary>
    Public Property MassenträgheitRiemenrad1 As TechnischerWert
    ''' <summary>Massenträgheit Getriebeseite</summary>
    Public Property MassenträgheitRiemenrad2 As TechnischerWert
    '''<summary>Torsionssteifigkeit (Getriebeseite) inkl. Riemensteifikeit der Verbindung</summary>
    Public Property Torsionssteifigkeit As TechnischerWert
    ''' <summary>Option zur Wellenbelastungs-Berechnung: 'True': axiale Vorspannung gegeben
    ''' - 'False': axiale Vorspannung berechnen</summary>
    Public Property WellenbelastungsAuswahl As Boolean
    '''<summary>Axiale Vorspannung</summary>
    Public Property Wellenbelastung As TechnischerWert
    ''' <summary>Trumkraft</summary>
    Public Property Trumkraft As TechnischerWert
    ''' <summary>Reibmoment</summary>
    Public Property Reibmoment As TechnischerWert
    ''' <summary>Wirkungsgrad</summary>
    Public Property Wirkungsgrad As TechnischerWert
    '''<summary>Verdrehspiel um Nullage zur Berücksichtigung der Riemenstrecklage</summary>
    Public Property Verdrehspiel As TechnischerWert
    ''' <summary>Umrechnungsfaktor auf eine axiale Kraft zur Validierung der Riemenauslegung</summary>
    Public Property AxialerLastangriffspunkt As TechnischerWert
    '''<summary>Massentraegheitsmodell - Modell von Verbindungsliste aus verschieben</summary>
    Public Property MassentraegheitGesamtsystemJM3 As GesamtSystem
    '''<summary>Massentraegheitsmodell - Modell von Verbindungsliste aus verschieben</summary>
    Public Property MassentraegheitGesamtsystemJM4 As GesamtSystem

    ''' <summary>
    ''' An older file's belt stage is upgraded from this V4_2 type.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.VerbindungselementTypen.Riemenstufe)
    End Function
  End Class

End Namespace
