' Adapts the generic application manager base to the traction-drive application. It names the
' application, fixes the motion type to rotation and supplies defaults for the four auxiliary
' quantities m, Fp, Fz and alpha. SetZusatzdaten takes the values entered in the Fahrantrieb
' client entity and writes them as constants into either a single segment or every interval of a
' motion, zeroing process-related forces where a pause applies. The remaining overrides give the
' base class the load image and the control types to show, and the Last control depends on the
' load case.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Rad

Namespace UI.Last.Controls.Fahrantrieb

    ''' <summary>
    ''' The two type arguments bind the base class to the Fahrantrieb client entity and the matching
    ''' load-profiler type.
    ''' </summary>
    Public Class FahrantriebEntity
        Inherits NORROVIO.UI.Manager.Applikation.ApplikationsManagerBase(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb,
                                                                       NORROVIO.Load.LastProfiler.NORROVIOFahrantrieb)

        ''' <summary>
        ''' Single source for the motion type returned by GetBewegungsTyp; the defaults object below
        ''' is also set to Rotation.
        ''' </summary>
        Const BewegungsTyp As BewegungsTyp = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Rotation

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same value as the Applikation written into the defaults built in
        ''' GetNORROVIOApplicationDefaults.
        ''' </summary>
        Public Overrides ReadOnly Property Applikation As Applikation
            Get
                Return DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Fahrantrieb
            End Get
        End Property
        ''' <summary>
        ''' setzt Daten der Clientklasse <see cref="Regelstrecke.Last.Fahrantrieb.Fahrantrieb"/> eines Einzelsegmentes oder einer
        ''' einer Bewegung in die Zusatzdaten der Regelstrecke die in die Berechnungen eingehen
        ''' </summary>
        ''' <param name="driveControlEntity">Daten aus der <see cref="Regelstrecke.Last.Fahrantrieb.Fahrantrieb"/> Clientklasse 
        ''' die in die Berechnung des Antriebs eingehen 
        ''' </param>
        ''' <param name="pause">wenn wahr, dann ist das eingestellte Einzelsegment eine Pause, es müssen nur Daten für eine Bewegung gesetzt werden</param>
        Public Overrides Sub SetZusatzdaten(driveControlEntity As NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb,
                                            neuEinseg As Load.Zeitverlauf.EinzelSegment,
                                            pause As Boolean,
                                            neuBewegung As Load.Zeitverlauf.Bewegung)

            ' Only one target is filled. When neuEinseg is given, only the segment is written and
            ' neuBewegung is ignored; otherwise the motion branch runs, so the caller supplies
            ' neuBewegung in that case.
            With driveControlEntity

                If neuEinseg IsNot Nothing Then
                    ' Einzelsegment, wenn keine Einzelsegment, dann wird ein neues Einzelsegment zugefügt
                    If pause = False Then
                        ' A moving segment takes all four client values unchanged, for example m =
                        ' 1200 and Fp = 50 are stored as the constant values of that segment.
                        neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.em).SetConstValues = .m
                        neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFp).SetConstValues = .Fp
                        neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFz).SetConstValues = .Fz
                        neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.alpha).SetConstValues = .alpha

                        ' Leaves here so the pause assignments below do not overwrite Fp, Fz and
                        ' alpha with 0.
                        Exit Sub
                    End If
                    '######### erst einmal nur für den Fahrantrieb
                    ' Pause: keine Prozesskraft 
                    neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.em).SetConstValues = .m
                    ' During a pause only the mass keeps its client value; Fp, Fz and alpha are
                    ' set to 0.
                    neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFp).SetConstValues = 0
                    neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFz).SetConstValues = 0
                    neuEinseg.App_Fahrantrieb_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.alpha).SetConstValues = 0

                Else
                    '' Bewegung
                    '' die Alte Bewegung ist schon herauskopiert und jetzt wird eine neue Bewegung ohne Zusatzdaten eingefugt
                    For i As Integer = 1 To NORROVIO.Load.Zeitverlauf.Bewegung.AnzahlIntervalle
                        ' Every interval from 1 to AnzahlIntervalle first receives the same four
                        ' client values as constants.
                        neuBewegung.App_Fahrantrieb_Zusatzdata(NORROVIO.Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.em, i).SetConstValues = .m
                        neuBewegung.App_Fahrantrieb_Zusatzdata(NORROVIO.Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFp, i).SetConstValues = .Fp
                        neuBewegung.App_Fahrantrieb_Zusatzdata(NORROVIO.Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFz, i).SetConstValues = .Fz
                        neuBewegung.App_Fahrantrieb_Zusatzdata(NORROVIO.Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.alpha, i).SetConstValues = .alpha
                        ' The fourth interval is then treated as the pause of the motion: Fp and
                        ' Fz are overwritten with 0, while m and alpha keep the client values.
                        If i = 4 Then
                            '##### erst einmal nur für fahrantrieb
                            '' Pause: keine Prozesskraft 
                            neuBewegung.App_Fahrantrieb_Zusatzdata(NORROVIO.Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFp, i).SetConstValues = 0
                            neuBewegung.App_Fahrantrieb_Zusatzdata(NORROVIO.Load.Zeitverlauf.ZeitIntervall.FahrantriebZDType.eFz, i).SetConstValues = 0
                        End If
                    Next

                End If

            End With

        End Sub

        Protected Overrides Function GetBewegungsTyp() As BewegungsTyp
            Return BewegungsTyp
        End Function

        Protected Overrides Function GetNORROVIOApplicationDefaults() As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApplicationDefaults

            ' Application identity for the base class: display name, short name, menu language
            ' code, icon resource key and motion type.
            Dim dd As New DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApplicationDefaults With {
                .Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Fahrantrieb,
                .Name = "Fahrantrieb",
                .KurzerName = "FAntrieb",
                .NameSprachcode = "norrovio_mnuFahrantrieb",
                .Icon = "IconFahrantrieb",
                .Bewegungstyp = BewegungsTyp.Rotation
            }

            ' Each DatenDefaults describes one auxiliary quantity by key, display label, unit
            ' kind, language code and, where given, a screen tip; the order of the Add calls is
            ' the order in ZusatzDatenDefaults.
            Dim sd As New DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("m",
                                                      "m",
                                                      Maß.Masse,
                                                      "norrovio_TTLastmasse",
                                                      My.Resources.Res_ScreenTips.Fahrantrieb_Masse)
            ' The mass is flagged to be provided to the centripetal-force calculator, whose button
            ' is shown on the Fz entry.
            sd.ZentripetalkraftRechnerDatenBereitstellen = True

            dd.ZusatzDatenDefaults.Add(sd)

            sd = New DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("Fp",
                                                  "F<sub>P</sub>",
                                                  Maß.Kraft,
                                                  "norrovio_RZS_Fp",
                                                  My.Resources.Res_ScreenTips.Fahrantrieb_Prozesskraft)
            ' Fp, Fz and Alpha set MinusByMirror; the mass does not.
            sd.MinusByMirror = True

            dd.ZusatzDatenDefaults.Add(sd)

            ' Fz is created without a screen-tip argument, unlike the other three quantities.
            sd = New DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("Fz",
                                                  "F<sub>Z</sub>",
                                                  Maß.Kraft,
                                                  "norrovio_RZS_Fz") With {
                                                  .MinusByMirror = True,
                                                  .ZentripetalkraftRechnerButtonAnzeigen = True}
            dd.ZusatzDatenDefaults.Add(sd)

            ' The angle additionally shows the slope calculator button.
            sd = New DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("Alpha",
                                                  "α",
                                                  Maß.Winkel,
                                                  "norrovio_Walpha",
                                                  My.Resources.Res_ScreenTips.Fahrantrieb_Neigung) With {
                                                      .SteigungsRechnerButtonAnzeigen = True,
                                                      .MinusByMirror = True
                                                  }
            dd.ZusatzDatenDefaults.Add(sd)

            Return dd

        End Function

        ''' <summary>
        ''' The image does not depend on motorTraceModusAktiv; both modes get the same resource.
        ''' </summary>
        Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
            Return My.Resources.Res_Regelstrecke.Last_Fahrantrieb
        End Function

        Protected Overrides Iterator Function GetApplikationsAbhaengigeZubehoerControlTypen(lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of Type)

            ' Only the wheel selection is offered as an accessory control, whatever the load case.
            Yield GetType(RadAuswahl)
        End Function

        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of Type)
            Yield GetType(Applikationsdaten)

            ' Applikationsdaten and Lastausgleich are always yielded; the Last control sits
            ' between them only when IstLastfall123 accepts the load case.
            If IstLastfall123(lastfall) Then Yield GetType(Last)
            Yield GetType(Lastausgleich)
        End Function
    End Class

End Namespace
