' Supplies the spindle application's settings for a rotating load: its application kind, motion
' type, picture, default entry fields and the load controls it needs.
' GetNORROVIOApplicationDefaults declares two extra data fields, mass m and process force Fp, in
' that order. SetZusatzdaten writes the current m and Fp of the spindle entity as constant values,
' either into one segment or into the four intervals of a movement. Rotation is given both by the
' BewegungsTyp constant, used in the defaults, and by GetBewegungsTyp, which returns the same
' value directly.
Imports NORROVIO.UI.Last.LastEntityTypes
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Spindel
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf

Imports NORROVIO.Lib
Imports NORROVIO.My.Resources

Namespace UI.Last.Controls.Spindel
    Public Class SpindelEntity
        Inherits Manager.Applikation.ApplikationsManagerBase(Of Regelstrecke.Last.Spindel.Spindel, Load.LastProfiler.NORROVIOSpindel)

        ''' <summary>
        ''' Used only for the defaults' Bewegungstyp; GetBewegungsTyp returns the same enum value
        ''' without going through it, so changing one does not change the other.
        ''' </summary>
        Private Const BewegungsTyp As Regelstrecke.Last.Einstellungen.BewegungsTyp = Regelstrecke.Last.Einstellungen.BewegungsTyp.Rotation

        Public Overrides ReadOnly Property Applikation As Regelstrecke.Last.Einstellungen.Applikation
            Get
                Return Regelstrecke.Last.Einstellungen.Applikation.Spindel
            End Get
        End Property

        Public Overrides Sub SetZusatzdaten(driveControlEntity As Regelstrecke.Last.Spindel.Spindel, neuEinseg As EinzelSegment, pause As Boolean,
            neuBewegung As Bewegung)

            ' With a single segment, mass is always taken over, while Fp is only taken over
            ' outside a pause and is set to 0 during a pause.
            If Not neuEinseg Is Nothing Then
                If Not pause Then
                    neuEinseg.App_Spindel_Zusatzdata(ZeitIntervall.SpindelZDType.em).SetConstValues = driveControlEntity.m
                    neuEinseg.App_Spindel_Zusatzdata(ZeitIntervall.SpindelZDType.eFp).SetConstValues = driveControlEntity.Fp

                Else
                    neuEinseg.App_Spindel_Zusatzdata(ZeitIntervall.SpindelZDType.em).SetConstValues = driveControlEntity.m
                    neuEinseg.App_Spindel_Zusatzdata(ZeitIntervall.SpindelZDType.eFp).SetConstValues = 0
                End If
            Else
                ' Without a segment, the values go into the movement's intervals 1 to 4. Mass is
                ' written to all four, and Fp is written to intervals 1 to 3 only. For example,
                ' with m = 5 and Fp = 200, intervals 1–3 get Fp 200 and interval 4 gets Fp 0.
                For i As Integer = 1 To 4 Step 1
                    neuBewegung.App_Spindel_Zusatzdata(ZeitIntervall.SpindelZDType.em, i).SetConstValues = driveControlEntity.m
                    neuBewegung.App_Spindel_Zusatzdata(ZeitIntervall.SpindelZDType.eFp, i).SetConstValues = driveControlEntity.Fp
                    ' Interval 4 first receives Fp like the others, and this line then overwrites
                    ' it with 0.
                    If i = 4 Then neuBewegung.App_Spindel_Zusatzdata(ZeitIntervall.SpindelZDType.eFp, i).SetConstValues = 0


                Next


            End If



        End Sub

        Protected Overrides Function GetBewegungsTyp() As Regelstrecke.Last.Einstellungen.BewegungsTyp


            Return Regelstrecke.Last.Einstellungen.BewegungsTyp.Rotation


        End Function

        Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults


            Dim val As New NORROVIOApplicationDefaults() With {
            .Applikation = Regelstrecke.Last.Einstellungen.Applikation.Spindel,
            .Name = "Spindel",
            .KurzerName = "Spindel",
            .NameSprachcode = "norrovio_mnuSpindel",
            .Icon = "IconSpindel",
            .Bewegungstyp = BewegungsTyp
            }
            ' The mass field is added first and the process force second, and this order fixes
            ' their order in ZusatzDatenDefaults.
            Dim datendefault As DatenDefaults = New DatenDefaults("m", "m", Einheiten.Maß.Masse, "norrovio_TTLastmasse", Res_ScreenTips.Spindel_Gesamtmasse)

            val.ZusatzDatenDefaults.Add(datendefault)

            datendefault = New DatenDefaults("Fp", "F<sub>P</sub>", Einheiten.Maß.Kraft, "norrovio_RZS_Fp", Res_ScreenTips.Spindel_Prozesskraft)
            ' Only the force field carries the MinusByMirror flag; the mass field keeps its
            ' default.
            datendefault.MinusByMirror = True
            val.ZusatzDatenDefaults.Add(datendefault)
            ' The load dynamics are placed on the output side for this application.
            val.LastDynamikSeite = NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite

            Return val

        End Function

        Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image

            Return Res_Regelstrecke.Last_Spindel

        End Function

        ''' <summary>
        ''' The iterator always yields Applikationsdaten and adds Last only when IstLastfall123
        ''' holds for the given load case.
        ''' </summary>
        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of Type)
            Yield GetType(Applikationsdaten)
            If IstLastfall123(lastfall) Then Yield GetType(Last)
        End Function
    End Class

End Namespace
