' Describes one controlled system for XML serialization: texts, application and load case, gearbox
' key, motor, load objects, accessories, connecting elements and ambient conditions. Upgrading
' relies on GetPreviousEntityType naming the V4_1 Regelstrecke, because FillFromPreviousVersion
' casts to that type.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Namespace V4_2.Regelstrecke
    Public Class Regelstrecke
        Inherits UpgradableEntity

        Public Sub New()
        End Sub

        Public Property Titel As String

        Public Property Kommentar As String

        Public Property Applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation

        Public Property Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

        Public Property GetriebeProduktschlüssel As String

        Public Property SonderAbtriebswelle As SonderAbtriebswelle

        ''' <summary>
        ''' Nullable, so a system can have no motor ID.
        ''' </summary>
        Public Property MotorID As Integer?

        Public Property CustomerMotor As EigeneMotoren.CustomerMotor

        ''' <summary>
        ''' Holds LastObjekt subclasses such as the Spindel and Wickler objects, each identified by
        ''' its LastTyp.
        ''' </summary>
        Public Property Last As List(Of LastObjekt)

        Public Property Zubehoere As List(Of Zubehoer.Zubehoer)

        Public Property Verbindungselemente As Verbindungselemente

        Public Property Umgebungsbedingungen As Umgebungsbedingungen

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.Regelstrecke.Regelstrecke)
        End Function

        ''' <summary>
        ''' After the base copy, Applikation and Lastfall are set from the V4_1 entity, where both
        ''' are nullable. Missing values become Allgemein and Trapezbetrieb, so an upgraded entity always
        ''' has both set.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)

            ' DirectCast throws if previousVersion is not a V4_1 Regelstrecke.
            With DirectCast(previousVersion, V4_1.Regelstrecke.Regelstrecke)
                ' Example: a V4_1 Applikation of Nothing becomes Allgemein, while a value that is
                ' set is kept.
                Applikation = .Applikation.GetValueOrDefault(NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein)
                Lastfall = .Lastfall.GetValueOrDefault(NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb)
            End With
        End Sub
    End Class
End Namespace
