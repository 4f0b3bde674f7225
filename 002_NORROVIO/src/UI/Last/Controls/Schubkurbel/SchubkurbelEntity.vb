' Configures the Schubkurbel load application for the shared ApplikationsManagerBase. Default
' metadata declares two extra data values, m (mass) and Fs (force). SetZusatzdaten copies both
' from the drive-control entity into either a single segment or a four-entry movement. A change on
' the Bewegungsprofil control refreshes the load cases, and those load cases depend on the motion
' type read back from that same control.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Load.Zeitverlauf.ZeitIntervall

Namespace UI.Last.Controls.Schubkurbel
    Public Class SchubkurbelEntity

        Inherits Manager.Applikation.ApplikationsManagerBase(Of Global.NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel, NORROVIOSchubkurbel)

#Region "Initialisieren"

        ''' <summary>
        ''' Set to True only while LastfaelleAktualisieren runs for a Bewegungsprofil change. It is
        ''' saved and restored rather than reset to False, so a nested change keeps the value of the
        ''' outer one.
        ''' </summary>
        Private _changeIntern As Boolean

        Public Overrides ReadOnly Property Applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation
            Get
                Return Applikation.Schubkurbel
            End Get
        End Property

        ''' <summary>
        ''' A non-null neuEinseg takes priority and neuBewegung is ignored. When neuEinseg is
        ''' Nothing, neuBewegung must be set, because it is dereferenced without a check.
        ''' </summary>
        Public Overrides Sub SetZusatzdaten(driveControlEntity As Global.NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel, neuEinseg As Load.Zeitverlauf.EinzelSegment, pause As Boolean, neuBewegung As Load.Zeitverlauf.Bewegung)
            If neuEinseg IsNot Nothing Then
                If pause = False Then
                    neuEinseg.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.em).SetConstValues = driveControlEntity.m
                    neuEinseg.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.eFs).SetConstValues = driveControlEntity.Fs
                Else
                    neuEinseg.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.em).SetConstValues = driveControlEntity.m
                    neuEinseg.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.eFs).SetConstValues = driveControlEntity.Fs
                End If
            Else
                ' Entries 1 to 4 are written, for example with m = 5 and Fs = 200: entries 1 to 3
                ' end at 5 and 200, and entry 4 ends at 0 and 0.
                For i = 1 To 4
                    neuBewegung.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.em, i).SetConstValues = driveControlEntity.m
                    neuBewegung.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.eFs, i).SetConstValues = driveControlEntity.Fs
                    ' The fourth entry is first given the entity values and then overwritten, so
                    ' it always finishes at zero for both m and Fs.
                    If i = 4 Then
                        neuBewegung.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.em, i).SetConstValues = 0.0
                        neuBewegung.App_Schubkurbel_Zusatzdata(SchubkurbelZDType.eFs, i).SetConstValues = 0.0
                    End If
                Next
            End If
        End Sub


        Protected Overrides Function GetBewegungsTyp() As BewegungsTyp
            ' The motion type is taken from the Bewegungsprofil control, so it follows what that
            ' control currently holds.
            Return GetLastControl(Of Bewegungsprofil).Bewegung
        End Function

        Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
            Return My.Resources.Res_Regelstrecke.Last_Schubkurbel
        End Function

        ''' <summary>
        ''' Only a Bewegungsprofil change refreshes the load cases, because GetErlaubteLastfaelle
        ''' depends on the motion type. The base handler still runs afterwards for every sender.
        ''' </summary>
        Protected Overrides Sub LastControl_ValueChanged(sender As Object, e As LastControlValueChangedEventArgs)
            If TypeOf (sender) Is Bewegungsprofil Then
                Dim alterWert As Boolean = _changeIntern
                Try
                    _changeIntern = True
                    LastfaelleAktualisieren()
                Finally
                    _changeIntern = alterWert
                End Try
            End If
            MyBase.LastControl_ValueChanged(sender, e)
        End Sub

        Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults
            ' The default motion type is Rotation, and the Abtrieb side is marked with all load
            ' cases relevant.
            Dim ret = New NORROVIOApplicationDefaults() With {.Applikation = Applikation.Schubkurbel, .Name = "Schubkurbel", .KurzerName = "SKurbel", .NameSprachcode = "norrovio_mnuSchubkurbel", .Icon = "IconSchubkurbel", .Bewegungstyp = DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Rotation}
            Dim ZusatzDefault = New NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("m", "m", NORROVIO.DriveControl.Einheiten.Maß.Masse, "norrovio_TTLastmasse", My.Resources.Res_ScreenTips.Schubkurbel_Masse_der_Last_Schubkurbel)
            ret.ZusatzDatenDefaults.Add(ZusatzDefault)

            ZusatzDefault = New NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("Fs", "F<sub>S</sub>", NORROVIO.DriveControl.Einheiten.Maß.Kraft, "norrovio_SK_Fs", My.Resources.Res_ScreenTips.Schubkurbel_Schubkraft)
            ' Only Fs is marked MinusByMirror. The mass m is added without that setting.
            ZusatzDefault.MinusByMirror = True
            ret.ZusatzDatenDefaults.Add(ZusatzDefault)

            ret.RelevanteLastfälle(NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite) = NORROVIOApps.eRelLastFaelle.eAlle
            ret.LastDynamikSeite = NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite
            Return ret
        End Function

        ''' <summary>
        ''' Applikationsdaten, da Zusatzdaten zusammengesetzt werden
        ''' </summary>
        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As Lastfall) As IEnumerable(Of Type)
            ' Types are yielded in a fixed order. Last is inserted only when IstLastfall123 holds
            ' for the given load case.
            yield GetType(Applikationsdaten)
            yield GetType(Bewegungsprofil)
            If IstLastfall123(lastfall) Then
                Yield GetType(Last)
            End If
            yield GetType (Lastausgleich)
        End Function

        Public Overrides Iterator Function GetErlaubteLastfaelle() As IEnumerable(Of Lastfall)
            ' A linear motion restricts the choice to KonstDrehzahl alone. Any other motion type
            ' passes the base list through unchanged.
            If GetBewegungsTyp() = BewegungsTyp.Linear Then
                Yield Lastfall.KonstDrehzahl
                Return
            End If
            For Each erlaubterLastfall In MyBase.GetErlaubteLastfaelle()
                Yield erlaubterLastfall
            Next
        End Function

#End Region

    End Class
End Namespace
