' Keeps one application manager per registered IRegelstrecke control, along with that control's
' last calculation, its change history and any expected test results, and passes events between
' controls, managers and listeners. Edits raised by a control or its manager go through
' HandleValueChanged, which recalculates, records a snapshot in the change manager and raises
' status events. The _changeIntern flag skips that path while the code itself is loading or
' rebuilding state. Undo, redo and application switches deregister the current control and
' register it again from a snapshot or with a new manager, keeping its history. Saving first
' calculates every uncalculated control, then serializes all of them into one combined payload and
' also into one payload per control.
Imports System.IO
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Serialization.V5
Imports NORROVIO.Calc.Core
Imports NORROVIO.UI.Controls
Imports NORROVIO.Calc.Ergebnisse
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.ChangeManagement
Imports Nova.Web.Language.V2
Imports Nova.WinForms
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.Lib
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UI.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.Serialization.FileLoader

Namespace UI.Manager
    ''' <summary>
    ''' Serves as the message provider and message processor for whichever control is current, so
    ''' outside callers reach messages without knowing which control is active.
    ''' </summary>
    Public Class RegelstreckenManager
        Implements IDisposable
        Implements IMeldungenProvider
        Implements IMeldungenVerarbeitung

        Public Event KalkulationFertiggestellt As EventHandler(Of RegelstreckeKalkuliertEventArgs)
        Public Event MeldungenAktualisiert As EventHandler(Of MeldungenAktualisiertEventArgs)
        Public Event ApplikationGewechselt As EventHandler(Of ApplikationGewechseltEventArgs)
        Public Event GetriebeGeandert As EventHandler(Of GetriebeAuswahlGeaendertEventArgs)
        ''' <summary>
        ''' The Boolean in these arguments is True after an edit or application switch, False for
        ''' the saved controls after RegelstreckenSpeichern, and the control's UndoAvailable value
        ''' after an undo or redo.
        ''' </summary>
        Public Event RegelstreckenAenderungsStatusAktualisiert As EventHandler(Of RegelstreckeAenderungsStatusAktualisiertEventArgs)
        Public Event ErwarteteErgebnisseAktualisiert As EventHandler(Of ErwarteteErgebnisseAktualisiertEventArgs)
        Public Event MotorTraceModusChanged As EventHandler(Of MotorTraceModusEventArgs)

        Public ReadOnly Property ApplikationsManager As ApplikationsManagerBase
            Get
                ' The dictionary indexer throws KeyNotFoundException if the current control was
                ' never registered, so this returns Nothing only when no control is current.
                Return If(AktuelleRegelstrecke Is Nothing, Nothing, _registrierteRegelstrecken(AktuelleRegelstrecke))
            End Get
        End Property

        Public Property AktuelleRegelstrecke As IRegelstrecke
            Get
                Return _aktuelleRegelstrecke
            End Get
            Private Set(value As IRegelstrecke)
                _aktuelleRegelstrecke = value
            End Set
        End Property

        Public ReadOnly Property RegistrierteRegelstrecken As IEnumerable(Of IRegelstrecke)
            Get
                Return _registrierteRegelstrecken.Keys
            End Get
        End Property

        Public ReadOnly Property RueckgaengigVerfuegbar As Boolean
            Get
                ' Reads the history of the current control only; with no current control, undo is
                ' reported unavailable rather than throwing.
                Return If(AktuelleRegelstrecke Is Nothing, False, _regelstreckenChangeManager(AktuelleRegelstrecke).UndoAvailable)
            End Get
        End Property

        Public ReadOnly Property WiederholenVerfuegbar As Boolean
            Get
                Return If(AktuelleRegelstrecke Is Nothing, False, _regelstreckenChangeManager(AktuelleRegelstrecke).RedoAvailable)
            End Get
        End Property

        Public ReadOnly Property UngespeicherteRegelstreckenVorhanden As Boolean
            Get
                ' A control counts as unsaved while its history still offers an undo step, so one
                ' edited control out of three makes this True.
                Return _regelstreckenChangeManager.Any(Function(manager) manager.Value.UndoAvailable)
            End Get
        End Property

        ''' <summary>
        ''' Subscribes to the shared Application events. Dispose removes the same two handlers, so
        ''' every instance must be disposed or it stays reachable through them.
        ''' </summary>
        Public Sub New(language As Nova.Web.Language.V2.Language)
            language.Check4ArgumentNull(NameOf(language))
            _language = language
            AddHandler Application.AktuelleAuslegungGeaendert, AddressOf Application_AktuelleAuslegungGeaendert
            AddHandler Application.AnwendungseinstellungenGeaendert, AddressOf Application_AnwendungseinstellungenGeaendert
        End Sub

        ''' <summary>
        ''' Switches the active control. The old manager is disabled and the new one enabled, and
        ''' then the cached result is either calculated or replayed.
        ''' </summary>
        Private Sub Application_AktuelleAuslegungGeaendert(sender As Object, e As RegelstreckeGeaendertEventArgs)
            If (AktuelleRegelstrecke IsNot Nothing) Then
                _registrierteRegelstrecken(AktuelleRegelstrecke).Disable()
            End If

            _registrierteRegelstrecken(e.Regelstrecke).Enable()

            ' A cached value of Nothing means the control has not been calculated yet, for example
            ' when it was registered without a previous LetzteKalkulation. Otherwise the stored
            ' arguments are raised again, so listeners redraw without a new calculation.
            If (_regelstreckenKalkulationen(e.Regelstrecke) Is Nothing) Then
                BerechneRegelstrecke(e.Regelstrecke, True)
            Else
                Application.RaiseRegelstreckeWirdBerechnet(Me)
                RaiseEvent KalkulationFertiggestellt(Me, _regelstreckenKalkulationen(e.Regelstrecke))
                MeldungenAktualisieren(e.Regelstrecke)
            End If

            ' These events fire before AktuelleRegelstrecke is updated, so a handler that reads
            ' AktuelleRegelstrecke still sees the previous control. The expected-results lookup
            ' needs the Guid entry that SetRegelstreckenErwarteteErgebnisse wrote during
            ' registration; that entry may hold Nothing.
            RaiseEvent ErwarteteErgebnisseAktualisiert(Me, New ErwarteteErgebnisseAktualisiertEventArgs(_regelstreckenErwarteteErgebnisse(e.Regelstrecke.Guid)))
            RaiseEvent ApplikationGewechselt(Me, New ApplikationGewechseltEventArgs(_registrierteRegelstrecken(e.Regelstrecke).Applikation, e.Regelstrecke))
            RaiseEvent MotorTraceModusChanged(Me, New MotorTraceModusEventArgs(_registrierteRegelstrecken(e.Regelstrecke).MotorTraceModusAktiv))
            AktuelleRegelstrecke = e.Regelstrecke
        End Sub

        Private Sub Application_AnwendungseinstellungenGeaendert(sender As Object, e As EinstellungenGeaendertEventArgs)
            ' A change to application settings recalculates only the current control and refreshes
            ' the utilization filter. Other controls keep their cached results.
            NeuBerechnen(True)
        End Sub

        Private Sub ApplikationsManager_LastfallAktualisierungNotwendig(sender As Object, e As System.EventArgs)
            ' Acts on the current control regardless of which manager raised the event.
            AktuelleRegelstrecke.LastfaelleAktualisieren(ApplikationsManager.GetErlaubteLastfaelle())
        End Sub

        Private Sub Regelstrecke_LastZuruecksetzenErforderlich(sender As Object, e As System.EventArgs)
            _registrierteRegelstrecken(AktuelleRegelstrecke).Reset()
        End Sub

        Private Sub Regelstrecke_LastfallGeaendert(sender As Object, e As LasteingabeGeändertEventArgs)
            ' Switches only when the reported case differs from the manager's current one, so
            ' selecting the already active case again triggers no rebuild or recalculation.
            If (_registrierteRegelstrecken(AktuelleRegelstrecke).AktuellerLastfall <> e.Lasteingabe) Then
                LastfallWechseln(e.Lasteingabe)
            End If
        End Sub

        Private Sub Regelstrecke_MotorTraceModusChanged(sender As Object, e As MotorTraceModusEventArgs)
            ' During ToggleMotorTraceModus the shared calculation flag is already True when the
            ' mode is being switched on. When the mode is switched off, the flag keeps its old
            ' value during that recalculation and is set to False only afterwards.
            If e.MotorTraceImportModusAktiv Then
                _motorTraceModusAktivBerechnung = e.MotorTraceImportModusAktiv
            End If
            _motorTraceModusAktiv = e.MotorTraceImportModusAktiv
            ToggleMotorTraceModus(e.MotorTraceImportModusAktiv)
            _motorTraceModusAktivBerechnung = e.MotorTraceImportModusAktiv

            RaiseEvent MotorTraceModusChanged(Me, New MotorTraceModusEventArgs(e.MotorTraceImportModusAktiv))
        End Sub

        ''' <summary>
        ''' Only the current control gets its surface built and a calculation run. The serialization
        ''' parameter is not read here.
        ''' </summary>
        Public Sub RegelstreckeInit(aktuelleRegelstrecke As Boolean, regelstrecke As Serialization.V5.Regelstrecke.Regelstrecke, regelstreckeCtrl As IRegelstrecke)
            If (aktuelleRegelstrecke) Then
                SetOberflaeche(regelstreckeCtrl)
                BerechneRegelstrecke(regelstreckeCtrl, True)
            End If
        End Sub

        Public Sub RegelstreckeRegistrieren(regelstrecke As IRegelstrecke, Optional serializationObject As Serialization.V5.Regelstrecke.Regelstrecke = Nothing, Optional alsAenderungVermerken As Boolean = True, Optional applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein, Optional aktuelleRegelstrecke As Boolean = True)
            ' The flag is raised for the whole setup and is cleared only after RegelstreckeInit
            ' has built the surface and calculated.
            regelstrecke.LastControlsWerdenAktualisiert = True
            ' When a serialization object is given, its Applikation value overrides the
            ' applikation parameter. ManagerErstellenUndRegistrieren also hooks every event and
            ' makes this control current if none is.
            Dim manager As ApplikationsManagerBase = If(serializationObject Is Nothing, ManagerErstellenUndRegistrieren(regelstrecke, applikation), ManagerErstellenUndRegistrieren(regelstrecke, serializationObject.Applikation))
            ' The previous _changeIntern value is saved and restored rather than reset to False,
            ' so a nested registration, for example from
            ' ApplikationsManagerAktualisierenUndInitialisieren, leaves the outer guard intact.
            Dim changeInternAlt As Boolean = _changeIntern
            Try
                ' While this is True, change events raised by Init, InitZubehoere or
                ' FromSerializationObject return early in HandleValueChanged, so loading records
                ' no history entries and starts no extra calculations.
                _changeIntern = True
                manager.Init(serializationObject, _language, regelstrecke.Guid, regelstrecke.Getriebe, regelstrecke.Umgebungsbedingungen, regelstrecke.Motor)
                manager.InitZubehoere(serializationObject)

                If serializationObject IsNot Nothing Then
                    regelstrecke.FromSerializationObject(serializationObject)
                End If

                SetRegelstreckenErwarteteErgebnisse(regelstrecke, serializationObject)
            Finally
                _changeIntern = changeInternAlt
            End Try

            RegelstreckeInit(aktuelleRegelstrecke, serializationObject, regelstrecke)
            regelstrecke.LastControlsWerdenAktualisiert = False
            ' When a serialization object was passed, that object itself becomes the history entry
            ' instead of a fresh serialization. Undo and redo pass False here so that restoring a
            ' snapshot is not recorded as a new step.
            If alsAenderungVermerken Then
                AenderungTracken(regelstrecke, serializationObject)
            End If
        End Sub

        ''' <summary>
        ''' Reverses ManagerErstellenUndRegistrieren. The result is True only if the control was
        ''' present in the registration dictionary.
        ''' </summary>
        Public Function RegelstreckeDeregistrieren(regelstrecke As IRegelstrecke, Optional changeManagerEntfernen As Boolean = True) As Boolean
            regelstrecke.Check4ArgumentNull(NameOf(regelstrecke))
            ' Clears the current selection first. A following registration of the same control
            ' then makes it current again, because ManagerErstellenUndRegistrieren fills an empty
            ' selection.
            If (AktuelleRegelstrecke IsNot Nothing AndAlso AktuelleRegelstrecke.Equals(regelstrecke)) Then
                AktuelleRegelstrecke = Nothing
            End If

            ' Throws if the control is not registered. Every handler hooked in
            ' ManagerErstellenUndRegistrieren is removed here, and the lists must stay in step or
            ' the old manager keeps receiving events.
            Dim manager As ApplikationsManagerBase = _registrierteRegelstrecken(regelstrecke)
            RemoveHandler manager.LastfallAktualisierungNotwendig, AddressOf ApplikationsManager_LastfallAktualisierungNotwendig
            RemoveHandler manager.GetriebeFactoriesChanged, AddressOf ApplikationsManager_GetriebeFactoriesChanged
            RemoveHandler manager.ValueChanged, AddressOf ValueChanged

            RemoveHandler regelstrecke.LastZuruecksetzenErforderlich, AddressOf Regelstrecke_LastZuruecksetzenErforderlich
            RemoveHandler regelstrecke.LastfallGeaendert, AddressOf Regelstrecke_LastfallGeaendert
            RemoveHandler regelstrecke.MotorTraceModusChanged, AddressOf Regelstrecke_MotorTraceModusChanged
            RemoveHandler regelstrecke.ValueChanged, AddressOf ValueChanged
            RemoveHandler regelstrecke.GetriebeAuswahlGeaendert, AddressOf manager.GetriebeGeaendert
            RemoveHandler regelstrecke.GetriebeAuswahlGeaendert, AddressOf Regelstrecke_GetriebeAuswahlGeaendert
            RemoveHandler regelstrecke.MotorAuswahlGeaendert, AddressOf manager.MotorGeaendert
            RemoveHandler regelstrecke.UmgebungsbedingungenChanged, AddressOf manager.UmgebungsbedingungenChanged

            ' Replaces the manager's last calculation with a copy produced by OhneRegelstrecke
            ' before disposing the manager.
            If manager.LetzteKalkulation IsNot Nothing Then manager.LetzteKalkulation = manager.LetzteKalkulation.OhneRegelstrecke()

            manager.Dispose()

            _regelstreckenKalkulationen.Remove(regelstrecke)

            ' Passing False keeps the control's history, so re-registration during undo, redo or
            ' an application switch continues the same undo and redo stacks.
            If changeManagerEntfernen Then
                _regelstreckenChangeManager.Remove(regelstrecke)
            End If

            Return _registrierteRegelstrecken.Remove(regelstrecke)
        End Function

        Private Sub ApplikationsManager_GetriebeFactoriesChanged(sender As Object, e As GetriebeFactoriesChangedEventArgs)
            ' Applies the new factory to the current control, not to the control owned by the
            ' sending manager.
            GetriebeFactoryAktualisieren(AktuelleRegelstrecke, e.GetriebeFeldFilterFactory)
        End Sub

        Private Shared Sub GetriebeFactoryAktualisieren(regelstrecke As IRegelstrecke, getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe))
            ' Both filter manager factories are built from the same gearbox field filter factory,
            ' which is also passed on itself.
            regelstrecke.GetriebeFactoryAktualisieren(New GetriebeSchluesselFilterManagerFactory(getriebeFeldFilterFactory), New GetriebeOptionenFilterManagerFactory(getriebeFeldFilterFactory), getriebeFeldFilterFactory)
        End Sub

        Public Sub ApplikationWechseln(neueApplikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation)
            ' The control's LastControlsWerdenAktualisiert flag is wrapped in a BooleanTempValue
            ' scope for the manager rebuild, the same flag that RegelstreckeRegistrieren sets
            ' explicitly around its setup.
            Using New BooleanTempValue(AktuelleRegelstrecke.LastControlsWerdenAktualisiert, Sub(c) AktuelleRegelstrecke.LastControlsWerdenAktualisiert = c)
                ' The active load case is carried over into the new application's manager. False
                ' keeps the control's history, so the switch itself becomes one undoable step
                ' through the AenderungTracken call below.
                ApplikationsManagerAktualisierenUndInitialisieren(neueApplikation, _registrierteRegelstrecken(AktuelleRegelstrecke).AktuellerLastfall, False)
            End Using
            AenderungTracken(AktuelleRegelstrecke)
            RaiseEvent RegelstreckenAenderungsStatusAktualisiert(Me, New RegelstreckeAenderungsStatusAktualisiertEventArgs({AktuelleRegelstrecke}, True))
            RaiseEvent ApplikationGewechselt(Me, New ApplikationGewechseltEventArgs(neueApplikation, AktuelleRegelstrecke))
        End Sub

        Public Sub LastfallWechseln(neuerLastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
            ' The lambda reads AktuelleRegelstrecke when PerformAnzeigeAktualisierung runs it, so
            ' this needs a current control.
            PerformAnzeigeAktualisierung(Sub(m) m.LastfallWechseln(neuerLastfall, _language, AktuelleRegelstrecke.Guid, AktuelleRegelstrecke.Getriebe, AktuelleRegelstrecke.Umgebungsbedingungen, AktuelleRegelstrecke.Motor))
        End Sub

        Public Sub ToggleMotorTraceModus(motorTraceModusAktiv As Boolean)
            PerformAnzeigeAktualisierung(Sub(m) m.ToggleMotorTraceModus(motorTraceModusAktiv, _language, AktuelleRegelstrecke.Guid, AktuelleRegelstrecke.Getriebe, AktuelleRegelstrecke.Umgebungsbedingungen, AktuelleRegelstrecke.Motor))
        End Sub

        ''' <summary>
        ''' The stored language is used by later Init, LastfallWechseln and ToggleMotorTraceModus
        ''' calls. Managers that already exist get new translations, and messages for the current
        ''' control are rebuilt in the new language.
        ''' </summary>
        Public Sub SpracheWechseln(language As Nova.Web.Language.V2.Language)
            _language = language
            For Each manager As ApplikationsManagerBase In _registrierteRegelstrecken.Values
                manager.SetTranslations(language)
            Next

            MeldungenAktualisieren(AktuelleRegelstrecke)
        End Sub

        Public Sub NeuBerechnen(auslastungsFilterAktualisieren As Boolean)
            If AktuelleRegelstrecke IsNot Nothing Then
                BerechneRegelstrecke(AktuelleRegelstrecke, auslastungsFilterAktualisieren)
            End If
        End Sub

        Public Sub Rueckgaengig()
            ' Undo and redo both restore a full snapshot through SetSerializationObject instead of
            ' applying a difference.
            SetSerializationObject(_regelstreckenChangeManager(AktuelleRegelstrecke).Undo)
        End Sub

        Public Sub Wiederholen()
            SetSerializationObject(_regelstreckenChangeManager(AktuelleRegelstrecke).Redo)
        End Sub

        Public Function MeldungenErmitteln() As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung) Implements IMeldungenProvider.MeldungenErmitteln
            Return MeldungenErmitteln(AktuelleRegelstrecke)
        End Function

        Public Sub MeldungenVerarbeiten(meldungen() As DriveControl.Regelstrecke.Meldungen.Meldung) Implements IMeldungenVerarbeitung.MeldungenVerarbeiten
            MeldungenAktualisieren(AktuelleRegelstrecke)
        End Sub

        Public Function RegelstreckeSerialisieren() As Serialization.V5.Regelstrecke.Regelstrecke
            Return RegelstreckeSerialisieren(AktuelleRegelstrecke)
        End Function

        ''' <summary>
        ''' Writes the combined payload to the given file, then treats each saved per-control
        ''' payload as that control's new baseline.
        ''' </summary>
        Public Sub RegelstreckenSpeichern(fileWriter As INCPFileWriter, pfad As String)
            Dim ergebnis As SerialisierungsErgebnis = NORROVIODataErmitteln(fileWriter)

            File.WriteAllText(pfad, fileWriter.ToXML(ergebnis.NorrovioData))

            For Each element In ergebnis.NorrovioDataProRegelstrecke.AsParallel()
                ' Single expects each per-control payload to hold exactly one control, which
                ' NORROVIODataErmitteln builds by wrapping each value in a one-element array.
                ' Single throws otherwise.
                Dim serialisierteRegelstrecke As Serialization.V5.Regelstrecke.Regelstrecke = element.Value.GetRegelstrecken().Single()
                ' The change manager is re-initialized from the snapshot that was just written,
                ' and every Init call serializes the project again, which updates its changed-date
                ' fields.
                _regelstreckenChangeManager(element.Key).Init(serialisierteRegelstrecke, ProjektSerialisieren())
                SetRegelstreckenErwarteteErgebnisse(element.Key, serialisierteRegelstrecke)
            Next

            ' Needs a current control. Its expected results are reloaded because a test save
            ' stores the current results as the new expected values.
            RaiseEvent ErwarteteErgebnisseAktualisiert(Me, New ErwarteteErgebnisseAktualisiertEventArgs(_regelstreckenErwarteteErgebnisse(AktuelleRegelstrecke.Guid)))
            RaiseEvent RegelstreckenAenderungsStatusAktualisiert(Me, New RegelstreckeAenderungsStatusAktualisiertEventArgs(ergebnis.NorrovioDataProRegelstrecke.Keys, False))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The keys are copied to an array first, because RegelstreckeDeregistrieren removes
            ' entries and changing a Dictionary while enumerating its Keys throws.
            For Each regelstrecke As IRegelstrecke In _registrierteRegelstrecken.Keys.ToArray()
                RegelstreckeDeregistrieren(regelstrecke)
            Next
            RemoveHandler Application.AktuelleAuslegungGeaendert, AddressOf Application_AktuelleAuslegungGeaendert
            RemoveHandler Application.AnwendungseinstellungenGeaendert, AddressOf Application_AnwendungseinstellungenGeaendert
        End Sub

        ''' <summary>
        ''' Builds a DriveControl Regelstrecke from the load result plus the control's connection
        ''' elements, environment, special output shaft, gearbox, motor and texts. It adds the
        ''' lambda and jump-acceleration limits from the global configuration and runs one
        ''' calculation.
        ''' </summary>
        Private Shared Function BerechneErgebnisse(lastBerechnungsErgebnis As LastBerechnungsErgebnis, regelstrecke As IRegelstrecke) As KalkulationsKern
            Dim drvCRegelstrecke As New DriveControl.Regelstrecke.Regelstrecke(lastBerechnungsErgebnis.AppLast, regelstrecke.Verbindungselemente, regelstrecke.Umgebungsbedingungen, regelstrecke.SonderAbtriebswelle, lastBerechnungsErgebnis.NorrovioApps)
            ' A control without a gearbox leaves Getriebe unset on the calculation model.
            ' BerechneRegelstrecke likewise passes Nothing to BerechneLast in that case.
            If regelstrecke.Getriebe IsNot Nothing Then
                drvCRegelstrecke.Getriebe = regelstrecke.Getriebe.FensaniaGetriebe
            End If
            drvCRegelstrecke.Motor = regelstrecke.Motor
            drvCRegelstrecke.Kommentar = regelstrecke.Kommentar
            drvCRegelstrecke.Titel = regelstrecke.Titel
            drvCRegelstrecke.LambdaMax = CDbl(Main.gApp.Environment.Config.LambdaWertGelb)
            drvCRegelstrecke.SchrittmotorSchrittzahl = regelstrecke.SchrittmotorSchrittzahl
            drvCRegelstrecke.GrenzwertSprungbeschleunigung = Main.gApp.Environment.Config.GrenzwertSprungbeschleunigung
            Dim kalkulationsKern As New KalkulationsKern(drvCRegelstrecke, Tools.IstExperte())
            ' Shared, so it can only read the shared motor-trace flag. That flag therefore applies
            ' to every instance and every control calculated while it is set.
            kalkulationsKern.DoNewCalculation(_motorTraceModusAktivBerechnung)
            Return kalkulationsKern
        End Function

        ''' <summary>
        ''' Common path for load-case and motor-trace changes: run the action on the current
        ''' manager, refresh image and surface, recalculate, record one history entry and announce
        ''' the change.
        ''' </summary>
        Private Sub PerformAnzeigeAktualisierung(action As Action(Of ApplikationsManagerBase))
            Using New BooleanTempValue(AktuelleRegelstrecke.LastControlsWerdenAktualisiert, Sub(c) AktuelleRegelstrecke.LastControlsWerdenAktualisiert = c)
                Dim manager As ApplikationsManagerBase = _registrierteRegelstrecken(AktuelleRegelstrecke)
                ' The action runs with change tracking suppressed, so any value events it raises
                ' do not each trigger a calculation. The single AenderungTracken call below then
                ' records the whole change once.
                Using New BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c)
                    action.Invoke(manager)
                End Using

                ' The image is set here from the instance motor-trace flag and set again inside
                ' SetOberflaeche from the same flag.
                AktuelleRegelstrecke.LastImageAktualisieren(manager.GetLastImage(_motorTraceModusAktiv))
                SetOberflaeche(AktuelleRegelstrecke)
                BerechneRegelstrecke(AktuelleRegelstrecke, True)
                AenderungTracken(AktuelleRegelstrecke)
                RaiseEvent RegelstreckenAenderungsStatusAktualisiert(Me, New RegelstreckeAenderungsStatusAktualisiertEventArgs({AktuelleRegelstrecke}, True))
            End Using
        End Sub

        ''' <summary>
        ''' Only RegelstreckenTest objects carry expected results. A plain Regelstrecke or Nothing
        ''' stores Nothing under the control's Guid, and listeners receive that Nothing.
        ''' </summary>
        Private Sub SetRegelstreckenErwarteteErgebnisse(regelstrecke As IRegelstrecke, serializationObject As Serialization.V5.Regelstrecke.Regelstrecke)
            Dim erwarteteErgebnisse As List(Of Serialization.V5.RegelstreckenTest.Ergebnis) = Nothing
            Dim regelstreckenTest As Serialization.V5.RegelstreckenTest.RegelstreckenTest = TryCast(serializationObject, Serialization.V5.RegelstreckenTest.RegelstreckenTest)
            If regelstreckenTest IsNot Nothing Then erwarteteErgebnisse = regelstreckenTest.Ergebnisse

            _regelstreckenErwarteteErgebnisse(regelstrecke.Guid) = If(erwarteteErgebnisse Is Nothing, Nothing, erwarteteErgebnisse.Select(Function(ergebnis) ergebnis.ToDriveControl()).ToList())
        End Sub

        Private Sub AenderungTracken(regelstrecke As IRegelstrecke, Optional aenderung As Serialization.V5.Regelstrecke.Regelstrecke = Nothing, Optional resetRedoStack As Boolean = True)
            regelstrecke.Check4ArgumentNull(NameOf(regelstrecke))
            ' The binary If uses the given snapshot when one is passed and otherwise serializes
            ' the control as it is now.
            Dim serialisierteRegelstrecke As Serialization.V5.Regelstrecke.Regelstrecke = If(aenderung, RegelstreckeSerialisieren(regelstrecke))
            ' Each entry also stores a project snapshot. ProjektSerialisieren stamps the changed
            ' fields, so every tracked edit writes the current time and license data into the
            ' repository project.
            _regelstreckenChangeManager(regelstrecke).NeueAenderung(serialisierteRegelstrecke, ProjektSerialisieren(), resetRedoStack)
        End Sub

        Private Sub MeldungenAktualisieren(regelstrecke As IRegelstrecke)
            regelstrecke.Check4ArgumentNull(NameOf(regelstrecke))
            ' The lazy iterator is materialized once, so the manager, the control and the event
            ' all receive the same array and the iterator runs only once.
            Dim meldungen() As DriveControl.Regelstrecke.Meldungen.Meldung = MeldungenErmitteln(regelstrecke).ToArray()
            _registrierteRegelstrecken(regelstrecke).MeldungenVerarbeiten(meldungen)
            ' The control must also implement IMeldungenVerarbeitung; otherwise DirectCast throws
            ' InvalidCastException.
            DirectCast(regelstrecke, IMeldungenVerarbeitung).MeldungenVerarbeiten(meldungen)
            RaiseEvent MeldungenAktualisiert(Me, New MeldungenAktualisiertEventArgs(meldungen))
        End Sub

        Public Sub BerechneRegelstrecke(regelstrecke As IRegelstrecke, auslastungsFilterAktualisieren As Boolean, Optional ergebniseAktualisieren As Boolean = True)
            ' The application-wide notice is raised even when ergebniseAktualisieren is False.
            Application.RaiseRegelstreckeWirdBerechnet(Me)
            Dim manager As ApplikationsManagerBase = _registrierteRegelstrecken(regelstrecke)
            ' The manager computes the load first, using the control's gearbox or Nothing through
            ' the null-conditional operator. The calculation core is then built from that load
            ' result.
            Dim lastBerechnungsErgebnis As LastBerechnungsErgebnis = manager.BerechneLast(regelstrecke.Getriebe?.FensaniaGetriebe)
            Dim kalkulationsKern = BerechneErgebnisse(lastBerechnungsErgebnis, regelstrecke)
            Dim args As New RegelstreckeKalkuliertEventArgs(kalkulationsKern, lastBerechnungsErgebnis, regelstrecke, auslastungsFilterAktualisieren)

            ' The same arguments object is stored in three places: the cache used for switching
            ' and messages, the control, and the manager. All three therefore point at one result.
            _regelstreckenKalkulationen(regelstrecke) = args
            regelstrecke.LetzteKalkulation = args
            manager.LetzteKalkulation = args

            ' Passing False calculates silently, as before serialization, where background
            ' controls are computed without raising KalkulationFertiggestellt or updating
            ' messages.
            If ergebniseAktualisieren Then
                RaiseEvent KalkulationFertiggestellt(Me, args)
                MeldungenAktualisieren(regelstrecke)
            End If

            ' Set even for silent calculations, so BerechneNichtBerechneteRegelstrecken skips this
            ' control afterwards.
            regelstrecke.Kalkuliert = True
        End Sub

        ''' <summary>
        ''' Pushes the manager's current state into the control: load case display, load image,
        ''' accessory controls, load controls, gearbox filters and allowed load cases.
        ''' </summary>
        Public Sub SetOberflaeche(regelstrecke As IRegelstrecke)
            Dim manager As ApplikationsManagerBase = _registrierteRegelstrecken(regelstrecke)
            regelstrecke.LastfallAnzeigeAktualisieren(manager.AktuellerLastfall)
            regelstrecke.LastImageAktualisieren(manager.GetLastImage(_motorTraceModusAktiv))
            regelstrecke.ZubehoerControlsAktualisieren(manager.ZubehoerControlsContainerMappingElements)
            regelstrecke.LastControlsAktualisieren(manager.LastControlsContainer)
            GetriebeFactoryAktualisieren(regelstrecke, manager.GetGetriebeFeldFilterFactory())
            regelstrecke.LastfaelleAktualisieren(manager.GetErlaubteLastfaelle())
        End Sub

        Private Sub Regelstrecke_GetriebeAuswahlGeaendert(sender As Object, e As GetriebeAuswahlGeaendertEventArgs)
            ' Gearbox changes recalculate without refreshing the utilization filter and pass on
            ' the event's own redo-stack choice. The event is then raised again with the original
            ' sender.
            HandleValueChanged(False, False, e.ResetRedoStack)
            RaiseEvent GetriebeGeandert(sender, e)
        End Sub

        Private Sub ValueChanged(sender As Object, e As ApplicationsManagerValueChangedEventArgs)
            ' Manager value changes carry a flag for a finished motor-trace file import, which
            ' makes HandleValueChanged switch trace mode off afterwards.
            HandleValueChanged(True, e.MotorTraceDateiImportDurchgefuehrt)
        End Sub

        Private Sub ValueChanged(sender As Object, e As System.EventArgs)
            ' Events from the control with plain EventArgs always refresh the utilization filter
            ' and never end the trace mode.
            HandleValueChanged(True)
        End Sub

        Private Sub HandleValueChanged(auslastungsFilterAktualisieren As Boolean, Optional motorTraceDateiImportDurchgefuehrt As Boolean = False, Optional resetRedoStack As Boolean = True)
            ' Internal changes during registration, rebuilds or PerformAnzeigeAktualisierung stop
            ' here, so they cause no calculation, history entry or status event.
            If _changeIntern Then Return
            NeuBerechnen(auslastungsFilterAktualisieren)
            ' Records the current control as it is after the recalculation. resetRedoStack is True
            ' except when a gearbox event asks otherwise.
            AenderungTracken(AktuelleRegelstrecke, Nothing, resetRedoStack)
            RaiseEvent RegelstreckenAenderungsStatusAktualisiert(Me, New RegelstreckeAenderungsStatusAktualisiertEventArgs({AktuelleRegelstrecke}, True))
            ' After an import the trace mode is switched off on both the manager's load-case
            ' handler and the control.
            If motorTraceDateiImportDurchgefuehrt Then
                ApplikationsManager.LastfallHandler.MotorTraceImportModusAktiv = False
                AktuelleRegelstrecke.SetMotorTraceModus(False)
            End If
        End Sub

        Private Sub BerechneNichtBerechneteRegelstrecken(Optional ergebnisseAktualisieren As Boolean = True)
            ' Selects every registered control whose Kalkuliert flag is still False. For example,
            ' with three controls of which only the current one was calculated, the other two are
            ' calculated here.
            Dim nichtBerechneteRegelstrecken As IRegelstrecke() = (From r In _registrierteRegelstrecken Where Not r.Key.Kalkuliert).Select(Function(r) r.Key).ToArray

            For Each regelstrecke In nichtBerechneteRegelstrecken
                ' Calculated without refreshing the utilization filter, and with events only when
                ' the caller asks for them.
                BerechneRegelstrecke(regelstrecke, False, ergebnisseAktualisieren)
            Next
        End Sub

        Private Function RegelstreckeSerialisieren(regelstrecke As IRegelstrecke) As Serialization.V5.Regelstrecke.Regelstrecke
            Return RegelstreckeSerialisieren(Of Serialization.V5.Regelstrecke.Regelstrecke)(regelstrecke, _registrierteRegelstrecken(regelstrecke))
        End Function

        ''' <summary>
        ''' T is the plain Regelstrecke type or a type derived from it with a parameterless
        ''' constructor. The control fills the object first and the manager second, so manager
        ''' values win where both write the same field.
        ''' </summary>
        Private Shared Function RegelstreckeSerialisieren(Of T As {New, Serialization.V5.Regelstrecke.Regelstrecke})(regelstrecke As IRegelstrecke, manager As ApplikationsManagerBase, Optional ergebnisse As List(Of Serialization.V5.RegelstreckenTest.Ergebnis) = Nothing) As T
            Dim result As New T

            regelstrecke.FillSerializationObject(result)
            manager.FillSerializationObject(result)

            ' Results are attached only when a list is passed and T is the test type. For the
            ' plain type, a passed list is ignored.
            If ergebnisse IsNot Nothing Then
                Dim test As Serialization.V5.RegelstreckenTest.RegelstreckenTest = TryCast(result, Serialization.V5.RegelstreckenTest.RegelstreckenTest)
                If test IsNot Nothing Then test.Ergebnisse = ergebnisse
            End If

            Return result
        End Function

        ''' <summary>
        ''' Creator fields are filled from the license only while the project has no creator first
        ''' name. The changed fields are overwritten on every call, and the updated project is
        ''' written back to the repository before a serialization copy is returned.
        ''' </summary>
        Private Function ProjektSerialisieren() As Serialization.V5.Projekt
            Dim datenbankProjekt As DriveControl.Entities.Projekt = DriveControl.Repositories.Repositories.Current.ProjektRepository.Projekt
            Dim activationLicense As New Activation.License()
            If String.IsNullOrWhiteSpace(datenbankProjekt.ErstellerVorname) Then
                datenbankProjekt.ErstellerNachname = activationLicense.Nachname
                datenbankProjekt.ErstellerVorname = activationLicense.Vorname
                datenbankProjekt.ErstellerFirma = activationLicense.Firma
                datenbankProjekt.ErstellDatum = DateTime.Now
                datenbankProjekt.ErstellAnrede = activationLicense.Anrede
                datenbankProjekt.ErstellEMail = activationLicense.EMail
                datenbankProjekt.ErstellTelefon = activationLicense.Telefon
                datenbankProjekt.ErstellTitel = activationLicense.Titel
            End If
            datenbankProjekt.GeaendertDatum = DateTime.Now
            datenbankProjekt.GeaendertNachname = activationLicense.Nachname
            datenbankProjekt.GeaendertVorname = activationLicense.Vorname
            datenbankProjekt.GeaendertFirma = activationLicense.Firma
            datenbankProjekt.GeaendertAnrede = activationLicense.Anrede
            datenbankProjekt.GeaendertEMail = activationLicense.EMail
            datenbankProjekt.GeaendertTelefon = activationLicense.Telefon
            datenbankProjekt.GeaendertTitel = activationLicense.Titel
            DriveControl.Repositories.Repositories.Current.ProjektRepository.Projekt = datenbankProjekt
            Return New Serialization.V5.Projekt() With {
                .ErstellDatum = datenbankProjekt.ErstellDatum,
                .ErstellerFirma = datenbankProjekt.ErstellerFirma,
                .ErstellerNachname = datenbankProjekt.ErstellerNachname,
                .ErstellerVorname = datenbankProjekt.ErstellerVorname,
                .ErstellTitel = datenbankProjekt.ErstellTitel,
                .ErstellTelefon = datenbankProjekt.ErstellTelefon,
                .ErstellEMail = datenbankProjekt.ErstellEMail,
                .ErstellAnrede = datenbankProjekt.ErstellAnrede,
                .GeaendertDatum = datenbankProjekt.GeaendertDatum,
                .GeaendertNachname = datenbankProjekt.GeaendertNachname,
                .GeaendertVorname = datenbankProjekt.GeaendertVorname,
                .GeaendertFirma = datenbankProjekt.GeaendertFirma,
                .GeaendertAnrede = datenbankProjekt.GeaendertAnrede,
                .GeaendertEMail = datenbankProjekt.GeaendertEMail,
                .GeaendertTelefon = datenbankProjekt.GeaendertTelefon,
                .GeaendertTitel = datenbankProjekt.GeaendertTitel
            }
        End Function

        Private Function RegelstreckenSerialisieren() As Dictionary(Of IRegelstrecke, Serialization.V5.Regelstrecke.Regelstrecke)
            BerechneNichtBerechneteRegelstrecken(False)
            ' Calculates missing results silently first, then serializes every control through
            ' PLINQ, so the per-control serialization calls may run on several threads at once.
            Return _registrierteRegelstrecken.AsParallel().ToDictionary(Function(element) element.Key, Function(element) RegelstreckeSerialisieren(Of Serialization.V5.Regelstrecke.Regelstrecke)(element.Key, element.Value))
        End Function

        Private Function RegelstreckenTestSerialisieren() As Dictionary(Of IRegelstrecke, Serialization.V5.RegelstreckenTest.RegelstreckenTest)
            BerechneNichtBerechneteRegelstrecken(False)
            ' Test serialization needs a cached calculation for every control, which the silent
            ' calculation above provides before GetSerialisierungsErgebnisse reads it.
            Return _registrierteRegelstrecken.AsParallel().ToDictionary(Function(element) element.Key, Function(element) RegelstreckeSerialisieren(Of Serialization.V5.RegelstreckenTest.RegelstreckenTest)(element.Key, element.Value, GetSerialisierungsErgebnisse(element.Key)))
        End Function

        Private Function RegelstreckenTestSerialisieren(regelstrecke As IRegelstrecke) As Serialization.V5.RegelstreckenTest.RegelstreckenTest
            Return RegelstreckeSerialisieren(Of Serialization.V5.RegelstreckenTest.RegelstreckenTest)(regelstrecke, _registrierteRegelstrecken(regelstrecke), GetSerialisierungsErgebnisse(regelstrecke))
        End Function

        Private Function GetSerialisierungsErgebnisse(regelstrecke As IRegelstrecke) As List(Of Serialization.V5.RegelstreckenTest.Ergebnis)
            ' Reads the cached calculation of the control and converts each result value to its
            ' DriveControl form, then to the serialization form. The cache must hold an entry for
            ' the control.
            Return _regelstreckenKalkulationen(regelstrecke).KalkulationsKern.Ergebnisse.Werte.GetAll.Select(Function(ergebnis) Serialization.V5.RegelstreckenTest.Ergebnis.FromDriveControl(ergebnis.ToDriveControl())).ToList
        End Function

        Public Function NORROVIODataErmitteln(fileWriter As INCPFileWriter) As SerialisierungsErgebnis
            fileWriter.Check4ArgumentNull(NameOf(fileWriter))

            ' The writer is chosen by reference identity against the two loader singletons. Any
            ' other writer reaches the exception at the end.
            If fileWriter Is RegelstreckenLoader.Instance Then
                Dim serialisierteRegelstrecken = RegelstreckenSerialisieren()
                Dim norrovioDataErstellen = Function(elemente As IEnumerable(Of Serialization.V5.Regelstrecke.Regelstrecke)) DirectCast(New Serialization.V5.Regelstrecke.NORROVIOData(elemente.ToList, ProjektSerialisieren()), Serialization.V5.IRegelstreckenNorrovioData)

                ' Produces one payload holding all controls plus one single-control payload per
                ' control. With three registered controls, that is a three-element payload and a
                ' dictionary of three one-element payloads.
                Return New SerialisierungsErgebnis() With {
                    .NorrovioData = norrovioDataErstellen(serialisierteRegelstrecken.Values),
                        .NorrovioDataProRegelstrecke = serialisierteRegelstrecken.ToDictionary(Function(element) element.Key,
                                                                                      Function(element) norrovioDataErstellen({element.Value}))
                        }
            ElseIf fileWriter Is RegelstreckenTestLoader.Instance Then
                Dim serialisierteRegelstrecken = RegelstreckenTestSerialisieren()
                ' The test payload is built without a project snapshot, unlike the plain branch.
                Dim norrovioDataErstellen = Function(elemente As IEnumerable(Of Serialization.V5.RegelstreckenTest.RegelstreckenTest)) DirectCast(New Serialization.V5.RegelstreckenTest.NORROVIOData(elemente.ToList), Serialization.V5.IRegelstreckenNorrovioData)

                Return New SerialisierungsErgebnis() With {
                        .NorrovioData = norrovioDataErstellen(serialisierteRegelstrecken.Values),
                        .NorrovioDataProRegelstrecke = serialisierteRegelstrecken.ToDictionary(Function(element) element.Key,
                                                                                      Function(element) norrovioDataErstellen({element.Value}))
                        }
            End If

            Throw New InvalidOperationException($"Unknown file writer type [{fileWriter.GetType()}].")
        End Function

        Private _language As Nova.Web.Language.V2.Language
        ''' <summary>
        ''' Guard that makes HandleValueChanged ignore change events the manager causes itself.
        ''' Every writer restores the previous value after use.
        ''' </summary>
        Private _changeIntern As Boolean
        Private _aktuelleRegelstrecke As IRegelstrecke

        Private Function ManagerErstellenUndRegistrieren(regelstrecke As IRegelstrecke, applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation) As ApplikationsManagerBase
            ' Hooks the same handlers that RegelstreckeDeregistrieren removes, so each control and
            ' manager pair is subscribed exactly once while registered.
            Dim manager As ApplikationsManagerBase = ApplikationsManagerBase.ApplikationsManagerErstellen(applikation)
            AddHandler manager.GetriebeFactoriesChanged, AddressOf ApplikationsManager_GetriebeFactoriesChanged
            AddHandler manager.LastfallAktualisierungNotwendig, AddressOf ApplikationsManager_LastfallAktualisierungNotwendig
            AddHandler manager.ValueChanged, AddressOf ValueChanged

            AddHandler regelstrecke.LastZuruecksetzenErforderlich, AddressOf Regelstrecke_LastZuruecksetzenErforderlich
            AddHandler regelstrecke.LastfallGeaendert, AddressOf Regelstrecke_LastfallGeaendert
            AddHandler regelstrecke.MotorTraceModusChanged, AddressOf Regelstrecke_MotorTraceModusChanged
            AddHandler regelstrecke.ValueChanged, AddressOf ValueChanged
            AddHandler regelstrecke.GetriebeAuswahlGeaendert, AddressOf manager.GetriebeGeaendert
            AddHandler regelstrecke.GetriebeAuswahlGeaendert, AddressOf Regelstrecke_GetriebeAuswahlGeaendert
            AddHandler regelstrecke.MotorAuswahlGeaendert, AddressOf manager.MotorGeaendert
            AddHandler regelstrecke.UmgebungsbedingungenChanged, AddressOf manager.UmgebungsbedingungenChanged

            ' Add throws if the control is already registered, so a control must be deregistered
            ' before it is registered again.
            _registrierteRegelstrecken.Add(regelstrecke, manager)
            ' Seeds the cache with whatever the control last calculated, which may be Nothing and
            ' then makes a later switch to this control calculate.
            _regelstreckenKalkulationen.Add(regelstrecke, regelstrecke.LetzteKalkulation)
            ' Deregistering with changeManagerEntfernen False leaves the history entry in place,
            ' so re-registration keeps the control's existing history.
            _regelstreckenChangeManager.AddIfNotContainsKey(regelstrecke, Function() New ChangeManager(5))

            If (AktuelleRegelstrecke Is Nothing) Then
                AktuelleRegelstrecke = regelstrecke
            End If

            Return manager
        End Function

        Private Function ApplikationsManagerWechseln(neueApplikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation, Optional changeManagerEntfernen As Boolean = True) As ApplikationsManagerBase
            Dim regelstreckeCtrl As IRegelstrecke = AktuelleRegelstrecke
            RegelstreckeDeregistrieren(regelstreckeCtrl, changeManagerEntfernen)
            Return ManagerErstellenUndRegistrieren(regelstreckeCtrl, neueApplikation)
        End Function

        Private Sub ApplikationsManagerAktualisierenUndInitialisieren(neueApplikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation, neuerLastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, Optional changeManagerEntfernen As Boolean = True)
            Using New BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c)
                ' The deregistration inside ApplikationsManagerWechseln clears
                ' AktuelleRegelstrecke, but the registration in the same call sets it again. The
                ' arguments, which are read after that call returns, therefore still refer to the
                ' same control.
                ApplikationsManagerWechseln(neueApplikation, changeManagerEntfernen).Init(neuerLastfall, _language, AktuelleRegelstrecke.Guid, AktuelleRegelstrecke.Getriebe, AktuelleRegelstrecke.Umgebungsbedingungen, AktuelleRegelstrecke.Motor)
            End Using
            SetOberflaeche(AktuelleRegelstrecke)
            BerechneRegelstrecke(AktuelleRegelstrecke, True)
        End Sub

        Private Sub SetSerializationObject(regelstrecke As Serialization.V5.Regelstrecke.Regelstrecke)
            Dim regelstreckeCtrl As IRegelstrecke = AktuelleRegelstrecke
            ' Keeps the history, so the undo or redo position survives the rebuild from the
            ' snapshot.
            RegelstreckeDeregistrieren(regelstreckeCtrl, False)

            ' Regelstrecke mit anderer Applikation richten sich im Init danach, wann sie selbst Daten löschen müssen (z.B. Sonderabtriebswelle)
            ' Das geht aber nur wenn sie dabei auch abgefragt werden, deswegen ist hier Seilantrieb der Default, wenn diese Methode nicht von Rollantrieb aufgerufen wird
            RegelstreckeRegistrieren(regelstreckeCtrl, regelstrecke, False)
            ' Unsaved state after an undo or redo is taken from the history itself. Stepping back
            ' to the first entry can therefore report the control as unchanged.
            RaiseEvent RegelstreckenAenderungsStatusAktualisiert(Me, New RegelstreckeAenderungsStatusAktualisiertEventArgs({regelstreckeCtrl}, _regelstreckenChangeManager(regelstreckeCtrl).UndoAvailable))
            RaiseEvent ApplikationGewechselt(Me, New ApplikationGewechseltEventArgs(regelstrecke.Applikation, regelstreckeCtrl))
        End Sub

        ''' <summary>
        ''' Runs lazily and yields nothing when the control has no cache entry. Otherwise it yields
        ''' the calculation's messages first and the manager's messages second.
        ''' </summary>
        Private Iterator Function MeldungenErmitteln(regelstrecke As IRegelstrecke) As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung)
            Dim kalkulation As RegelstreckeKalkuliertEventArgs = Nothing
            If _regelstreckenKalkulationen.TryGetValue(regelstrecke, kalkulation) Then
                For Each meldung In kalkulation.MeldungenErmitteln()
                    Yield meldung
                Next
                For Each meldung In _registrierteRegelstrecken(regelstrecke).MeldungenErmitteln()
                    Yield meldung
                Next
            End If
        End Function

        ''' <summary>
        ''' Registration map from control to its application manager. Its keys define which controls
        ''' exist for switching, saving and disposal.
        ''' </summary>
        Private ReadOnly _registrierteRegelstrecken As New Dictionary(Of IRegelstrecke, ApplikationsManagerBase)
        ''' <summary>
        ''' Last calculation per control, or Nothing before the first one. Entries are removed on
        ''' deregistration together with the registration.
        ''' </summary>
        Private ReadOnly _regelstreckenKalkulationen As New Dictionary(Of IRegelstrecke, RegelstreckeKalkuliertEventArgs)
        ''' <summary>
        ''' Undo and redo history per control, which can outlive a registration when deregistration
        ''' is asked to keep it.
        ''' </summary>
        Private ReadOnly _regelstreckenChangeManager As New Dictionary(Of IRegelstrecke, ChangeManager)
        ''' <summary>
        ''' Keyed by Guid rather than by control, and the value is Nothing for controls loaded
        ''' without test results.
        ''' </summary>
        Private ReadOnly _regelstreckenErwarteteErgebnisse As New Dictionary(Of Guid, List(Of KalkulationsErgebnis))
        ''' <summary>
        ''' Shared flag passed to every calculation, separate from the instance flag below that
        ''' selects the load image.
        ''' </summary>
        Public Shared _motorTraceModusAktivBerechnung As Boolean
        Private _motorTraceModusAktiv As Boolean
    End Class
End Namespace
