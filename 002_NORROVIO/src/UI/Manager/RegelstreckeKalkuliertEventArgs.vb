' Event data raised after a design calculation, bundling the calculation core, the load result,
' the design and a flag for refreshing the utilization filter. It also serves as a message
' provider that concatenates the messages of all three sources. OhneRegelstrecke gives a copy
' without the design, so the copy's messages come only from core and load result.
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.UI.Controls
Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl

Namespace UI.Manager
Public Class RegelstreckeKalkuliertEventArgs
    Inherits EventArgs
    Implements DriveControl.IMeldungenProvider

    Private _regelstrecke As IRegelstrecke

    Private _KalkulationsKern As KalkulationsKern

    Private _LastBerechnungsErgebnis As LastBerechnungsErgebnis

    Private _AuslastungsFilterAktualisieren As Boolean

    Sub New(kalkulationsKern As KalkulationsKern, lastBerechnungsErgebnis As LastBerechnungsErgebnis, regelstrecke As IRegelstrecke, auslastungsFilterAktualisieren As Boolean)
        _KalkulationsKern = kalkulationsKern
        _LastBerechnungsErgebnis = lastBerechnungsErgebnis
        _regelstrecke = regelstrecke
        _AuslastungsFilterAktualisieren = auslastungsFilterAktualisieren
    End Sub

    Public ReadOnly Property Regelstrecke As IRegelstrecke
        Get
            Return _regelstrecke
        End Get
    End Property

    Public ReadOnly Property KalkulationsKern As KalkulationsKern
        Get
            Return _KalkulationsKern
        End Get
    End Property

    Public ReadOnly Property LastBerechnungsErgebnis As LastBerechnungsErgebnis
        Get
            Return _LastBerechnungsErgebnis
        End Get
    End Property

    Public ReadOnly Property AuslastungsFilterAktualisieren As Boolean
        Get
            Return _AuslastungsFilterAktualisieren
        End Get
    End Property


    ''' <summary>
    ''' Private, so the design is cleared only on copies made by OhneRegelstrecke.
    ''' </summary>
    Private Sub ResetRegelstrecke()
        _regelstrecke = Nothing
    End Sub
    Public Function OhneRegelstrecke() As RegelstreckeKalkuliertEventArgs
        ' MemberwiseClone makes a shallow copy: core and load result are shared with the original,
        ' and only the copy's design field is cleared.
        Dim kopie = CType(MemberwiseClone(), RegelstreckeKalkuliertEventArgs)
        kopie.ResetRegelstrecke
        Return kopie
    End Function

    ''' <summary>
    ''' The messages come lazily in this order: Regelstrecke, then core, then load result. The
    ''' Regelstrecke may be missing; the other sources must be set when the enumeration reaches them.
    ''' </summary>
    Public Iterator Function MeldungenErmitteln() As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung) Implements DriveControl.IMeldungenProvider.MeldungenErmitteln
        ' Skipped when the design is Nothing, as in copies from OhneRegelstrecke.
        If Regelstrecke IsNot Nothing Then
            For Each meldung In Regelstrecke.MeldungenErmitteln()
                Yield meldung
            Next
        End If

        For Each meldung In KalkulationsKern.MeldungenErmitteln()
            Yield meldung
        Next

        For Each meldung In LastBerechnungsErgebnis.MeldungenErmitteln()
            Yield meldung
        Next

    End Function
End Class
End Namespace
