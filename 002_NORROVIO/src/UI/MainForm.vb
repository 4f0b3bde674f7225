Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Last.Controls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits Common.NorrovioForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing the components throws.
        ' Without it the form's handle and controls could stay alive.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization,
            ' and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Windows8Theme As Telerik.WinControls.Themes.Windows8Theme
    Friend WithEvents Ribbon As Telerik.WinControls.UI.RadRibbonBar
    Friend WithEvents RegelstreckeRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents ApplikationRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents DateiOptionenRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents NeuButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents HomepageButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents KontaktButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents LizenzierungRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents LizenzierungsformularButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents OnlineUpdateButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents HilfeRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents HilfeButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents InfoButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents ReleaseInformationenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents TemplatesOeffnenRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents NeuesProjektMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents ZuletztVerwendetHeaderItem As Telerik.WinControls.UI.RadMenuHeaderItem
    Friend WithEvents ProjektÖffnenMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents ProjektSchließenMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents SpeichernMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents SpeichernUnterMenuItem As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents NORROVIOBeendenMenuItem As Telerik.WinControls.UI.RadMenuItem
    ''' <summary>
    ''' Inside this class, Dock names this RadDock and hides the inherited Dock property of the
    ''' form. Use MyBase.Dock to reach the form's own docking setting.
    ''' </summary>
    Friend WithEvents Dock As Telerik.WinControls.UI.Docking.RadDock
    Friend WithEvents DocumentContainer As Telerik.WinControls.UI.Docking.DocumentContainer
    Friend WithEvents DesktopAlert As Telerik.WinControls.UI.RadDesktopAlert
    ''' <summary>
    ''' RunWorkerCompleted and ProgressChanged are raised through the synchronization context of the
    ''' thread that calls RunWorkerAsync. Start the worker from the UI thread before touching
    ''' controls in those handlers.
    ''' </summary>
    Friend WithEvents UpdatesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents NorrovioTheme As Common.NorrovioTheme
    Friend WithEvents DocumentTabStrip As Telerik.WinControls.UI.Docking.DocumentTabStrip
    Friend WithEvents AddTabDocumentWindow As Telerik.WinControls.UI.Docking.DocumentWindow
    Friend WithEvents UnitTestingButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents PositionsRechnerButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents MotorTraceImportToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents MotorTraceImportRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents SonderwelleRechnerRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement1 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents JsonExportRadButtonElement As Telerik.WinControls.UI.RadButtonElement


    ''' <summary>
    ''' The event is Shared, so every MainForm instance uses one subscription list. A handler added
    ''' here stays referenced by the type until it is removed, even after its form is disposed.
    ''' </summary>
    Friend Shared Event SonderabtriebswelleBerechnet As EventHandler(Of [Lib].EventArgs.SonderwelleBerechnetEventArgs)

    ''' <summary>
    ''' Being a Const, the value 10 is compiled into every place that reads it, so callers in other
    ''' assemblies need rebuilding after a change.
    ''' </summary>
    Private Const MaximaleAnzahlRegelstrecken As Integer = 10
    ''' <summary>
    ''' The leading space keeps the marker apart from the name: "Projekt" becomes "Projekt *", not
    ''' "Projekt*". Code that removes the marker must strip both characters.
    ''' </summary>
    Private Const NichtGespeicherteÄnderungZeichen As String = " *"

    Private MessuhrenGrafikToolWindow As HostWindow

    Private MeldungenGridViewToolWindow As HostWindow

    Private ExpertenErgebnisseToolWindow As HostWindow

    Private ErgebnisseToolWindow As HostWindow


    Private ReadOnly _formInitialized As Boolean
    Private ReadOnly _contextMenuService As ContextMenuService

    ''' <summary>
    ''' Wurde beim Starten von NORROVIO nach der Applikation gefragt, kann hier die Applikation übergeben werden
    ''' </summary>
    Private _startApplikationBeimErstenStart As Applikation?
    ''' <summary>
    ''' A String field starts as Nothing, so checks must treat Nothing as well as an empty path.
    ''' </summary>
    Private _dateiPfadBeimErstenStart As String


    Private _changeIntern As Boolean

    Private _neueAuslegungLaedt As Boolean

    Private _dateiname As String


    ''' <summary>
    ''' Hiermit konnte vorher das schließen des Tabs verhindert werden, wenn z.B. etwas
    ''' geändert wurde, aber nicht gespeichert wurde (wenn sich der User vertippt hat). Dabei 
    ''' sollte kein Dialog aufpoppen. Dies führte in manchen Fälle zur UI-Deadlock, bzw. zu einem
    ''' Absturz, wenn der Fokus auf Messuhr o.ä. lag.
    ''' </summary>
    Private _tabSchließenOhneMeldungErlaubt As Boolean

    Private _messuhrAnzeigen As Boolean


    Private _regelstreckeWirdGeladen As Boolean

    'Ist true, wenn vor dem neu laden einer Achse dass Haken "Applikation duplizieren" gesetzt wurde.
    'Wird beim Öffnen wieder auf false gesetzt
    Private _dateinWerdenHinzugeladen As Boolean

#Region "Layout"

    ''' <summary>
    ''' Gibt an, ob das Layout aktuell als Regelstrecken-Overlay angezeigt wird
    ''' </summary>
    Private _regelstreckenOverlayAktiv As Boolean

    ''' <summary>
    ''' Size is a structure, so before the first assignment this holds 0 x 0 rather than Nothing.
    ''' </summary>
    Private _letzteDocumentContainerGroesseMitMessuhrenGrafik As Size

#End Region


    ''' <summary>
    ''' In bestimmten Fällen kann es sich als nötig erweisen, das Layoutfile
    ''' beim Programm ende nicht mehr zu aktualisieren und zu speichern:
    ''' Dann setzt man das Bool "LayoutXmlNichtSpeichern" bei den entsprechenden
    ''' Programmteilen (aktuell nur beim Löschen der Tabs, wobei es überall wo das Layout
    ''' geändert wird, gesetzt werden kann. (Dieses Layout befindet sich
    ''' im User-Ordner)
    ''' </summary>
    Private _layoutXmlNichtSpeichern As Boolean

    Private _lastfaelleToggleButtons As List(Of RadToggleButtonElement)

    Private _toggleStateChangedByUser As Boolean

    ''' <summary>
    ''' This starts at 0 x 0 until a resize begins, so comparisons made before that see an empty
    ''' size.
    ''' </summary>
    Private _resizeStartSize As Size

    Private _massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem

    ''' <summary>
    ''' As a mask this keeps bits 4 to 15 and clears the low four bits, so &amp;HF012 And &amp;HFFF0
    ''' gives &amp;HF010. Values above &amp;HFFFF also lose their upper bits.
    ''' </summary>
    Private Const WParamCombiner As Integer = &HFFF0

End Class
End Namespace
