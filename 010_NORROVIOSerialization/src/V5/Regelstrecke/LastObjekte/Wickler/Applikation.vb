' Stores winder application settings for version 5: winding mode, direction and movement as drive
' control enumerations, and geometry, mass, efficiency and stiffness as technical values.
' Upgrading from version 4.4 runs the inherited fill and then sets torsional stiffness to a fixed
' value.
Imports NORROVIO.DriveControl.CustomDatatypes
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace V5.Regelstrecke.LastObjekte.Wickler

    <Xml.Serialization.XmlType("Wickler.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' These enumerations are defined in the drive control library, and XML serialization
        ''' writes enum member names, so renaming members there changes what is written and what
        ''' older files can be read back.
        ''' </summary>
        Public Property Wickelart As DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
        Public Property Wickelrichtung As DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung
        Public Property Bewegung As DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property Kerndurchmesser As TechnischerWert
        Public Property Startdurchmesser As TechnischerWert
        Public Property MassenträgheitWickelkern As TechnischerWert
        Public Property MasseWickelkern As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Torsionssteifigkeit As TechnischerWert

        Public Property MassentraegheitGesamtsystem As GesamtSystem

#Region "Deserialisierung Prev4_4 -> Prev5"

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Wickler.Applikation)
        End Function

        ''' <summary>
        ''' The assignment follows the base call, so it wins; each upgraded record gets unit ID 2
        ''' with value 1000.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(ByVal previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)

            Torsionssteifigkeit = New TechnischerWert With {.EinheitenID = 2, .Wert = 1000}
        End Sub

#End Region

    End Class

End Namespace
