' Builds and tears down the drive-train control and exposes its state: the selected motor and
' gearbox, title, connection elements, environment conditions and the results of the last
' calculation. The constructor creates the working objects, subscribes to application, language,
' unit and repository events, and applies translations and images; Me_Disposed undoes each of
' those subscriptions and releases the preview, filter managers and tooltip. Most result
' properties read through LetzteKalkulation, so they carry values only after a calculation has
' run. The six gauge pictures share one set of hover and click handlers that record
' AktuelleMessuhr and raise MessuhrOeffnen. The two PDF buttons build a DokumentationRegelstrecke
' from the current calculation and show it in a print preview.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports NORROVIO.Calc
Imports NORROVIO.Calc.Core
Imports NORROVIO.Calc.Geometrie
Imports NORROVIO.Calc.Lasten
Imports NORROVIO.Calc.Massenträgheit
Imports NORROVIO.Calc.Verlusteleistung
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Serialization.V5
Imports NORROVIO.DriveControl.UI
Imports NORROVIO.DriveControl.UI.Hilfsfunktionen
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Filter.Getriebefilter
Imports NORROVIO.Lib.Filter.Motorenfilter
Imports NORROVIO.My.Resources
Imports NORROVIO.Serialization.Application.Regelstrecke
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Manager
Imports NORROVIO.Validierungen
Imports PELNOVAN.Tools
Imports C1.Win.C1Report
Imports Nova.UI
Imports Nova.WinForms.Extensions
Imports C1.C1Excel
Imports Telerik.WinControls
Imports Telerik.WinControls.RadTabStrip
Imports Telerik.WinControls.UI
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
Imports NORROVIO.UI.Extensions
Imports NORROVIO.UI.Controls.Rechner
Imports NORROVIO.DriveControl.Regelstrecke.UI
Imports NORROVIO.ApiContracts
Imports Nova.Expressions.Evaluator
Imports Telerik.Windows.Documents.Spreadsheet.Expressions.Functions
Imports System.Linq.Expressions
Imports Expression = System.Linq.Expressions.Expression
Imports Telerik.WinControls.UI.Docking
Imports NORROVIO.UI.Maglock
Imports Magick
Imports NORROVIO.DriveControl.Entities

Namespace UI.Controls
Partial Public Class Regelstrecke
    Inherits NorrovioControl
    Implements IReagiereAufMeldungenControl
    Implements IRegelstrecke
    ''' <summary>
    ''' Converts a belt stage into its serialization form and throws InvalidCastException if the
    ''' element passed in is not a Riemenstufe.
    ''' </summary>
    Private Shared Function CreateSerializationVerbindungselementRiemenstufe(verbindungselement As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement) As Serialization.V5.Regelstrecke.Verbindungselement
        Dim riemenstufe = DirectCast(verbindungselement, NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe)
        ' Each quantity becomes a TechnischerWert tagged with its physical measure, is turned into
        ' its display value, and is then wrapped for serialization. Efficiency is the one
        ' exception: ni is wrapped directly with the percent efficiency unit and does not go
        ' through ToAnzeigeWert.
        Dim serialisierungselement As New Serialization.V5.Regelstrecke.VerbindungselementTypen.Riemenstufe With {.TeilkreisRiemenrad1 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.d01.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert()),
                .TeilkreisRiemenrad2 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.d02.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert()),
                .MassenträgheitRiemenrad1 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.J1.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert()),
                .MassenträgheitRiemenrad2 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.J2.ToTechnischerWert(DriveControl.Einheiten.Maß.Trägheit).ToAnzeigeWert()),
                .Torsionssteifigkeit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.c2.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehsteifigkeit).ToAnzeigeWert()),
                .WellenbelastungsAuswahl = riemenstufe.InputFvMode,
                .Wellenbelastung = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.Fv.ToTechnischerWert(DriveControl.Einheiten.Maß.Kraft).ToAnzeigeWert()),
                .Trumkraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.FT.ToTechnischerWert(DriveControl.Einheiten.Maß.Kraft).ToAnzeigeWert()),
                .Reibmoment = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.Tr.ToTechnischerWert(DriveControl.Einheiten.Maß.Drehmoment).ToAnzeigeWert()),
                .Wirkungsgrad = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(New DriveControl.Einheiten.TechnischerWert(riemenstufe.ni, DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, DriveControl.Einheiten.Maß.Wirkungsgrad)),
                .Verdrehspiel = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.s2.ToTechnischerWert(DriveControl.Einheiten.Maß.Verdrehspiel).ToAnzeigeWert()),
                .AxialerLastangriffspunkt = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(riemenstufe.X2.ToTechnischerWert(DriveControl.Einheiten.Maß.Länge).ToAnzeigeWert()),
                .MassentraegheitGesamtsystemJM3 = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(riemenstufe.MassentraegheitGesamtsystemJM3),
                .MassentraegheitGesamtsystemJM4 = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(riemenstufe.MassentraegheitGesamtsystemJM4)}
        Return serialisierungselement
    End Function

