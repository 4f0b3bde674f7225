' Builds a JSON request for one of three calculations from the drive train passed to the form, and
' copies it to the clipboard. The constructor stores the drive train and its load objects. The
' copy button checks which radio button is selected and calls one of three builders. Each builder
' maps the last calculation result, gearbox data and ambient conditions into API contract request
' models and serializes them with Newtonsoft.Json. A nested contract resolver makes Newtonsoft
' follow the System.Text.Json name and polymorphism attributes on those models. The three radio
' buttons are kept mutually exclusive by hand in their toggle handlers.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization
Imports NORROVIO.ApiContracts.Models
Imports NORROVIO.ApiContracts.Models.DrehmomentKalkulation
Imports NORROVIO.ApiContracts.Models.GetriebeKalkulation
Imports NORROVIO.ApiContracts.Models.RegelstreckenKalkulation
Imports NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen
Imports NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Motoren
Imports NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.AllgemeineLast
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls

Namespace UI
Public Class JsonExportForm
    Inherits NorrovioForm

    ''' <summary>
    ''' Set only in the constructor. All three JSON builders read LetzteKalkulation, Getriebe and
    ''' Umgebungsbedingungen from it, so it must carry a finished calculation before any export is
    ''' clicked.
    ''' </summary>
    Private _regelstrecke As IRegelstrecke
    ''' <summary>
    ''' Only the full drive-train export reads this. It must contain exactly one object whose
    ''' LastTyp is Applikationsdaten.
    ''' </summary>
    Private _lastObjekte As IReadOnlyCollection(Of LastObjekt)

    ''' <summary>
    ''' InitializeComponent runs first, so the designer controls exist before any event handler can
    ''' fire.
    ''' </summary>
    Public Sub New(regelstrecke As IRegelstrecke, lastObjekte As IReadOnlyCollection(Of LastObjekt))
        InitializeComponent()

        _regelstrecke = regelstrecke
        _lastObjekte = lastObjekte
    End Sub

    Private Sub InZwischenablageKopierenRadButton_Click(sender As Object, e As EventArgs) Handles InZwischenablageKopierenRadButton.Click
        ' Select Case True runs the branch of the first checked button. If none is checked,
        ' nothing is copied, but the form still closes.
        Select Case True
            Case RegelstreckeKalkulationRadRadioButton.IsChecked
                ' Motion segments of type Bewegung cannot be expressed in this request, so the
                ' export stops with a message. The form stays open so another export type can be
                ' chosen.
                If _regelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.CalcLastFall.ZeitIntervalle.Any(Function(i) TypeOf i Is Bewegung) Then
                    MsgBox("Bewegungen werden aktuell nicht unterstützt")
                    Exit Sub
                Else
                    Clipboard.SetText(GetRegelstreckeBerechnungsJson())
                End If

            Case DrehmomentKalkulationRadRadioButton.IsChecked
                Clipboard.SetText(GetDrehmomentBerechnungsJson())

            Case GetriebeKalkulationRadRadioButton.IsChecked
                Clipboard.SetText(GetGetriebeBerechnungsJson())

        End Select

        ' Reached after any successful copy. The early Exit Sub above is the only path that keeps
        ' the form open.
        Close()
    End Sub

    Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click
        Close()
    End Sub

    Private Sub RegelstreckeKalkulationRadRadioButton_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RegelstreckeKalkulationRadRadioButton.ToggleStateChanged
        ' Each of the three toggle handlers calls the same reset routine, including when a button
        ' is being unchecked.
        RadioButtonsZuruecksetzen()
    End Sub

    Private Sub DrehmomentKalkulationRadRadioButton_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles DrehmomentKalkulationRadRadioButton.ToggleStateChanged
        RadioButtonsZuruecksetzen()
    End Sub

    Private Sub GetriebeKalkulationRadRadioButton_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles GetriebeKalkulationRadRadioButton.ToggleStateChanged
        RadioButtonsZuruecksetzen()
    End Sub

    ''' <summary>
    ''' Every builder uses these settings. The indented formatting makes the clipboard text
    ''' readable, and the custom resolver maps the contract models' System.Text.Json attributes onto
    ''' Newtonsoft property names and type discriminators.
    ''' </summary>
    Private Function GetJsonSerializerSettings() As JsonSerializerSettings
        Dim settings As New JsonSerializerSettings()
        settings.Formatting = Formatting.Indented
        settings.ContractResolver = New JsonPropertyNameContractResolver()
        Return settings
    End Function

    ''' <summary>
    ''' Combines three parts into one request: the application load, the three transmission
    ''' elements, and the motor. The motor part may be Nothing if no motor is set.
    ''' </summary>
    Private Function GetRegelstreckeBerechnungsJson() As String

        Dim request = New RegelstreckeKalkulationsRequest() With {
            .Applikation = GetApllikationsRequestModel(),
            .Uebertragungen = GetUebertragungsElementeRequestModels(),
            .Motor = GetMotorRequestModel()
        }

        Dim settings = GetJsonSerializerSettings()
        Dim json = JsonConvert.SerializeObject(request, settings)

        Return json
    End Function

    ''' <summary>
    ''' Returns Nothing when no motor is assigned. The serializer then writes the Motor property as
    ''' null.
    ''' </summary>
    Private Function GetMotorRequestModel() As MotorRequest

        If _regelstrecke.Motor Is Nothing Then
            Return Nothing
        End If

        ' Motortyp is converted to the contract's MotorTyp by member name, because the two enums
        ' number their members differently (Servomotor is 1 in the database, 2 in the contract).
        Return New MotorRequest() With {
                .Typ = GetJsonStringEnumMemberName(CType([Enum].Parse(GetType(ApiContracts.Models.RegelstreckenKalkulation.MotorTyp), CType(_regelstrecke.Motor.Motortyp, DriveControl.Motortyp).ToString()), ApiContracts.Models.RegelstreckenKalkulation.MotorTyp)),
                .Hersteller = _regelstrecke.Motor.Hersteller,
                .Baureihe = _regelstrecke.Motor.Baureihe,
                .GrundTyp = _regelstrecke.Motor.GrundTyp,
                .SpezialTyp = _regelstrecke.Motor.SpezialTyp,
                .Spannung = _regelstrecke.Motor.Spannung,
                .SpannungsTyp = _regelstrecke.Motor.Spannungstyp
            }
    End Function

    ''' <summary>
    ''' Reads the JsonStringEnumMemberNameAttribute on the enum member, so the exported text matches
    ''' what System.Text.Json would write. If the member has no attribute, or GetMember finds
    ''' nothing for the value's text (for example an undefined numeric value), the plain ToString
    ''' name is returned.
    ''' </summary>
    Private Function GetJsonStringEnumMemberName(Of TEnum As Structure)(value As TEnum) As String
        Dim memberInfo = GetType(TEnum).GetMember(value.ToString()).FirstOrDefault()
        Dim memberAttribute = If(memberInfo IsNot Nothing, memberInfo.GetCustomAttribute(Of JsonStringEnumMemberNameAttribute)(), Nothing)
        Return If(memberAttribute?.Name, value.ToString())
    End Function

    ''' <summary>
    ''' Only the general load application is supported. Any other AppType throws
    ''' NotSupportedException, which would escape the click handler unhandled.
    ''' </summary>
    Private Function GetApllikationsRequestModel() As ApiContracts.Models.RegelstreckenKalkulation.Applikationen.IRequestApplikation
        Select Case _regelstrecke.Calc.Regelstrecke.NORROVIOApps.AppType
            Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein
                Return GetAllgemeineLastRequestModel()

            Case Else
                Throw New NotSupportedException($"Applikationstyp wird nicht unterstützt: {_regelstrecke.Calc.Regelstrecke.NORROVIOApps.AppType}")

        End Select
    End Function

    ''' <summary>
    ''' The order and ids are fixed: 1 is the gearbox-to-load connector, 2 is the gearbox itself,
    ''' and 3 is the motor-to-gearbox connector. Each connector is dispatched by its Typ.
    ''' </summary>
    Private Function GetUebertragungsElementeRequestModels() As ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.IRequestUebertragungsElement()
        Dim list = New List(Of ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.IRequestUebertragungsElement) From {
            GetRequestUebertragungsElment(_regelstrecke.Calc.Regelstrecke.VerbindungsElementGetriebeLast, 1),
            GetFensaniaGetriebeRequestModel(2),
            GetRequestUebertragungsElment(_regelstrecke.Calc.Regelstrecke.VerbindungsElementMotorGetriebe, 3)
        }
        Return list.ToArray()
    End Function

    ''' <summary>
    ''' Shares its product key with the gearbox export through GetProduktschluessel. Here only
    ''' gearbox temperature, start temperature and rounded installation height are sent, without
    ''' ambient temperature.
    ''' </summary>
    Private Function GetFensaniaGetriebeRequestModel(id As Integer) As ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.FensaniaGetriebeRequest
        Dim Umgebungsbedingungen = New ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.FensaniaGetriebeUmgebungsbedingungenRequest() With {
            .GetriebeTemperatur = _regelstrecke.Umgebungsbedingungen.TemperaturGetriebe,
            .GetriebeStartTemperatur = _regelstrecke.Umgebungsbedingungen.GetriebeStarttemperatur,
            .InstallationsHoehe = _regelstrecke.Umgebungsbedingungen.Aufstellhöhe.GetEingabezahlGerundet
        }
        Return New ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.FensaniaGetriebeRequest() With {
            .Id = id,
            .Produktschluessel = GetProduktschluessel(),
            .Umgebungsbedingungen = Umgebungsbedingungen
        }
    End Function

    ''' <summary>
    ''' Typ decides which subtype builder receives the element. The base-typed argument is narrowed
    ''' to that subtype when it is passed, so an element whose class does not match its Typ fails at
    ''' runtime. An unknown Typ throws UnhandledEnumValueException.
    ''' </summary>
    Private Function GetRequestUebertragungsElment(verbindungsElement As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement, id As Integer) As ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.IRequestUebertragungsElement
        Select Case verbindungsElement.Typ
            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.DurchgehendeWelle
                Return GetDurchgehendeWelleRequestModel(verbindungsElement, id)

            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.Riemenstufe
                Return GetRiemenstufeRequestModel(verbindungsElement, id)

            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.Wellenkupplung
                Return GetWellenkupplungRequestModel(verbindungsElement, id)

            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.Zahnradstufe
                Return GetStirnradstufeRequestModel(verbindungsElement, id)

            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(verbindungsElement.Typ)
        End Select
    End Function

    ''' <summary>
    ''' Copies the gear-stage values field by field. The source's short names are kept, and no unit
    ''' conversion is applied.
    ''' </summary>
    Private Function GetStirnradstufeRequestModel(verbindungsElement As DriveControl.Regelstrecke.Verbindungselemente.Zahnradstufe, id As Integer) As ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.StirnradstufeRequest
        Return New ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.StirnradstufeRequest() With {
                .Id = id,
                .DurchmesserM2 = verbindungsElement.d02,
                .DurchmesserM1 = verbindungsElement.d01,
                .MassentraegheitM2 = verbindungsElement.J2,
                .MassentraegheitM1 = verbindungsElement.J1,
                .Schraegungswinkel = verbindungsElement.Beta,
                .Reibmoment = verbindungsElement.Tr,
                .Wirkungsgrad = verbindungsElement.ni,
                .Steifigkeit = verbindungsElement.c2,
                .Verdrehspiel = verbindungsElement.s2,
                .RadialerLastangriffspunkt = verbindungsElement.X2
            }
    End Function

    ''' <summary>
    ''' Converts degrees to radians. For example, 90 gives π/2 ≈ 1.5708, and 180 gives π.
    ''' </summary>
    Private Function GetGradZuRad(grad As Double) As Double
        Return grad * Math.PI / 180
    End Function

    Private Function GetWellenkupplungRequestModel(verbindungsElement As DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung, id As Integer) As ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.WellenkupplungRequest
        ' Unlike the continuous shaft, the coupling's stiffness C is wrapped as a torque value in
        ' newton-metres and sent as its GetKalkWert. This is not the raw C.
        Dim steifigkeit = New Einheiten.TechnischerWert(verbindungsElement.C, Einheiten.Einheitensystem.Instance.DrehmomentNm, Einheiten.Maß.drehmoment)

        Return New ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.WellenkupplungRequest() With {
                .Id = id,
                .Massentraegheit = verbindungsElement.Jk,
                .Steifigkeit = steifigkeit.GetKalkWert,
                .Verdrehspiel = verbindungsElement.S
            }
    End Function

    ''' <summary>
    ''' The raw C and Jk are passed unchanged. Compare the coupling builder, which converts C first.
    ''' </summary>
    Private Function GetDurchgehendeWelleRequestModel(verbindungsElement As DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle, id As Integer) As ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.DurchgehendeWelleRequest
        Return New ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.DurchgehendeWelleRequest() With {
            .Id = id,
            .Massentraegheit = verbindungsElement.Jk,
            .Steifigkeit = verbindungsElement.C
        }
    End Function

    Private Function GetRiemenstufeRequestModel(verbindungsElement As DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe, id As Integer) As ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.RiemenstufeRequest
        Return New ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement.RiemenstufeRequest() With {
                .Id = id,
                .DurchmesserM1 = verbindungsElement.d01,
                .DurchmesserM2 = verbindungsElement.d02,
                .MassentraegheitM1 = verbindungsElement.J1,
                .MassentraegheitM2 = verbindungsElement.J2,
                .Vorspannkraft = If(verbindungsElement.InputFvMode, verbindungsElement.Fv, verbindungsElement.FT / 2),
                .Reibmoment = verbindungsElement.Tr,
                .Wirkungsgrad = verbindungsElement.ni,
                .Steifigkeit = verbindungsElement.c2,
                .Verdrehspiel = verbindungsElement.s2,
                .RadialerLastangriffspunkt = verbindungsElement.X2
            }
    End Function

    ''' <summary>
    ''' Single throws if the load objects contain no Applikationsdaten entry or more than one. First
    ''' throws if the repository has no torsional-stiffness unit with EinheitenID 2.
    ''' </summary>
    Private Function GetAllgemeineLastRequestModel() As AllgemeineLastRequest

        Dim allgemeineLast = CType(_lastObjekte.Single(Function(l) l.LastTyp = LastTyp.Applikationsdaten), NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.AllgemeineLast.Applikation)
        Dim Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheiten(Einheiten.Maß.drehsteifigkeit).First(Function(e) e.EinheitenID = 2)

        Dim ApplikationsDaten = New AllgemeineLastApplikationsDatenRequest() With {
            .RadialForce = allgemeineLast.RadialerLastangriffspunkt.Wert.GetEingabezahlGerundet,
            .AxialForce = allgemeineLast.AxialerLastangriffspunkt.Wert.GetEingabezahlGerundet,
            .Steifigkeit = allgemeineLast.Torsionssteifigkeit.Wert.ToTechnischerWert(Einheit, Einheiten.Maß.drehsteifigkeit).GetKalkWert.GetEingabezahlGerundet
        }

        ' Each time interval of the last calculation becomes one segment. Ids are 1-based: index 0
        ' gets id 1.
        Dim Zeitpunkte = _regelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.CalcLastFall.ZeitIntervalle.Select(Function(z, index)
                                                                                                                                      Return GetAllgemeineLastZeitpunkteEinzelSegmentRequestModel(z, index + 1)
                                                                                                                                  End Function).ToList()

        Dim Betriebsdaten = New BetriebsdatenRequest() With {
            .Betriebsdauer = (_regelstrecke.LetzteKalkulation.KalkulationsKern.Regelstrecke.AppLast.Betriebsdauer / 3600).GetEingabezahlGerundet,
            .Betriebsfaktor = 1
        }

        Return New AllgemeineLastRequest() With {
            .ApplikationsDaten = ApplikationsDaten,
            .Zeitpunkte = Zeitpunkte,
            .Betriebsdaten = Betriebsdaten
        }
    End Function

    ''' <summary>
    ''' Uses the last calculation's time points, one request entry per point. All of them share a
    ''' stiffness computed once from the gearbox.
    ''' </summary>
    Private Function GetGetriebeBerechnungsJson() As String

        Dim Z = _regelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.AppLast.ZeitPunkteData
        Dim Betriebsdaten = New GetriebeBetriebsdatenRequest() With {
            .Betriebsdauer = _regelstrecke.LetzteKalkulation.KalkulationsKern.Regelstrecke.AppLast.Betriebsdauer / 3600
        }
        Dim Umgebungsbedingungen = New GetriebeUmgebungsbedingungenRequest() With {
                .GetriebeTemperatur = _regelstrecke.Umgebungsbedingungen.TemperaturGetriebe,
                .GetriebeStartTemperatur = _regelstrecke.Umgebungsbedingungen.GetriebeStarttemperatur,
                .InstallationsHoehe = _regelstrecke.Umgebungsbedingungen.Aufstellhöhe.GetEingabezahlGerundet,
                .UmgebungsTemperatur = _regelstrecke.Umgebungsbedingungen.TemperaturUmgebung
            }
        ' cT2_Dynamik is multiplied by 10800 and divided by π. For example, a value of π gives
        ' 10800.
        Dim Steifigkeit = _regelstrecke.Getriebe.cT2_Dynamik * 10800 / Math.PI
        ' Ids are assigned before the removal below, so they stay 1-based and sequential only when
        ' nothing is removed.
        Dim Zeitpunkte = Z.Select(Function(l, index)
                                      Return GetGetriebeZeitpunkteRequestModel(l, index + 1, Steifigkeit)
                                  End Function).ToList()

        ' When there are exactly 10001 points, the second-to-last entry (index 9999, id 10000) is
        ' dropped. That leaves 10000 entries, whose last id is 10001.
        If Z.Count = 10001 Then
            Zeitpunkte.RemoveAt(Z.Count - 2)
        End If

        Dim result = New GetriebeKalkulationRequest() With {
                .Produktschluessel = GetProduktschluessel(),
                .Zeitpunkte = Zeitpunkte,
                .Betriebsdaten = Betriebsdaten,
                .Umgebungsbedingungen = Umgebungsbedingungen
            }

        Dim settings = GetJsonSerializerSettings()
        Dim json = JsonConvert.SerializeObject(result, settings)

        Return json
    End Function

    ''' <summary>
    ''' Used by both the gearbox export and the Fensania gearbox element. Both therefore always send
    ''' the same product key for the current gearbox.
    ''' </summary>
    Private Function GetProduktschluessel() As ProduktschluesselRequest
        Return New ProduktschluesselRequest() With {
            .Serie = _regelstrecke.Getriebe.Serie,
            .Baugroesse = _regelstrecke.Getriebe.Baugroesse,
            .Uebersetzung = _regelstrecke.Getriebe.Uebersetzung,
            .Verdrehspiel = _regelstrecke.Getriebe.OP_Ver,
            .Schmierung = _regelstrecke.Getriebe.OP_S,
            .Oberflaeche = _regelstrecke.Getriebe.OP_Obf,
            .AusfuehrungAbtriebswelle = _regelstrecke.Getriebe.OP_AbW.ToStringFast,
            .AusfuehrungAbtriebsflansch = _regelstrecke.Getriebe.OP_AbF,
            .Antriebssystem = _regelstrecke.Getriebe.OP_AntrSys,
            .Spannsystem = _regelstrecke.Getriebe.OP_Spa,
            .AusfuehrungAntrieb = _regelstrecke.Getriebe.OP_An
        }
    End Function

    ''' <summary>
    ''' The torque export takes its time points from GetZeitpunkteMessuhr2, applied to the last
    ''' result's ZeitPunkteData, rather than using the raw points as the gearbox export does.
    ''' </summary>
    Private Function GetDrehmomentBerechnungsJson() As String

        Dim Zeitpunkte = _regelstrecke.LetzteKalkulation.KalkulationsKern.GetZeitpunkteMessuhr2(_regelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.AppLast.ZeitPunkteData)
        Dim Betriebsdaten = New BetriebsdatenRequest() With {
            .Betriebsdauer = _regelstrecke.LetzteKalkulation.KalkulationsKern.Regelstrecke.AppLast.Betriebsdauer / 3600,
            .Betriebsfaktor = 1
        }
        ' Only series, size, stage count, ratio, D30 and lubrication are sent. The gearbox options
        ' used in the product key are not included.
        Dim Getriebe = New DrehmomentGetriebeRequest() With {
            .Baureihe = _regelstrecke.Getriebe.Serie,
            .Baugroesse = _regelstrecke.Getriebe.Baugroesse,
            .AnzStufen = _regelstrecke.Getriebe.AnzStufen,
            .Uebersetzung = _regelstrecke.Getriebe.Uebersetzung,
            .D30 = _regelstrecke.Getriebe.D30,
            .Schmierung = _regelstrecke.Getriebe.OP_S
        }
        Dim Umgebungsbedingungen = New DrehmomentUmgebungsbedingungenRequest() With {
            .GetriebeTemperatur = _regelstrecke.Umgebungsbedingungen.TemperaturGetriebe,
            .GetriebeStartTemperatur = _regelstrecke.Umgebungsbedingungen.GetriebeStarttemperatur,
            .InstallationsHoehe = _regelstrecke.Umgebungsbedingungen.Aufstellhöhe.GetEingabezahlGerundet
        }
        ' Ids start at 1, following the order of the converted time points.
        Dim DrehmomentZeitpunkte = Zeitpunkte.Select(Function(l, index)
                                                         Return GetDrehmomentZeitpunkteRequestModel(l, index + 1)
                                                     End Function).ToList()

        Dim result = New DrehmomentKalkulationRequest() With {
                                    .Getriebe = Getriebe,
                                    .Zeitpunkte = DrehmomentZeitpunkte,
                                    .Umgebungsbedingungen = Umgebungsbedingungen,
                                    .Betriebsdaten = Betriebsdaten
                                }

        Dim settings = GetJsonSerializerSettings()
        Dim json = JsonConvert.SerializeObject(result, settings)

        Return json

    End Function

    ''' <summary>
    ''' Maps one time interval to a segment. Distance, velocities, acceleration and jerk are
    ''' converted from degrees to radians and rounded. Inertia, torque and the two forces each send
    ''' a start and an end value taken from the interval's additional data.
    ''' </summary>
    Private Function GetAllgemeineLastZeitpunkteEinzelSegmentRequestModel(zeitintervall As ZeitIntervall, id As Integer) As AllgemeineLastZeitpunktRequest
        Return New AllgemeineLastZeitpunktRequest() With {
            .id = id,
            .Type = GetNeuenProfilTyp(zeitintervall.ProfileType),
            .Input = GetInputType(zeitintervall.InputType, zeitintervall.ProfileType),
            .t = zeitintervall.Zeit.GetEingabezahlGerundet,
            .s = GetGradZuRad(zeitintervall.Weg).GetEingabezahlGerundet,
            .v_s = GetGradZuRad(zeitintervall.StartGeschwindigkeit).GetEingabezahlGerundet,
            .v_e = GetGradZuRad(zeitintervall.EndGeschwindigkeit).GetEingabezahlGerundet,
            .a = GetGradZuRad(zeitintervall.Einzelsegment.BeschleunigungMax).GetEingabezahlGerundet,
            .a_peak = zeitintervall.Einzelsegment.BeschleunigungType + 1,
            .j_sc = 0,
            .j_abs = GetGradZuRad(zeitintervall.Einzelsegment.Ruck).GetEingabezahlGerundet,
            .J_s = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eJ2).StartWert.GetEingabezahlGerundet,
            .J_e = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eJ2).EndWert.GetEingabezahlGerundet,
            .T_s = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eTp).StartWert.GetEingabezahlGerundet,
            .T_e = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eTp).EndWert.GetEingabezahlGerundet,
            .Fa_s = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eFa).StartWert.GetEingabezahlGerundet,
            .Fa_e = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eFa).EndWert.GetEingabezahlGerundet,
            .Fr_s = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eFr).StartWert.GetEingabezahlGerundet,
            .Fr_e = zeitintervall.Einzelsegment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eFr).EndWert.GetEingabezahlGerundet
        }
    End Function

    ''' <summary>
    ''' Vaj profiles always send the velocity–acceleration input type, whatever input type is
    ''' stored. Any other input type is sent as its numeric value plus one, converted to EingabeTyp:
    ''' for example, 0 becomes 1.
    ''' </summary>
    Private Function GetInputType(inputTypeAlt As ZeitWegGeschwEingabetyp, profiltypAlt As ZeitintervallProfiltyp) As EingabeTyp
        If profiltypAlt = ZeitintervallProfiltyp.Vaj Then
            Return EingabeTyp.GeschwindigkeitBeschleunigung
        End If

        Return inputTypeAlt + 1
    End Function

    ''' <summary>
    ''' Four source profiles (constant velocity, linear, pause and Vaj) all collapse to Linear. Each
    ''' other profile maps to the target member of the same name. Any unlisted value throws.
    ''' </summary>
    Private Function GetNeuenProfilTyp(profiltypAlt As ZeitintervallProfiltyp) As ApiContracts.Models.RegelstreckenKalkulation.Applikationen.Profiltyp
        Select Case profiltypAlt
            Case ZeitintervallProfiltyp.KonstanteGeschwindigkeit, ZeitintervallProfiltyp.Linear,
                ZeitintervallProfiltyp.Pause, ZeitintervallProfiltyp.Vaj
                Return Applikationen.Profiltyp.Linear

            Case ZeitintervallProfiltyp.Sinus
                Return Applikationen.Profiltyp.Sinus

            Case ZeitintervallProfiltyp.GenSinus
                Return Applikationen.Profiltyp.GenSinus

            Case ZeitintervallProfiltyp.ModSinus
                Return Applikationen.Profiltyp.ModSinus

            Case ZeitintervallProfiltyp.ModTrapez
                Return Applikationen.Profiltyp.ModTrapez

            Case ZeitintervallProfiltyp.Polynom3Ordnung
                Return Applikationen.Profiltyp.Polynom3Ordnung

            Case ZeitintervallProfiltyp.Polynom5Ordnung
                Return Applikationen.Profiltyp.Polynom5Ordnung

            Case ZeitintervallProfiltyp.Polynom7Ordnung
                Return Applikationen.Profiltyp.Polynom7Ordnung

            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(profiltypAlt)
        End Select
    End Function

    ''' <summary>
    ''' Only time, speed and torque are sent. The speed is passed as stored, without the
    ''' degree-to-radian conversion the gearbox export applies.
    ''' </summary>
    Private Function GetDrehmomentZeitpunkteRequestModel(zeitPunktDataStructure As ZeitPunktDataStructure, id As Integer) As DrehmomentZeitpunktRequest
        Return New DrehmomentZeitpunktRequest() With {
            .id = id,
            .t = zeitPunktDataStructure.t,
            .n = zeitPunktDataStructure.n,
            .Tp = zeitPunktDataStructure.Tp
        }
    End Function

    ''' <summary>
    ''' Kinematic values go through GetGradZuRad. Torque, inertia, forces and radius are copied
    ''' unchanged.
    ''' </summary>
    Private Function GetGetriebeZeitpunkteRequestModel(zeitPunktDataStructure As ZeitPunktDataStructure, id As Integer, steifigkeit As Double) As GetriebeZeitpunktRequest
        Return New GetriebeZeitpunktRequest() With {
            .id = id,
            .t = zeitPunktDataStructure.t,
            .s = GetGradZuRad(zeitPunktDataStructure.s),
            .n = GetGradZuRad(zeitPunktDataStructure.n),
            .j = GetGradZuRad(zeitPunktDataStructure.r),
            .Tp = zeitPunktDataStructure.Tp,
            .Jp = zeitPunktDataStructure.J,
            .a = GetGradZuRad(zeitPunktDataStructure.alpha),
            .Cp = steifigkeit,
            .FrX = zeitPunktDataStructure.Fr,
            .FrY = 0,
            .lA = 0,
            .lR = zeitPunktDataStructure.Radius,
            .P = zeitPunktDataStructure.Tp * GetGradZuRad(zeitPunktDataStructure.n),
            .Fa = zeitPunktDataStructure.Fa,
            .Q = 0
        }
    End Function

    ''' <summary>
    ''' The first checked button, in the fixed order drive train, torque, gearbox, clears the other
    ''' two. If more than one is checked, the earlier one in this order stays checked.
    ''' </summary>
    Private Sub RadioButtonsZuruecksetzen()
        Select Case True
            Case RegelstreckeKalkulationRadRadioButton.IsChecked
                DrehmomentKalkulationRadRadioButton.IsChecked = False
                GetriebeKalkulationRadRadioButton.IsChecked = False

            Case DrehmomentKalkulationRadRadioButton.IsChecked
                GetriebeKalkulationRadRadioButton.IsChecked = False
                RegelstreckeKalkulationRadRadioButton.IsChecked = False

            Case GetriebeKalkulationRadRadioButton.IsChecked
                RegelstreckeKalkulationRadRadioButton.IsChecked = False
                DrehmomentKalkulationRadRadioButton.IsChecked = False

        End Select
    End Sub

    ''' <summary>
    ''' Lets Newtonsoft.Json follow the System.Text.Json attributes on the contract models. It
    ''' renames properties and adds type discriminators for polymorphic interfaces.
    ''' </summary>
    Private Class JsonPropertyNameContractResolver
        Inherits DefaultContractResolver

        ''' <summary>
        ''' Takes the default property and only changes its JSON name when a
        ''' JsonPropertyNameAttribute is present. All other settings from the base class are kept.
        ''' </summary>
        Protected Overrides Function CreateProperty(member As System.Reflection.MemberInfo, memberSerialization As MemberSerialization) As Newtonsoft.Json.Serialization.JsonProperty
            Dim jsonProperty = MyBase.CreateProperty(member, memberSerialization)

            ' Apply custom names from System.Text.Json.Serialization.JsonPropertyNameAttribute if present
            Dim memberAttribute = member.GetCustomAttribute(Of System.Text.Json.Serialization.JsonPropertyNameAttribute)()

            If memberAttribute IsNot Nothing Then
                jsonProperty.PropertyName = memberAttribute.Name
            End If

            Return jsonProperty
        End Function

        ''' <summary>
        ''' Adds the discriminator property that System.Text.Json writes for derived types.
        ''' Newtonsoft has no equivalent of its own.
        ''' </summary>
        Protected Overrides Function CreateObjectContract(objectType As Type) As JsonObjectContract
            Dim contract = MyBase.CreateObjectContract(objectType)

            ' Each interface is checked in the order GetInterfaces returns them. Only the first
            ' that yields a new discriminator property is used.
            Dim interfaces = objectType.GetInterfaces()

            For Each interfaceType In interfaces
                ' JsonPolymorphicAttribute zur Interface-Deklaration
                Dim jsonPolymorphicAttribute = interfaceType.GetCustomAttribute(Of JsonPolymorphicAttribute)

                If jsonPolymorphicAttribute IsNot Nothing Then
                    ' Ermittlung des Typdiskriminators
                    Dim typeDiscriminatorPropertyName As String = If(String.IsNullOrEmpty(jsonPolymorphicAttribute.TypeDiscriminatorPropertyName), "Type", jsonPolymorphicAttribute.TypeDiscriminatorPropertyName)

                    ' Überprüfung der Typ-Beziehung anhand des JsonDerivedTypeAttribute
                    Dim jsonDerivedTypeAttribute As JsonDerivedTypeAttribute = interfaceType.GetCustomAttributes(Of JsonDerivedTypeAttribute)().FirstOrDefault(Function(x) x.DerivedType = objectType)

                    If jsonDerivedTypeAttribute IsNot Nothing Then
                        ' Sicherstellen, dass das Property noch nicht vorhanden ist
                        Dim existingProperty = contract.Properties.Any(Function(p) p.PropertyName = typeDiscriminatorPropertyName)

                        If Not existingProperty Then
                            ' Manuell eine Property hinzufügen
                            Dim typeProperty As New Newtonsoft.Json.Serialization.JsonProperty() With {
                                .PropertyName = typeDiscriminatorPropertyName,
                                .PropertyType = GetType(String),
                                .Readable = True,
                                .Writable = False,
                                .ValueProvider = New TypeDiscriminatorValueProvider(jsonDerivedTypeAttribute.TypeDiscriminator?.ToString())
                            }

                            ' Inserting at position 0 makes the discriminator the first property
                            ' written for the object.
                            contract.Properties.Insert(0, typeProperty)
                            Exit For
                        End If
                    End If
                End If
            Next

            Return contract
        End Function

    End Class

    ''' <summary>
    ''' Supplies a fixed discriminator value, whatever the target object is. Writes are ignored.
    ''' </summary>
    Private Class TypeDiscriminatorValueProvider
        Implements IValueProvider

        ''' <summary>
        ''' Holds the ToString of the attribute's discriminator. It is Nothing when the attribute
        ''' gives none, and the property is then written as null.
        ''' </summary>
        Private ReadOnly _value As String

        Public Sub New(value As String)
            _value = value
        End Sub

        Public Function GetValue(target As Object) As Object Implements IValueProvider.GetValue
            Return _value
        End Function

        Public Sub SetValue(target As Object, value As Object) Implements IValueProvider.SetValue
        End Sub
    End Class

End Class
End Namespace
