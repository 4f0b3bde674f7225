' Holds chart display settings for 21 call locations (slots 0 to 20), each a MessuhrChartSettings,
' plus a shared crosshair colour and width and the currently selected location.
' LoadVoreinstellungen first rebuilds every slot, then fills them from the database in two passes.
' The first pass lists each location's selectable curves. The second pass marks which curve sits
' at which curve index. CopyTo moves the slots and crosshair values into another instance. The
' shared GetAnzeigeMaß picks the display unit for a measured parameter and switches between linear
' and rotary units through GetAnzeigeBewegungsTyp.
Imports System.Drawing
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports Nova.Utility

Namespace Regelstrecke.Messuhren
    Public Class MessuhrenChartSettings

        Private _crosshairColor As Color
        Private _crosshairLineWidth As Integer
        ''' <summary>
        ''' VB declares the upper bound, so this holds 21 slots indexed 0 to 20; database IDs or
        ''' enum values outside that range throw IndexOutOfRangeException.
        ''' </summary>
        ReadOnly _messuhrOrtSettings(20) As MessuhrChartSettings

        Private _currentAufrufsOrt As MessuhrGrafikAufrufsort

        Public Sub New()
            ' Defaults are a lime crosshair of width 2 with location Messuhr0 selected.
            Initialize(Color.Lime,2,MessuhrGrafikAufrufsort.Messuhr0)
        End Sub

        ''' <summary>
        ''' On the first call every slot is Nothing and gets a fresh instance; on later calls each
        ''' slot is replaced by a new object built from the old one's ProfilEnabled and LineWidth.
        ''' </summary>
        Private Sub Initialize(ByVal standardCrosshairColor As Color, standardCrosshairLineWidth As Integer, ByVal aufrufOrt As MessuhrGrafikAufrufsort)
            For i = 0 To 20
                If _messuhrOrtSettings(i) Is Nothing Then
                    _messuhrOrtSettings(i) = New MessuhrChartSettings
                Else
                    _messuhrOrtSettings(i) = New MessuhrChartSettings(_messuhrOrtSettings(i).ProfilEnabled,_messuhrOrtSettings(i).LineWidth)
                End If
            Next
            _currentAufrufsOrt = aufrufOrt
            _crosshairColor = standardCrosshairColor
            _crosshairLineWidth = standardCrosshairLineWidth
        End Sub

        ''' <summary>
        ''' Calls Initialize with the current crosshair and location values, so those survive a
        ''' reload while every slot object is rebuilt before the database data is applied.
        ''' </summary>
        Public Sub LoadVoreinstellungen(pf As DataFactory, applikation As Applikation?)
            '**************************************************
            ' Konfiguration gegebenenfalls aus Datenbank lesen
            '**************************************************

            Me.Initialize(_crosshairColor, _crosshairLineWidth, _currentAufrufsOrt)

            Dim querry As String = "SELECT * FROM MessuhrenAufrufsorte ORDER BY AufrufsID"
            Dim MessuhrenAufrufsorte As DataTable = pf.GetDataTable(querry)
            ' Each row's AufrufsID is used directly as the slot index.
            For Each drMessuhrenAufrufsorte As DataRow In MessuhrenAufrufsorte.Rows
                Dim index As Integer = CInt(drMessuhrenAufrufsorte("AufrufsID"))
                _messuhrOrtSettings(index).Sprachcode = drMessuhrenAufrufsorte("Sprachcode").ToString
                _messuhrOrtSettings(index).DiagrammCount = CInt(drMessuhrenAufrufsorte("DiagrammCount"))
                _messuhrOrtSettings(index).KurvenFilter = drMessuhrenAufrufsorte("KurvenFilter").ToString
                ' Position 0 of every location's ProfileListe holds a default-constructed profile;
                ' the curves read below follow from position 1 in query order.
                Dim emptyProfile As New KurvenProfilType : _messuhrOrtSettings(index).ProfileListe.Add(emptyProfile)

                ' The location's KurvenFilter text from the table becomes the WHERE clause as it
                ' stands; the ORDER BY on place sort and parameter sort sets the order of
                ' ProfileListe.
                querry = "SELECT MessuhrenKurven.KurvenID, MessuhrenKurven.MUOID, MessuhrenKurven.parameterID, " & _
                    "MessuhrenParameter.Sprachcode, SprachcodeLegende, MessuhrenParameter.Farbe, MUType, Index FROM " & _
                    "(MessuhrenKurven INNER JOIN MessuhrenParameter ON MessuhrenKurven.ParameterID=MessuhrenParameter.ParameterID) " & _
                    "INNER JOIN MessuhrenOrte ON MessuhrenKurven.MUOID=MessuhrenOrte.MUID WHERE " & _
                    _messuhrOrtSettings(index).KurvenFilter & " ORDER BY MessuhrenOrte.Sort, MessuhrenParameter.Sort"

                Dim MessuhrenKurven As DataTable = pf.GetDataTable(querry)
                For Each drMessuhrenKurven As DataRow In MessuhrenKurven.Rows
                    ' Vorschubkraft curves are kept only for RitzelZahnstange; if applikation is
                    ' Nothing the nullable comparison yields Nothing, which If treats as False, so
                    ' they are skipped.
                    If CInt(drMessuhrenKurven("ParameterID")) <> Messuhrparameter.Vorschubkraft OrElse applikation = Last.Einstellungen.Applikation.RitzelZahnstange Then
                        Dim profile As New KurvenProfilType(CInt(drMessuhrenKurven("KurvenID")),
                                                        CInt(drMessuhrenKurven("MUOID")),
                                                        CInt(drMessuhrenKurven("Index")),
                                                        CInt(drMessuhrenKurven("MUType")),
                                                        CInt(drMessuhrenKurven("ParameterID")),
                                                        drMessuhrenKurven("Sprachcode").ToString,
                                                        drMessuhrenKurven("SprachcodeLegende").ToString,
                                                        GetColorFromRGBString(drMessuhrenKurven("Farbe").ToString))
                        _messuhrOrtSettings(index).ProfileListe.Add(profile)
                    End If
                Next
            Next

            ' This query has no ORDER BY; if two rows hit the same location and KurvenIndex, the
            ' row read last wins.
            querry = "SELECT MS.AufrufsOrtID, MS.KurvenIndex, MS.KurvenID, MK.MUOID, MK.ParameterID, MP.Sprachcode, " & _
                                            "MP.SprachcodeLegende, MP.Farbe, MUType, Index FROM ((MessuhrenSettings AS MS " & _
                                            "INNER JOIN MessuhrenKurven AS MK ON MS.KurvenID = MK.KurvenID) " & _
                                            "INNER JOIN MessuhrenParameter AS MP ON MK.ParameterID = MP.ParameterID) " & _
                                            "INNER JOIN MessuhrenOrte ON MK.MUOID=MessuhrenOrte.MUID "
            Dim MessuhrenSettings As DataTable = pf.GetDataTable(querry)
            For Each drMessuhrenSettings As DataRow In MessuhrenSettings.Rows
                Dim MessuhrGrafikAufrufsortID As Integer = CInt(drMessuhrenSettings("AufrufsOrtID"))
                Dim index As Integer = CInt(drMessuhrenSettings("KurvenIndex"))
                ' The slot is enabled even when the Vorschubkraft check below skips the field
                ' updates, so that index keeps the ProfilType values it already had.
                _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilEnabled(index) = True

                If CInt(drMessuhrenSettings("ParameterID")) <> Messuhrparameter.Vorschubkraft OrElse applikation = Last.Einstellungen.Applikation.RitzelZahnstange Then
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).ProfilID = CInt(drMessuhrenSettings("KurvenID"))
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).MessuhrNr = CInt(drMessuhrenSettings("MUOID"))
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).MessuhrType_Integer = CInt(drMessuhrenSettings("MUType"))
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).Index = CInt(drMessuhrenSettings("Index"))
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).ParameterID = CType(drMessuhrenSettings("ParameterID"), Messuhrparameter)
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).Sprachcode = drMessuhrenSettings("Sprachcode").ToString
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).SprachcodeLegende = drMessuhrenSettings("SprachcodeLegende").ToString
                    _messuhrOrtSettings(MessuhrGrafikAufrufsortID).ProfilType(index).Farbe = GetColorFromRGBString(drMessuhrenSettings("Farbe").ToString)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Parses "r,g,b", for example "255,0,10" gives Color(255,0,10). Null or blank text gives a
        ''' fixed grey, fewer than three parts throws, and parts after the third are ignored.
        ''' Non-numeric parts make CInt throw, and components outside 0 to 255 make FromArgb throw
        ''' ArgumentException.
        ''' </summary>
        Private Function GetColorFromRGBString(ByVal rgbString As String) As Color
            If String.IsNullOrWhiteSpace(rgbString) Then Return Color.FromArgb(64, 128, 128)

            Dim tokens As String() = rgbString.Split(","c)
            If tokens.Count < 3 Then Throw New Exception(String.Format("Ungültige Farbe: '{0}' in der MessuhrenParameter Tabelle.", rgbString))

            Return Color.FromArgb(CInt(tokens(0)), CInt(tokens(1)), CInt(tokens(2)))
        End Function


        Public Property CrosshairColor As Color
            Get
                Return _crosshairColor
            End Get
            Set(ByVal value As Color)
                _crosshairColor = value
            End Set
        End Property

        Public Property CrosshairLineWidth As Integer
            Get
                Return _crosshairLineWidth
            End Get
            Set(ByVal value As Integer)
                _crosshairLineWidth = value
            End Set
        End Property

        Public Property CurrentMessuhrOrt As MessuhrGrafikAufrufsort
            Get
                Return _currentAufrufsOrt
            End Get
            Set(ByVal value As MessuhrGrafikAufrufsort)
                _currentAufrufsOrt = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the integer value of the selected MessuhrGrafikAufrufsort as the slot index.
        ''' </summary>
        Public ReadOnly Property CurrentMessuhrSettings As MessuhrChartSettings
            Get
                Return _messuhrOrtSettings(_currentAufrufsOrt)
            End Get
        End Property

        ''' <summary>
        ''' Default property, so callers can write settings(i); there is no range check beyond the
        ''' array's own.
        ''' </summary>
        Default Public ReadOnly Property MessuhrSettings(ByVal index As Integer) As MessuhrChartSettings
            Get
                Return _messuhrOrtSettings(index)
            End Get
        End Property

        ''' <summary>
        ''' Writes into the target's existing slot objects via each slot's CopyTo. CurrentMessuhrOrt
        ''' is not transferred.
        ''' </summary>
        Public Sub CopyTo(ByVal clsChartSettings As MessuhrenChartSettings)

            For i = 0 To 20
                Me.MessuhrSettings(i).CopyTo(clsChartSettings.MessuhrSettings(i))
            Next
            clsChartSettings.CrosshairColor = _crosshairColor
            clsChartSettings.CrosshairLineWidth = _crosshairLineWidth
        End Sub

        ''' <summary>
        ''' Any gauge number other than 0 is shown as rotation. Gauge 0 is shown linear for
        ''' Schubkurbel, Zentrumswickler and Kontaktwickler, and otherwise uses vorgabeTyp. Example:
        ''' gauge 0 with Schubkurbel and Rotation gives Linear.
        ''' </summary>
        Private Shared Function GetAnzeigeBewegungsTyp(ByVal messUhrNr As Integer, ByVal anwendung As Applikation,
                                                       ByVal vorgabeTyp As BewegungsTyp) As BewegungsTyp

            If messUhrNr <> 0 Then Return BewegungsTyp.Rotation

            Dim showLinear As Boolean = anwendung = Applikation.Schubkurbel OrElse
                                        anwendung = Applikation.Zentrumswickler OrElse
                                        anwendung = Applikation.Kontaktwickler

            Return If(showLinear, BewegungsTyp.Linear, vorgabeTyp)
        End Function

        ''' <summary>
        ''' Only Weg, Drehzahl, Beschleunigung and Ruck depend on the movement type; the other
        ''' parameters map to one fixed unit. Example: Drehzahl at gauge 0 with Kontaktwickler gives
        ''' Geschwindigkeit, while the same at gauge 1 gives Drehzahl.
        ''' </summary>
        Public Shared Function GetAnzeigeMaß(ByVal messUhrNr As Integer, ByVal parameter As Messuhrparameter,
                                             ByVal applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation,
                                             ByVal bewegungsTyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp) As Maß

            Select Case parameter

                Case Messuhrparameter.Weg
                    Return If(GetAnzeigeBewegungsTyp(messUhrNr, applikation, bewegungsTyp) = BewegungsTyp.Linear, Maß.Weg, Maß.Winkel)
                Case Messuhrparameter.Drehzahl
                    Return If(GetAnzeigeBewegungsTyp(messUhrNr, applikation, bewegungsTyp) = BewegungsTyp.Linear,
                                Maß.Geschwindigkeit, Maß.Drehzahl)
                Case Messuhrparameter.Beschleunigung
                    Return If(GetAnzeigeBewegungsTyp(messUhrNr, applikation, bewegungsTyp) = BewegungsTyp.Linear,
                                Maß.Beschleunigung, Maß.Winkelbeschleunigung)
                Case Messuhrparameter.Ruck
                    Return If(GetAnzeigeBewegungsTyp(messUhrNr, applikation, bewegungsTyp) = BewegungsTyp.Linear,
                                Maß.Ruck, Maß.Winkelruck)

                Case Messuhrparameter.Drehmoment
                    Return Maß.Drehmoment

                Case Messuhrparameter.Trägheit
                    Return Maß.Trägheit

                Case Messuhrparameter.Prozesslast
                    Return Maß.Drehmoment

                Case Messuhrparameter.Lambda    ' Ritzel/Zahnstange
                    Return Maß.Anzahl

                Case Messuhrparameter.Radialkraft
                    Return Maß.Kraft

                Case Messuhrparameter.Axialkraft
                    Return Maß.Kraft

                Case Messuhrparameter.DrehmomentTm2    ' Drehmoment an Verbindungselement 2
                    Return Maß.Drehmoment

                Case Messuhrparameter.Leistung
                    Return Maß.Leistung

                Case Messuhrparameter.Verlustmoment
                    Return Maß.Drehmoment

                Case Messuhrparameter.Verlustleistung
                    Return Maß.Leistung

                Case Messuhrparameter.Wirkungsgrad
                    Return Maß.Wirkungsgrad

                Case Messuhrparameter.Vorschubkraft
                    Return Maß.Kraft

                Case Messuhrparameter.Maximalkennline
                    Return Maß.Drehmoment

                Case Messuhrparameter.Nennkenlinie
                    Return Maß.Drehmoment

                Case Messuhrparameter.Effektivpunkt
                    Return Maß.Drehmoment

                Case Messuhrparameter.Zyklus
                    Return Maß.Drehmoment

                Case Messuhrparameter.Maximalkennlinie
                    Return Maß.Drehmoment

                Case Messuhrparameter.Zykluskennlinie
                    Return Maß.Drehmoment

                Case Messuhrparameter.Dauerkennlinie
                    Return Maß.Drehmoment

                Case Messuhrparameter.GetriebeZyklus
                    Return Maß.Drehmoment

                Case Messuhrparameter.Betriebspunkt
                    Return Maß.Drehmoment

                ' All planetary, angle and Wöhler stage parameters share the torque unit.
                Case Messuhrparameter.Planetenstufe1, Messuhrparameter.Planetenstufe2, Messuhrparameter.Planetenstufe3,
                         Messuhrparameter.Winkelstufe, Messuhrparameter.WoehlerPlanetenstufe1,
                         Messuhrparameter.WoehlerPlanetenstufe2, Messuhrparameter.WoehlerPlanetenstufe3,
                         Messuhrparameter.WoehlerWinkelstufe

                    Return Maß.Drehmoment

                Case Else
                    ' A parameter without a case throws instead of falling back to a default unit,
                    ' so new enum members need a case here.
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(parameter)

            End Select
        End Function
    End Class
End Namespace