#Region "Initialisierung"
    Public Sub New()

        Logger.Trace($"{NameOf(Regelstrecke)} wird initialisiert...")
        InitializeComponent()
        ' The option drop-downs of the designer, one per gearbox option field.
        _getriebeEigenschaften = New Lazy(Of IReadOnlyDictionary(Of NORROVIO.Lib.Filter.Auswahl.GetriebeFeld, GetriebeEigenschaft))(
            Function() New Dictionary(Of NORROVIO.Lib.Filter.Auswahl.GetriebeFeld, GetriebeEigenschaft) From {
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Verdrehspiel, GetriebeEigenschaftenVerdrehspiel},
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Schmierung, GetriebeEigenschaftenSchmierung},
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Oberfläche, GetriebeEigenschaftenOberfläche},
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.AusführungAbtriebswelle, GetriebeEigenschaftenAusführungAbtriebswelle},
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.AusführungAbtriebsflansch, GetriebeEigenschaftenAusführungAbtriebsflansch},
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Antriebssystem, GetriebeEigenschaftenAntriebssystem},
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.DurchmesserSpannsystem, GetriebeEigenschaftenDurchmesserSpannsystem},
                {NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.AusführungAntrieb, GetriebeEigenschaftenAusführungAntrieb}})
        ' Every new control instance gets a fresh identity, which the IRegelstrecke interface
        ' exposes.
        Guid = Guid.NewGuid()
        _tooltip = New RadToolTip With {.AutoPopDelay = 30000}
        ' The flag stays True for every setup step below and is cleared only after translations
        ' and images are applied.
        _changeIntern = True
        InitManager()

        ' Sets the fixed highlight colour for an active motor or gearbox database filter.
        _motorGetriebeDatenbankFilterAktivFarbe = Color.FromArgb(56, 154, 173)
        _verbindungselemente = New RegelstreckeVerbindungselemente()
        _umgebungsbedingungen = New Umgebungsbedingungen()
        ' Runs only after both the connection-element collection and the environment conditions
        ' exist.
        AktualisiereVerbindungselemente()
        ' Assigning through the property routes the configured value into SetMessuhrAnzeige rather
        ' than writing the field directly.
        MessuhrenAnzeigen = Main.gApp.Environment.Config.MessuhrenAnzeigen
        ' Shows the Wöhler-curve graphic button only in expert mode.
        GetriebeWoehlerlinienGrafikRadButton.Visible = Main.gApp.Environment.Config.Expertenmodus

        ' Me_Disposed removes each handler registered here, so these sources stop calling into a
        ' disposed control.
        AddHandler MainForm.SonderabtriebswelleBerechnet, AddressOf SonderwelleBerechnet
        AddHandler Application.AnwendungseinstellungenGeaendert, AddressOf AnwendungseinstellungenGeaendert
        AddHandler Application.SpracheGeändert, AddressOf SetTranslations
        AddHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
        AddHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
        AddHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert

        SetTranslations()
        SetImages()
        _changeIntern = False
        ' Set last, after all setup steps, so it becomes True only once the control has been fully
        ' built.
        _controlInitialized = True
        Logger.Trace($"{NameOf(Regelstrecke)} wurde initialisiert.")
    End Sub

    Private Property MotorenfilterManager As MotorenfilterManager

    Private Property GetriebeColorManager As GetriebefeldColorManager

    Private Property MotorColorManager As MotorfeldColorManager


    Public Property Guid As Guid Implements IRegelstrecke.Guid

    Public Property GetriebefilterManager As GetriebefilterManager Implements IRegelstrecke.GetriebefilterManager

    Public Property Kommentar As String Implements IRegelstrecke.Kommentar


    Public Property SchrittmotorSchrittzahl As Double? Implements IRegelstrecke.SchrittmotorSchrittzahl

    Public Property SonderAbtriebswelle As SonderAbtriebswelle Implements IRegelstrecke.SonderAbtriebswelle

    ''' <summary>
    ''' The overlay field is the state: the property is True exactly while an overlay covers
    ''' LastGroupBox.
    ''' </summary>
    Public Property LastControlsWerdenAktualisiert As Boolean Implements IRegelstrecke.LastControlsWerdenAktualisiert
        Get
            Return _lastOverlay IsNot Nothing
        End Get
        Set(Value As Boolean)
            ' The setter only acts on a change. Setting True twice does not stack a second
            ' overlay, and setting False with no overlay never disposes Nothing.
            If Value <> Me.LastControlsWerdenAktualisiert Then
                If Value Then
                    _lastOverlay = OverlayManager.Show(Me.LastGroupBox, True)
                Else
                    _lastOverlay.Dispose()
                    _lastOverlay = Nothing
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Verbindungselemente As RegelstreckeVerbindungselemente Implements IRegelstrecke.Verbindungselemente
        Get
            Return _verbindungselemente
        End Get
    End Property

    Public ReadOnly Property Umgebungsbedingungen As Umgebungsbedingungen Implements IRegelstrecke.Umgebungsbedingungen
        Get
            Return _umgebungsbedingungen
        End Get
    End Property

    Public Property Titel As String Implements IRegelstrecke.Titel
        Get
            Return _titel
        End Get
        Set(Value As String)
            ' The event is raised on every assignment, even when the new title equals the old one.
            _titel = Value
            RaiseEvent TitelGeändert(Me, New EventArgs())
        End Set
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property NORROVIOApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
        Get
            ' Returns Nothing until a calculation has been stored in LetzteKalkulation.
            Return LetzteKalkulation?.LastBerechnungsErgebnis.NorrovioApps
        End Get
    End Property


    ''' <summary>
    ''' The getter reads the backing field. The setter does not write that field itself; it
    ''' delegates to SetMessuhrAnzeige.
    ''' </summary>
    Private Property MessuhrenAnzeigen As Boolean
        Get
            Return _messuhrenAnzeigen
        End Get
        Set(ByVal value As Boolean)
            SetMessuhrAnzeige(value)
        End Set
    End Property


    Public Property Getriebe As DriveControl.Entities.Getriebe Implements IRegelstrecke.Getriebe

        Set(Value As DriveControl.Entities.Getriebe)
            ' An unchanged gearbox is ignored. (The event was raised again for a calculated design of
            ' the application Sonderanwendung, which this version's Applikation enum does not have.)
            If EqualityComparer(Of DriveControl.Entities.Getriebe).Default.Equals(_getriebe, Value) Then Return
            ' Despite its name, this flag compares gearboxes by default equality.
            Dim motorWurdeGewechselt As Boolean = Not EqualityComparer(Of DriveControl.Entities.Getriebe).Default.Equals(_getriebe, Value)
            ' The gearbox settings are enabled only while a gearbox is selected, so assigning
            ' Nothing disables them.
            _getriebe = Value

            SetzeGetriebeEinstellungenAktivStatus(_getriebe IsNot Nothing)
            RaiseEvent GetriebeAuswahlGeaendert(Me, New GetriebeAuswahlGeaendertEventArgs(Value, motorWurdeGewechselt))

        End Set
        Get
            Return _getriebe
        End Get
    End Property


    ''' <summary>
    ''' Unlike Getriebe, which compares by default equality, this setter skips only when the very
    ''' same instance is assigned again.
    ''' </summary>
    Public Property Motor As DriveControl.Entities.Motor Implements IRegelstrecke.Motor

        Set(Value As DriveControl.Entities.Motor)
            If ReferenceEquals(Value, _motor) Then Exit Property
            _motor = Value
            ' Clearing the motor leaves the voltage and voltage type from the previous motor in
            ' the key filter.
            If _motor IsNot Nothing Then
                MotorenSchluesselFilter.Spannung = _motor.Spannung
                MotorenSchluesselFilter.Spannungstyp = _motor.Spannungstyp
            End If
            ' Raised for every real change, including a change to Nothing.
            RaiseEvent MotorAuswahlGeaendert(Me, New MotorAuswahlGeaendertEventArgs(Value))
        End Set
        Get
            Return _motor
        End Get
    End Property

    Public ReadOnly Property VollständigerProduktschlüssel As String
        Get
            ' Nothing before any calculation, because of the null-conditional access.
            Return Me.LetzteKalkulation?.KalkulationsKern.Ergebnisse.Produktschlüssel
        End Get
    End Property

    Public ReadOnly Property Calc As KalkulationsKern Implements IRegelstrecke.Calc
        Get
            Return Me.LetzteKalkulation?.KalkulationsKern
        End Get
    End Property

    Public Property Kalkuliert As Boolean Implements IRegelstrecke.Kalkuliert

    ''' <summary>
    ''' Needs a stored calculation, because Calc is Nothing until LetzteKalkulation is set.
    ''' </summary>
    Public ReadOnly Property Ergebnisse As NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse
        Get
            Return Calc.Ergebnisse.Werte
        End Get
    End Property

    Private ReadOnly Property GetriebeSchluesselFilter As GetriebeSchlüsselFilterManager
        Get
            Return _getriebeSchluesselFilter
        End Get
    End Property

    Private ReadOnly Property MotorenSchluesselFilter As MotorenSchluesselFilterManager
        Get
            Return _motorenSchluesselFilter
        End Get
    End Property

    Private ReadOnly Property GetriebeOptionenFilter As GetriebeOptionenFilterManager
        Get
            Return _getriebeOptionenFilter
        End Get
    End Property

    <Browsable(False),
         [ReadOnly](True)>
    Public ReadOnly Property Applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation
        Get
            ' Requires LetzteKalkulation to be set; unlike NORROVIOApps there is no null guard here.
            Return LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps.AppType
        End Get
    End Property

    <Browsable(False),
         [ReadOnly](True)>
    Public ReadOnly Property Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
        Get
            ' Has the same precondition as Applikation: LetzteKalkulation must already be set.
            Return LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps.BetriebsTyp
        End Get
    End Property

    Public Property AktuelleMessuhr As MessuhrGrafikAufrufsort? Implements IRegelstrecke.AktuelleMessuhr

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'FavoritGetriebeAktivieren nur bei vorhandener Favoritenliste in norrovio.ini
        GetriebeFavoritRadButton.Enabled = Main.gApp.Environment.Config.GetriebeserieAuswahl.Any()
        'FavoritMotorenAktivieren nur bei vorhandener Favoritenliste in norrovio.ini
        MotorFavoritRadButton.Enabled = Main.gApp.Environment.Config.MotorenHerstellerAuswahl.Any()

        ' The visibility of the motor dT field follows TechnischeDatenMotorDTWertAnzeigen each
        ' time the control loads.
        TechnischeDatenMotor_dT.Visible = TechnischeDatenMotorDTWertAnzeigen()

        Main.gApp.AddHelpMenuStrip(Me)

        ' Scrolls every scrollable panel back to the top so the control always opens at its start.
        For Each scrollablePanel In Me.FindControls(Of RadScrollablePanel)()
            scrollablePanel.VerticalScrollbar.Value = 0
        Next

        SetGetriebetabelleButtonHintergrund()
        SetMotorentabelleButtonHintergrund()
    End Sub

    ''' <summary>
    ''' Mirrors the constructor: each event subscribed there is unsubscribed here.
    ''' </summary>
    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        _tooltip?.Dispose()
        RemoveHandler Application.AnwendungseinstellungenGeaendert, AddressOf AnwendungseinstellungenGeaendert
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
        RemoveHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
        RemoveHandler MainForm.SonderabtriebswelleBerechnet, AddressOf SonderwelleBerechnet
        RemoveHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
        RemoveHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert

        ' Reading Value creates the lazy option dictionary if nothing has used it yet, so the
        ' handlers can be detached from each drop-down.
        For Each getriebeEigenschaft In _getriebeEigenschaften.Value.Values
            RemoveHandler getriebeEigenschaft.SelectedValueChanged, AddressOf GetriebeEigenschaft_SelectedValueChanged
        Next

        _printPreview?.Dispose()
        GetriebefilterManager?.Dispose()
        MotorenfilterManager?.Dispose()
        ' Replaces the stored calculation with what OhneRegelstrecke returns, so the kept result
        ' is not tied to this control.
        If LetzteKalkulation IsNot Nothing Then
            LetzteKalkulation = LetzteKalkulation.OhneRegelstrecke()
        End If
    End Sub
