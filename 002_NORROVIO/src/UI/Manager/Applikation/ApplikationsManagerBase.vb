' Manages the load and accessory controls one application shows for a drive design, and turns
' their input into calculation entities, serialized loads and messages. One prototype per subclass
' is built lazily and found by Applikation, and callers get an empty copy of it. Init then creates
' or reuses controls for the current Lastfall, wraps each one in a collapsible panel and hooks its
' change event. A Lastfall switch stores the old Lastfall's serialized loads, disposes the
' controls the new handler does not need, keeps the ones it still needs and creates the rest. It
' then restores any loads remembered for the new Lastfall. Results, gearbox, motor and environment
' changes flow down into the controls, while value changes, messages and gearbox field filters
' flow back out.
Imports System.Reflection
Imports C1.Win.C1Report
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.Extensions
Imports Nova.Web.Language.V2
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.UI.Zubehoer
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports System.ComponentModel
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Manager.Lastfall
Imports Nova.WinForms.TelerikExt.Controls
Imports System.Collections.ObjectModel
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Filter
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Serialization.V5.Regelstrecke.Zubehoer
Imports NORROVIO.Extensions
Imports PELNOVAN.Tools.Extensions

Namespace UI.Manager.Applikation
    ''' <summary>
    ''' Each concrete subclass needs a parameterless constructor, because both the prototype list
    ''' and CreateEmptyCopy build instances through Activator.CreateInstance(type).
    ''' </summary>
    Public MustInherit Class ApplikationsManagerBase
        Implements IDisposable
        Implements IMeldungenProvider
        Implements IControlTypeProvider
        Implements IMeldungenVerarbeitung
        ''' <summary>
        ''' While True, value-change and result-hover handlers return at once. A new instance starts
        ''' disabled, and only Enable (called by CreateEmptyCopy by default) turns it on, so the
        ''' prototypes never react to events.
        ''' </summary>
        Private _isDisabled As Boolean
        ''' <summary>
        ''' The type the filled calculation entity is created from; it also closes the generic
        ''' control interfaces below.
        ''' </summary>
        Private ReadOnly _driveControlEntityType As Type
        ''' <summary>
        ''' Passed unchanged to the Lastfall handler in BerechneLast.
        ''' </summary>
        Private ReadOnly _basicAppLastType As Type

        ''' <summary>
        ''' Every mapping pairs one control with the panel that hosts it. The collection is
        ''' replaced, never mutated, on each Init and partial dispose, so callers holding the old
        ''' one keep a stable snapshot. It stays Nothing until the first Init.
        ''' </summary>
        Private _lastControls As ReadOnlyCollection(Of ControlContainerMappingElementBase(Of ILastControl))
        Private _zubehoerControls As ReadOnlyCollection(Of ControlContainerMappingElementBase(Of IZubehoer))

        ''' <summary>
        ''' ILastControl closed over the entity type; only controls implementing it can contribute
        ''' to the entity in GetFilledDriveControlEntityInstance.
        ''' </summary>
        Private ReadOnly _lastControlInterfaceType As Type

        Private ReadOnly _zubehoerControlInterfaceType As Type
        ''' <summary>
        ''' Holds one entry per Lastfall enum value, each starting as Nothing, so the indexer reads
        ''' and writes in LastfallWechseln never miss a key. A Lastfall that has not been left yet
        ''' maps to Nothing, and restoring it then imports no loads.
        ''' </summary>
        Private ReadOnly _letzteLastfallStatus As Dictionary(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, List(Of LastObjekt))

        Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs
        Private _lastfallHandler As LastfallManagerBase
        Private _motorTraceModusAktiv As Boolean

#Region "Abstract Functions"
        Public MustOverride ReadOnly Property Applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation
        Public MustOverride Function GetLastImage(motorTraceModusAktiv As Boolean) As Image
        Public MustOverride Sub SetZusatzdaten(last As Object, neuEinSeg As NORROVIO.Load.Zeitverlauf.EinzelSegment, pause As Boolean, neuBewegung As NORROVIO.Load.Zeitverlauf.Bewegung)

        Protected MustOverride Sub FillDriveControlEntityInstance(lastControl As IContainerInformation, driveControlEntity As Object)

        Protected MustOverride Function GetApplikationsAbhaengigeLastControlTypen(lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of Type)
        Protected MustOverride Function GetBewegungsTyp() As BewegungsTyp
        Protected MustOverride Function GetNORROVIOApplicationDefaults() As NORROVIOApplicationDefaults

#End Region

#Region "Constructors"
        ''' <summary>
        ''' Both types must be non-null. The generic interface types are closed here once, so later
        ''' type checks are plain IsInstanceOfType calls.
        ''' </summary>
        Public Sub New(ByVal driveControlEntityType As Type, ByVal basicAppLastType As Type)
            driveControlEntityType.Check4ArgumentNull("driveControlEntityType")
            basicAppLastType.Check4ArgumentNull("basicAppLastType")

            _driveControlEntityType = driveControlEntityType
            _basicAppLastType = basicAppLastType
            _isDisabled = True

            _lastControlInterfaceType = GetType(ILastControl(Of )).MakeGenericType(_driveControlEntityType)
            _zubehoerControlInterfaceType = GetType(IZubehoer(Of )).MakeGenericType(_driveControlEntityType)
            _letzteLastfallStatus = PELNOVAN.Tools.Enums.Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)() _
                                        .ToDictionary(Function(value) value,
                                                      Function(value) CType(Nothing, List(Of LastObjekt)))
            ' Every instance, prototypes included, subscribes to the shared hover event here;
            ' Dispose is the only place that unsubscribes.
            AddHandler Application.ErgebnisItemHoveringStateChanged, AddressOf Application_ErgebnisItemHoveringStateChanged
        End Sub

#End Region

