' Sets up the Förderband application for the ApplikationsManagerBase: its application identity,
' linear motion type, the defaults for its two extra data values (m and Fp), its image and which
' load controls it shows. SetZusatzdaten copies the entity's m and Fp into either a single new
' segment or the four segments of a multi-segment motion. Fp is written as 0 during a pause and in
' the fourth segment.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Foerderband
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Load.LastProfiler

Namespace UI.Last.Controls.Förderband
Public Class FoerderbandEntity
    Inherits ApplikationsManagerBase(Of Foerderband, NORROVIOFoerderband)

    Const BewegungsTyp As BewegungsTyp = BewegungsTyp.Linear
    ''' <summary>
    ''' die Applikation
    ''' </summary>
    Public Overrides ReadOnly Property Applikation As Applikation
        Get
            Return Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Förderband
        End Get
    End Property

    ''' <summary>
    ''' neuEinseg takes precedence. Only when it is Nothing is neuBewegung used, so neuBewegung must
    ''' then be set.
    ''' </summary>
    Public Overrides Sub SetZusatzdaten(driveControlEntity As Foerderband, neuEinseg As EinzelSegment, pause As Boolean, neuBewegung As Bewegung)
        If neuEinseg IsNot Nothing Then 'Einsegmentbewegung
            If Not pause Then
                neuEinseg.App_Foerderband_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FoerderbandZDType.em).SetConstValues = driveControlEntity.m
                neuEinseg.App_Foerderband_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FoerderbandZDType.eFp).SetConstValues = driveControlEntity.Fp
            Else
                neuEinseg.App_Foerderband_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FoerderbandZDType.em).SetConstValues = driveControlEntity.m
                neuEinseg.App_Foerderband_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FoerderbandZDType.eFp).SetConstValues = 0
            End If
        Else 'Mehrsegmentbewegung

            ' Every segment gets the same m and Fp, then segment 4 has Fp overwritten with 0. For
            ' example, m=50 and Fp=200 give Fp values of 200, 200, 200 and 0.
            For segmentIndex = 1 To 4
                neuBewegung.App_Foerderband_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FoerderbandZDType.em, segmentIndex).SetConstValues = driveControlEntity.m
                neuBewegung.App_Foerderband_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FoerderbandZDType.eFp, segmentIndex).SetConstValues = driveControlEntity.Fp
                If segmentIndex = 4 Then
                    neuBewegung.App_Foerderband_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FoerderbandZDType.eFp, segmentIndex).SetConstValues = 0
                End If
            Next
        End If
    End Sub

    Protected Overrides Function GetBewegungsTyp() As BewegungsTyp
        ' Returns the same Linear value used by the class constant and by the defaults below.
        Return BewegungsTyp.Linear
    End Function


    Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults
        Dim r As New NORROVIOApplicationDefaults With {
            .Applikation = Applikation,
            .Name = "Foerderband",
            .KurzerName = "Fband",
            .NameSprachcode = "norrovio_mnuFoerderband",
            .Icon = "IconFoerderband",
            .Bewegungstyp = BewegungsTyp.Linear}

        ' The mass entry is added first and the process force second.
        Dim dataDefaults As New DatenDefaults("m", "m", Maß.Masse, "norrovio_TTLastmasse", My.Resources.Res_ScreenTips.Förderband_Masse_der_Last)
        r.ZusatzDatenDefaults.Add(dataDefaults)

        dataDefaults = New DatenDefaults("Fp", "F<sub>P</sub>", Maß.Kraft, "norrovio_RZS_Fp", My.Resources.Res_ScreenTips.Förderband_Zusaetzliche_Prozesskraft)
        ' MinusByMirror is set only for Fp, not for m.
        dataDefaults.MinusByMirror = True
        r.ZusatzDatenDefaults.Add(dataDefaults)

        r.LastDynamikSeite = NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite
        Return r
    End Function

    Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Drawing.Image
        ' motorTraceModusAktiv is ignored, so the same image is returned in both modes.
        Return My.Resources.Res_Regelstrecke.Last_Förderband
    End Function

    Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As Lastfall) As IEnumerable(Of Type)
        ' Applikationsdaten and Lastausgleich are always yielded, while Last is yielded only for
        ' IstLastfall123 cases. The sequence therefore holds two or three types in this order.
        Yield GetType(Applikationsdaten)
        If IstLastfall123(lastfall) Then Yield GetType(Last)
        Yield GetType(Lastausgleich)
    End Function


End Class
End Namespace
