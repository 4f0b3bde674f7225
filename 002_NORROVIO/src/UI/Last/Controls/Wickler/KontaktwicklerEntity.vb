' Ties the winder base entity to the contact-winder application by overriding its members with
' fixed values: the application identifier, a defaults record, the load picture, four screen-tip
' pictures and the sequence of load control types. No state is kept, so each member returns the
' same value on every call; only the control-type sequence depends on its argument.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace UI.Last.Controls.Wickler

    Public Class KontaktwicklerEntity
        Inherits WicklerBaseEntity

        Public Overrides ReadOnly Property Applikation As Applikation
            Get
                Return Applikation.Kontaktwickler
            End Get
        End Property

        Protected Overrides Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults
            ' A new defaults object is built on every call, so callers never share one instance;
            ' the motion type is fixed to linear and the dynamic side to the output side.
            Return New NORROVIOApplicationDefaults() With {
                .Applikation = Applikation.Kontaktwickler,
                .Name = "OberflaechenWickler",
                .KurzerName = "OWickler",
                .NameSprachcode = "norrovio_mnuOWickler",
                .Icon = "IconOWickler",
                .Bewegungstyp = BewegungsTyp.Linear,
                .ZusatzDatenDefaults = GetZusatzDatenDefaults(),
                .LastDynamikSeite = NORROVIOApps.eLastDynamikSeiten.eAbtrieb_Seite
                }
        End Function

        ''' <summary>
        ''' The trace-mode flag is ignored, so the same resource image is returned whether or not
        ''' motor tracing is active.
        ''' </summary>
        Public Overloads Overrides Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
            Return My.Resources.Res_Regelstrecke.Last_Kontaktwickler
        End Function

        ''' <summary>
        ''' Each of the four screen-tip properties returns a fixed resource, giving band and spool
        ''' variants for both the Fz and the Fs pictures.
        ''' </summary>
        Protected Overrides ReadOnly Property FzBandImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Kontaktwickler_Band_Zugkraft
            End Get
        End Property

        Protected Overrides ReadOnly Property FsBandImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Kontaktwickler_Band_Zugkraftreduzierung_Transportrollen
            End Get
        End Property

        Protected Overrides ReadOnly Property FzSpuleImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Zugkraft
            End Get
        End Property

        Protected Overrides ReadOnly Property FsSpuleImage As Image
            Get
                Return My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Zugkraftreduzierung_Transportrollen
            End Get
        End Property

        ''' <summary>
        ''' Five control types are always yielded in this fixed order; a sixth, Last, is appended
        ''' only when IstLastfall123 reports true for the given load case.
        ''' </summary>
        Protected Overrides Iterator Function GetApplikationsAbhaengigeLastControlTypen(lastfall As Lastfall) As IEnumerable(Of Type)
            Yield GetType(Applikationsdaten)
            Yield GetType(Material)
            Yield GetType(Antriebswalze)
            Yield GetType(Transportrollen)
            Yield GetType(EnddurchmesserRolle)
            If IstLastfall123(lastfall) Then
                Yield GetType(Last)
            End If
        End Function

    End Class

End Namespace
