' Builds the display texts for an order request from a motor, a gearbox, a product key and an
' optional special output shaft. The constructor stores the inputs and computes every text once,
' so the read-only properties only return stored strings. CreateAnfrageBezeichnung fills the
' gearbox and motor labels and joins them into the request caption. CreateMotorHinweis runs a
' geometry check and sets a warning when it reports anything.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Lib.Filter.Getriebefilter

Public Class BestellAnfrage
    Private _anfrageBezeichnung As String
    Private _motorBezeichnung As String
    Private _motorHinweis As String
    Private _getriebeBezeichnung As String

    Private ReadOnly _motor As Motor
    Private ReadOnly _getriebe As Getriebe
    Private ReadOnly _produktschluessel As String
    Private ReadOnly _sonderAbtriebswelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle

    ''' <summary>
    ''' Shared so a gearbox caption can be built from a product key alone: localized label, one
    ''' space, then the key.
    ''' </summary>
    Public Shared Function GetGetriebeBezeichnung(produktschluessel As String) As String
        Return gApp.Language.Text("NORROVIO_PlanetenGetriebe", False) & " " & produktschluessel
    End Function

    Public Sub New(motor As Motor, getriebe As Getriebe, produktschluessel As String, sonderAbtriebswelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle)
        _motor = motor
        _getriebe = getriebe
        _produktschluessel = produktschluessel
        _sonderAbtriebswelle = sonderAbtriebswelle
        ' CreateAnfrageBezeichnung must fill _getriebeBezeichnung and _motorBezeichnung, since it
        ' uses both to build the caption; CreateMotorHinweis needs neither.
        CreateAnfrageBezeichnung()
        CreateMotorHinweis()
    End Sub

    Public ReadOnly Property AnfrageBezeichnung As String
        Get
            Return _anfrageBezeichnung
        End Get
    End Property

    Public ReadOnly Property GetriebeBezeichnung As String
        Get
            Return _getriebeBezeichnung
        End Get
    End Property

    Public ReadOnly Property MotorBezeichnung As String
        Get
            Return _motorBezeichnung
        End Get
    End Property

    Public ReadOnly Property MotorHinweis As String
        Get
            Return _motorHinweis
        End Get
    End Property

    Private Sub CreateAnfrageBezeichnung()
        Dim od3BezLine As String = ""
        _getriebeBezeichnung = GetGetriebeBezeichnung(_produktschluessel)
        _motorBezeichnung = gApp.Language.Text("NORROVIO_Druck_For", False) & " " & _motor.Hersteller & ": " & _motor.Baureihe & " " & _motor.GrundTyp & " " & _motor.SpezialTyp

        ' With no special shaft the null-conditional yields Nothing, which If treats as False, so
        ' no shaft line is added.
        If _sonderAbtriebswelle?.Is2Print Then
            With _sonderAbtriebswelle
                ' Each dimension is rounded to three decimals except B, which is rounded to a
                ' whole number, e.g. D3 20.12345 becomes 20.123; ToString follows the current
                ' culture's decimal separator.
                od3BezLine = $"OP8 - {Math.Round(.D3, 3).ToString()}/{Math.Round(.R, 3).ToString()}/{Math.Round(.L4, 3).ToString()}/{.Werkstoff}/{Math.Round(.L5, 3).ToString()}/{Math.Round(.L6, 3).ToString()}/{Math.Round(.B, 0).ToString()}"
            End With
        End If

        ' Lines are joined with CRLF, and the shaft line is appended only when one was produced.
        If String.IsNullOrEmpty(od3BezLine) Then
            _anfrageBezeichnung = _getriebeBezeichnung & vbCrLf & _motorBezeichnung
        Else
            _anfrageBezeichnung = _getriebeBezeichnung & vbCrLf & _motorBezeichnung & vbCrLf & od3BezLine
        End If
    End Sub

    Private Sub CreateMotorHinweis()
        'den Hinweis auf nicht anbaubaren Motor erzeugen
        Dim motorAnbaubar = GetriebeGeometrieabgleich.MotorEinbauPrüfen(_motor, _getriebe)
        ' Any entry in the check result yields the not-mountable note; an empty result leaves the
        ' note as an empty string.
        Dim motorNichtAnbaubar = motorAnbaubar.Any

        If motorNichtAnbaubar Then
            _motorHinweis = gApp.Language.Text("norrovio_Motor_nicht_anbaubar")
        Else
            _motorHinweis = ""
        End If
    End Sub
End Class
