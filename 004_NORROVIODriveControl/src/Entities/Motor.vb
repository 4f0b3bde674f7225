' Holds one motor's catalogue, geometry, electrical and curve data, mostly as plain settable
' properties, and derives a few values from them on every read. GewindeMotormontageText picks one
' of the two thread strings by flange type, and MotorenKenndaten joins it with the shaft and
' flange dimensions into a slash-separated summary. That summary also reads a value held on
' AdapterplattenManager, so the same record can give a different string once that value changes.
' Kennlinie turns the Cont_ pairs into curve points, and GetKey builds a MotorKey from the
' identifying fields. Nothing is cached, so no call order is needed.
Imports NORROVIO.DriveControl.Regelstrecke.Adapterplatten

Namespace Entities
''' <summary>
''' There is no constructor logic, so each property keeps its type default until assigned: 0 for
''' numbers, False for flags, Nothing for strings and 1/1/0001 for dates. An unfilled record
''' therefore yields an empty Kennlinie and an empty thread text.
''' </summary>
Public Class Motor

    Public Property MotorenId As Integer
    Public Property MotorenNr As Integer
    Public Property Benutzer As Boolean
    Public Property Hersteller As String

    Public Property Baureihe As String

    Public Property GrundTyp As String

    Public Property SpezialTyp As String

    Public Property Abgekündigt As Boolean

    Public Property Verfügbar As Boolean

    Public Property Max_Drehmoment As Double

    Public Property Stillstandsdrehmoment As Double

    Public Property Max_Drehzahl As Double

    Public Property Nenndrehmoment As Double

    Public Property Nenndrehzahl As Double

    Public Property Spannung As Double

    Public Property Spannungstyp As String

    Public Property Leistung As Double

    Public Property Massenträgheitsmoment As Double

    Public Property Masse As Double

    ''' <summary>
    ''' This is the first segment of MotorenKenndaten in both of its formats.
    ''' </summary>
    Public Property DMotorwelle As Double

    Public Property Motorwellenlänge As Double

    Public Property NutzbareMotorwellenlänge As Double

    Public Property DZentrierbund As Double

    Public Property Zentrierbundlänge As Double

    Public Property Zentrierbundansatz As Double

    ''' <summary>
    ''' Only the exact values "B5" and "B14" select a thread string in GewindeMotormontageText. Any
    ''' other value, including Nothing, yields an empty thread segment.
    ''' </summary>
    Public Property Flanschtyp As String

    Public Property Motorgehäuselänge As Double

    Public Property DurchmesserVierkantmaß As Double

    Public Property S_MaxAntriebsdrehmoment As Auslastung

    Public Property S_MittleresAntriebsdrehmoment As Auslastung

    Public Property S_MaxAntriebsDrehzahl As Auslastung

    Public Property S_MittlereAntriebsDrehzahl As Auslastung

    ''' <summary>
    ''' Example: with Flanschtyp "B14", the getter returns GewindeMotormontageB14 and ignores
    ''' GewindeMotormontageB5. The empty-string fallback keeps MotorenKenndaten from ever formatting
    ''' Nothing into its last segment.
    ''' </summary>
    Public ReadOnly Property GewindeMotormontageText As String
        Get
            Select Case Flanschtyp
                Case "B5"
                    Return GewindeMotormontageB5
                Case "B14"
                    Return GewindeMotormontageB14
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    Public Property Änderungsdatum As Date

    Public Property As_1 As Double

    Public Property As_10 As Double

    Public Property As_2 As Double

    Public Property As_3 As Double

    Public Property As_4 As Double

    Public Property As_5 As Double

    Public Property As_6 As Double

    Public Property As_7 As Double

    Public Property As_8 As Double

    Public Property As_9 As Double

    Public Property Aufstellhöhe_0 As Double

    Public Property Aufstellhöhe_1 As Double

    Public Property Aufstellhöhe_2 As Double

    Public Property Aufstellhöhe_3 As Double

    Public Property Aufstellhöhe_4 As Double

    Public Property AufstellhöheLastfaktor_0 As Double

    Public Property AufstellhöheLastfaktor_1 As Double

    Public Property AufstellhöheLastfaktor_2 As Double

    Public Property AufstellhöheLastfaktor_3 As Double

    Public Property AufstellhöheLastfaktor_4 As Double

    Public Property Bearbeiter As String

    Public Property Bezeichnung As String

    Public Property Bremse As Boolean

    ''' <summary>
    ''' Each Cont_in/Cont_iT pair, with i from 0 to 9, becomes one point of Kennlinie in index
    ''' order. A pair left at 0/0 counts as not set.
    ''' </summary>
    Public Property Cont_0n As Double

    Public Property Cont_0T As Double

    Public Property Cont_1n As Double

    Public Property Cont_1T As Double

    Public Property Cont_2n As Double

    Public Property Cont_2T As Double

    Public Property Cont_3n As Double

    Public Property Cont_3T As Double

    Public Property Cont_4n As Double

    Public Property Cont_4T As Double

    Public Property Cont_5n As Double

    Public Property Cont_5T As Double

    Public Property Cont_6n As Double

    Public Property Cont_6T As Double

    Public Property Cont_7n As Double

    Public Property Cont_7T As Double

    Public Property Cont_8n As Double

    Public Property Cont_8T As Double

    Public Property Cont_9n As Double

    Public Property Cont_9T As Double

    Public Property Datenqualität_NORROVIO As Boolean

    Public Property Datenqualität_PDM As Boolean

    Public Property Datenqualität_Kennlinie_NORROVIO As Boolean

    Public Property Datenqualität_Kennlinie_PDM As Boolean

    Public Property Datum_Nicht_Verfügbar As Date

    Public Property DLochkreis As Double

    Public Property Einsatzgebiet As String

    Public Property Erfassungsdatum As Date

    Public Property Feedback As String

    Public Property Frequenz_Ms As Double

    ''' <summary>
    ''' The B14 and B5 thread strings are only surfaced through GewindeMotormontageText, which
    ''' chooses between them by Flanschtyp.
    ''' </summary>
    Public Property GewindeMotormontageB14 As String

    Public Property GewindeMotormontageB5 As String

    Public Property Haltemoment As Double

    Public Property Kommentar As String

    Public Property Kühlung As Boolean

    Public Property Leistungsfaktor As Double

    Public Property Max_0n As Double

    Public Property Max_0T As Double

    Public Property Max_0f As Double

    Public Property Max_1n As Double

    Public Property Max_1T As Double

    Public Property Max_1f As Double

    Public Property Max_2n As Double

    Public Property Max_2T As Double

    Public Property Max_2f As Double

    Public Property Max_3n As Double

    Public Property Max_3T As Double

    Public Property Max_3f As Double

    Public Property Max_4n As Double

    Public Property Max_4T As Double

    Public Property Max_4f As Double

    Public Property Max_5n As Double

    Public Property Max_5T As Double

    Public Property Max_5f As Double

    Public Property Max_6n As Double

    Public Property Max_6T As Double

    Public Property Max_6f As Double

    Public Property Max_7n As Double

    Public Property Max_7T As Double

    Public Property Max_7f As Double

    Public Property Max_8n As Double

    Public Property Max_8T As Double

    Public Property Max_8f As Double

    Public Property Max_9n As Double

    Public Property Max_9T As Double

    Public Property Max_9f As Double

    Public Property Max_Startfrequenz As Double

    Public Property Max_Startmoment As Double

    Public Property Max_Strom As Double

    Public Property Max_Wicklungstemperaturdifferenz As Double

    Public Property MinToleranzDMotorwelle As Double

    Public Property MaxToleranzDMotorwelle As Double

    Public Property MaxToleranzDZentrierbund As Double

    Public Property MinToleranzDZentrierbund As Double

    Public Property MotorFlanschdicke As Double

    Public Property Motorform As String

    Public Property Drehmomentkonstante As Double

    Public Property Motortyp As Short
    Public Property MotortypBezeichnung As String

    Public Property Motorauslegung As Short

    Public Property Motorvariante As String

    Public Property Nennspannung As Double

    Public Property Nennstrom As Double

    Public Property Netzfrequenz As Double

    Public Property Polpaarzahl As Double

    Public Property Rotorwiderstand As Double

    Public Property Servoreglerkombination As Boolean

    Public Property Statorwiderstand As Double

    Public Property Stillstandsstrom As Double

    Public Property TemperaturLastfaktor_0 As Double

    Public Property TemperaturLastfaktor_1 As Double

    Public Property TemperaturLastfaktor_2 As Double

    Public Property TemperaturLastfaktor_3 As Double

    Public Property TemperaturLastfaktor_4 As Double

    Public Property Toleranzeingabe_Motorwelle As String

    Public Property Toleranzeingabe_Zentrierbund As String

    Public Property Umgebungstemperatur_0 As Double

    Public Property Umgebungstemperatur_1 As Double

    Public Property Umgebungstemperatur_2 As Double

    Public Property Umgebungstemperatur_3 As Double

    Public Property Umgebungstemperatur_4 As Double

    Public Property Wicklungstyp As String

    Public Property Wirkungsgrad As Double

    Public Property Wirkungsgrad_100 As Double

    Public Property Wirkungsgrad_75 As Double

    Public Property Zeitkonstante As Double

    Public ReadOnly Property MotorenKenndaten As String
        Get
            ' This value is read through the type name on every access, so the summary follows
            ' whatever AdapterplattenManager holds at that moment. Nothing or an empty string
            ' selects the five-part format.
            Dim wellenlänge As String = AdapterplattenManager.MinMotorflanschWellenlänge
            If (String.IsNullOrEmpty(wellenlänge)) Then
                ' Example: DMotorwelle 19, DZentrierbund 95, DLochkreis 115, Flanschtyp "B5" and
                ' thread text "M8" give "19/95/115/B5/M8". String.Format uses the current culture,
                ' so a value of 19.5 may appear as "19,5".
                Return String.Format("{0}/{1}/{2}/{3}/{4}",
                                     DMotorwelle,
                                     DZentrierbund,
                                     DLochkreis,
                                     Flanschtyp,
                                     GewindeMotormontageText)
            Else
                ' The shaft length is inserted as the second segment, shifting the others right.
                ' Any code that splits the summary by position must handle both the five-part and
                ' the six-part shape.
                Return String.Format("{0}/{1}/{2}/{3}/{4}/{5}",
                             DMotorwelle,
                             wellenlänge,
                             DZentrierbund,
                             DLochkreis,
                             Flanschtyp,
                             GewindeMotormontageText)
            End If
        End Get
    End Property
    Public ReadOnly Property DatenqualitaetOk As Boolean
        Get
            ' Either NORROVIO flag alone is enough. The PDM flags never affect this result.
            Return Datenqualität_NORROVIO OrElse Datenqualität_Kennlinie_NORROVIO
        End Get
    End Property

    ''' <summary>
    ''' The stored points of the continuous curve (Cont_0 to Cont_9) in order; points with n and T
    ''' both 0 are not set and left out.
    ''' </summary>
    Public ReadOnly Property Kennlinie As MotorKennlinienpunkt()
        Get
            ' The array is built fresh on each read in fixed index order 0 to 9, so callers get a
            ' new array each time. Changing it does not touch the Cont_ properties.
            Dim punkte = {New MotorKennlinienpunkt(Cont_0n, Cont_0T), New MotorKennlinienpunkt(Cont_1n, Cont_1T),
                          New MotorKennlinienpunkt(Cont_2n, Cont_2T), New MotorKennlinienpunkt(Cont_3n, Cont_3T),
                          New MotorKennlinienpunkt(Cont_4n, Cont_4T), New MotorKennlinienpunkt(Cont_5n, Cont_5T),
                          New MotorKennlinienpunkt(Cont_6n, Cont_6T), New MotorKennlinienpunkt(Cont_7n, Cont_7T),
                          New MotorKennlinienpunkt(Cont_8n, Cont_8T), New MotorKennlinienpunkt(Cont_9n, Cont_9T)}
            ' A point is dropped only when both values are 0. A point such as n = 0, T = 5 is
            ' kept, and the original index order survives the filter. If all ten pairs are 0/0,
            ' the result is an empty array rather than Nothing.
            Return punkte.Where(Function(p) p.n <> 0 OrElse p.T <> 0).ToArray
        End Get
    End Property

    ''' <summary>
    ''' The key is built only from Hersteller, Baureihe, GrundTyp, SpezialTyp, Spannung and
    ''' Spannungstyp. MotorenId and MotorenNr are not used, so two records that differ only in those
    ''' numbers pass identical values to MotorKey.
    ''' </summary>
    Public Function GetKey() As MotorKey
        Return New MotorKey(Hersteller, Baureihe, GrundTyp, SpezialTyp, Spannung, Spannungstyp)
    End Function

End Class
End Namespace
