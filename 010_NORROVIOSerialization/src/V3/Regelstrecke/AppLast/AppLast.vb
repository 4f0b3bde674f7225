' Converts a stored V3 application load description into the flat list of V4 load objects.
' AppLastBase decides, from the active dynamic side, whether to emit the time-interval load or the
' simple dynamics of that side. It then appends the operating duration and lets each derived
' application class add its own objects to the same list. Derived classes read their extra
' parameters by casting AppLastFall123 to their own LastFall123 subtype, so that property must
' hold the matching subtype when conversion runs.
Imports NORROVIO.Serialization.V3.Regelstrecke.Mappings
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.AllgemeineLast
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.Förderband
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.Drehtisch
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.Riemen
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.Spindel
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.Wickler
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.Schubkurbel
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.RitzelZahnstange
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Lastobjekte
Imports Nova.Tools

Namespace V3.Regelstrecke.AppLast

    ''' <summary>
    ''' XmlSerializer only recognises derived types listed here, so deserialising a stored
    ''' AppLastBase into a new application class needs another XmlInclude line for that class.
    ''' </summary>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIORitzelZahnstange))>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIOFoerderband))>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIOAllgemeineLast))>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIODrehtisch))>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIORiemen))>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIOSpindel))>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIOWickler))>
    <Xml.Serialization.XmlInclude(GetType(clsNORROVIOSchubkurbel))>
    Public MustInherit Class AppLastBase

        ''' <summary>
        ''' Time-interval data kept separately for output and input side; only the one matching the
        ''' active dynamic side is converted.
        ''' </summary>
        Public Property AppLastFall4_Abtrieb As AppLastFall4
        Public Property AppLastFall4_Antrieb As AppLastFall4
        Public Property AppLastFall123 As LastFall123

        ''' <summary>
        ''' Tells the V4 Einsatzdauer which of the duration inputs below (TW_tB or Nz) is meant.
        ''' </summary>
        Public Property BetriebsDauerEingabeTyp As eBetriebsDauerEingabeTyp
        Public Property TW_tB As TechnischerWert

        ''' <summary>
        ''' Nz and KA are plain numbers and are wrapped in TechnischerWert only when converted.
        ''' </summary>
        Public Property Nz As Double
        Public Property KA As Double

        ''' <summary>
        ''' Each side has its own case mode; GetLastfall picks one of them according to
        ''' LastDynamikSeite.
        ''' </summary>
        Public Property LastFallMode_Abtrieb As LastFallMode
        Public Property LastFallMode_Antrieb As LastFallMode

        ''' <summary>
        ''' The list always starts with exactly one load entry, either KomplexeLast or Dynamik,
        ''' followed by Einsatzdauer. Application-specific objects come after these.
        ''' </summary>
        Public Function GetLastObjekteV4() As List(Of V4.Regelstrecke.LastObjekt)
            Dim result As New List(Of V4.Regelstrecke.LastObjekt)

            ' Lastdaten
            If (GetLastfall() = LastFallMode.eFall4) Then
                result.Add(GetKomplexeLast())
            Else
                ' Any side other than eAbtrieb_Seite falls through to the input-side dynamics.
                If (AppLastFall123.LastDynamikSeite = eLastDynamikSeiten.eAbtrieb_Seite) Then
                    result.Add(AppLastFall123.Dynamic_Abtrieb.ToV4())
                Else
                    result.Add(AppLastFall123.Dynamic_Antrieb.ToV4())
                End If
            End If
            result.Add(GetEinsatzdauer())

            ' Derived classes append in place to the list passed in, so their objects land after
            ' the shared entries.
            AddApplikationLastobjekte(result)

            Return result
        End Function
        Protected MustOverride Sub AddApplikationLastobjekte(lastliste As List(Of V4.Regelstrecke.LastObjekt))

        ''' <summary>
        ''' Creates an empty object, puts it in the list at once and returns it, so the caller fills
        ''' its properties afterwards on the same instance already in the list.
        ''' </summary>
        Protected Shared Function AddLastObjekt(Of T As {V4.Regelstrecke.LastObjekt, New})(liste As List(Of V4.Regelstrecke.LastObjekt)) As T
            Dim result = New T
            liste.Add(result)
            Return result
        End Function

        ''' <summary>
        ''' Only eAntrieb_Seite selects the input-side mode; every other value uses the output-side
        ''' mode.
        ''' </summary>
        Private Function GetLastfall() As LastFallMode
            If AppLastFall123.LastDynamikSeite = eLastDynamikSeiten.eAntrieb_Seite Then
                Return LastFallMode_Antrieb
            Else
                Return LastFallMode_Abtrieb
            End If
        End Function

        ''' <summary>
        ''' The switch-on ratio ED is taken from AppLastFall123 even when the fall-4 branch is used
        ''' for the load.
        ''' </summary>
        Private Function GetEinsatzdauer() As V4.Regelstrecke.LastObjekte.Einsatzdauer
            Return New V4.Regelstrecke.LastObjekte.Einsatzdauer With {
                    .EingabeTyp = BetriebsDauerEingabeTyp,
                    .Betriebsdauer = TW_tB.ToV4,
                    .AnzahlZyklen = New TechnischerWert(Nz).ToV4,
                    .Einschaltdauer = New TechnischerWert(AppLastFall123.ED).ToV4,
                    .Anwendungsfaktor = New TechnischerWert(KA).ToV4
                }
        End Function

        Private Function GetKomplexeLast() As V4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast
            Dim result As New V4.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast

            Dim appLast As AppLastFall4
            ' Same side choice as in GetLastObjekteV4: eAbtrieb_Seite uses the output data,
            ' anything else the input data.
            If AppLastFall123.LastDynamikSeite = eLastDynamikSeiten.eAbtrieb_Seite Then
                appLast = AppLastFall4_Abtrieb
            Else
                appLast = AppLastFall4_Antrieb
            End If

            ' Intervals are converted one by one and keep their original order.
            For Each IntervallV3 In appLast.ZeitIntervalle
                result.Zeitintervalle.Add(IntervallV3.ToV4)
            Next

            Return result

        End Function

    End Class

    ''' <summary>
    ''' Holds one side's time-interval load together with the application type it belongs to.
    ''' </summary>
    Public Class AppLastFall4
        Public Property AppType As eNORROVIOAppType
        Public Property ZeitIntervalle As List(Of KomplexeLast.ZeitIntervall)
    End Class

End Namespace
