' Holds application data for a rotary table: axial load point, tilt, start angle, efficiency and
' torsional stiffness. It can be upgraded from the V4_4 Drehtisch type. During upgrade, the base
' fill runs and then a fixed stiffness default is applied.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Drehtisch

    ''' <summary>
    ''' The qualified XmlType name avoids a clash with the other classes named Applikation when they
    ''' are serialized together.
    ''' </summary>
    <XmlType("Drehtisch.Applikation")>
    Public Class Applikation : Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property Startwinkel As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Torsionssteifigkeit As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Drehtisch.Applikation)
        End Function

        ''' <summary>
        ''' The stiffness is set after MyBase.FillFromPreviousVersion, so unit ID 2 with value
        ''' 1000.0 always ends up in the upgraded object.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)

            ' Torsionssteifigkeit is a new feature, so put in some value
            Torsionssteifigkeit = New TechnischerWert With {.EinheitenID = 2, .Wert = 1000.0}
        End Sub
    End Class

End Namespace