#End Region

#Region "Hintergrund"
    Private Sub HintergrundPictureBox_Paint(sender As Object, e As PaintEventArgs) Handles HintergrundPictureBox.Paint
        ' CInt rounds halves to even. A height of 25 gives 12.5 and a line at y 12; a height of 27
        ' gives 13.5 and a line at y 14.
        Dim halfHeight As Integer = CInt(HintergrundPictureBox.Height / 2)
        e.Graphics.DrawLine(LiniePen, 0, halfHeight, HintergrundPictureBox.Width, halfHeight)
    End Sub
#End Region

#Region "Favorit"
    Private Sub MotorFavoritRadButton_Click(sender As Object, e As EventArgs) Handles MotorFavoritRadButton.Click
        ' Each click toggles the favourites mode, refreshes the motor list and then redraws the
        ' filter buttons.
        _motorFavoritButtonAktiv = Not _motorFavoritButtonAktiv
        FavoritMotorenAktualisieren()
        RefreshMotorenFilterButtons(False)
    End Sub

    Private Sub GetriebeFavoritRadButton_Click(sender As Object, e As EventArgs) Handles GetriebeFavoritRadButton.Click
        ' Works the same way for gearboxes: toggle, refresh the favourites selection, then redraw
        ' the filter buttons.
        _getriebeFavoritButtonAktiv = Not _getriebeFavoritButtonAktiv
        RefreshFavoritGetriebeAuswahl()
        RefreshGetriebeFilterButtons(False)
    End Sub
