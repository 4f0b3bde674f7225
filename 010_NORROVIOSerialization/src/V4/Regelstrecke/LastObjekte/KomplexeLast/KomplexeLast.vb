' Models a complex load as an ordered list of time intervals and converts it to and from the
' DriveControl KomplexeLastFall and into V4_1. Bewegung and Einzelsegment are the concrete
' interval kinds, both derived from Zeitintervall. Every conversion walks the list in order and
' hands each element to the Zeitintervall conversion, so the interval order is kept in each
' direction.
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast

Namespace V4.Regelstrecke.LastObjekte.KomplexeLast
    ''' <summary>
    ''' One motion interval, whose jerk is given both as a percentage and as an absolute value,
    ''' separately for accelerating and braking.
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
    End Class

    Public Class Einzelsegment

        Inherits Zeitintervall

        Public Property RuckProzent As TechnischerWert
        Public Property RuckAbsolut As TechnischerWert
        Public Property Beschleunigung As TechnischerWert
        Public Property Beschleunigungstyp As NORROVIO.Load.Zeitverlauf.Beschleunigungsart
    End Class

    Public Class KomplexeLast
        Inherits LastObjekt

        ''' <summary>
        ''' The list starts empty, so intervals can be added right after construction or by XML
        ''' deserialization without any setup.
        ''' </summary>
        Public Property Zeitintervalle As New List(Of Zeitintervall)()

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.KomplexeLast
            End Get
        End Property

        ''' <summary>
        ''' Appends one converted interval per element in list order. With no intervals, the result
        ''' is a KomplexeLastFall to which nothing was added.
        ''' </summary>
        Public Function ToDriveControl(norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As NORROVIO.Load.KomplexeLastFall
            Dim DriveControlKomplexeLast = New Load.KomplexeLastFall

            For Each Zeitintervall In Zeitintervalle
                DriveControlKomplexeLast.ZeitIntervalle.Add(Zeitintervall.ToDriveControl(norrovioApps))
            Next
            Return DriveControlKomplexeLast
        End Function

        Public Shared Function FromDriveControl(last As Load.KomplexeLastFall, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) As KomplexeLast
            ' Each interval also receives the whole KomplexeLastFall, so its conversion can use
            ' data of the full case and not only its own item. ToArray runs the query once, before
            ' the target object is built.
            Dim ItemArray = (From Item In last.ZeitIntervalle
                             Select Zeitintervall.FromDriveControl(Item, last, norrovioApps)).ToArray
            Dim t As New KomplexeLast
            t.Zeitintervalle.AddRange(ItemArray)
            Return t
        End Function

        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Dim Target As New V4_1.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast
            With Target
                ' The projection replaces the target's list with a new one holding one V4_1
                ' interval per element, in the same order.
                .Zeitintervalle = (From Item In Zeitintervalle
                                   Select Ergebnis = Item.ToV4_1).ToList
            End With
            Return Target
        End Function
    End Class
End Namespace
