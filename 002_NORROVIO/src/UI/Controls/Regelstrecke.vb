Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Regelstrecke
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements IReagiereAufMeldungenControl
    Implements IRegelstrecke

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TechnischeDatenGetriebe_T2D As TechnischerWert
    ''' <summary>
    ''' Its prefix is TechnischerDatenGetriebe_ rather than TechnischeDatenGetriebe_, so a search on
    ''' the prefix shared by the other gearbox values does not find it.
    ''' </summary>
    Friend WithEvents TechnischerDatenGetriebe_Verdrehspiel As TechnischerWert
    Friend WithEvents TechnischeDatenGetriebe_T2Z As TechnischerWert
    Friend WithEvents GetriebeGrafikRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents GetriebeWoehlerlinienGrafikRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents GeometriedatenFlanschLabelTextBoxControl As LabelTextBoxControl
    Friend WithEvents GeometriedatenGewindeLabelTextBoxControl As LabelTextBoxControl

#Region "Const"
    ''' <summary>
    ''' Each value equals the name of its constant. Renaming a constant leaves its string unchanged,
    ''' while editing the string changes what every use of that constant carries.
    ''' </summary>
    Private Const Verbindungselement_Eingabe_DurchgehendeWelle = "Verbindungselement_Eingabe_DurchgehendeWelle"
    Private Const Verbindungselement_DurchgehendeWelle = "Verbindungselement_DurchgehendeWelle"
#End Region

    ''' <summary>
    ''' RaiseEvent on any of these events does nothing when no handler is attached, so raising them
    ''' needs no check for subscribers.
    ''' </summary>
    Public Event GetriebeAuswahlGeaendert As EventHandler(Of GetriebeAuswahlGeaendertEventArgs) Implements IRegelstrecke.GetriebeAuswahlGeaendert
    Public Event MotorAuswahlGeaendert As EventHandler(Of MotorAuswahlGeaendertEventArgs) Implements IRegelstrecke.MotorAuswahlGeaendert
    ''' <summary>
    ''' Unlike the events around it, this one passes no typed event data, only the sender and a
    ''' plain EventArgs.
    ''' </summary>
    Public Event ValueChanged As EventHandler Implements IRegelstrecke.ValueChanged
    Public Event LastfallGeaendert As EventHandler(Of NORROVIO.Lib.EventArgs.LasteingabeGeändertEventArgs) Implements IRegelstrecke.LastfallGeaendert
    Public Event LastZuruecksetzenErforderlich As EventHandler Implements IRegelstrecke.LastZuruecksetzenErforderlich
    Public Event MotorTraceModusChanged As EventHandler(Of NORROVIO.Lib.EventArgs.MotorTraceModusEventArgs) Implements IRegelstrecke.MotorTraceModusChanged

    Public Event UmgebungsbedingungenChanged As EventHandler(Of NORROVIO.Lib.EventArgs.UmgebungsbedingungenChangedEventArgs) Implements IRegelstrecke.UmgebungsbedingungenChanged

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new instance moves any handlers bound with
    ''' Handles to that instance, and setting it to Nothing detaches them from the old one.
    ''' </summary>
    Private WithEvents _printPreview As Nova.UI.Printing.frmPreView
    ''' <summary>
    ''' Farbe aktivierter MotorGetriebeFilter
    ''' </summary>
    Private ReadOnly _motorGetriebeDatenbankFilterAktivFarbe As Color
    ''' <summary>
    ''' Merker ob das Control initialisiert wurde
    ''' </summary>
    Private ReadOnly _controlInitialized As Boolean
    ''' <summary>
    ''' Tooltip für PDF
    ''' </summary>
    ReadOnly _tooltip As Telerik.WinControls.RadToolTip

    ''' <summary>
    ''' These managers are not ReadOnly and can be replaced after construction. A reference taken
    ''' earlier keeps pointing to the instance it was taken from.
    ''' </summary>
    Private _getriebeSchluesselFilter As NORROVIO.Lib.Filter.Auswahl.GetriebeSchlüsselFilterManager
    Private _motorenSchluesselFilter As NORROVIO.Lib.Filter.Auswahl.MotorenSchluesselFilterManager
    Private _getriebeOptionenFilter As NORROVIO.Lib.Filter.Auswahl.GetriebeOptionenFilterManager

#Region "Globale Variablen"
    ''' <summary>
    ''' Aktuell ausgewählter Motor oder Nothing, falls kein Motor ausgewählt ist.
    ''' </summary>
    Private _motor As NORROVIO.DriveControl.Entities.Motor
    ''' <summary>
    ''' Aktuell ausgewähltes Getriebe oder Nothing, falls kein Getriebe ausgewählt ist.
    ''' </summary>
    Private _getriebe As NORROVIO.DriveControl.Entities.Getriebe
    Private _verbindungselemente As NORROVIO.DriveControl.Regelstrecke.RegelstreckeVerbindungselemente
    Private _umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
    ''' <summary>
    ''' Wird als Marker für das Comboboxhandling benötigt, da sonst weitere Events gefeuert werden ohne dass der User die Auswahl geändert hat. 
    ''' </summary>
    Private _changeIntern As Boolean
    Private _messuhrenAnzeigen As Boolean
    ''' <summary>
    ''' Wird für die Wiederverwendung benötigt.
    ''' Wird vor jedem Speichern abgefragt. Falls vorhanden, wird vorgeschlagen diesen zu übernehmen 
    ''' </summary>
    Private _titel As String
    ''' <summary>
    ''' Status vom Button Motorenfavorit im Motor
    ''' </summary>
    Private _motorFavoritButtonAktiv As Boolean
    ''' <summary>
    ''' Status vom Button Getriebefavorit im Motor
    ''' </summary>
    Private _getriebeFavoritButtonAktiv As Boolean

    ''' <summary>
    ''' Für die Kennzeichnung, ob der Motor im Filter als Standardmotor oder als eigener Motor gewählt wurde.
    ''' </summary>
    Private _eigenerMotorGeändert As Boolean
    ''' <summary>
    ''' Falls zu einem Lastfall gesprungen wird, dann wird hier der Lastfall gespeichert
    ''' </summary>
    Private _lastfallVorBewegungsÄnderungSchubkurbel As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
    ''' <summary>
    ''' These events sit inside the variables region only for layout, since regions have no effect
    ''' on what is compiled.
    ''' </summary>
    Public Event TitelGeändert As EventHandler(Of System.EventArgs)