#End Region

#Region "Übersetzung und Bilder"
    ''' <summary>
    ''' This overload matches the language-changed event signature; it shows a wait cursor and
    ''' forwards to the parameterless version.
    ''' </summary>
    Private Sub SetTranslations(sender As Object, e As [Lib].EventArgs.SpracheGeändertEventArgs)
        Cursor.Current = Cursors.WaitCursor
        SetTranslations()
    End Sub
#End Region

#Region "Messuhren"
    Private Sub Messuhren_MouseEnter(sender As Object, e As EventArgs) Handles Messuhr5.MouseEnter, Messuhr4.MouseEnter, Messuhr3.MouseEnter, Messuhr2.MouseEnter, Messuhr1.MouseEnter, Messuhr0.MouseEnter
        Dim pb As NorrovioPictureBox = DirectCast(sender, NorrovioPictureBox)
        ' The active image is scaled to the box size on every hover, so boxes of different sizes
        ' are all handled.
        pb.Image = Res_Regelstrecke.MessuhrAktiv.Scale(Me, pb.Size)
    End Sub

    Private Sub Messuhren_MouseLeave(sender As Object, e As EventArgs) Handles Messuhr5.MouseLeave, Messuhr4.MouseLeave, Messuhr3.MouseLeave, Messuhr2.MouseLeave, Messuhr1.MouseLeave, Messuhr0.MouseLeave
        Dim pb As NorrovioPictureBox = DirectCast(sender, NorrovioPictureBox)
        ' Outside NORROVIO45 every gauge returns to the inactive image. In NORROVIO45 the gauge of
        ' AktuelleMessuhr stays active.
        If Not Main.gApp.IstNORROVIO45 Then
            pb.Image = Res_Regelstrecke.MessuhrInaktiv.Scale(Me, pb.Size)
            Return
        End If
        ' When AktuelleMessuhr is Nothing, the lookup returns Nothing and every gauge the pointer
        ' leaves returns to the inactive image.
        Dim aktiveMessuhrGrafik = GetMessuhrPictureBox(AktuelleMessuhr)
        If pb IsNot aktiveMessuhrGrafik Then
            pb.Image = Res_Regelstrecke.MessuhrInaktiv.Scale(Me, pb.Size)
        End If
    End Sub

    ''' <summary>
    ''' Although the handler is named after the first gauge, it serves all six. Select Case True
    ''' picks the branch whose sender identity matches.
    ''' </summary>
    Private Sub Messuhr0_Click(sender As Object, e As EventArgs) Handles Messuhr5.Click, Messuhr4.Click, Messuhr3.Click, Messuhr2.Click, Messuhr1.Click, Messuhr0.Click
        Cursor.Current = Cursors.WaitCursor
        Dim sortierung As MessuhrGrafikAufrufsort
        Select Case True
            Case sender Is Messuhr0 : sortierung = MessuhrGrafikAufrufsort.Messuhr0
            Case sender Is Messuhr1 : sortierung = MessuhrGrafikAufrufsort.Messuhr1
            Case sender Is Messuhr2 : sortierung = MessuhrGrafikAufrufsort.Messuhr2
            Case sender Is Messuhr3 : sortierung = MessuhrGrafikAufrufsort.Messuhr3
            Case sender Is Messuhr4 : sortierung = MessuhrGrafikAufrufsort.Messuhr4
            Case sender Is Messuhr5 : sortierung = MessuhrGrafikAufrufsort.Messuhr5
            Case Else : Throw New UnknownControlStateException("Unbekannte Messuhr geklickt.")
        End Select
        ' AktuelleMessuhr is stored before the event is raised, so event handlers and the
        ' MouseLeave logic already see the new gauge.
        AktuelleMessuhr = sortierung
        RaiseEvent MessuhrOeffnen(Me, New MessuhrOeffnenEventArgs(sortierung))
    End Sub

    ''' <summary>
    ''' Maps a gauge value back to its picture box and returns Nothing for Nothing or any unlisted
    ''' value.
    ''' </summary>
    Private Function GetMessuhrPictureBox(messuhr As MessuhrGrafikAufrufsort?) As NorrovioPictureBox
        Select Case messuhr
            Case MessuhrGrafikAufrufsort.Messuhr0 : Return Messuhr0
            Case MessuhrGrafikAufrufsort.Messuhr1 : Return Messuhr1
            Case MessuhrGrafikAufrufsort.Messuhr2 : Return Messuhr2
            Case MessuhrGrafikAufrufsort.Messuhr3 : Return Messuhr3
            Case MessuhrGrafikAufrufsort.Messuhr4 : Return Messuhr4
            Case MessuhrGrafikAufrufsort.Messuhr5 : Return Messuhr5
            Case Else : Return Nothing
        End Select
    End Function

