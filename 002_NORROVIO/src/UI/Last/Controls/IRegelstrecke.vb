' Declares the contracts for a Regelstrecke view, plus two message interfaces.
' IMeldungenVerarbeitung takes a batch of Meldung objects, and IReagiereAufMeldungenControl maps
' message code strings to the controls that highlight them. IRegelstrecke combines
' IMeldungenVerarbeitung with IMeldungenProvider, so one implementer both receives and supplies
' messages. It adds change events, the current Getriebe and Motor, refresh methods for load and
' accessory controls, and conversion to and from the V5 serialization object.
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.UI.Manager.Modulauswahl
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl

Namespace UI.Last.Controls
Public Interface IMeldungenVerarbeitung
  Sub MeldungenVerarbeiten(ByVal meldungen As DriveControl.Regelstrecke.Meldungen.Meldung())

End Interface

End Namespace

Namespace UI.Controls
  Public Interface IReagiereAufMeldungenControl
    ''' <summary>
    ''' Each string key can map to several IHighlightMeldungen, so one code can highlight more than
    ''' one control.
    ''' </summary>
    Function GetMeldungscodeHighlighedControlsMapping() As IDictionary(Of String, IEnumerable(Of IHighlightMeldungen))
  End Interface
End Namespace
Namespace UI.Controls
  Public Interface IRegelstrecke
    Inherits IMeldungenVerarbeitung
    Inherits DriveControl.IMeldungenProvider
    Event ValueChanged As EventHandler
    Event GetriebeAuswahlGeaendert As EventHandler(Of GetriebeAuswahlGeaendertEventArgs)
    Event MotorAuswahlGeaendert As EventHandler(Of MotorAuswahlGeaendertEventArgs)
    Event LastfallGeaendert As EventHandler(Of [Lib].EventArgs.LasteingabeGeändertEventArgs)
    Event LastZuruecksetzenErforderlich As EventHandler
    Event MotorTraceModusChanged As EventHandler(Of [Lib].EventArgs.MotorTraceModusEventArgs)
    Event UmgebungsbedingungenChanged As EventHandler(Of [Lib].EventArgs.UmgebungsbedingungenChangedEventArgs)

    Property Guid As Guid
    Property Titel As String
    Property Kommentar As String
    ''' <summary>
    ''' Nullable, so a missing step count is distinct from zero.
    ''' </summary>
    Property SchrittmotorSchrittzahl As Double?
    Property Getriebe As DriveControl.Entities.Getriebe
    Property Motor As DriveControl.Entities.Motor
    Property SonderAbtriebswelle As DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle
    ReadOnly Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
    ReadOnly Property Verbindungselemente As DriveControl.Regelstrecke.RegelstreckeVerbindungselemente
    ''' <summary>
    ''' Holds the event args of the most recent calculation; it is settable, so callers can store a
    ''' new result or clear it.
    ''' </summary>
    Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs
    ReadOnly Property Calc As Calc.Core.KalkulationsKern
    Property Kalkuliert As Boolean
    Property LastControlsWerdenAktualisiert As Boolean
    Property GetriebefilterManager As [Lib].Filter.Getriebefilter.GetriebefilterManager
    ''' <summary>
    ''' A nullable value type, so Nothing means no current Messuhr is set.
    ''' </summary>
    Property AktuelleMessuhr As DriveControl.Regelstrecke.Messuhren.MessuhrGrafikAufrufsort?

    Sub LastControlsAktualisieren(lastControls As IEnumerable(Of Windows.Forms.Control))

    Sub SetMotorTraceModus(motorTraceModusAktiv As Boolean)

    ''' <summary>
    ''' Elements are mapping entries typed on IZubehoer rather than bare controls, unlike
    ''' LastControlsAktualisieren.
    ''' </summary>
    Sub ZubehoerControlsAktualisieren(zubehoerControls As IEnumerable(Of Manager.Applikation.ControlContainerMappingElementBase(Of Zubehoer.IZubehoer)))
    Sub RefreshMessuhrPictureBoxSelection()
    Sub LastfallAnzeigeAktualisieren(ByVal neuerLastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
    Sub LastfaelleAktualisieren(erlaubteLastfaelle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall))
    Sub LastImageAktualisieren(lastImage As Image)
    Sub FromSerializationObject(regelstreckeEntity As Serialization.V5.Regelstrecke.Regelstrecke)
    ''' <summary>
    ''' FromSerializationObject reads state in, while this method writes into an instance the caller
    ''' already created instead of returning a new one.
    ''' </summary>
    Sub FillSerializationObject(ByVal regelstreckeEntity As Serialization.V5.Regelstrecke.Regelstrecke)

    ''' <summary>
    ''' Do whatever needs to be done to show the cad data to the user.
    ''' </summary>
    Sub OpenCadDaten()

    Function GetPrintableControls() As List(Of IDruckSteuerelement)

    Function GetKomplexeLastWennAktiv() As Load.KomplexeLastFall

    ''' <summary>
    ''' Receives the Getriebe key, option and field-filter factories in one call, so all three are
    ''' replaced together.
    ''' </summary>
    Sub GetriebeFactoryAktualisieren(getriebeSchluesselFactory As GetriebeSchluesselFilterManagerFactory, getriebeOptionenFactory As GetriebeOptionenFilterManagerFactory, getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe))
  End Interface
End Namespace
