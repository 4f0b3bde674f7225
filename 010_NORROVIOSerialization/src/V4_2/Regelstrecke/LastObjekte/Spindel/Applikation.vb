' Holds a spindle drive's application data as an XML-serializable V4_2 load object: screw, table
' and friction values plus three GesamtSystem inertia results. When upgraded from the V4_1 type
' named by GetPreviousEntityType, the base class copies first and Reibmoment is replaced
' afterwards.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Spindel
Namespace V4_2.Regelstrecke.LastObjekte.Spindel
    ''' <summary>
    ''' Gives the class its own XML type name, so it does not clash with Wickler.Applikation, which
    ''' has the same class name.
    ''' </summary>
    <XmlType("Spindel.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create the object while
        ''' reading.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                LastTyp = LastTyp.Applikationsdaten
            End Get
        End Property


        Public Property Gewindesteigung As TechnischerWert

        Public Property Durchmesser As TechnischerWert

        Public Property Massenträgheit As TechnischerWert

        Public Property ReibkoeffizientSpindelUmlaufmutter As TechnischerWert

        Public Property Neigung As TechnischerWert

        Public Property MasseTisch As TechnischerWert

        Public Property Ausgleichsmasse As TechnischerWert

        Public Property Reibmoment As TechnischerWert

        Public Property Reibkoeffizient As TechnischerWert

        Public Property Wirkungsgrad As TechnischerWert

        Public Property MassentraegheitGesamtsystemJS As MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemMT As MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemMC As MassentraegheitsRechner.GesamtSystem

        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)

            ' This runs after the base copy, so any copied Reibmoment is discarded and upgraded
            ' data carries a new value holding only EinheitenID 1.
            Reibmoment = New TechnischerWert With {.EinheitenID = 1}
        End Sub
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Spindel.Applikation)
        End Function
    End Class
End Namespace
