' Holds a continuous shaft connection element of schema 4.3 as technical values plus an inertia
' model, and names its 4.2 counterpart for upgrades.
Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner

Namespace V4_3.Regelstrecke.VerbindungselementTypen
  '''<summary>Durchgehende Welle</summary>
  Public Class DurchgehendeWelle
    Inherits Verbindungselement

    ''' <summary>
    ''' Fixed type tag. MassenträgheitGesamtsystem and MassentraegheitGesamtsystem below are
    ''' separate properties with different types, a TechnischerWert and a GesamtSystem.
    ''' </summary>
    Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.DurchgehendeWelle
    ''' <summary>Massenträgheit des Gesamtsystem</summary>
    Public Property MassenträgheitGesamtsystem As TechnischerWert
    ''' <summary>Verdrehsteifigkeit</summary>
    Public Property Verdrehsteifigkeit As TechnischerWert
    ''' <summary>Massentraegheitsmodell - Modell von Verbindungsliste aus verschieben</summary>
    Public Property MassentraegheitGesamtsystem As GesamtSystem

    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle)
    End Function
  End Class
End Namespace