#End Region

    ''' <summary>
    ''' The name is a negation, and a new instance starts with False here, which reads as
    ''' initialized until code sets it to True.
    ''' </summary>
    Private _auslastungsFilterNichtInitialisiert As Boolean

    ''' <summary>
    ''' The dictionary is created on the first read of Value, not when the control is built. Because
    ''' the field is ReadOnly, the Lazy itself can be assigned only in a constructor or an
    ''' initializer. IReadOnlyDictionary offers no way to add or remove entries afterwards.
    ''' </summary>
    Private ReadOnly _getriebeEigenschaften As Lazy(Of IReadOnlyDictionary(Of NORROVIO.Lib.Filter.Auswahl.GetriebeFeld, GetriebeEigenschaft))
    ''' <summary>
    ''' Like the managers above, these factories are not ReadOnly and start as Nothing on a new
    ''' instance until they are assigned.
    ''' </summary>
    Private _getriebeSchluesselFilterManagerFactory As NORROVIO.Lib.Filter.Auswahl.GetriebeSchluesselFilterManagerFactory
    Private _getriebeOptionenFilterManagerFactory As NORROVIO.Lib.Filter.Auswahl.GetriebeOptionenFilterManagerFactory

    Private _motorTraceImportModusAktiv As Boolean

    Private _lastOverlay As IDisposable
    Private _letzteKalkulation As NORROVIO.UI.Manager.RegelstreckeKalkuliertEventArgs
    ''' <summary>
    ''' The trailing parentheses make this an array of mapping elements. It stays Nothing, not an
    ''' empty array, until one is assigned, so reading Length or looping over it before then throws.
    ''' </summary>
    Private _zubehoerControls As NORROVIO.UI.Manager.Applikation.ControlContainerMappingElementBase(Of NORROVIO.UI.Zubehoer.IZubehoer)()

End Class
End Namespace
