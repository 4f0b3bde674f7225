' Manages the pinion-and-rack load application on top of the generic application manager base,
' fixing the motion type to linear. GetNORROVIOApplicationDefaults registers two additional data
' entries, "m" with a mass unit and "Fp" with a force unit. SetZusatzdaten copies the entity's m
' and Fp values into those entries, either on a single segment or on the four sections of a
' movement. The remaining overrides supply the load image and the control types the UI builds for
' this application.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange
Imports NORROVIO.Load
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf.ZeitIntervall

Namespace UI.Last.Controls.RitzelZahnstange
    Public Class RitzelZahnstangeEntity
        Inherits NORROVIO.UI.Manager.Applikation.ApplikationsManagerBase(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange, NORROVIORitzelZahnstange)

        ''' <summary>
        ''' Shared by GetBewegungsTyp and the defaults, so both always report the same linear motion
        ''' type.
        ''' </summary>
        Const BewegungsTyp As DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp = DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear

        ''' <summary>
        ''' Fixed value; it matches the Applikation set in the defaults below.
        ''' </summary>
        Overloads Overrides ReadOnly Property Applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation
            Get
                Return DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange
            End Get
        End Property

        ''' <summary>
        ''' When neuEinseg is Nothing, the values go to neuBewegung, so the caller must then pass a
        ''' non-null movement.
        ''' </summary>
        Public Overrides Sub SetZusatzdaten(driveControlEntity As DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange, neuEinseg As Zeitverlauf.EinzelSegment, pause As Boolean, neuBewegung As Zeitverlauf.Bewegung)
            If Not neuEinseg Is Nothing Then
                ' In a pause segment m is still copied, but Fp is forced to 0.
                If pause = False Then
                    neuEinseg.App_RitzelZahnstange_Zusatzdata(RitzelZahnstangeZDType.em).SetConstValues = driveControlEntity.m
                    neuEinseg.App_RitzelZahnstange_Zusatzdata(RitzelZahnstangeZDType.eFp).SetConstValues = driveControlEntity.Fp
                Else
                    neuEinseg.App_RitzelZahnstange_Zusatzdata(RitzelZahnstangeZDType.em).SetConstValues = driveControlEntity.m
                    neuEinseg.App_RitzelZahnstange_Zusatzdata(RitzelZahnstangeZDType.eFp).SetConstValues = 0
                End If
            Else
                ' For sections 1 to 3, both values are copied unchanged. For section 4, Fp is
                ' written first and then overwritten with 0 in the same pass, so that section
                ' always ends with Fp = 0.
                For MwNummer As Integer = 1 To 4
                    neuBewegung.App_RitzelZahnstange_Zusatzdata(RitzelZahnstangeZDType.em, MwNummer).SetConstValues = driveControlEntity.m
                    neuBewegung.App_RitzelZahnstange_Zusatzdata(RitzelZahnstangeZDType.eFp, MwNummer).SetConstValues = driveControlEntity.Fp
                    If MwNummer = 4 Then
                        neuBewegung.App_RitzelZahnstange_Zusatzdata(RitzelZahnstangeZDType.eFp, MwNummer).SetConstValues = 0
                    End If
                Next
            End If
        End Sub

        Protected Overrides Function GetBewegungsTyp() As DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
            Return BewegungsTyp
        End Function

        Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults
            Dim result As New NORROVIOApplicationDefaults
            With result
                .Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange
                .Name = "Ritzel Zahnstange"
                .KurzerName = "RZS"
                .NameSprachcode = "norrovio_mnuRitzelZahnstangen"
                .Icon = "IconRitzelZahnstange"
                .Bewegungstyp = BewegungsTyp
                ' Zdd is reused for the second entry. The entries are added in the order m, then
                ' Fp.
                Dim Zdd As New DatenDefaults("m", "m", Einheiten.Maß.Masse, "norrovio_TTLastmasse", My.Resources.Res_ScreenTips.RitzelZahnstange_Gesamtmasse)
                .ZusatzDatenDefaults.Add(Zdd)
                Zdd = New DatenDefaults("Fp", "F<sub>P</sub>", Einheiten.Maß.Kraft, "norrovio_RZS_Fp", My.Resources.Res_ScreenTips.RitzelZahnstange_Prozesskraft)
                ' Set only on the Fp entry; the m entry keeps the DatenDefaults default for this
                ' flag.
                Zdd.MinusByMirror = True
                .ZusatzDatenDefaults.Add(Zdd)
                .LastDynamikSeite = NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite
            End With
            Return result
        End Function

        ''' <summary>
        ''' The trace flag is not used; the same resource image is returned in every case.
        ''' </summary>
        Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
            Return My.Resources.Res_Regelstrecke.Last_RitzelZahnstange
        End Function

        ''' <summary>
        ''' Yields the pinion selection control for every lastfall.
        ''' </summary>
        Protected Overrides Iterator Function GetApplikationsAbhaengigeZubehoerControlTypen(lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of Type)
            Yield GetType(UI.Ritzel.RitzelAuswahl)
        End Function

        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of Type)
            Yield GetType(Applikationsdaten)
            ' Applikationsdaten and Lastausgleich are always yielded in that order. The Last
            ' control is inserted between them only when IstLastfall123 accepts the lastfall.
            If IstLastfall123(lastfall) Then Yield GetType(Last)
            Yield GetType(Lastausgleich)
        End Function

    End Class

End Namespace
