' Describes the Riemen load application to the manager base class: its application value, image,
' linear motion type, default settings and the controls shown for each load case. SetZusatzdaten
' writes the drive entity's JL and Tp values into either a single time segment or a four-index
' movement, and sets Tp to zero during pauses and at index 4. GetNORROVIOApplicationDefaults
' declares the same JL and Tp fields as extra data, so the two methods have to stay in step.
Namespace UI.Last.Controls.Riemen

    Public Class RiemenEntity
        Inherits NORROVIO.UI.Manager.Applikation.ApplikationsManagerBase(Of NORROVIO.DriveControl.Regelstrecke.Last.Riemen.Riemen, NORROVIO.Load.LastProfiler.NORROVIORiemen)

        Private Const BewegungsTyp As DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp = DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear

        Public Overrides ReadOnly Property Applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation
            Get
                Return NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Riemen
            End Get
        End Property

        Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
            Return My.Resources.Res_Regelstrecke.Last_Riemen
        End Function

        ''' <summary>
        ''' The branch depends on whether neuEinseg is Nothing. If it is Nothing, neuBewegung must
        ''' be supplied, or the loop below fails on a null reference. The pause flag only matters
        ''' for the single-segment case.
        ''' </summary>
        Public Overrides Sub SetZusatzdaten(DriveControlEntity As NORROVIO.DriveControl.Regelstrecke.Last.Riemen.Riemen, neuEinseg As Load.Zeitverlauf.EinzelSegment, pause As Boolean, neuBewegung As Load.Zeitverlauf.Bewegung)
            If neuEinseg IsNot Nothing Then
                If Not pause Then
                    neuEinseg.App_Riemen_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.RiemenZDType.eJL).SetConstValues = DriveControlEntity.JL
                    neuEinseg.App_Riemen_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.RiemenZDType.eTp).SetConstValues = DriveControlEntity.Tp
                Else
                    neuEinseg.App_Riemen_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.RiemenZDType.eJL).SetConstValues = DriveControlEntity.JL
                    neuEinseg.App_Riemen_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.RiemenZDType.eTp).SetConstValues = 0.0
                End If
            Else
                ' Indices 1 to 4 all receive JL and Tp. At index 4 the Tp value is then
                ' overwritten with 0.0. For example, with Tp = 5 the four Tp entries become 5, 5,
                ' 5 and 0, while JL is the same at every index.
                For i As Integer = 1 To 4
                    neuBewegung.App_Riemen_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.RiemenZDType.eJL, i).SetConstValues = DriveControlEntity.JL
                    neuBewegung.App_Riemen_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.RiemenZDType.eTp, i).SetConstValues = DriveControlEntity.Tp
                    If i = 4 Then neuBewegung.App_Riemen_Zusatzdata(Load.Zeitverlauf.ZeitIntervall.RiemenZDType.eTp, i).SetConstValues = 0.0
                Next
            End If
        End Sub

        ''' <summary>
        ''' Returns Linear, which matches the Bewegungstyp put into the defaults below. A change
        ''' here should be made there as well.
        ''' </summary>
        Protected Overrides Function GetBewegungsTyp() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
            Return NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear
        End Function

        Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApplicationDefaults
            Dim defaults As New NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApplicationDefaults With {
                .Applikation = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Riemen,
                .Name = "Riemen",
                .KurzerName = "Riemen",
                .NameSprachcode = "norrovio_mnuRiemen",
                .Icon = "IconRiemen",
                .Bewegungstyp = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear
            }

            'Default-Zusatzdaten hinzufügen
            Dim dat As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults

            ' Arguments are the key "JL" (the same name SetZusatzdaten reads from the entity), a
            ' label with subscript markup, an inertia unit, a language code and a screen tip
            ' resource.
            dat = New DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("JL",
                                                                                "J<sub>L</sub>",
                                                                                DriveControl.Einheiten.Maß.Trägheit,
                                                                                "norrovio_lblMTLast",
                                                                                My.Resources.Res_ScreenTips.Riemen_Massentraegheit_Last)
            dat.MtrModeWithA = True
            defaults.ZusatzDatenDefaults.Add(dat)

            ' Defines the Tp entry with a torque unit. MinusByMirror is enabled only for this
            ' entry, not for JL.
            dat = New DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("Tp",
                                                                                "T<sub>P</sub>",
                                                                                DriveControl.Einheiten.Maß.Drehmoment,
                                                                                "norrovio_Prozessmoment",
                                                                                My.Resources.Res_ScreenTips.Riemen_TP)
            dat.MinusByMirror = True
            defaults.ZusatzDatenDefaults.Add(dat)

            ' Marks eAbtrieb_Seite as the dynamic side for this application's defaults.
            defaults.LastDynamikSeite = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite

            Return defaults
        End Function

        ''' <summary>
        ''' The Applikationsdaten control type is always yielded. Last is added only when
        ''' IstLastfall123 accepts the load case, so callers get either one type or two, in that
        ''' order.
        ''' </summary>
        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As System.Collections.Generic.IEnumerable(Of Type)
            Yield GetType(Applikationsdaten)
            If IstLastfall123(lastfall) Then Yield GetType(Last)
        End Function

    End Class

End Namespace
