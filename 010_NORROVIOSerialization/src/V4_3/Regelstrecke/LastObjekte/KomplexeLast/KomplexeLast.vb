' Serializable complex load built from an ordered list of time intervals of two kinds: Bewegung, a
' movement with jerk, speed, acceleration, braking and pause values, and Einzelsegment, a single
' segment with its own acceleration. KomplexeLast converts to and from the DriveControl
' KomplexeLastFall by sending each interval through Zeitintervall's conversion methods, one to one
' and in list order. Each class also names its V4_2 counterpart through GetPreviousEntityType.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.V4_2.Regelstrecke.LastObjekte.KomplexeLast

Namespace V4_3.Regelstrecke.LastObjekte.KomplexeLast
    Public Class Bewegung
        Inherits Zeitintervall

        ''' <summary>
        ''' Jerk is held both as a percentage and as an absolute value, each split into accelerating
        ''' and braking; nothing in this class decides which pair applies.
        ''' </summary>
        Public Property RuckProzentBeschleunigen As TechnischerWert
        Public Property RuckProzentBremsen As TechnischerWert
        Public Property RuckAbsolutBeschleunigen As TechnischerWert
        Public Property RuckAbsolutBremsen As TechnischerWert
        Public Property MaxGeschwindigkeit As TechnischerWert
        Public Property Beschleunigen As TechnischerWert
        Public Property Bremsen As TechnischerWert
        Public Property Beschleunigungsregel As Beschleunigungsregel
        Public Property Pause As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.KomplexeLast.Bewegung)
        End Function
    End Class

    Public Class Einzelsegment
        Inherits Zeitintervall

        Public Property RuckProzent As TechnischerWert
        Public Property RuckAbsolut As TechnischerWert
        Public Property Beschleunigung As TechnischerWert
        Public Property Beschleunigungstyp As Load.Zeitverlauf.Beschleunigungsart

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.KomplexeLast.Einzelsegment)
        End Function
    End Class

    Public Class KomplexeLast
        Inherits LastObjekt

        Public Sub New()
            ' The list is created up front so FromDriveControl can call AddRange on a new
            ' instance, and an object that never received intervals still iterates in
            ' ToDriveControl.
            Zeitintervalle = New List(Of Zeitintervall)
        End Sub

        Public Property Zeitintervalle As List(Of Zeitintervall)

        Public Overrides ReadOnly Property LastTyp As Serialization.LastTyp
            Get
                Return Serialization.LastTyp.KomplexeLast
            End Get
        End Property
        ''' <summary>
        ''' Converts each stored interval with its own ToDriveControl and appends it, so the case
        ''' keeps the same count and order; an empty list gives a case with no intervals.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As NORROVIOApps) As KomplexeLastFall
            Dim fall As New KomplexeLastFall

            For Each intervall In Zeitintervalle
                fall.ZeitIntervalle.Add(intervall.ToDriveControl(norrovioApps))
            Next

            Return fall
        End Function
        Public Shared Function FromDriveControl(last As KomplexeLastFall, norrovioApps As NORROVIOApps) As KomplexeLast
            Dim neu As New KomplexeLast

            ' Each DriveControl interval is converted together with its owning case, and ToArray
            ' finishes every conversion before anything is added to the new list.
            Dim intervalle = last.ZeitIntervalle.Select(Function(intervall) Zeitintervall.FromDriveControl(intervall, last, norrovioApps)).ToArray

            neu.Zeitintervalle.AddRange(intervalle)

            Return neu
        End Function

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
        End Function
    End Class

End Namespace
