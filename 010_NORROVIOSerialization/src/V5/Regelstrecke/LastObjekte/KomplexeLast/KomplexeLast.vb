' Holds the V5 serializable form of a complex load, a KomplexeLast with an ordered list of
' Zeitintervall entries such as Bewegung and Einzelsegment. It also converts to and from the
' DriveControl KomplexeLastFall. Both directions work interval by interval through Zeitintervall,
' keep list order, and pass the same NORROVIOApps to every interval.
Imports NORROVIO.Load
Imports NORROVIO.Load.NumerischeLast.Zeitverlauf
Imports NORROVIO.Serialization.X
Imports NORROVIO.DriveControl
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.KomplexeLast

Imports KomplexeLastFall = NORROVIO.Load.KomplexeLastFall


Namespace V5.Regelstrecke.LastObjekte.KomplexeLast

    ''' <summary>
    ''' Unlike the load classes, this interval type has no XmlType attribute, so its class name
    ''' serves as the XML type name. It adds fields and its V4_4 link but no conversion code.
    ''' </summary>
    Public Class Bewegung
        Inherits Zeitintervall
        Public Property RuckProzentBeschleunigen As TechnischerWert
        Public Property RuckProzentBremsen As TechnischerWert
        Public Property RuckAbsolutBeschleunigen As TechnischerWert
        Public Property RuckAbsolutBremsen As TechnischerWert
        Public Property MaxGeschwindigkeit As TechnischerWert

        Public Property Beschleunigen As TechnischerWert
        Public Property Bremsen As TechnischerWert
        Public Property Beschleunigungsregel As NORROVIO.Load.Zeitverlauf.Beschleunigungsregel
        Public Property Pause As TechnischerWert

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.KomplexeLast.Bewegung)
        End Function
    End Class

    ''' <summary>
    ''' Single-segment interval that follows the same pattern as Bewegung: fields plus the V4_4
    ''' predecessor type.
    ''' </summary>
    Public Class Einzelsegment
        Inherits Zeitintervall
        Public Property RuckProzent As TechnischerWert
        Public Property RuckAbsolut As TechnischerWert
        Public Property Beschleunigung As TechnischerWert
        Public Property Beschleunigungstyp As NORROVIO.Load.Zeitverlauf.Beschleunigungsart
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.KomplexeLast.Einzelsegment)
        End Function
    End Class

    Public Class KomplexeLast
        Inherits LastObjekt
        Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.KomplexeLast
        ''' <summary>
        ''' The list is created at construction, so it is never Nothing on a fresh object, and an
        ''' empty list converts to an empty case.
        ''' </summary>
        Public Property Zeitintervalle As New List(Of Zeitintervall)
        ''' <summary>
        ''' Builds a new KomplexeLastFall and appends each interval's own DriveControl conversion in
        ''' list order; for example, three intervals give three ZeitIntervalle in the same order.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As KomplexeLastFall
            Dim kl As New KomplexeLastFall
            For Each intervall In Zeitintervalle
                kl.ZeitIntervalle.Add(intervall.ToDriveControl(norrovioApps))
            Next
            Return kl
        End Function
        ''' <summary>
        ''' Maps every interval of last through Zeitintervall.FromDriveControl, which also receives
        ''' the whole case. last must not be Nothing, because its ZeitIntervalle is read directly.
        ''' </summary>
        Public Shared Function FromDriveControl(last As KomplexeLastFall, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As KomplexeLast
            Dim ergebnis As New KomplexeLast()
            ergebnis.Zeitintervalle.AddRange((From intervall In last.ZeitIntervalle Select Zeitintervall.FromDriveControl(intervall, last, norrovioApps)).ToArray())
            Return ergebnis
        End Function
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast)
        End Function
    End Class
End Namespace
