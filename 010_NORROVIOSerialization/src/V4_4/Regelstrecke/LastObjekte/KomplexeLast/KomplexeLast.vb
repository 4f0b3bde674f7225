' Wraps an ordered list of Zeitintervall objects as a complex load and converts it to and from the
' DriveControl KomplexeLastFall. Both directions convert interval by interval and keep the list
' order. They pass the same NORROVIOApps to every interval conversion.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports NORROVIO.Load
Imports NORROVIO.DriveControl
Imports NORROVIO.Load.Zeitverlauf

Namespace V4_4.Regelstrecke.LastObjekte.KomplexeLast

    Public Class KomplexeLast
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.KomplexeLast
            End Get
        End Property

        ''' <summary>
        ''' Each interval converts itself. An empty list yields a KomplexeLastFall with no
        ''' intervals. Zeitintervalle must not be Nothing, which the constructor ensures.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As KomplexeLastFall
            Dim context = New KomplexeLastFall

            For Each item In Zeitintervalle
                context.ZeitIntervalle.Add(item.ToDriveControl(norrovioApps))
            Next

            Return context
        End Function

        Public Shared Function FromDriveControl(last As KomplexeLastFall, norrovioApps As Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As KomplexeLast
            Dim result As New KomplexeLast
            Dim converted As Zeitintervall() = Nothing

            ' Each item also receives the whole source case, so an interval conversion can read
            ' data outside itself. ToArray runs all conversions before anything is added to
            ' result.
            converted = (From item In last.ZeitIntervalle Select Zeitintervall.FromDriveControl(item, last, norrovioApps)).ToArray

            result.Zeitintervalle.AddRange(converted)

            Return result
        End Function

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_3.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
        End Function

        ''' <summary>
        ''' Starts with an empty list so both conversions can iterate and append without a null
        ''' check.
        ''' </summary>
        Public Sub New()
            Zeitintervalle = New List(Of Zeitintervall)
        End Sub

        Public Property Zeitintervalle As List(Of Zeitintervall)

    End Class
End Namespace
