' Maps a complex load, an ordered list of time intervals, between this serialization model and the
' DriveControl KomplexeLastFall. Bewegung and Einzelsegment are Zeitintervall subclasses holding
' the Ruck, speed and acceleration values of a single interval. Conversion works element by
' element in both directions and delegates each interval to Zeitintervall's ToDriveControl or
' FromDriveControl. This keeps the interval order unchanged.
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf

Namespace V4_1.Regelstrecke.LastObjekte.KomplexeLast

    Public Class Bewegung
        Inherits Zeitintervall

        Property RuckProzentBeschleunigen As TechnischerWert
        Property RuckProzentBremsen As TechnischerWert
        Property RuckAbsolutBeschleunigen As TechnischerWert
        Property RuckAbsolutBremsen As TechnischerWert
        Property MaxGeschwindigkeit As TechnischerWert
        Property Beschleunigen As TechnischerWert
        Property Bremsen As TechnischerWert
        Property Beschleunigungsregel As Beschleunigungsregel
        Property Pause As TechnischerWert

        Sub New()
        End Sub

    End Class

    Public Class Einzelsegment
        Inherits Zeitintervall

        Property RuckProzent As TechnischerWert
        Property RuckAbsolut As TechnischerWert
        Property Beschleunigung As TechnischerWert
        Property Beschleunigungstyp As Beschleunigungsart

        Sub New()
        End Sub

    End Class

    Public Class KomplexeLast
        Inherits LastObjekt

        ''' <summary>
        ''' Initialised inline, so the list is never Nothing after construction. An empty list
        ''' converts to a KomplexeLastFall with no intervals.
        ''' </summary>
        Property Zeitintervalle As New List(Of Zeitintervall)

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.KomplexeLast
            End Get
        End Property

        Function ToDriveControl(norrovioApps As Einstellungen.NORROVIOApps) As KomplexeLastFall
            Dim lc As New KomplexeLastFall
            For Each ivall In Zeitintervalle
                lc.ZeitIntervalle.Add(ivall.ToDriveControl(norrovioApps))
            Next

            Return lc
        End Function

        Shared Function FromDriveControl(ByVal last As KomplexeLastFall, ByVal norrovioApps As Einstellungen.NORROVIOApps) As KomplexeLast
            Dim result As New KomplexeLast
            ' Each interval also receives the whole source load case, so its conversion can see
            ' the full case and not just its own element.
            Dim deff_intervall() As Zeitintervall = (From z In last.ZeitIntervalle Select Zeitintervall.FromDriveControl(z, last, norrovioApps)).ToArray
            result.Zeitintervalle.AddRange(deff_intervall)
            Return result
        End Function

    End Class
End Namespace
