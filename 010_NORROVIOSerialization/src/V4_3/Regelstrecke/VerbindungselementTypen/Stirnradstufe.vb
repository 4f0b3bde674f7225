Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner

Namespace V4_3.Regelstrecke.VerbindungselementTypen
  '''<summary>Zahnradstufe</summary>
  Public Class Stirnradstufe
    Inherits Verbindungselement

    ''' <summary>
    ''' The class is Stirnradstufe but its type value is Zahnradstufe; code checking the type must
    ''' use the enum value, not the class name.
    ''' </summary>
    Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Zahnradstufe
    '''<summary>Teilkreis Motorwelle</summary>
    Public Property TeilkreisZahnrad1 As TechnischerWert
    ''' <summary>Teilkreis Getriebeseite</summary>
    Public Property TeilkreisZahnrad2 As TechnischerWert
    '''<summary>Massenlträgheit Motorwellenseite</summary>
    Public Property MassenträgheitZahnrad1 As TechnischerWert
    ''' <summary>Massenträgheit Getriebeseite</summary>
    Public Property MassenträgheitZahnrad2 As TechnischerWert
    '''<summary>Torsionssteifigkeit (Getriebeseite) inkl. Verzahnungssteifikeit der Verbindung</summary>
    Public Property Torsionssteifigkeit As TechnischerWert
    ''' <summary>Schrägungswinkel</summary>
    Public Property SchrägungswinkelVerzahnung As TechnischerWert
    ''' <summary>Reibmoment</summary>
    Public Property Reibmoment As TechnischerWert
    ''' <summary>Wirkungsgrad</summary>
    Public Property Wirkungsgrad As TechnischerWert
    '''<summary>Verdrehspiel um Nullage zur Berücksichtigung der Zahneingriffsverhältnisse</summary>
    Public Property Verdrehspiel As TechnischerWert
    ''' <summary>Umrechnungsfaktor auf eine axiale Kraft zur Validierung der Riemenauslegung</summary>
    Public Property AxialerLastangriffspunkt As TechnischerWert
    '''<summary>Massentraegheitsmodell - Modell von Verbindungsliste aus verschieben</summary>
    Public Property MassentraegheitGesamtsystemJM3 As GesamtSystem
    '''<summary>Massentraegheitsmodell - Modell von Verbindungsliste aus verschieben</summary>
    Public Property MassentraegheitGesamtsystemJM4 As GesamtSystem

    ''' <summary>
    ''' An older file's gear stage is upgraded from this V4_2 type.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.VerbindungselementTypen.Stirnradstufe)
    End Function
  End Class
End Namespace
