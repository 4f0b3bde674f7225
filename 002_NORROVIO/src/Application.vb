' Acts as the application-wide hub: shared events that any part of the program subscribes to and
' raises through the Raise methods, lazily created database factories and translations, a
' single-instance mutex, and context-sensitive help. Init registers the "SPC" language setting
' that the Language property later fetches by that same name. For help, LadeHelpNaviControls fills
' the control-path mapping. AddHelpMenuStrip then attaches a help menu to a control tree, and a
' click resolves the clicked control's path to a page in the help PDF. Dispose unhooks the tracked
' menus, closes both connections and releases the mutex.
Imports System.Threading

Imports Nova.Tools
Imports Nova.Utility
Imports Nova.Web.Language.V2
Imports NORROVIO.Activation
Imports NORROVIO.Configuration
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Load
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.UI
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Einstellungen

Public Class Application
    Implements IDisposable
    Public Const ThemeName = "ControlDefaultNORROVIO"
    Public Const AdminTestversionHinweis = "[ADMIN-TESTVERSION]"

    Private Shared ReadOnly Logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()
    ''' <summary>
    ''' Both factories are created on first access of DataFactory or DataFactoryCustomer; Dispose
    ''' closes only their connections, and only if they were ever created.
    ''' </summary>
    Private _dataFactory As DataFactory
    Private _dataFactoryCustomer As DataFactory
    Private _language As Nova.Web.Language.V2.Language
    Private _activationManager As ActivationManager
    Private _disposedValue As Boolean

    ''' <summary>
    ''' The events are Shared, so subscribers stay attached independently of any particular
    ''' Application instance. In VB only this class can raise them, which it does solely through the
    ''' Raise methods below.
    ''' </summary>
    Public Shared Event AnwendungseinstellungenGeaendert As EventHandler(Of EinstellungenGeaendertEventArgs)
    Public Shared Event SpracheGeändert As EventHandler(Of [Lib].EventArgs.SpracheGeändertEventArgs)
    Public Shared Event BenutzereinheitenGeändert As EventHandler
    Public Shared Event BenutzerversionGeändert As EventHandler
    Public Shared Event AnwendungHochgefahren As EventHandler
    Public Shared Event FahrantriebTypGeaendert As EventHandler(Of [Lib].EventArgs.FahrantriebTypGeaendertEventArgs)
    Public Shared Event KomplexeLastExternGeändert As EventHandler(Of [Lib].EventArgs.KomplexeLastEventArgs)
    Public Shared Event RegelstreckeWirdBerechnet As EventHandler

    Public Shared Event AutoTraceEinstellungGeaendert As EventHandler(Of ValueChangedEventArgs(Of Boolean))
    Public Shared Event ErgebnisItemHoveringStateChanged As EventHandler(Of ErgebnisItemHoveringStateChangedEventArgs)
    Public Shared Event AktuelleAuslegungGeaendert As EventHandler(Of RegelstreckeGeaendertEventArgs)
    Public Shared Event MeldungHoveringStateChanged As EventHandler(Of MeldungHoveringStateChangedEventArgs)

    ''' <summary>
    ''' Named after the full executable path so that copies started from different install folders
    ''' do not block each other. Backslashes are replaced because a backslash in a mutex name is
    ''' read as a namespace separator. It is created unowned; EnterSingleInstanceMode takes it.
    ''' </summary>
    Private ReadOnly _mutex As New Mutex(False, GetExePath().Replace("\", "_"))

    ''' <summary>
    ''' Appended to by LadeHelpNaviControls; lookups use FirstOrDefault, so if the same FormID
    ''' appears more than once, the earliest entry wins.
    ''' </summary>
    Private ReadOnly _hilfeControlMapping As New List(Of HelpNaviEintrag)
    ''' <summary>
    ''' Holds only the menus this class created, keyed by the control they were first attached to.
    ''' It is used to relabel them on a language change and to unhook them on dispose.
    ''' </summary>
    Private ReadOnly _helpNaviContextMenus As New Dictionary(Of Control, ContextMenuStrip)

    Private Const HelpNaviItemName = "OpenHelp"
    Private Const HelpNaviItemLanguageCodeName = "norrovio_mnuDirekthilfe"

    Public Sub New()
        ' Installs the number formatter from the stored config at construction, before any UI
        ' formats a value.
        ZahlenformatManager.ChangeInstance(GetConfigZahlenFormatManager(Environment.Config))
    End Sub

    Public Shared Sub Restart()
        ' Disposes the current instance's connections and mutex before Restart starts the new
        ' process; Exit then ends this one without further shutdown code.
        Main.gApp.Dispose()
        System.Windows.Forms.Application.Restart()
        System.Environment.Exit(0)
    End Sub

    Public Shared Sub RaiseAnwendungseinstellungenGeaendert(sender As Object,
                                                            einstellungenGeaendertEventArgs As EinstellungenGeaendertEventArgs,
                                                            config As ClientConfiguration)
        ' The formatter is rebuilt only when the separator flag is set, and before the event is
        ' raised, so handlers already format with the new separators.
        If einstellungenGeaendertEventArgs.Einstellung.HasFlag(Einstellung.Trennzeichen) Then
            ZahlenformatManager.ChangeInstance(GetConfigZahlenFormatManager(config))
        End If
        RaiseEvent AnwendungseinstellungenGeaendert(sender, einstellungenGeaendertEventArgs)
    End Sub

    Public Shared Sub RaiseBenutzereinheitenGeändert(ByVal sender As Object)
        ' Handlers run with unit conversion of input values forced on. Finally restores the
        ' previous value even if a handler throws; for example, False before is True during the
        ' event and False again afterwards.
        Dim vorher = Main.gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung
        Try
            Main.gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung = True
            RaiseEvent BenutzereinheitenGeändert(sender, New System.EventArgs)
        Finally
            Main.gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung = vorher
        End Try
    End Sub

    Public Shared Sub RaiseSpracheGeändert(sender As Object, newTwoLetterISOLanguageName As String)
        RaiseEvent SpracheGeändert(sender, New [Lib].EventArgs.SpracheGeändertEventArgs(newTwoLetterISOLanguageName))
    End Sub

    Public Shared Sub RaiseBenutzerversionGeändert(sender As Object)
        RaiseEvent BenutzerversionGeändert(sender, New System.EventArgs)
    End Sub

    Public Shared Sub RaiseAnwendungHochgefahren(sender As Object)
        RaiseEvent AnwendungHochgefahren(sender, New System.EventArgs)
        ' Logged after all handlers have returned, so the trace marks the end of startup handling.
        Logger.Trace("Anwendung hochgefahren.")
    End Sub

    Public Shared Sub RaiseFahrantriebTypGeaendert(sender As Object, fahrantriebTyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp)
        RaiseEvent FahrantriebTypGeaendert(sender, New [Lib].EventArgs.FahrantriebTypGeaendertEventArgs(fahrantriebTyp))
    End Sub

    Public Shared Sub RaiseKomplexeLastExternGeändert(ByVal sender As Object, ByVal komplexeLast As KomplexeLastFall, aktuelleRegelstreckenGuid As Guid)
        RaiseEvent KomplexeLastExternGeändert(sender, New [Lib].EventArgs.KomplexeLastEventArgs(komplexeLast, aktuelleRegelstreckenGuid))
    End Sub

    Public Shared Sub RaiseRegelstreckeWirdBerechnet(ByVal sender As Object)
        RaiseEvent RegelstreckeWirdBerechnet(sender, New System.EventArgs)
    End Sub

    Public Shared Sub RaiseAutoTraceEinstellungGeaendert(sender As Object, e As ValueChangedEventArgs(Of Boolean))
        RaiseEvent AutoTraceEinstellungGeaendert(sender, e)
    End Sub

    Public Shared Sub RaiseErgebnisItemHoverStateChanged(sender As Object, e As ErgebnisItemHoveringStateChangedEventArgs)
        RaiseEvent ErgebnisItemHoveringStateChanged(sender, e)
    End Sub

    Public Shared Sub RaiseMeldungHoverStateChanged(sender As Object, e As MeldungHoveringStateChangedEventArgs)
        RaiseEvent MeldungHoveringStateChanged(sender, e)
    End Sub

    Public Shared Sub RaiseAktuelleAuslegungGeaendert(sender As Object, e As RegelstreckeGeaendertEventArgs)
        RaiseEvent AktuelleAuslegungGeaendert(sender, e)
    End Sub

    Public Shared Sub ResetFreeMemory()
        ' Two collect/finalize rounds: objects kept alive only until their finalizers ran in the
        ' first round can be reclaimed in the second.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Private Shared Function GetConfigZahlenFormatManager(config As ClientConfiguration) As ZahlenformatManager
        Return New ZahlenformatManager(
            config.TrennzeichenVomBetriebsSystemVerwenden,
            config.TausenderTrennzeichen,
            config.DezimalTrennzeichen)
    End Function

    Public ReadOnly Property IstNORROVIO45 As Boolean
        Get
            ' Compares the assembly version: 4.5 and anything later is True, 4.4.x is False.
            Return My.Application.Info.Version >= New Version(4, 5)
        End Get
    End Property

    Public ReadOnly Property Language As Nova.Web.Language.V2.Language
        Get
            If _language Is Nothing Then
                _language = Language.Get("SPC")
            End If
            Return _language
        End Get
    End Property

    Private _Environment As New Environment
    Public ReadOnly Property Environment As Environment
        Get
            Return _Environment
        End Get
    End Property

    Public ReadOnly Property DataFactory() As DataFactory
        Get
            If _dataFactory Is Nothing Then
                ' The connection is created but not opened here, unlike the customer factory
                ' below.
                _dataFactory = New DataFactory(Environment.Config.ConnectionStringNORROVIO.CreateConnection)
            End If
            Return _dataFactory
        End Get
    End Property

    Public ReadOnly Property DataFactoryCustomer() As DataFactory
        Get
            If _dataFactoryCustomer Is Nothing Then
                _dataFactoryCustomer = New DataFactory(Environment.Config.ConnectionStringCustomer.CreateConnection)
                ' Opening immediately makes connection problems surface on the first access rather
                ' than on first query.
                Try
                    _dataFactoryCustomer.Connection.Open()
                Catch e As Exception
                    ' Only this specific OleDb error gets the path hint; every exception is
                    ' rethrown either way.
                    If TypeOf e Is OleDb.OleDbException AndAlso e.HResult = &H80004005 Then
                        MsgBox("It looks like there is a special character in the path to NORROVIO. Please make sure that the path does not contain any special characters.", MsgBoxStyle.Critical)
                    End If
                    Throw
                End Try
            End If
            Return _dataFactoryCustomer
        End Get
    End Property

    Public Property MtrGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
    Public Property MotorenProduktfilterGeladen As Boolean
    Public Property GetriebeProduktfilterGeladen As Boolean

    Public Function EnterSingleInstanceMode() As Boolean
        ' A zero timeout makes this return at once: True if this process now holds the mutex,
        ' False if a process started from the same path holds it.
        Return _mutex.WaitOne(0, False)
    End Function

    Public Sub LadeHelpNaviControls()
        Dim helpNaviRepository As New HelpNaviRepository(DataFactory)
        ' Appends rather than replaces, so calling this more than once duplicates entries.
        _hilfeControlMapping.AddRange(helpNaviRepository.GetHelpNaviEintraege())
    End Sub

    Public Sub AddHelpMenuStrip(control As Control)
        Dim helpNaviMenuStrip As ContextMenuStrip = control.ContextMenuStrip
        ' A control that already has a menu gets no help item and is not tracked; its existing
        ' menu is only pushed down to children that have none.
        If helpNaviMenuStrip Is Nothing Then
            helpNaviMenuStrip = New ContextMenuStrip
            ' Add returns the new item; naming it lets the click handler and the language update
            ' find it by HelpNaviItemName.
            helpNaviMenuStrip.Items.Add(Language.Text(HelpNaviItemLanguageCodeName)).Name = HelpNaviItemName
            AddHandler helpNaviMenuStrip.ItemClicked, AddressOf HilfeNavigationContextMenuStrip_ItemClicked
            AddHandler control.Disposed, AddressOf Control_Disposed
            _helpNaviContextMenus.Add(control, helpNaviMenuStrip)
        End If
        SetHelpMenuStripRecursive(control, helpNaviMenuStrip)
    End Sub

    Private Sub SetHelpMenuStripRecursive(control As Control, contextMenuStrip As ContextMenuStrip)
        ' Existing menus on child controls are kept; only children without one inherit the given
        ' menu, and the recursion covers the whole subtree.
        If control.ContextMenuStrip Is Nothing Then
            control.ContextMenuStrip = contextMenuStrip
        End If
        For Each subControl As Control In control.Controls
            SetHelpMenuStripRecursive(subControl, contextMenuStrip)
        Next
    End Sub

    ''' <summary>
    ''' The path must start with "\" as GetControlPlacePath builds it. The lookup walks upward: an
    ''' exact FormID first, then for main-form controls "\MainFormNORROVIO" plus the last segment, then
    ''' the same search on the parent path. Example: "\MainFormNORROVIO\Split\Txt" tries itself, then
    ''' "\MainFormNORROVIO\Txt", then "\MainFormNORROVIO\Split". An empty path ends the search with Nothing.
    ''' </summary>
    Private Function GetHelpNaviEintrag(pfad As String, isMainFormControl As Boolean) As HelpNaviEintrag
        If String.IsNullOrWhiteSpace(pfad) Then Return Nothing
        Dim helpNaviEintrag = _hilfeControlMapping.FirstOrDefault(Function(eintrag) eintrag.FormID = pfad)
        If helpNaviEintrag Is Nothing Then
            Dim lastTrenner = pfad.LastIndexOf("\"c)
            ' Keeps the leading backslash, e.g. "\Txt", so it can be appended directly to
            ' "\MainFormNORROVIO".
            Dim formID As String = pfad.Substring(lastTrenner, pfad.Length - lastTrenner)
            If isMainFormControl Then
                helpNaviEintrag = _hilfeControlMapping.FirstOrDefault(Function(eintrag) eintrag.FormID = "\MainFormNORROVIO" & formID)
            End If
            If helpNaviEintrag Is Nothing Then
                ' Drops the last segment; once only "\MainFormNORROVIO" is left, the separator is
                ' at index 0 and the result is empty, which ends the recursion.
                pfad = pfad.Remove(lastTrenner, pfad.Length - lastTrenner)
                Return GetHelpNaviEintrag(pfad, isMainFormControl)
            End If
        End If
        Return helpNaviEintrag
    End Function

    Private Sub HilfeNavigationContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        ' The wait cursor is set here and not reset in this handler.
        Cursor.Current = Cursors.WaitCursor
        If e.ClickedItem.Name = HelpNaviItemName Then
            ' SourceControl is the control the menu was opened on. Because children share their
            ' ancestor's menu, this is usually the child itself, so help is resolved for the exact
            ' control clicked.
            Dim sourceControl As Control = DirectCast(e.ClickedItem.GetCurrentParent(), ContextMenuStrip).SourceControl
            OeffneNORROVIOHilfe(GetHilfeSeite(sourceControl))
        End If
    End Sub

    Public Shared Function IsContainerControl(pControl As Control) As Boolean
        Return TypeOf pControl Is ContainerControl
    End Function

    ''' <summary>
    ''' Follows ActiveControl through nested containers down to the innermost focused control. A
    ''' non-container or a container without an active control is returned as is.
    ''' </summary>
    Public Shared Function GetActiveControl(pControl As Control) As Control
        If IsContainerControl(pControl) Then
            Dim activeControl As Control = DirectCast(pControl, ContainerControl).ActiveControl
            If activeControl IsNot Nothing Then
                Return If(GetActiveControl(activeControl), pControl)
            Else
                Return pControl
            End If
        Else
            Return pControl
        End If
    End Function

    ''' <summary>
    ''' Page 1 is the fallback whenever no mapping entry is found.
    ''' </summary>
    Public Function GetHilfeSeite(sourceControl As Control) As Integer?
        Dim pfad As String = GetControlPlacePath(sourceControl)
        Dim parentForm = sourceControl.FindForm()
        Dim isMainFormControl = TypeOf parentForm Is MainForm
        Dim helpNaviEintrag = GetHelpNaviEintrag(pfad, isMainFormControl)
        If helpNaviEintrag Is Nothing Then Return 1
        ' Entries ending in "LastGroupBox" are narrowed further on the main form by matching
        ' Parameter against the app type of the current control path's last load calculation. If
        ' no such entry exists, the result is page 1; on other forms the entry found by path is
        ' kept.
        If helpNaviEintrag.FormID.EndsWith("LastGroupBox") Then
            If isMainFormControl Then
                helpNaviEintrag = _hilfeControlMapping.FirstOrDefault(Function(eintrag) eintrag.FormID = helpNaviEintrag.FormID AndAlso eintrag.Parameter = DirectCast(parentForm, MainForm).RegelstreckenManager.AktuelleRegelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps.AppType)
            End If
        End If
        If helpNaviEintrag Is Nothing Then Return 1
        Return helpNaviEintrag.Page
    End Function

    Public Sub OeffneNORROVIOHilfe(seite As Integer?, Optional hilfeFileName As String = Nothing)
        If String.IsNullOrEmpty(hilfeFileName) Then
            hilfeFileName = GetHelpfileName()
        End If
        ' A viewer showing a different file (compared ignoring case) is disposed so that the
        ' branch below creates a new one for the requested file.
        If HilfePdfViewer IsNot Nothing AndAlso (Not String.Equals(HilfePdfViewer.Dokument, hilfeFileName, StringComparison.OrdinalIgnoreCase)) Then
            HilfePdfViewer.Dispose()
        End If
        ' A new viewer is created when there is none or the old one is disposed, including one
        ' disposed just above. Otherwise the existing viewer is reused: it jumps to the page, is
        ' shown if hidden and brought to front.
        If HilfePdfViewer Is Nothing OrElse HilfePdfViewer.IsDisposed Then
            HilfePdfViewer = New UI.PdfViewerTelerik(False, False, hilfeFileName, "Ribbon_Hilfe")
            If seite IsNot Nothing Then
                HilfePdfViewer.SeitenZahl = seite
            End If
            HilfePdfViewer.Show()
        Else
            If seite IsNot Nothing Then
                HilfePdfViewer.SeitenZahl = seite
            End If
            If Not HilfePdfViewer.Visible Then
                HilfePdfViewer.Show()
            End If
            HilfePdfViewer.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Builds a path from the root, e.g. "\MainFormNORROVIO\Panel\Button". The root contributes the
    ''' leading backslash.
    ''' </summary>
    Public Shared Function GetControlPlacePath(pControl As Control) As String
        ' The top control has no parent and yields just "\" plus its name. A control with an empty
        ' Name adds an empty segment, e.g. "\Form\Panel\".
        Dim ParentPath As String = ""
        If pControl.Parent IsNot Nothing Then ParentPath = GetControlPlacePath(pControl.Parent)
        Return ParentPath & "\" & pControl.Name
    End Function

    Public Function GetExePath() As String
        ' The mutex name is derived from this path, so it must stay stable for single-instance
        ' detection to work across launches.
        Return String.Format("{0}NORROVIO.exe", AddDirSep(Nova.Tools.GetExePath))
    End Function

    Public Sub Init()
        ' Uses the NORROVIO database's connection string. Translations come from table
        ' "Translations" keyed by "LanguageCode", with caching on and missing keys not added
        ' automatically.
        Language.Create(New Setting With {.ConnectionString = DataFactory.Connection.ConnectionString, .Name = "SPC", .AutoAddMissingSPC = False, .CachingEnabled = True, .TableName = "Translations", .PrimaryField = "LanguageCode"})
    End Sub

    ''' <summary>
    ''' Relabels the help item of every tracked menu; menus that were already on controls were never
    ''' given a help item and are not touched.
    ''' </summary>
    Private Sub Application_SpracheGeändert(sender As Object, e As [Lib].EventArgs.SpracheGeändertEventArgs) Handles Me.SpracheGeändert
        For Each helpNaviContextMenu In _helpNaviContextMenus
            helpNaviContextMenu.Value.Items(HelpNaviItemName).Text = Language.Text(HelpNaviItemLanguageCodeName)
        Next
    End Sub

    ''' <summary>
    ''' Runs when a control from _helpNaviContextMenus is disposed: it unhooks both handlers,
    ''' forgets the entry and disposes the menu that was shared down its subtree.
    ''' </summary>
    Private Sub Control_Disposed(sender As Object, e As System.EventArgs)
        Dim control As Control = DirectCast(sender, Control)
        RemoveHandler control.Disposed, AddressOf Control_Disposed
        RemoveHandler control.ContextMenuStrip.ItemClicked, AddressOf HilfeNavigationContextMenuStrip_ItemClicked
        _helpNaviContextMenus.Remove(control)
        control.ContextMenuStrip.Dispose()
    End Sub

    Public Function GetHelpTemplatePath() As String
        ' Resolves the configured help template path against the executable's folder.
        Return GetFullCombinedPath(Nova.Tools.GetExePath(), Environment.Config.HelpTemplatePath)
    End Function

    Public Function GetRegelstreckenDateiOeffnenDialogFilter() As String
        ' The filter is built from all readers returned below, so in admin mode it also offers the
        ' test loader's formats.
        Return GetRegelstreckenFileReader().GetDateiOeffnenDialogFilter()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated calls harmless; Restart relies on this instance being disposed
        ' before the process exits.
        If Not _disposedValue Then
            ' Only the handlers are detached here; the menus themselves are not disposed.
            For Each helpNaviContextMenu In _helpNaviContextMenus
                RemoveHandler helpNaviContextMenu.Value.ItemClicked, AddressOf HilfeNavigationContextMenuStrip_ItemClicked
                RemoveHandler helpNaviContextMenu.Key.Disposed, AddressOf Control_Disposed
            Next

            ' Null-conditional because either lazy factory may never have been created.
            _dataFactory?.Connection?.Dispose()
            _dataFactoryCustomer?.Connection?.Dispose()
            _mutex?.Dispose()

            _disposedValue = True
        End If
    End Sub

    ''' <summary>
    ''' As an iterator, the admin-mode check runs when the sequence is enumerated, not when the
    ''' method is called. The standard loader always comes first.
    ''' </summary>
    Public Iterator Function GetRegelstreckenFileReader() As IEnumerable(Of INCPFileReader)
        Yield RegelstreckenLoader.Instance
        If CommandLine.Adminmodus Then
            Yield RegelstreckenTestLoader.Instance
        End If
    End Function

End Class