#Region "Static Properties / Methods"

        ''' <summary>
        ''' Built on first use by scanning all subclasses; the resulting prototypes are never
        ''' initialized and serve only as lookup keys and copy sources.
        ''' </summary>
        Private Shared ReadOnly AlleApplikationsManager As New Lazy(Of ReadOnlyCollection(Of ApplikationsManagerBase))(AddressOf AlleApplikationsManagerErmitteln)

        ''' <summary>
        ''' Single throws unless exactly one subclass reports the given Applikation, so two
        ''' subclasses for the same Applikation, or none, fail here. The caller receives a fresh,
        ''' enabled copy rather than the shared prototype.
        ''' </summary>
        Public Shared Function ApplikationsManagerErstellen(ByVal applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation) As ApplikationsManagerBase
            Return AlleApplikationsManager.Value _
                .Single(Function(lastControlManager) lastControlManager.Applikation = applikation) _
                .CreateEmptyCopy()
        End Function

        Private Shared Function AlleApplikationsManagerErmitteln() As ReadOnlyCollection(Of ApplikationsManagerBase)
            Return _
                (From type In GetType(ApplikationsManagerBase).GetSubclassTypes()
                Select CType(Activator.CreateInstance(type), ApplikationsManagerBase)).ToList() _
                .AsReadOnly()
        End Function

        ''' <summary>
        ''' The type must derive from Control, have a parameterless constructor and implement T.
        ''' SetDefaults runs before the context values are assigned, so the defaults cannot
        ''' overwrite the design's GUID, gearbox, environment or motor.
        ''' </summary>
        Private Shared Function CreateInstanceForControlType(Of T As IContainerInformation)(
                                type As Type,
                                regelstreckenGuid As Guid,
                                getriebe As DriveControl.Entities.Getriebe,
                                umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen,
                                motor As DriveControl.Entities.Motor) _
                                As ControlCreationInfo(Of T)
            Dim controlInstanz = CType(Activator.CreateInstance(type), Control)
            controlInstanz.Dock = DockStyle.Fill
            Dim ret As New ControlCreationInfo(Of T)(controlInstanz)
            ret.ContainerInfo.SetDefaults()
            ret.ContainerInfo.RegelstreckenGuid = regelstreckenGuid
            ret.ContainerInfo.Getriebe = getriebe
            ret.ContainerInfo.Umgebungsbedingungen = umgebungsbedingungen
            ret.ContainerInfo.Motor = motor
            Return ret
        End Function

        ''' <summary>
        ''' Merges the kept controls with newly created ones and sorts them by their type's position
        ''' in the required type list, so the on-screen order follows the handler regardless of
        ''' which controls survived. Example: required {A, B, C} with B kept gives B, A, C after
        ''' Concat and A, B, C after OrderBy.
        ''' </summary>
        Private Shared Function GetEffektiveControls(Of T As IContainerInformation)(
                                lastfallWechselEinstellungen As LastfallWechselEinstellungen(Of T),
                                language As Nova.Web.Language.V2.Language,
                                regelstreckenGuid As Guid,
                                getriebe As DriveControl.Entities.Getriebe,
                                umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen,
                                Motor As DriveControl.Entities.Motor) _
                                As IEnumerable(Of ControlContainerMappingElementBase(Of T))

            Return lastfallWechselEinstellungen.BeizubehaltendeControls _
                    .Concat(ControlInstanzenErstellen(Of T)(lastfallWechselEinstellungen.ZuErstellendeControlTypen, language, regelstreckenGuid, getriebe, umgebungsbedingungen, Motor)) _
                    .OrderBy(Function(ctrl) Array.IndexOf(lastfallWechselEinstellungen.BenoetigteControlTypen, ctrl.Control.GetType()))

        End Function

        ''' <summary>
        ''' Creation is deferred: controls are only instantiated when the result is enumerated,
        ''' which in Init happens through ToList.
        ''' </summary>
        Private Shared Function ControlInstanzenErstellen(Of T As IContainerInformation)(
                                lastControlTypen As IEnumerable(Of Type), language As Nova.Web.Language.V2.Language,
                                regelstreckenGuid As Guid,
                                getriebe As DriveControl.Entities.Getriebe,
                                umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen,
                                motor As DriveControl.Entities.Motor) _
                                As IEnumerable(Of ControlContainerMappingElementBase(Of T))
            Return lastControlTypen _
                    .Select(Function(lastControlType) CreateInstanceForControlType(Of T)(lastControlType, regelstreckenGuid, getriebe, umgebungsbedingungen, motor)) _
                    .Select(Function(lastControl) CreateNewContainer(Of T)(lastControl, language))

        End Function

        ''' <summary>
        ''' Each control gets its own panel that fills its parent and sizes itself, with a bold
        ''' version of the panel's current font and 3 pixels of padding above and below. Container
        ''' captions are translated right away for the given language.
        ''' </summary>
        Private Shared Function CreateNewContainer(Of T As IContainerInformation)(ctrl As ControlCreationInfo(Of T), language As Nova.Web.Language.V2.Language) As ControlContainerMappingElementBase(Of T)
            Dim container As New CollapsiblePanel With {.AutoSize = True,
                                                                .Dock = DockStyle.Fill}
            container.ForeColor = [Lib].Color.NORROVIOColors.CollapsiblePanelForeColor
            With container

                .Font = New Font(.Font, FontStyle.Bold)
                .PanelContainer.Padding = New Padding(0, 3, 0, 3)
                .PanelContainer.Controls.Add(ctrl.Control)
            End With

            Dim control As New ControlContainerMappingElementBase(Of T)(ctrl.ContainerInfo, container)
            control.SetContainerTranslations(language)
            Return control
        End Function

        ''' <summary>
        ''' Returns a new set on every call, so callers cannot change the manager's collections, and
        ''' a panel shared by several mappings appears once.
        ''' </summary>
        Private Shared Function GetControlsContainer(Of T As IContainerInformation)(controlContainerMappingElements As IEnumerable(Of ControlContainerMappingElementBase(Of T))) As HashSet(Of CollapsiblePanel)
            Return controlContainerMappingElements.Select(Function(c) c.Container).ToHashSet()
        End Function

#End Region


        Public Event LastfallAktualisierungNotwendig As EventHandler(Of EventArgs)
        Public Event ValueChanged As EventHandler(Of ApplicationsManagerValueChangedEventArgs)
        Public Event GetriebeFactoriesChanged As EventHandler(Of GetriebeFactoriesChangedEventArgs)

        Public ReadOnly Property MotorTraceModusAktiv As Boolean
            Get
                Return _motorTraceModusAktiv
            End Get
        End Property

        ''' <summary>
        ''' Like the other control properties, this throws if read before Init, while the backing
        ''' collection is still Nothing.
        ''' </summary>
        Protected ReadOnly Property LastControls As IEnumerable(Of ILastControl)
            Get
                Return _lastControls.Select(Function(lastControl) lastControl.Control)
            End Get
        End Property
        Protected ReadOnly Property ZubehoerControls As IEnumerable(Of IZubehoer)
            Get
                Return _zubehoerControls.Select(Function(zubehoerControl) zubehoerControl.Control)
            End Get
        End Property

        Public ReadOnly Property LastControlsContainer As IReadOnlyCollection(Of CollapsiblePanel)
            Get
                Return GetControlsContainer(_lastControls)
            End Get
        End Property

        Public ReadOnly Property ZubehoerControlsContainer As IReadOnlyCollection(Of CollapsiblePanel)
            Get
                Return GetControlsContainer(_zubehoerControls)
            End Get
        End Property

        Public ReadOnly Property ZubehoerControlsContainerMappingElements As IReadOnlyCollection(Of ControlContainerMappingElementBase(Of IZubehoer))
            Get
                Return _zubehoerControls
            End Get
        End Property

#Region "LastControl Events"
        Public ReadOnly Property AktuellerLastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
            Get

                ' Reads through the handler, so it is only valid once Init has set
                ' LastfallHandler.
                Return LastfallHandler.Lastfall
            End Get
        End Property

        Public Property LastfallHandler As LastfallManagerBase
            Get
                Return _lastfallHandler

            End Get
            Private Set(value As LastfallManagerBase)
                _lastfallHandler = value
            End Set
        End Property
        ''' <summary>
        ''' The setter pushes the result to every control, but skips a control when both its current
        ''' value and the new one are Nothing, so clearing an already clear control does not trigger
        ''' its setter. The control that supports a force application point, if any, recalculates
        ''' it, and the handler gets the same result last.
        ''' </summary>
        Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs
            Get
                Return _letzteKalkulation
            End Get
            Set(value As RegelstreckeKalkuliertEventArgs)
                _letzteKalkulation = value
                For Each lastControl In _lastControls
                    If lastControl.Control.LetzteKalkulation IsNot Nothing OrElse _letzteKalkulation IsNot Nothing Then
                        lastControl.Control.LetzteKalkulation = _letzteKalkulation
                    End If
                Next

                For Each zubehoerControl In _zubehoerControls
                    If zubehoerControl.Control.LetzteKalkulation IsNot Nothing OrElse _letzteKalkulation IsNot Nothing Then
                        zubehoerControl.Control.LetzteKalkulation = _letzteKalkulation
                    End If
                Next
                Dim ikraftangriffspunktElement = GetIKraftangriffspunktElement()
                ikraftangriffspunktElement?.KraftangriffspunktAktualisieren(_letzteKalkulation)

                LastfallHandler.LetzteKalkulation = _letzteKalkulation
            End Set
        End Property
        ''' <summary>
        ''' The global setting for marking input fields is checked on every event, so toggling it
        ''' takes effect without resubscribing. Each control linked to the hovered result's key gets
        ''' the event's new highlight state.
        ''' </summary>
        Private Sub Application_ErgebnisItemHoveringStateChanged(sender As Object, e As ErgebnisItemHoveringStateChangedEventArgs)
            If _isDisabled OrElse Not Main.gApp.Environment.Config.ErgebnisseEingabefelderMarkieren Then Return
            For Each highlighteableControl In HighlightableControlsErmitteln(e.ErgebnisItem.GetKalkulationsErgebnisKey)
                highlighteableControl.Highlighted = e.NewValue
            Next
        End Sub
        ''' <summary>
        ''' Only the motor-trace import flag is passed on from the control's event; subclasses may
        ''' override to react before or instead of raising ValueChanged.
        ''' </summary>
        Protected Overridable Sub LastControl_ValueChanged(sender As Object, e As LastControlValueChangedEventArgs)
            If _isDisabled Then Return

            RaiseEvent ValueChanged(Me, New ApplicationsManagerValueChangedEventArgs With {.MotorTraceDateiImportDurchgefuehrt = e.MotorTraceDateiImportDurchgefuehrt})
        End Sub

        ''' <summary>
        ''' An accessory change can alter which gearboxes are allowed, so listeners get a newly
        ''' built filter factory first and the general ValueChanged second.
        ''' </summary>
        Protected Overridable Sub ZubehoerControl_ValueChanged(sender As Object, e As EventArgs)
            If _isDisabled Then Return

            RaiseEvent GetriebeFactoriesChanged(Me, New GetriebeFactoriesChangedEventArgs(GetGetriebeFeldFilterFactory()))
            RaiseEvent ValueChanged(Me, New ApplicationsManagerValueChangedEventArgs)
        End Sub
