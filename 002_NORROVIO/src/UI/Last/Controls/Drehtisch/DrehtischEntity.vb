' Supplies the Drehtisch application's settings to ApplikationsManagerBase: its Applikation value,
' rotational motion type, image, default additional-data fields and the load control types to
' show. SetZusatzdaten copies J2, Tp, Mexz and Y2 from the Drehtisch drive entity into one
' EinzelSegment, or into four slots of a Bewegung when no segment is given. In both cases a pause
' zeroes the process-torque value Tp. The four DatenDefaults built in
' GetNORROVIOApplicationDefaults line up with those four DrehtischZDType slots.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Load
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Load.Zeitverlauf.ZeitIntervall
Imports NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch

Namespace UI.Last.Controls.Drehtisch
    Public Class DrehtischEntity
        Inherits ApplikationsManagerBase(Of DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch, NORROVIODrehtisch)

        ''' <summary>
        ''' Used as the Bewegungstyp of the defaults object, and has the same value that
        ''' GetBewegungsTyp returns.
        ''' </summary>
        Private Const BewegungsTyp As BewegungsTyp = BewegungsTyp.Rotation

        Public Overrides ReadOnly Property Applikation As Applikation
            Get
                Return Applikation.Drehtisch
            End Get
        End Property

        Public Overrides Sub SetZusatzdaten(driveControlEntity As DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch, neuEinseg As EinzelSegment, pause As Boolean, neuBewegung As Bewegung)

            ' A given segment takes precedence, and neuBewegung is then ignored. Otherwise
            ' neuBewegung must be set, because the loop below dereferences it.
            If neuEinseg IsNot Nothing Then

                ' Only the eTp slot differs between the two branches. J2, Mexz and Y2 are copied
                ' whether or not this is a pause.
                If Not pause Then

                    ''' Schreibe ZusatzDaten um
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.eJ2).SetConstValues = driveControlEntity.J2
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.eTp).SetConstValues = driveControlEntity.Tp ' P2 
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.emExz).SetConstValues = driveControlEntity.Mexz
                    ' The eR slot is filled from the entity's Y2 value.
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.eR).SetConstValues = driveControlEntity.Y2

                Else

                    ''' Schreibe ZusatzDaten um
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.eJ2).SetConstValues = driveControlEntity.J2
                    ' During a pause the process torque is forced to 0.
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.eTp).SetConstValues = 0 ' P2 
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.emExz).SetConstValues = driveControlEntity.Mexz
                    neuEinseg.App_Drehtisch_Zusatzdata(DrehtischZDType.eR).SetConstValues = driveControlEntity.Y2

                End If

            Else '' alle bewegungen 
                ' All four slots are first written with the entity values. Slot 4 then has eTp,
                ' emExz and eR overwritten with 0, while J2 keeps the entity's value. Example:
                ' with Tp = 5, slots 1 to 3 get 5 and slot 4 ends with 0.
                For i = 1 To 4

                    ''' Schreibe ZusatzDaten um
                    neuBewegung.App_Drehtisch_Zusatzdata(DrehtischZDType.eJ2, i).SetConstValues = driveControlEntity.J2
                    neuBewegung.App_Drehtisch_Zusatzdata(DrehtischZDType.eTp, i).SetConstValues = driveControlEntity.Tp ' P2 
                    neuBewegung.App_Drehtisch_Zusatzdata(DrehtischZDType.emExz, i).SetConstValues = driveControlEntity.Mexz
                    neuBewegung.App_Drehtisch_Zusatzdata(DrehtischZDType.eR, i).SetConstValues = driveControlEntity.Y2

                    If i = 4 Then
                        neuBewegung.App_Drehtisch_Zusatzdata(DrehtischZDType.eTp, i).SetConstValues = 0 'because Pause
                        neuBewegung.App_Drehtisch_Zusatzdata(DrehtischZDType.emExz, i).SetConstValues = 0
                        neuBewegung.App_Drehtisch_Zusatzdata(DrehtischZDType.eR, i).SetConstValues = 0
                    End If
                Next
            End If


        End Sub

        Protected Overrides Function GetBewegungsTyp() As BewegungsTyp
            Return BewegungsTyp.Rotation
        End Function

        Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults

            ' The object is filled step by step: four additional-data defaults follow, then
            ' LastDynamikSeite is set.
            Dim NORROVIOApplicationDefaults As New NORROVIOApplicationDefaults With {.Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Drehtisch, .Name = "Drehtisch", .KurzerName = "Drehtisch", .NameSprachcode = "norrovio_mnuDrehtisch",
                                                                           .Icon = "IconDrehtisch", .Bewegungstyp = BewegungsTyp}

            ' The entries are added in the order J, m, R, Tp. Only the first three set
            ' MtrModeWithA.
            Dim ZDD As New DatenDefaults("J", "J", Maß.Trägheit, "norrovio_lblMassentraegheit", My.Resources.Res_ScreenTips.Drehtisch_Massentraegheit_Gesamtsystem) With {.MtrModeWithA = True}
            NORROVIOApplicationDefaults.ZusatzDatenDefaults.Add(ZDD)

            ZDD = New DatenDefaults("m", "m", Maß.Masse, "Maß_Masse", My.Resources.Res_ScreenTips.Drehtisch_Gesamtmasse) With {.MtrModeWithA = True}
            NORROVIOApplicationDefaults.ZusatzDatenDefaults.Add(ZDD)

            ZDD = New DatenDefaults("R", "R<sub>er</sub>", Maß.Länge, "norrovio_Ersatzradius", My.Resources.Res_ScreenTips.Drehtisch_Ersatzradius) With {.MtrModeWithA = True}
            NORROVIOApplicationDefaults.ZusatzDatenDefaults.Add(ZDD)

            ' Process torque sets MinusByMirror instead of MtrModeWithA.
            ZDD = New DatenDefaults("Tp", "T<sub>P</sub>", Maß.Drehmoment, "norrovio_Prozessmoment", My.Resources.Res_ScreenTips.Drehtisch_Prozessmoment) With {.MinusByMirror = True}
            NORROVIOApplicationDefaults.ZusatzDatenDefaults.Add(ZDD)

            ' Places the load dynamics on the eAbtrieb_Seite side.
            NORROVIOApplicationDefaults.LastDynamikSeite = eLastDynamikSeiten.eAbtrieb_Seite

            Return NORROVIOApplicationDefaults
        End Function

        ''' <summary>
        ''' motorTraceModusAktiv is not used, so the same image is returned in both modes.
        ''' </summary>
        Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
            Return My.Resources.Res_Regelstrecke.Last_Drehtisch
        End Function

        ''' <summary>
        ''' The sequence is lazy. Applikationsdaten is always yielded first, and the Last control is
        ''' added only when IstLastfall123 accepts the load case.
        ''' </summary>
        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As Lastfall) As IEnumerable(Of Type)
            Yield GetType(Applikationsdaten)

            If IstLastfall123(lastfall) Then
                Yield GetType(Last)
            End If
        End Function
    End Class
End Namespace
