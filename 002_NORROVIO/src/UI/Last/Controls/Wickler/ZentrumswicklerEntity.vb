' Provides winder-specific load data for the UI. A shared base class writes the Fz and Fs values
' from the drive-control winder into a single segment or into the phases of a movement. It also
' builds the two matching data descriptors, choosing their screen-tip images by winding type (band
' or coil). It reads the winding type from the current Applikationsdaten control on each call.
' ZentrumswicklerEntity supplies the four images, its application defaults and the load control
' types it needs for each load case.
Imports NORROVIO.DriveControl.Applikationen
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
Imports PELNOVAN.Tools
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl

Namespace UI.Last.Controls.Wickler
    Public MustInherit Class WicklerBaseEntity
        Inherits Manager.Applikation.ApplikationsManagerBase(Of Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler, LastProfiler.NORROVIOWickler)

        ''' <summary>
        ''' This key is shared by the band and coil descriptor lists, so the Fz column keeps the
        ''' same name whichever winding type is chosen.
        ''' </summary>
        Private Const ZusatzDatenFzName As String = "Fz"
        Private Const ZusatzDatenFsName As String = "Fs"

        Protected MustOverride ReadOnly Property FzBandImage As Image
        Protected MustOverride ReadOnly Property FsBandImage As Image
        Protected MustOverride ReadOnly Property FzSpuleImage As Image
        Protected MustOverride ReadOnly Property FsSpuleImage As Image

        ''' <summary>
        ''' When a single segment is given, Fz and Fs are copied as constant values in both the
        ''' pause and the normal case. Otherwise neuBewegung is filled for each of phases 1 to 4
        ''' instead.
        ''' </summary>
        Public Overrides Sub SetZusatzdaten(driveControlEntity As Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler, neuEinseg As EinzelSegment, pause As Boolean, neuBewegung As Bewegung)
            If neuEinseg IsNot Nothing Then
                If Not pause Then
                    neuEinseg.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFz).SetConstValues = driveControlEntity.Fz
                    neuEinseg.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFs).SetConstValues = driveControlEntity.Fs

                Else
                    '3-Segment Weg, Phase 2 (Führen)
                    neuEinseg.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFz).SetConstValues = driveControlEntity.Fz
                    neuEinseg.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFs).SetConstValues = driveControlEntity.Fs
                End If
            Else
                ' Example with Fz = 100 and Fs = 20: phases 1 to 3 end with 100 and 20, and phase
                ' 4 ends with 0 and 0.
                For executePhase As Integer = 1 To 4
                    neuBewegung.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFz, executePhase).SetConstValues = driveControlEntity.Fz
                    neuBewegung.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFs, executePhase).SetConstValues = driveControlEntity.Fs
                    ' Phase 4 is first written with Fz and Fs and then overwritten here. The zeros
                    ' must come after the copy so that they are what remains.
                    If executePhase = 4 Then
                        neuBewegung.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFz, executePhase).SetConstValues = 0.0
                        neuBewegung.App_Wickler_Zusatzdata(ZeitIntervall.WicklerZDType.eFs, executePhase).SetConstValues = 0.0
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Reads the movement type from the live Applikationsdaten control rather than from the
        ''' fixed Bewegungstyp in the application defaults.
        ''' </summary>
        Protected Overrides Function GetBewegungsTyp() As BewegungsTyp
            Return GetLastControl(Of Applikationsdaten).Bewegung
        End Function

        ''' <summary>
        ''' Both cases use the same keys, labels, unit and language codes. Only the image differs,
        ''' so the data keeps its identity when the winding type changes.
        ''' </summary>
        Protected Function GetZusatzDatenDefaults() As List(Of DatenDefaults)

            Select Case GetWickelArt()
                Case Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                    Return New List(Of DatenDefaults) From {
                                New DatenDefaults(ZusatzDatenFzName, "F<sub>Z</sub>", Einheiten.Maß.Kraft, "norrovio_lblWFz", FzBandImage),
                                New DatenDefaults(ZusatzDatenFsName, "F<sub>S</sub>", Einheiten.Maß.Kraft, "norrovio_lblWFs", FsBandImage)
                           }
                Case Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                    Return New List(Of DatenDefaults) From {
                                New DatenDefaults(ZusatzDatenFzName, "F<sub>Z</sub>", Einheiten.Maß.Kraft, "norrovio_lblWFz", FzSpuleImage),
                                New DatenDefaults(ZusatzDatenFsName, "F<sub>S</sub>", Einheiten.Maß.Kraft, "norrovio_lblWFs", FsSpuleImage)
                           }
                ' Any winding type other than band or coil ends here, so adding an enum value
                ' needs a new case.
                Case Else
                    Throw New UnhandledEnumValueException(GetWickelArt())
            End Select

        End Function

        ''' <summary>
        ''' Not cached, so each call reflects the current state of the Applikationsdaten control.
        ''' </summary>
        Protected Function GetWickelArt() As Global.NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
            Return GetLastControl(Of Applikationsdaten).Wickelart
        End Function

    End Class

    Public Class ZentrumswicklerEntity
        Inherits WicklerBaseEntity

        Public Overrides ReadOnly Property Applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation
            Get
                Return DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler
            End Get
        End Property

        ''' <summary>
        ''' A new object is built on each call, and GetZusatzDatenDefaults runs here. The descriptor
        ''' images therefore match the winding type selected at the time of the call.
        ''' </summary>
        Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults
            Return New NORROVIOApplicationDefaults() With {
                            .Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler,
                            .Name = "ZentrumsWickler",
                            .KurzerName = "ZWickler",
                            .NameSprachcode = "norrovio_mnuZWickler",
                            .Icon = "IconZWickler",
                            .Bewegungstyp = BewegungsTyp.Linear,
                            .ZusatzDatenDefaults = GetZusatzDatenDefaults(),
                            .LastDynamikSeite = eLastDynamikSeiten.eAbtrieb_Seite
                        }

        End Function

        ''' <summary>
        ''' The flag is ignored, and the same image is returned whether motor trace mode is active
        ''' or not.
        ''' </summary>
        Public Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
            Return My.Resources.Res_Regelstrecke.Last_Zentrumswickler
        End Function

        Protected Overrides ReadOnly Property FzBandImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Zentrumswickler_Band_Zugkraft
            End Get
        End Property

        Protected Overrides ReadOnly Property FsBandImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Zentrumswickler_Band_Zugkraftreduzierung
            End Get
        End Property

        Protected Overrides ReadOnly Property FzSpuleImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Zugkraft
            End Get
        End Property

        Protected Overrides ReadOnly Property FsSpuleImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Zugkraftreduzierung
            End Get
        End Property

        ''' <summary>
        ''' The first four control types are yielded for every load case. Last is added only when
        ''' IstLastfall123 is true for the given case. As an iterator, this check runs only when
        ''' enumeration reaches it, not when the method is called.
        ''' </summary>
        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As Lastfall) As IEnumerable(Of Type)
            Yield GetType(Applikationsdaten)
            Yield GetType(Material)
            Yield GetType(Transportrollen)
            Yield GetType(EnddurchmesserRolle)
            If IstLastfall123(lastfall) Then
                Yield GetType(Last)
            End If
        End Function

    End Class


End Namespace