#End Region

#Region "LastControlManagerFunktionen"
        Public Sub Enable()
            _isDisabled = False
        End Sub
        Public Sub Disable()
            _isDisabled = True
        End Sub

        Public Sub Init(ByVal regelstreckeEntity As Serialization.V5.Regelstrecke.Regelstrecke, language As Nova.Web.Language.V2.Language, regelstreckenGuid As Guid, getriebe As DriveControl.Entities.Getriebe, umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, motor As DriveControl.Entities.Motor)
            ' A new design comes without an entity (RegelstreckeRegistrieren passes Nothing); it starts
            ' with the default Lastfall instead of failing on the empty Nullable.
            Init(If(regelstreckeEntity?.Lastfall, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl), regelstreckeEntity?.Last, language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor)
        End Sub

        ''' <summary>
        ''' Must run after Init, because it only fills existing accessory controls. Each serialized
        ''' accessory goes to every control whose supported type equals its runtime type exactly; a
        ''' subclass of that type does not match, and accessories without a matching control are
        ''' ignored.
        ''' </summary>
        Public Sub InitZubehoere(ByVal regelstreckeEntity As Serialization.V5.Regelstrecke.Regelstrecke)

            If regelstreckeEntity?.Zubehoere IsNot Nothing Then
                For Each zubehoer As Serialization.V5.Regelstrecke.Zubehoer.Zubehoer In regelstreckeEntity.Zubehoere

                    Dim zubehoerType As Type = zubehoer.GetType()

                    For Each ctrl In _zubehoerControls.Where(Function(c) c.Control.UnterstuetzerZubehoerTyp Is zubehoerType)
                        ctrl.Control.SetZubehoer(zubehoer)
                    Next
                Next
            End If
        End Sub
        ''' <summary>
        ''' The current collections serve as the basis for the switch settings, so on a first call
        ''' (still Nothing) every required control is created, and on later calls matching controls
        ''' are kept.
        ''' </summary>
        Private Sub Init(ByVal lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, ByVal last As IEnumerable(Of LastObjekt), language As Nova.Web.Language.V2.Language, regelstreckenGuid As Guid, getriebe As DriveControl.Entities.Getriebe, umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, motor As DriveControl.Entities.Motor)
            Init(New LastfallWechselEinstellungen(Of ILastControl)(lastfall, AddressOf GetLastControlTypes, _lastControls?.ToArray), New LastfallWechselEinstellungen(Of IZubehoer)(lastfall, AddressOf GetZubehoerControlTypes, _zubehoerControls?.ToArray), last, language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor)
        End Sub
        ''' <summary>
        ''' Loads are imported only into controls created by this call. Controls whose type the
        ''' handler itself lists are moved to the end of the sequence, and kept controls are
        ''' dropped, so they keep their current values. ToDictionary throws if two load objects
        ''' share a LastTyp.
        ''' </summary>
        Private Sub Init(lastfallWechselEinstellungen As LastfallWechselEinstellungen(Of ILastControl), zubehoerWechselEinstellungen As LastfallWechselEinstellungen(Of IZubehoer), last As IEnumerable(Of LastObjekt), language As Nova.Web.Language.V2.Language, regelstreckenGuid As Guid, getriebe As DriveControl.Entities.Getriebe, umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, motor As DriveControl.Entities.Motor)
            Init(lastfallWechselEinstellungen, zubehoerWechselEinstellungen, language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor)

            If last IsNot Nothing Then
                Dim lastDictionary = last.ToDictionary(Function(lastObjekt) lastObjekt.LastTyp)

                Dim lastControlTypen = lastfallWechselEinstellungen.NeuerLastfallHandler.GetLastControlTypes.ToArray
                Dim bestehendeControls = _lastControls.Where(Function(ctrl) lastControlTypen.Contains(ctrl.Control.GetType())).ToArray
                ' Except also removes duplicate mappings; the order matters only if several
                ' controls read the same load type.
                Dim lastControlsImportieren = _lastControls.Except(bestehendeControls).Concat(bestehendeControls)

                lastControlsImportieren = lastControlsImportieren.Except(lastfallWechselEinstellungen.BeizubehaltendeControls)


                Dim lObj As LastObjekt = Nothing

                For Each lastControlContainerMapping In lastControlsImportieren
                    lObj = Nothing

                    ' A control whose load type has no stored object keeps the defaults it got at
                    ' creation.
                    If lastDictionary.TryGetValue(lastControlContainerMapping.Control.UnterstuetzerLastTyp, lObj) Then

                        lastControlContainerMapping.Control.SetLast(lObj, GetNORROVIOApps())
                    End If
                Next
            End If
        End Sub
        Public Sub Init(ByVal lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, language As Nova.Web.Language.V2.Language, regelstreckenGuid As Guid, getriebe As DriveControl.Entities.Getriebe, umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, motor As DriveControl.Entities.Motor)
            Init(New LastfallWechselEinstellungen(Of ILastControl)(lastfall, AddressOf GetLastControlTypes, _lastControls?.ToArray), New LastfallWechselEinstellungen(Of IZubehoer)(lastfall, AddressOf GetZubehoerControlTypes, _zubehoerControls?.ToArray), language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor)
        End Sub
        ''' <summary>
        ''' Only new controls get their ValueChanged handler attached, because the kept controls are
        ''' already subscribed; adding it again would raise ValueChanged twice per change. The
        ''' handler is switched before the Lastfall is announced to controls implementing
        ''' ILastFallInfo, so they see the new state.
        ''' </summary>
        Private Sub Init(lastfallWechselEinstellungen As LastfallWechselEinstellungen(Of ILastControl), zubehoerWechselEinstellungen As LastfallWechselEinstellungen(Of IZubehoer), language As Nova.Web.Language.V2.Language, regelstreckenGuid As Guid, getriebe As DriveControl.Entities.Getriebe, umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, motor As DriveControl.Entities.Motor)
            _lastControls = GetEffektiveControls(lastfallWechselEinstellungen, language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor).ToList.AsReadOnly()

            _zubehoerControls = GetEffektiveControls(zubehoerWechselEinstellungen, language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor).ToList.AsReadOnly()

            For Each lastControl In _lastControls.Except(lastfallWechselEinstellungen.BeizubehaltendeControls)
                AddHandler lastControl.Control.ValueChanged, AddressOf LastControl_ValueChanged
            Next

            For Each zubehoerControl In _zubehoerControls.Except(zubehoerWechselEinstellungen.BeizubehaltendeControls)
                AddHandler zubehoerControl.Control.ValueChanged, AddressOf ZubehoerControl_ValueChanged
            Next

            LastfallHandler = lastfallWechselEinstellungen.NeuerLastfallHandler
            For Each lastfall As ILastFallInfo In _lastControls.Select(Function(lastControl) lastControl.Control).OfType(Of ILastFallInfo).Concat(_zubehoerControls.Select(Function(zubehoerControl) zubehoerControl.Control).OfType(Of ILastFallInfo))
                lastfall.LastFallAktualisieren(lastfallWechselEinstellungen.NeuerLastfallHandler.Lastfall)
            Next
        End Sub

        ''' <summary>
        ''' Accessory controls fill the entity before load controls; both loops skip controls that
        ''' do not implement the interface closed over the entity type. An entity implementing
        ''' IFillableEntity additionally receives the gearbox properties after all controls have
        ''' written.
        ''' </summary>
        Public Function GetFilledDriveControlEntityInstance(fensaniaGetriebe As DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe) As Object
            Dim ret = CreateDriveControlEntityInstance()
            For Each zubehoerControl In _zubehoerControls.Where(Function(ctrl) _zubehoerControlInterfaceType.IsInstanceOfType(ctrl.Control))
                FillDriveControlEntityInstance(zubehoerControl.Control, ret)
            Next

            For Each lastControl In _lastControls.Where(Function(ctrl) _lastControlInterfaceType.IsInstanceOfType(ctrl.Control))
                FillDriveControlEntityInstance(lastControl.Control, ret)
            Next

            If TypeOf ret Is DriveControl.Regelstrecke.Last.Applikationen.IFillableEntity Then
                Dim entity = CType(ret, DriveControl.Regelstrecke.Last.Applikationen.IFillableEntity)
                entity.FillFensaniaGetriebeProperties(fensaniaGetriebe)
                ret = entity
            End If
            Return ret
        End Function

        ''' <summary>
        ''' Only the load controls are reset; accessory controls keep their values.
        ''' </summary>
        Public Overridable Sub Reset()

            For Each lastControl In _lastControls
                lastControl.Control.Reset()
            Next
        End Sub

        Public Overridable Sub SetTranslations(language As Nova.Web.Language.V2.Language)

            For Each lastControl In _lastControls
                lastControl.SetTranslations(language)
            Next
            For Each zubehoerControl In _zubehoerControls
                zubehoerControl.SetTranslations(language)
            Next
        End Sub

        ''' <summary>
        ''' Returns a new instance of the same runtime type with no controls yet; passing False
        ''' leaves it disabled, so it ignores events until Enable is called.
        ''' </summary>
        Public Function CreateEmptyCopy(Optional ByVal enableManager As Boolean = True) As ApplikationsManagerBase
            Dim ret = CType(Activator.CreateInstance(Me.GetType()), ApplikationsManagerBase)
            If enableManager Then ret.Enable()
            Return ret
        End Function

        ''' <summary>
        ''' Unhooks the shared hover event first, so a disposed manager stops reacting to it, then
        ''' disposes every control panel it still owns.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            RemoveHandler Application.ErgebnisItemHoveringStateChanged, AddressOf Application_ErgebnisItemHoveringStateChanged
            DisposeLastControls()
            DisposeZubehoerControls()
        End Sub
#End Region

        ''' <summary>
        ''' Subclasses can override this to build the entity some other way; by default the entity
        ''' type needs a parameterless constructor.
        ''' </summary>
        Protected Overridable Function CreateDriveControlEntityInstance() As Object

            Return Activator.CreateInstance(_driveControlEntityType)

        End Function
        ''' <summary>
        ''' Lastfall values other than the four listed throw, so a new enum value has to be added
        ''' here explicitly.
        ''' </summary>
        Protected Function IstLastfall123(lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As Boolean
            Select Case lastfall
                Case DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb
                    Return True
                Case DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KomplexeLast
                    Return False
                Case Else
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(lastfall)
            End Select

        End Function

        ''' <summary>
        ''' Builds a newly filled entity and a fresh application set on every call, and passes
        ''' SetZusatzdaten as a callback the handler can use for extra per-segment data.
        ''' </summary>
        Public Function BerechneLast(fensaniaGetriebe As DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe) As LastBerechnungsErgebnis
            Return LastfallHandler.BerechneLast(_basicAppLastType, GetFilledDriveControlEntityInstance(fensaniaGetriebe), GetNORROVIOApps(), _lastControls.Select(Function(ctrl) ctrl.Control).ToArray(), AddressOf SetZusatzdaten)
        End Function
        ''' <summary>
        ''' By default every Lastfall that has a registered handler is allowed; subclasses narrow
        ''' this down.
        ''' </summary>
        Public Overridable Function GetErlaubteLastfaelle() As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
            Return LastfallManagerBase.AlleLastfallHandler.Value.Select(Function(handler) handler.Lastfall)
        End Function

        ''' <summary>
        ''' Gives one entry per load control, in display order.
        ''' </summary>
        Public Function GetSerializedLast() As List(Of LastObjekt)
            Return _lastControls.Select(Function(ctrl) ctrl.Control.GetLast()).ToList()


        End Function
        Public Function GetSerializedZubehoere() As List(Of Serialization.V5.Regelstrecke.Zubehoer.Zubehoer)
            Return _zubehoerControls.Select(Function(ctrl) ctrl.Control.GetZubehoer()).ToList()


        End Function
        ''' <summary>
        ''' The current loads are saved before anything is disposed, so the old Lastfall can be
        ''' restored later. Both switch settings are computed against the controls that exist before
        ''' disposal; the dispose helpers then remove the dropped mappings, and Init adds kept and
        ''' new ones back. Switching to the Lastfall already active keeps every control and imports
        ''' nothing.
        ''' </summary>
        Public Sub LastfallWechseln(neuerLastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, language As Nova.Web.Language.V2.Language, regelstreckenGuid As Guid, getriebe As DriveControl.Entities.Getriebe, umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, motor As DriveControl.Entities.Motor)
            _letzteLastfallStatus(AktuellerLastfall) = GetSerializedLast()

            Dim lastfallWechselEinstellungenLast As New LastfallWechselEinstellungen(Of ILastControl)(neuerLastfall, AddressOf GetLastControlTypes, _lastControls.ToArray())
            Dim lastfallWechselEinstellungenZubehoer As New LastfallWechselEinstellungen(Of IZubehoer)(neuerLastfall, AddressOf GetZubehoerControlTypes, _zubehoerControls.ToArray)

            DisposeLastControls(lastfallWechselEinstellungenLast.ZuDisposendeControls)
            DisposeZubehoerControls(lastfallWechselEinstellungenZubehoer.ZuDisposendeControls)
            Init(lastfallWechselEinstellungenLast,
                 lastfallWechselEinstellungenZubehoer,
                 _letzteLastfallStatus(neuerLastfall), language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor)
        End Sub

        ''' <summary>
        ''' The flag has to be set before the switch, because GetLastControlTypes copies it into the
        ''' handler while the new control types are gathered. The switch always goes to
        ''' KomplexeLast, whether the mode is being turned on or off.
        ''' </summary>
        Public Sub ToggleMotorTraceModus(motorTraceModusAktiv As Boolean, language As Nova.Web.Language.V2.Language, regelstreckenGuid As Guid, getriebe As DriveControl.Entities.Getriebe, umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, motor As DriveControl.Entities.Motor)
            _motorTraceModusAktiv = motorTraceModusAktiv
            LastfallWechseln(DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KomplexeLast, language, regelstreckenGuid, getriebe, umgebungsbedingungen, motor)

        End Sub

        ''' <summary>
        ''' Messages are passed on only to load controls that process them; accessory controls
        ''' receive nothing.
        ''' </summary>
        Public Sub MeldungenVerarbeiten(meldungen As DriveControl.Regelstrecke.Meldungen.Meldung()) Implements IMeldungenVerarbeitung.MeldungenVerarbeiten
            For Each meldungenVerarbeitung In _lastControls.Select(Function(ctrl) ctrl.Control).OfType(Of IMeldungenVerarbeitung)
                meldungenVerarbeitung.MeldungenVerarbeiten(meldungen)
            Next
        End Sub

        ''' <summary>
        ''' Compares the controls a Lastfall needs with the ones that exist, by exact runtime type,
        ''' and sorts them into three groups: keep, dispose and create.
        ''' </summary>
        Private Class LastfallWechselEinstellungen(Of T As IContainerInformation)
            Public ReadOnly Property NeuerLastfallHandler As LastfallManagerBase
            Public ReadOnly Property BenoetigteControlTypen As Type()
            Private ReadOnly Property AktuelleLastControlTypen As Type()
            Public ReadOnly Property BeizubehaltendeControls As ControlContainerMappingElementBase(Of T)()
            Public ReadOnly Property ZuDisposendeControls As ControlContainerMappingElementBase(Of T)()
            Public ReadOnly Property ZuErstellendeControlTypen As Type()

            ''' <summary>
            ''' With no current controls, everything required is created. Otherwise a control is
            ''' disposed when its type is not required, and kept when it is. A type is created when
            ''' no current control has it; Except also collapses a type listed twice into a single
            ''' control. Example: required {A, B}, current {B, X} gives dispose X, keep B, create A.
            ''' </summary>
            Public Sub New(lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, getLastControlTypen As Func(Of LastfallManagerBase, IEnumerable(Of Type)), aktuelleLastControls As ControlContainerMappingElementBase(Of T)())

                NeuerLastfallHandler = LastfallManagerBase.GetLastfallHandler(lastfall)
                BenoetigteControlTypen = getLastControlTypen(NeuerLastfallHandler).ToArray()

                If aktuelleLastControls Is Nothing Then
                    AktuelleLastControlTypen = {}
                    ZuDisposendeControls = {}
                    BeizubehaltendeControls = {}
                    ZuErstellendeControlTypen = BenoetigteControlTypen
                Else

                    AktuelleLastControlTypen = aktuelleLastControls.Select(Function(ctrl) ctrl.Control.GetType()).ToArray
                    ZuDisposendeControls = aktuelleLastControls.Where(Function(ctrl) Not BenoetigteControlTypen.Contains(ctrl.Control.GetType())).ToArray
                    BeizubehaltendeControls = aktuelleLastControls.Except(ZuDisposendeControls).ToArray()
                    ZuErstellendeControlTypen = BenoetigteControlTypen.Except(AktuelleLastControlTypen).ToArray()
                End If

            End Sub
        End Class

        ''' <summary>
        ''' The constructor stores the same instance once as its container interface and once as a
        ''' WinForms control, so both views always refer to one object.
        ''' </summary>
        Private Class ControlCreationInfo(Of T As IContainerInformation)

            Public ReadOnly Property ContainerInfo As T
            Public ReadOnly Property Control As Control

            Public Sub New(control As Object)
                ContainerInfo = control
                Me.Control = control
            End Sub
        End Class

        ''' <summary>
        ''' Combines an exclusion rule for output shafts reserved by other applications with the
        ''' filters each accessory control supplies. The factory list is copied once at
        ''' construction, so later accessory changes need a new factory, which
        ''' ZubehoerControl_ValueChanged provides.
        ''' </summary>
        Private Class GetriebeFeldFilterFactory
            Implements IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe)

            Private ReadOnly _applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation
            Private ReadOnly _getriebeFeldFilterFactories As IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe)()

            Public Sub New(applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation, getriebeFeldFilterFactories As IEnumerable(Of IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe)))
                _applikation = applikation
                _getriebeFeldFilterFactories = getriebeFeldFilterFactories?.ToArray
            End Sub

            Public Function Create(feld As GetriebeFeld, ausgewaehlterWertErmitteln As Func(Of GetriebeFeld, String)) As IEnumerable(Of IFeldFilter(Of GetriebeFeld, DriveControl.Entities.Getriebe)) Implements IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe).Create
                Return GetAusfuehrungAbtriebswellePrioRegelFilterMitExklusivRegelBeruecksichtigung(feld).
                       Concat(_getriebeFeldFilterFactories.SelectMany(Function(factory) factory.Create(feld, ausgewaehlterWertErmitteln)))

            End Function

            ''' <summary>
            ''' Yields nothing for fields other than AusführungAbtriebswelle. For that field,
            ''' entries that belong exclusively to any other application are collected and
            ''' deduplicated, and a gearbox passes only if its option value for the field is not
            ''' among them. Example: rules A:[x], B:[y], C:[y, z] with current application A exclude
            ''' y and z, and admit x.
            ''' </summary>
            Private Iterator Function GetAusfuehrungAbtriebswellePrioRegelFilterMitExklusivRegelBeruecksichtigung(getriebeFeld As GetriebeFeld) As IEnumerable(Of IFeldFilter(Of GetriebeFeld, DriveControl.Entities.Getriebe))
                Select Case getriebeFeld
                    Case GetriebeFeld.AusführungAbtriebswelle
                        Dim exklusiveRegeln = Repositories.Repositories.Current.GetriebeRepository.GetExklusiveGetriebeBaureihePrioRegeln()

                        Dim exklusiveEintraege = exklusiveRegeln.Where(Function(applikation) applikation.Key <> _applikation).SelectMany(Function(exklusivRegeln) exklusivRegeln.Value).Distinct().ToArray()

                        Yield New GetriebeFeldFilter(getriebeFeld, Function(getriebe) Not exklusiveEintraege.Contains(CType(GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(getriebeFeld), FeldEinstellung(Of DriveControl.Entities.Getriebe)).OptionSelector(getriebe)), $"Ausschluss der Abtriebswelle Prioregeln [{String.Join(", ", exklusiveEintraege)}]")
                End Select
            End Function

        End Class

#Region "IMeldungenProvider"
        ''' <summary>
        ''' Deferred: results reflect the controls and last calculation at enumeration time. Load
        ''' control messages come first, then one message if the force application point fails
        ''' validation against the gearbox, then the handler's own messages.
        ''' </summary>
        Public Iterator Function MeldungenErmitteln() As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung) Implements IMeldungenProvider.MeldungenErmitteln
            For Each meldung In _lastControls.SelectMany(Function(ctrl) ctrl.MeldungenErmitteln)
                Yield meldung
            Next

            Dim ikraftangriffspunktElement = GetIKraftangriffspunktElement()

            Dim ergebnis = ikraftangriffspunktElement?.ValidiereKraftangriffspunktGegenGetriebe(LetzteKalkulation)
            ' Nothing means there is no supporting control or no result; only an explicit False
            ' produces a message.
            If ergebnis IsNot Nothing AndAlso Not ergebnis.Value Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung(ergebnis.Comment)

            End If
            For Each meldung In LastfallHandler.MeldungenErmitteln()
                Yield meldung
            Next
        End Function
