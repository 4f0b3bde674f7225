' Provides a load-input control that offers one button for defining a complex load from a motor
' trace file import, and reports edits through ValueChanged. The control holds one
' KomplexeLastFall, which is created lazily and replaced by Reset, by SetLast, or by an external
' change event for the same RegelstreckenGuid. The constructor subscribes to application-wide
' language and external-load events, and Dispose removes both subscriptions. SetLast and GetLast
' convert between the V5 serialization object and the drive-control model, passing NORROVIOApps
' along in each direction.
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace UI.Last.Controls
    ''' <summary>
    ''' Event data telling listeners whether a change came from a confirmed import dialog (True) or
    ''' from elsewhere (False).
    ''' </summary>
    Public Class LastControlValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal motorTraceDateiImportDurchgefuhrt As Boolean)
            Me.MotorTraceDateiImportDurchgefuehrt = motorTraceDateiImportDurchgefuhrt
        End Sub

        ''' <summary>
        ''' Shared False instance, raised for external load changes so each one needs no new
        ''' allocation.
        ''' </summary>
        Public Shared ReadOnly Property Empty As LastControlValueChangedEventArgs = New LastControlValueChangedEventArgs(False)
        Public ReadOnly Property MotorTraceDateiImportDurchgefuehrt As Boolean

    End Class

    Public Class LastMotorTraceImport
        Inherits NorrovioControl
        Implements ILastSteuerelement, ILastControl

        Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

        ''' <summary>
        ''' The getter builds a load with the control's current NORROVIOApps on first read. The
        ''' setter accepts Nothing, and in that case the next read builds a fresh load.
        ''' </summary>
        Public Property KomplexeLast As Load.KomplexeLastFall
            Get
                If (_komplexeLast Is Nothing) Then
                    _komplexeLast = New Load.KomplexeLastFall
                    _komplexeLast.NORROVIOApps = NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(Me)
                End If
                Return _komplexeLast
            End Get
            Set(value As Load.KomplexeLastFall)
                _komplexeLast = value
            End Set
        End Property
        Dim _komplexeLast As Load.KomplexeLastFall

        ''' <summary>
        ''' Read-only auto-property, so the constructor assigns it through its backing field
        ''' _TechnischerWertKalkulationsErgebnisKeysMapping.
        ''' </summary>
        Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping
        Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation
        Public ReadOnly Property ZugeordneteLastfaelle As IEnumerable(Of Lastfall)
        Public ReadOnly Property BezeichnungSprachcode As String Implements ILastSteuerelement.BezeichnungSprachcode
            Get
                Return "Regelstrecke_Lasteingabe"
            End Get
        End Property
        Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid
        Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe
        Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen
        Public Property Motor As DriveControl.Entities.Motor Implements ILastSteuerelement.Motor
        ''' <summary>
        ''' Every value of the Applikation enum, so this control is offered for all applications.
        ''' </summary>
        Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
            Get
                Return Tools.GetEnumValues(Of Applikation)()
            End Get
        End Property
        ''' <summary>
        ''' Only the complex-load case is handled by this control.
        ''' </summary>
        Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
            Get
                Return {Lastfall.KomplexeLast}
            End Get
        End Property

        Public Sub New()
            InitializeComponent()

            AddHandler Application.SpracheGeändert, AddressOf SetTranslations 'cLast: Sprache kann sich noch ändern
            AddHandler Application.KomplexeLastExternGeändert, AddressOf KomplexeLastExternGeändert

            ' Runs once here so the button has text at startup, and again on each language change
            ' through the handler above.
            SetTranslations()

            ' The dictionary is not built until the first access to Value.
            _TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)
        End Sub

        ''' <summary>
        ''' Loads for other controlled systems are ignored. On a match, the load is replaced and
        ''' listeners get the original sender with Empty arguments, meaning not from the import
        ''' dialog.
        ''' </summary>
        Private Sub KomplexeLastExternGeändert(sender As Object, e As [Lib].EventArgs.KomplexeLastEventArgs)

            Cursor.Current = Cursors.WaitCursor

            If Me.RegelstreckenGuid = e.AktuelleRegelstreckenGuid Then
                Me.KomplexeLast = e.KomplexeLast
                RaiseEvent ValueChanged(sender, LastControlValueChangedEventArgs.Empty)
            End If

        End Sub

        ''' <summary>
        ''' Without both Getriebe and Motor, a warning is shown and neither the load nor any event
        ''' changes. Cancelling the dialog also raises nothing; only OK raises ValueChanged with
        ''' True.
        ''' </summary>
        Private Sub LastdefinitionButton_Click(sender As Object, e As EventArgs) Handles LastdefinitionButton.Click

            If ((Me.Getriebe Is Nothing) OrElse (Me.Motor Is Nothing)) Then
                MsgBox(Main.gApp.Language.Text("Hinweis_MotorUndGetriebeAuswaehlen"), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' NORROVIOApps are refreshed so the dialog works with the control's current apps.
            Me.KomplexeLast.NORROVIOApps = NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(Me)

            Using frm As New SegmenteZeitpunkteImportIndividuell(Me.KomplexeLast, True)
                frm.Getriebe = Me.Getriebe
                frm.Umgebungsbedingungen = Me.Umgebungsbedingungen
                frm.Motor = Me.Motor
                ' Both connection elements come from the controlled system of the most recent
                ' calculation, not from this control's own properties.
                frm.VerbindungsElementMotorGetriebe = Me.LetzteKalkulation.KalkulationsKern.Regelstrecke.VerbindungsElementMotorGetriebe
                frm.VerbindungsElementGetriebeLast = Me.LetzteKalkulation.KalkulationsKern.Regelstrecke.VerbindungsElementGetriebeLast
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    RaiseEvent ValueChanged(sender, New LastControlValueChangedEventArgs(True))
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Unsubscribing here stops the application-wide events from calling into a disposed
        ''' control.
        ''' </summary>
        Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
            RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
            RemoveHandler Application.KomplexeLastExternGeändert, AddressOf KomplexeLastExternGeändert
        End Sub

        ''' <summary>
        ''' Factory for the lazy mapping; the empty result means this control maps no calculation
        ''' result keys to highlight targets.
        ''' </summary>
        Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
            Return New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        End Function

        ''' <summary>
        ''' Overload with the event signature so it can be attached to SpracheGeändert.
        ''' </summary>
        Private Sub SetTranslations(sender As Object, e As EventArgs)
            SetTranslations()
        End Sub
        Private Sub SetTranslations()

            Me.LastdefinitionButton.Text = Main.gApp.Language.Text("Regelstrecke_MotorTraceDateiImport")

        End Sub

        ''' <summary>
        ''' There are no defaults to apply for this load type, so the method does nothing.
        ''' </summary>
        Public Sub SetDefaults() Implements ILastControl.SetDefaults
        End Sub

        Public Sub Reset() Implements ILastControl.Reset
            ' The getter only assigns NORROVIOApps when the field is Nothing, so this new load has no
            ' NORROVIOApps until the button click or SetLast sets them.
            Me.KomplexeLast = New Load.KomplexeLastFall
        End Sub

        ''' <summary>
        ''' Tells callers which serialized load type SetLast accepts and GetLast produces.
        ''' </summary>
        Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
            Get
                Return Serialization.LastTyp.KomplexeLast
            End Get
        End Property
        ''' <summary>
        ''' DirectCast throws an InvalidCastException when lastEntity is not the complex-load
        ''' serialization type, and the current load then stays unchanged.
        ''' </summary>
        Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
            Me.KomplexeLast = DirectCast(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast).ToDriveControl(norrovioApps)
            ' Assigned after conversion so the load carries the given norrovioApps whatever the
            ' conversion set.
            Me.KomplexeLast.NORROVIOApps = norrovioApps
        End Sub
        Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
            ' NORROVIOApps are taken from the control here, not from the load.
            Return Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(Me.KomplexeLast, NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(Me))
        End Function

    End Class
End Namespace
