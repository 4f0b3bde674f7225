' Holds a spindle drive's load data for XML serialization: the load mass, an extra process force
' and a GesamtSystem inertia result. LastTyp is fixed to Last, and the V4_1 Spindel.Last type is
' named as the version this one upgrades from.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Spindel
Namespace V4_2.Regelstrecke.LastObjekte.Spindel
    <XmlType("Spindel.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property


        Public Property MasseLast As TechnischerWert

        Public Property ZusätzlicheProzesskraft As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.LastObjekte.Spindel.Last)
        End Function
    End Class
End Namespace