#End Region

#Region "Drucken"


    Private Sub PDFMotorButton_Click(sender As Object, e As EventArgs) Handles PDFMotorButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim dokumentationsTitel = Main.gApp.Language.Text("NORROVIO_Druck_DokuMotorTitel")
        Dim exportTitel = Main.gApp.Language.Text("Ribbon_RegelstreckeDokumentieren")
        ' The boolean arguments differ from the gearbox button's, which selects the motor content.
        ' MeldungenErmitteln needs LetzteKalkulation to be set. The Using block disposes the
        ' documentation when ÖffneDruckvorschau returns.
        Using regelstreckenDokumentation As New DokumentationRegelstrecke("", "", "", False, False, True, False, False, False, False, NORROVIOApps, Calc, Nothing, GetKomplexeLastWennAktiv(), False, DokumentationRegelstrecke.DruckType.DokumentationMotor, LetzteKalkulation.MeldungenErmitteln(), Me)
            ÖffneDruckvorschau(regelstreckenDokumentation, dokumentationsTitel, exportTitel)
        End Using
    End Sub

    Private Sub _printPreview_KeyDown(sender As Object, e As KeyEventArgs) Handles _printPreview.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Cursor.Current = Cursors.WaitCursor
                ' Setting DialogResult on a form shown modally closes it, so Escape dismisses the
                ' preview as a cancel.
                _printPreview.DialogResult = DialogResult.Cancel
        End Select
    End Sub

    Private Sub PDFGetriebeButton_Click(sender As Object, e As EventArgs) Handles PDFGetriebeButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim doTitel = Main.gApp.Language.Text("NORROVIO_Druck_DokuGetriebeTitel")
        Dim exportTitel = Main.gApp.Language.Text("Ribbon_RegelstreckeDokumentieren")
        ' Same construction as the motor document, but with different boolean flags and
        ' DruckType.DokumentationGetriebe; it likewise needs a stored calculation.
        Using regelstreckenDokumentation As New DokumentationRegelstrecke("", "", "", False, True, False, False, False, True, False, NORROVIOApps, Calc, Nothing, GetKomplexeLastWennAktiv(), False, DokumentationRegelstrecke.DruckType.DokumentationGetriebe, LetzteKalkulation.MeldungenErmitteln(), Me)
            ÖffneDruckvorschau(regelstreckenDokumentation, doTitel, exportTitel)
        End Using
    End Sub

#End Region

End Class
End Namespace
