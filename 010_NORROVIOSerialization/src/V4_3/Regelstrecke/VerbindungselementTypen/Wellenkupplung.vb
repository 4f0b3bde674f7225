' Holds a shaft coupling connection element of schema 4.3 (inertia, torsional stiffness, backlash
' and an inertia model) and links it to its 4.2 counterpart for upgrades.
Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner

Namespace V4_3.Regelstrecke.VerbindungselementTypen
  '''<summary>Wellenkupplung</summary>
  Public Class Wellenkupplung
    Inherits Verbindungselement

    ''' <summary>
    ''' Fixed type tag; every instance reports Wellenkupplung. MassenträgheitGesamtsystem and
    ''' MassentraegheitGesamtsystem below are distinct properties, a TechnischerWert and a
    ''' GesamtSystem, told apart only by their spelling.
    ''' </summary>
    Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Wellenkupplung
    '''<summary>Massenträgheit (Getriebeseite)</summary>
    Public Property MassenträgheitGesamtsystem As TechnischerWert
    ''' <summary>Torsionssteifigkeit (Getriebeseite)</summary>
    Public Property Verdrehsteifigkeit As TechnischerWert
    '''<summary>Verdrehspiel um Nullage zur Berücksichtigung der Kupplungsverhältnisse</summary>
    Public Property Verdrehspiel As TechnischerWert
    '''<summary>Massentraegheitsmodell - Modell von Verbindungsliste aus verschieben</summary>
    Public Property MassentraegheitGesamtsystem As GesamtSystem

    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.VerbindungselementTypen.Wellenkupplung)
    End Function
  End Class
End Namespace
