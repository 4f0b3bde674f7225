' Provides the general rotational load application for the application manager base. It supplies
' its defaults with four additional data entries, copies the load's J2, Tp, Fa and Fr values into
' a time-profile segment or movement, picks the picture that represents it and lists the load
' control types it shows. The movement type is fixed to rotation throughout.
Imports NORROVIO.UI.Manager
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.Load.Zeitverlauf.ZeitIntervall
Imports Einstellungen = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports Einheiten = NORROVIO.DriveControl.Einheiten


Namespace UI.Last.Controls.AllgemeinerLastfall
Public Class AllgemeinerLastfallEntity
    Inherits ApplikationsManagerBase(Of DriveControl.Regelstrecke.Last.AllgemeineLast.AllgemeineLast, Load.LastProfiler.NORROVIOAllgemeineLast)

    ''' <summary>
    ''' Fixed movement type for this application; GetBewegungsTyp and the defaults use the same
    ''' Rotation value.
    ''' </summary>
    Private Const BewegungsTyp As BewegungsTyp = DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Rotation

    Public Overrides ReadOnly Property Applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation
        Get
            Return DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein
        End Get
    End Property

    Public Overrides Sub SetZusatzdaten(last As DriveControl.Regelstrecke.Last.AllgemeineLast.AllgemeineLast,
                                        neuEinseg As Zeitverlauf.EinzelSegment,
                                        pause As Boolean,
                                        neuBewegung As Zeitverlauf.Bewegung)

        ' With a single segment given, a pause keeps J2 from the load but writes 0 for Tp, Fa and
        ' Fr; otherwise all four come from the load.
        If neuEinseg IsNot Nothing Then
            If Not pause Then
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eJ2).SetConstValues = last.J2
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eTp).SetConstValues = last.Tp
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eFa).SetConstValues = last.Fa
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eFr).SetConstValues = last.Fr
            Else
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eJ2).SetConstValues = last.J2
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eTp).SetConstValues = 0
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eFa).SetConstValues = 0
                neuEinseg.App_Allglast_Zusatzdata(AllgLastZDType.eFr).SetConstValues = 0
            End If
        Else
            ' Without a segment, neuBewegung must not be Nothing; indices 1 to 4 each get all four
            ' load values, and index 4 then has Tp, Fr and Fa reset to 0, leaving only J2 there.
            For i As Integer = 1 To 4
                neuBewegung.App_Allglast_Zusatzdata(AllgLastZDType.eJ2, i).SetConstValues = last.J2
                neuBewegung.App_Allglast_Zusatzdata(AllgLastZDType.eTp, i).SetConstValues = last.Tp
                neuBewegung.App_Allglast_Zusatzdata(AllgLastZDType.eFr, i).SetConstValues = last.Fr
                neuBewegung.App_Allglast_Zusatzdata(AllgLastZDType.eFa, i).SetConstValues = last.Fa
                If i = 4 Then
                    neuBewegung.App_Allglast_Zusatzdata(AllgLastZDType.eTp, i).SetConstValues = 0
                    neuBewegung.App_Allglast_Zusatzdata(AllgLastZDType.eFr, i).SetConstValues = 0
                    neuBewegung.App_Allglast_Zusatzdata(AllgLastZDType.eFa, i).SetConstValues = 0
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Builds the defaults: the application identity, names, language code and icon, then four
    ''' additional data entries in the order J, T, Fa, Fr, and finally the load dynamics side.
    ''' </summary>
    Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults
        Dim returnVal As New NORROVIOApplicationDefaults() With {.Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein,
                                                            .Name = "Allgemeine Last",
                                                            .KurzerName = "AllgLast",
                                                            .NameSprachcode = "norrovio_tstcmdAllgLast",
                                                            .Icon = "IconAllgLast",
                                                            .Bewegungstyp = BewegungsTyp.Rotation}

        Dim zusatzDatenDefaults As DatenDefaults = New DatenDefaults("J", "J", Einheiten.Maß.Trägheit, "norrovio_lblMassentraegheit", My.Resources.Res_ScreenTips.AllgemeinerLastfall_Massentraegheitsmoment)
        returnVal.ZusatzDatenDefaults.Add(zusatzDatenDefaults)

        zusatzDatenDefaults = New DatenDefaults("T", "T", Einheiten.Maß.Drehmoment, "norrovio_Prozessmoment", My.Resources.Res_ScreenTips.AllgemeinerLastfall_Prozessmoment)
        ' T, Fa and Fr set MinusByMirror, while J keeps the default of DatenDefaults.
        zusatzDatenDefaults.MinusByMirror = True
        returnVal.ZusatzDatenDefaults.Add(zusatzDatenDefaults)

        zusatzDatenDefaults = New DatenDefaults("Fa", "F<sub>A</sub>", Einheiten.Maß.Kraft, "norrovio_Axialkraft", My.Resources.Res_ScreenTips.AllgemeinerLastfall_Axialkraft)
        zusatzDatenDefaults.MinusByMirror = True
        returnVal.ZusatzDatenDefaults.Add(zusatzDatenDefaults)

        zusatzDatenDefaults = New DatenDefaults("Fr", "F<sub>R</sub>", Einheiten.Maß.Kraft, "norrovio_Radialkraft", My.Resources.Res_ScreenTips.AllgemeinerLastfall_Radialkraft)
        zusatzDatenDefaults.MinusByMirror = True
        returnVal.ZusatzDatenDefaults.Add(zusatzDatenDefaults)

        ' Load dynamics are tied to the eAbtrieb_Seite side for this application.
        returnVal.LastDynamikSeite = DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite

        Return returnVal
    End Function

    Protected Overrides Function GetBewegungsTyp() As BewegungsTyp
        Return BewegungsTyp.Rotation
    End Function

    ''' <summary>
    ''' Returns the motor trace import picture while motor trace mode is active, otherwise the
    ''' general load picture.
    ''' </summary>
    Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As System.Drawing.Image
        If motorTraceModusAktiv Then
            Return My.Resources.Res_Regelstrecke.Last_MotorTraceImport
        Else
            Return My.Resources.Res_Regelstrecke.Last_AllgemeineLast
        End If
    End Function

    ''' <summary>
    ''' Yields the Applikationsdaten control type for every load case and then the Last control type
    ''' only when IstLastfall123 accepts the case, so callers get one or two types in that order.
    ''' </summary>
    Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of System.Type)
        Yield GetType(Applikationsdaten)

        If IstLastfall123(lastfall) Then
            Yield GetType(Last)
        End If
    End Function
End Class
End Namespace
