' Load values for the Drehtisch, stored under XML type "Drehtisch.Last" with category
' LastTyp.Last. It shares Prozessmoment and both inertia properties with AllgemeineLast.Last and
' adds ExzentrischeMasse and Ersatzradius.
Imports NORROVIO.Serialization.V4_3
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte.Drehtisch

  <XmlType("Drehtisch.Last")>
  Public Class Last
    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Last
      End Get
    End Property


    Public Property Prozessmoment As TechnischerWert
    Public Property MassenträgheitGesamtsystem As TechnischerWert
    Public Property ExzentrischeMasse As TechnischerWert
    Public Property Ersatzradius As TechnischerWert

    ''' <summary>
    ''' The two inertia properties differ only by ä versus ae and are separate XML elements, so
    ''' renaming either changes the stored format.
    ''' </summary>
    Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.Drehtisch.Last)
    End Function

  End Class
End Namespace