#End Region


#Region "IControlTypeProvider"
        ''' <summary>
        ''' Relies on LastfallHandler, so it is only valid after Init.
        ''' </summary>
        Public Function GetLastControlTypes() As IEnumerable(Of Type) Implements IControlTypeProvider.GetLastControlTypes
            Return GetLastControlTypes(LastfallHandler)
        End Function

        ''' <summary>
        ''' The accessory controls themselves act as the filter factories, so their current
        ''' selections drive the gearbox filters.
        ''' </summary>
        Public Function GetGetriebeFeldFilterFactory() As IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe)


            Return New GetriebeFeldFilterFactory(Me.Applikation, ZubehoerControls.Select(Function(zubehoerControl) zubehoerControl))



        End Function
        ''' <summary>
        ''' Public handler intended to be wired to an outside event; only load controls receive the
        ''' new environment conditions.
        ''' </summary>
        Public Sub UmgebungsbedingungenChanged(sender As Object, e As [Lib].EventArgs.UmgebungsbedingungenChangedEventArgs)
            For Each lastControl In _lastControls
                lastControl.Control.Umgebungsbedingungen = e.Umgebungsbedingungen
            Next
        End Sub
        ''' <summary>
        ''' Accessory controls get the full event through their own handler, while load controls
        ''' only receive the new gearbox.
        ''' </summary>
        Public Sub GetriebeGeaendert(sender As Object, e As NORROVIO.UI.Controls.GetriebeAuswahlGeaendertEventArgs)
            For Each zubehoerControl In ZubehoerControls
                zubehoerControl.GetriebeAuswahlGeaendert(sender, e)
            Next

            For Each lastControl In _lastControls
                lastControl.Control.Getriebe = e.Getriebe
            Next
        End Sub
        Public Sub MotorGeaendert(sender As Object, e As NORROVIO.UI.Controls.MotorAuswahlGeaendertEventArgs)
            For Each lastControl In _lastControls
                lastControl.Control.Motor = e.Motor
            Next
        End Sub

#End Region

        ''' <summary>
        ''' Overwrites both lists on the given entity with the current control state, in display
        ''' order.
        ''' </summary>
        Public Sub FillSerializationObject(regelstreckeEntity As Serialization.V5.Regelstrecke.Regelstrecke)
            regelstreckeEntity.Last = GetSerializedLast()
            regelstreckeEntity.Zubehoere = GetSerializedZubehoere()
        End Sub

        ''' <summary>
        ''' SingleOrDefault throws if more than one load control supports a force application point,
        ''' and returns Nothing if none does.
        ''' </summary>
        Private Function GetIKraftangriffspunktElement() As IKraftangriffspunktSupport
            Return _lastControls.Select(Function(ctrl) ctrl.Control).OfType(Of IKraftangriffspunktSupport).SingleOrDefault()
        End Function

        Private Function GetLastfallHandler() As LastfallManagerBase
            Return LastfallManagerBase.GetLastfallHandler(AktuellerLastfall)
        End Function


        ''' <summary>
        ''' No extra accessory types by default; subclasses add the ones their application needs for
        ''' the given Lastfall.
        ''' </summary>
        Protected Overridable Function GetApplikationsAbhaengigeZubehoerControlTypen(lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As IEnumerable(Of Type)
            Return New List(Of Type)
        End Function

        ''' <summary>
        ''' Matches the exact runtime type and throws unless exactly one load control has it.
        ''' </summary>
        Protected Function GetLastControl(Of T)() As T
            Return CType(_lastControls.Single(Function(lastControl) lastControl.Control.GetType() Is GetType(T)).Control, T)
        End Function

        ''' <summary>
        ''' A new set on each call, keyed by this manager's Applikation. The defaults are stored
        ''' first and the movement type is then written onto that stored entry, so the subclass's
        ''' movement type overrides whatever the defaults carry.
        ''' </summary>
        Private Function GetNORROVIOApps() As NORROVIOApps
            Dim norrovioApps = New NORROVIOApps(Applikation) With {.BetriebsTyp = AktuellerLastfall}
            norrovioApps(Applikation) = GetNORROVIOApplicationDefaults()
            norrovioApps(Applikation).Bewegungstyp = GetBewegungsTyp()
            Return norrovioApps
        End Function

        ''' <summary>
        ''' Lets subclasses ask listeners to rebuild the Lastfall selection, for instance after a
        ''' control changes which Lastfall values are allowed.
        ''' </summary>
        Protected Sub LastfaelleAktualisieren()

            RaiseEvent LastfallAktualisierungNotwendig(Me, New EventArgs())
        End Sub

        Private Sub DisposeLastControls()
            DisposeLastControls(_lastControls?.ToArray())
        End Sub

        Private Sub DisposeZubehoerControls()
            DisposeZubehoerControls(_zubehoerControls?.ToArray())
        End Sub
        ''' <summary>
        ''' Remaining mappings are computed before anything is disposed. Grouping by panel disposes
        ''' each panel once, after the handlers of all its controls are removed, and only then is
        ''' the collection replaced. Passing Nothing does nothing.
        ''' </summary>
        Private Sub DisposeLastControls(zuDisposendeLastControls As ControlContainerMappingElementBase(Of ILastControl)())

            If zuDisposendeLastControls Is Nothing Then Return


            Dim verbleibendeLastControls = _lastControls.Except(zuDisposendeLastControls).ToList.AsReadOnly()

            For Each container In zuDisposendeLastControls.GroupBy(Function(lc) lc.Container)
                For Each lastControl In container

                    RemoveHandler lastControl.Control.ValueChanged, AddressOf LastControl_ValueChanged
                Next
                container.Key.Dispose()
            Next

            _lastControls = verbleibendeLastControls

        End Sub

        ''' <summary>
        ''' Same sequence as for load controls: compute the remaining ones, unhook every control's
        ''' handler, dispose each panel once, then replace the collection.
        ''' </summary>
        Private Sub DisposeZubehoerControls(zuDisposendeZubehoerControls As ControlContainerMappingElementBase(Of IZubehoer)())

            If zuDisposendeZubehoerControls Is Nothing Then Return


            Dim verbleibendeZubehoerControls = _zubehoerControls.Except(zuDisposendeZubehoerControls).ToList.AsReadOnly()

            For Each container In zuDisposendeZubehoerControls.GroupBy(Function(lc) lc.Container)
                For Each zubehoerControl In container
                    RemoveHandler zubehoerControl.Control.ValueChanged, AddressOf ZubehoerControl_ValueChanged
                Next
                container.Key.Dispose()
            Next

            _zubehoerControls = verbleibendeZubehoerControls

        End Sub


        Public Function GetZubehoerControlTypes() As IEnumerable(Of Type) Implements IControlTypeProvider.GetZubehoerControlTypes
            Return GetZubehoerControlTypes(LastfallHandler)
        End Function

        ''' <summary>
        ''' Handler types come first and application-specific ones follow; this order decides
        ''' display order through GetEffektiveControls.
        ''' </summary>
        Private Iterator Function GetZubehoerControlTypes(lastfallManager As LastfallManagerBase) As IEnumerable(Of Type)
            For Each lastControlType In lastfallManager.GetZubehoerControlTypes
                Yield lastControlType
            Next

            For Each lastControlType In GetApplikationsAbhaengigeZubehoerControlTypen(lastfallManager.Lastfall)
                Yield lastControlType
            Next

        End Function

        ''' <summary>
        ''' The motor-trace flag is written to the handler once enumeration starts, not when this is
        ''' called, so the caller's ToArray in the switch settings is what applies it, before the
        ''' handler's type list is read.
        ''' </summary>
        Private Iterator Function GetLastControlTypes(lastfallManager As LastfallManagerBase) As IEnumerable(Of Type)
            lastfallManager.MotorTraceImportModusAktiv = _motorTraceModusAktiv

            For Each lastControlType In lastfallManager.GetLastControlTypes
                Yield lastControlType
            Next

            For Each lastControlType In GetApplikationsAbhaengigeLastControlTypen(lastfallManager.Lastfall)
                Yield lastControlType
            Next
        End Function
        ''' <summary>
        ''' The key must not be Nothing. Each control's key-to-controls mapping is read through
        ''' Value; controls that have no entry for the key are skipped, and all matches from all
        ''' controls are yielded in order.
        ''' </summary>
        Private Iterator Function HighlightableControlsErmitteln(kalkulationsErgebnisKey As KalkulationsErgebnisKey) As IEnumerable(Of IHighlightErgebnisHover)
            kalkulationsErgebnisKey.Check4ArgumentNull(NameOf(kalkulationsErgebnisKey))
            For Each lastControlContainer In _lastControls
                Dim highlightableControls As IEnumerable(Of IHighlightErgebnisHover) = Nothing
                If Not lastControlContainer.Control.TechnischerWertKalkulationsErgebnisKeysMapping.Value.TryGetValue(kalkulationsErgebnisKey, highlightableControls) Then Continue For
                For Each highlightableControl In highlightableControls
                    Yield highlightableControl
                Next
            Next

        End Function


    End Class

End Namespace
