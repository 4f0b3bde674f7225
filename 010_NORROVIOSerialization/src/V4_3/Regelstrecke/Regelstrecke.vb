' Holds the V4_3 serialized form of a controlled system: title, comment, application and load-case
' settings, motor and gearbox selection, loads, accessories, connection elements and ambient
' conditions. GetPreviousEntityType names the V4_2 type that FillFromPreviousVersion expects as
' its argument. During that upgrade only Applikation and Lastfall are copied from the old object.
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.LastTypen
Imports NORROVIO.DriveControl.Repositories

Namespace V4_3.Regelstrecke

    Public Class Regelstrecke
        Inherits UpgradableEntity

        ''' <summary>
        ''' FillFromPreviousVersion casts its argument to exactly this type, so the two must change
        ''' together.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_2.Regelstrecke.Regelstrecke)
        End Function

        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            ' The base call runs first. Only the two settings below are then overwritten with the
            ' old object's values.
            MyBase.FillFromPreviousVersion(previousVersion)

            ' A wrong type throws InvalidCastException. A Nothing argument becomes Nothing here
            ' and fails on the next line.
            Dim oldRegelstrecke As NORROVIO.Serialization.V4_2.Regelstrecke.Regelstrecke = CType(previousVersion, V4_2.Regelstrecke.Regelstrecke)
            Applikation = oldRegelstrecke.Applikation
            Lastfall = oldRegelstrecke.Lastfall
        End Sub

#Region "Regelstrecke Properties"

        Public Property Titel As String
        Public Property Kommentar As String

        Public Property Applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation

        Public Property Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

#Region "Motor"

        Public Property GetriebeProduktschlüssel As String
        Public Property SonderAbtriebswelle As SonderAbtriebswelle
        Public Property MotorID As Nullable(Of Integer)
        Public Property SchrittmotorSchrittzahl As Nullable(Of Double)
        Public Property CustomerMotor As NORROVIO.Serialization.V4_3.Regelstrecke.EigeneMotoren.CustomerMotor
#End Region

        Public Property Last As List(Of LastObjekt)
        Public Property Zubehoere As List(Of NORROVIO.Serialization.V4_3.Regelstrecke.Zubehoer.Zubehoer)

        Public Property Verbindungselemente As Verbindungselemente

        Public Property Umgebungsbedingungen As Umgebungsbedingungen

#End Region

    End Class


End Namespace
