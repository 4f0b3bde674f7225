' Shows a calculation result as a coloured load bar with a formatted value, a caption and a unit
' label. Assigning ErgebnisItem runs ReadData, which sets the bar percentage and the displayed
' value; the resulting bar value change fires ValueChanged, which recolours the bar from the same
' result. MassID and DefaultEinheitenID decide both the unit label (SetEinheit) and the unit the
' value is converted into (ReadData). Application-wide language, unit and separator events refresh
' these parts, and the handlers added in the constructor are removed again on Dispose.
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Enums
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Color
Imports NORROVIO.Lib.Extensions
Imports Telerik.WinControls.UI

Namespace UI.Controls
Public Class DynamicProgressBar
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements IScreenTipSupportControl

    ''' <summary>
    ''' Fixed width in pixels given to the caption label in the constructor.
    ''' </summary>
    Private Const LabelBezeichnungWidth = 60

    Private _wert As Double

    Private _auslastung As Double

    Private _istLambda As Boolean

    Private _ergebnisItem As KalkulationsErgebnis

    Private _lambdaControlProperties As LambdaControlProperties

    ''' <summary>
    ''' Cached translated caption for the load tooltip; refreshed by SetTranslations so tooltips
    ''' need no lookup.
    ''' </summary>
    Private _auslastungSprachtext As String

    Private _massID As Einheiten.Maß
    Private _defaultEinheitenID As Short?

    ''' <summary>
    ''' Captured once in the constructor; LicenseManager is checked as well because DesignMode is
    ''' not yet reliable while a control is being constructed.
    ''' </summary>
    Private ReadOnly _isInDesignMode As Boolean

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        _isInDesignMode = ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime OrElse _
            Me.DesignMode

        ' Called once directly so the tooltip caption exists before the first language change
        ' event arrives.
        SetTranslations()
        'Dynamisches Update der UI
        AddHandler Application.SpracheGeändert, AddressOf SetTranslations
        AddHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
        AddHandler Application.AnwendungseinstellungenGeaendert, AddressOf AnwendungseinstellungenGeaendert

        BezeichnungLabel.LabelWidth = LabelBezeichnungWidth
    End Sub

    Private Sub DynamicProgressBar_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        ' Mirrors the three AddHandler calls in the constructor so the application events stop
        ' calling into a disposed control.
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
        RemoveHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
        RemoveHandler Application.AnwendungseinstellungenGeaendert, AddressOf AnwendungseinstellungenGeaendert

    End Sub

    Public Property DefaultEinheitenID As Short?
        Get
            Return _defaultEinheitenID
        End Get
        Set(value As Short?)
            _defaultEinheitenID = value
            ' Only the unit label is refreshed here; the displayed value is converted into the new
            ' unit at the next ReadData (new ErgebnisItem or a unit change event).
            SetEinheit()
        End Set
    End Property

    Public Property MassID() As Einheiten.Maß
        Get
            Return _massID
        End Get
        Set(value As Einheiten.Maß)
            _massID = value
            SetEinheit()
        End Set
    End Property

    Public Property AuslastungsbalkenTyp As AuslastungsbalkenTyp

    <Description("Definiert, ob das Steuerelement gemäß den Lambda-Farbregeln eingefärbt wird.")>
    Public Property IstLambda() As Boolean
        Get
            Return _istLambda
        End Get
        Set(value As Boolean)
            _istLambda = value
            ' Recolours at once; ReadData ignores IstLambda, only SetAuslastungsFarbe switches to
            ' the Lambda colour rules.
            SetAuslastungsFarbe()
        End Set
    End Property

    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property ErgebnisItem As KalkulationsErgebnis
        Get
            Return _ergebnisItem
        End Get
        Set(value As KalkulationsErgebnis)
            ' The field is assigned before ReadData so the ValueChanged colouring triggered inside
            ' ReadData already sees the new result.
            _ergebnisItem = value
            ReadData()
        End Set
    End Property

    <Bindable(True)>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text() As String
        Get
            Return BezeichnungLabel.Text
        End Get
        Set(value As String)
            BezeichnungLabel.Text = value
        End Set
    End Property

    Public Property Einheit() As String
        Get
            Return EinheitLabel.Text
        End Get
        Set(value As String)
            EinheitLabel.Text = value
        End Set
    End Property

    <Description("Die prozentuale Auslastungs zur Anzeige im Fortschrittsbalken.")>
    Public Property Auslastung() As Double
        Get
            Return _auslastung
        End Get
        Set(value As Double)

            ' Values above the bar maximum are clamped for display only, while _auslastung keeps
            ' the raw value, e.g. 130 shows a full bar at 100 but the property still returns 130;
            ' CInt rounds to even, so 42.5 becomes 42.
            If value > ProgressBar.Maximum Then
                ProgressBar.Value1 = 100
            Else
                ProgressBar.Value1 = CInt(value)
            End If

            _auslastung = value

        End Set
    End Property

    Private Sub AnwendungseinstellungenGeaendert(ByVal sender As Object, ByVal e As Einstellungen.EinstellungenGeaendertEventArgs)
        ' HasFlag also matches when the separator change comes combined with other settings; only
        ' then is the text reformatted.
        If e.Einstellung.HasFlag(Einstellungen.Einstellung.Trennzeichen) Then
            Cursor.Current = Cursors.WaitCursor
            ReadData()
        End If
    End Sub

    Private Sub ProgressBar_ValueChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.ProgressBarEventArgs) Handles ProgressBar.ValueChanged
        SetAuslastungsFarbe()
    End Sub

    ''' <summary>
    ''' Recomputes bar percentage and displayed text from _ergebnisItem; the value is formatted by
    ''' ZahlenformatManager after unit conversion.
    ''' </summary>
    Private Sub ReadData()

        If _ergebnisItem Is Nothing Then
            ' Empty result: bar goes to 0, text to "0" and the fore colour to the available
            ' colour; SetAuslastungsFarbe exits for a null item, so the colour is set here
            ' directly.
            _lambdaControlProperties = Nothing
            Auslastung = 0
            ProgressBar.Text = "0"
            ProgressBar.ForeColor = Color.NORROVIOColors.VerfuegbarForeColor
            Exit Sub
        End If

        Dim barProperties As New ProgressBarControlProperties(_ergebnisItem.Auslastung, _ergebnisItem.Wert, AuslastungsbalkenTyp)

        ' Setting the property moves the bar, which raises ValueChanged and thus
        ' SetAuslastungsFarbe.
        Auslastung = barProperties.BarPercentageValue

        ' With an explicit default unit the value is converted into that unit of MassID; otherwise
        ' the configured display unit is used.
        If Me.DefaultEinheitenID.HasValue Then
            Dim tw As Einheiten.TechnischerWert = _ergebnisItem.Wert.ToTechnischerWert(MassID)
            Dim zielEinheit As Entities.Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(MassID, Me.DefaultEinheitenID.Value)

            Dim anzeigeWert As Double = Einheiten.Einheitensystem.Instance.Umrechnen(tw, zielEinheit, MassID).Wert

            ProgressBar.Text = ZahlenformatManager.Instance.GetZahlFormatiert(anzeigeWert)
            Exit Sub
        End If


        Dim werk As Double = _ergebnisItem.Wert.ToTechnischerWert(MassID).ToAnzeigeWert.Wert

        ProgressBar.Text = ZahlenformatManager.Instance.GetZahlFormatiert(werk)


    End Sub

    ''' <summary>
    ''' Goes through the ErgebnisItem setter so the empty-result branch of ReadData resets bar and
    ''' text.
    ''' </summary>
    Public Sub Reset()
        Me.ErgebnisItem = Nothing
    End Sub

    Private Sub BenutzereinheitenGeändert(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor

        ' Label first, then value, so both show the newly chosen user unit.
        SetEinheit()
        ReadData()
    End Sub

    Private Sub SetTranslations(ByVal sender As Object, ByVal e As NORROVIO.Lib.EventArgs.SpracheGeändertEventArgs)
        Cursor.Current = Cursors.WaitCursor
        SetTranslations()
    End Sub

    Private Sub SetTranslations()
        ' At design time no language text is fetched.
        If ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime Then Exit Sub

        _auslastungSprachtext = Main.gApp.Language.Text("Regelstrecke_Auslastung")
    End Sub

    Private Sub SetEinheit()

        If _isInDesignMode Then Exit Sub

        ' An undefined measure has no unit, so the label is cleared.
        If MassID = Einheiten.Maß.Undefiniert Then
            Einheit = ""
            Exit Sub
        End If

        If Me.DefaultEinheitenID IsNot Nothing Then

            Dim mass As Entities.Maß = Repositories.Repositories.Current.EinheitRepository.GetMaß(MassID)

            Einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(mass, Me.DefaultEinheitenID.Value).Einheit
        Else
            Einheit = Tools.GetKonfigurationseinheit(MassID).Einheit
        End If

    End Sub

    Private Sub SetAuslastungsFarbe()

        If (Me.ErgebnisItem Is Nothing) Then
            Exit Sub
        End If

        ' Colours come from the result's own load and value, not from the rounded or clamped bar
        ' value. IstLambda colours by the Lambda rules.
        Dim barProperties As New ProgressBarControlProperties(Me.ErgebnisItem.Auslastung, Me.ErgebnisItem.Wert, If(IstLambda, AuslastungsbalkenTyp.Lambda, AuslastungsbalkenTyp))

        ProgressBarExtensions.SetBarBackColor(ProgressBar.ProgressBarElement, barProperties.BarBackColor)

        Me.ProgressBar.ForeColor = barProperties.ForeColor

    End Sub

    ''' <summary>
    ''' Tooltip priority: a result-specific language code with a nonzero value wins; otherwise the
    ''' effective load percentage is shown if above 0; otherwise no text is set and no tooltip
    ''' appears.
    ''' </summary>
    Private Sub ProgressBar_ToolTipTextNeeded(ByVal sender As Object, ByVal e As Telerik.WinControls.ToolTipTextNeededEventArgs) Handles ProgressBar.ToolTipTextNeeded

        If _ergebnisItem Is Nothing Then Exit Sub
        Dim barProperties As New ProgressBarControlProperties(_ergebnisItem.Auslastung, _ergebnisItem.Wert, AuslastungsbalkenTyp)

        If Not String.IsNullOrEmpty(_ergebnisItem.ProgressBarToolTipSprachCode) AndAlso _
            _ergebnisItem.ProgressBarToolTipValue <> 0 Then
            ' Shifts the tooltip 15 pixels upwards.
            e.Offset = New Size(0, -15)
            e.ToolTipText = String.Format("{0}: {1}",
                                          Main.gApp.Language.Text(_ergebnisItem.ProgressBarToolTipSprachCode),
                                          _ergebnisItem.ProgressBarToolTipValue)
        ElseIf barProperties.BarPercentageValueEffective > 0 Then
            e.Offset = New Size(0, -15)
            e.ToolTipText = String.Format("{0}: {1}%", _auslastungSprachtext, ZahlenformatManager.Instance.GetZahlFormatiert(barProperties.BarPercentageValueEffective))
        End If

    End Sub

    ''' <summary>
    ''' Only the caption label takes part in screen tips.
    ''' </summary>
    Public ReadOnly Property ScreenTipControls() As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            Return New Object() {Me.BezeichnungLabel}
        End Get
    End Property
End Class
End Namespace
