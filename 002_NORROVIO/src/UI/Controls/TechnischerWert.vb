' A labelled numeric input whose number always comes with a unit picked from a dropdown, kept
' together as one TechnischerWert for the physical quantity chosen by MassID. Setting MassID loads
' the metric default unit, fills the dropdown and assigns a start value; assigning TechnischerWert
' pushes its unit and number into the dropdown and text box through ReadData. The _changeIntern
' flag is held True during every such programmatic update, so the two change handlers react only
' to user input and only then raise ValueChanged or EinheitChanged. Minimum and Maximum are
' converted into the selected unit whenever that unit changes. A shared change-monitor descriptor
' ties ValueChanged to change tracking, and the application-wide unit-change event is subscribed
' in the constructor and removed on Disposed.
Option Strict On

Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Options
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Lib.Color

Namespace UI.Controls
<System.ComponentModel.DefaultEvent("ValueChanged")>
Partial Public Class TechnischerWert
    Inherits NorrovioControl
    Implements IScreenTipSupportControl, Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl, IHighlightErgebnisHover, IHighlightMeldungen

    Public Const DefaultBezeichnungLabelMinWidth As Integer = 42
    <Global.System.ComponentModel.Description("Tritt ein, wenn sich der Wert des Steuerelements ändert.")>
    Public Event ValueChanged As EventHandler(Of TechnischerWertValueChangedEventArgs)
    <Global.System.ComponentModel.Description("Tritt ein, sobald Benutzer eine andere Einheit im DropDown ausgewählt hat.")>
    Public Event EinheitChanged As EventHandler(Of TechnischerWertEinheitChangedEventArgs)

#Region "Member"

    ''' <summary>
    ''' Nothing until the first assignment; the TechnischerWert setter ignores Nothing, so once set
    ''' it is only ever replaced by another instance.
    ''' </summary>
    Private _technischerWert As DriveControl.Einheiten.TechnischerWert
    ''' <summary>
    ''' Guard flag: while True, both the dropdown and the text box change handlers return at once,
    ''' so programmatic updates raise no events.
    ''' </summary>
    Private _changeIntern As Boolean
    Private _massID As Einheiten.Maß
    ''' <summary>
    ''' When set, this unit id replaces the configured unit as the start unit in SetStandardeinheit.
    ''' </summary>
    Private _defaultEinheitenID As Short?
    ''' <summary>
    ''' Metric default unit of the current MassID; the single-argument Wert setter reads numbers in
    ''' this unit. Nothing while MassID is Undefiniert.
    ''' </summary>
    Private _standardEinheitMetrisch As Einheit
    Private _bezeichnungAnzeigen As Boolean
    Private _einheitAnzeigen As Boolean
    Private _einheitenDropDownCollapsed As Boolean
    ''' <summary>
    ''' Limits are stored as given; SetMinMaxEinheitenAbhängig converts them into the selected unit
    ''' before handing them to the text box.
    ''' </summary>
    Private _minimum As Double?
    Private _maximum As Double?
    ''' <summary>
    ''' Assigned once in the constructor; every repository access is skipped while it is True.
    ''' </summary>
    Private ReadOnly _isInDesignMode As Boolean

    ''' <summary>
    ''' Restored when Highlighted is switched off, so any earlier back colour is not brought back.
    ''' </summary>
    Private _defaultBackColor As Color = Color.White

    Private _highlighted As Boolean
    Private _borderHighlighted As Boolean
    Private _labelWidth As Integer
    Private _enableLayoutWhitespace As Boolean = True
    ''' <summary>
    ''' One instance serves every control of this type; its handler works only on the sender, so it
    ''' keeps no per-control state.
    ''' </summary>
    Private Shared ReadOnly _changeMonitorControlInstance As New TechnischerWertChangeMonitorControl()

    Public Property BorderHighlightedTooltip As String Implements IHighlightMeldungen.BorderHighlightedTooltip

    Private Class TechnischerWertChangeMonitorControl
        Inherits Nova.UI.Extender.ChangeMonitor.Control

        Public Overrides Sub Init()
            ' The delegate has the same type as the ValueChanged event it is mapped to.
            Dim handler As EventHandler(Of TechnischerWertValueChangedEventArgs) = AddressOf ValueChanged
            mType = GetType(TechnischerWert)
            ' The event is found by its name as a string, so renaming ValueChanged would make
            ' GetEvent return Nothing here.
            mEventMapping.Add(mType.GetEvent("ValueChanged"), handler)
        End Sub

        Private Sub ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs)
            ' The cast holds because the mapping exists only for this type's event, which is
            ' raised with Me as sender.
            ChangeMonitor.SetChangeState(DirectCast(sender, TechnischerWert))
        End Sub

    End Class

#End Region

#Region "Konstruktor"

    Public Sub New()
        InitializeComponent()

        ' DesignMode still reads False inside a constructor, so the LicenseManager usage mode is
        ' checked first.
        _isInDesignMode = ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime OrElse DesignMode
        _bezeichnungAnzeigen = True
        _einheitAnzeigen = True
        ' Matches the DefaultValue(True) attribute on AllowZero, so the designer does not
        ' serialize the default.
        AllowZero = True
        LayoutTextBox.AutoSize = False
        LayoutTextBox.Height = 0
        ' Mono keeps every text box at least at its font height, so the helper is hidden instead;
        ' its width is the value box's with margins, so the column keeps its width.
        LayoutTextBox.Visible = False
        ' The button is hidden rather than collapsed, so the checkbox keeps its space in the
        ' layout and columns of stacked controls line up.
        LayoutCheckBox.ButtonElement.Visibility = Telerik.WinControls.ElementVisibility.Hidden

        ' Application-level event; Me_Disposed removes the handler so the application does not
        ' keep a disposed control alive.
        AddHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert

    End Sub

#End Region

#Region "Properties"

    <ComponentModel.DefaultValue(DefaultBezeichnungLabelMinWidth)>
    Public Property LabelWidth As Integer
        Get
            Return _labelWidth
        End Get
        Set(value As Integer)
            _labelWidth = value
            ' With the whitespace checkbox hidden, its width is added to the label so the value
            ' column stays in place. Example: scale factor 1.5 gives 21 * 1.5 = 31.5, CInt rounds
            ' to 32, and LabelWidth 42 becomes 74. The sum is taken only here, so
            ' EnableLayoutWhitespace has to be set before LabelWidth for it to count.
            BezeichnungLabel.LabelWidth = value + GetLayoutCheckBoxWidth()
        End Set
    End Property

    <ComponentModel.DefaultValue(True)>
    Public Property EnableLayoutWhitespace As Boolean
        Get
            ' Kept in a field: the checkbox reads invisible while a parent is still hidden.
            Return _enableLayoutWhitespace
        End Get
        Set(value As Boolean)
            _enableLayoutWhitespace = value
            ' Hiding the checkbox removes its width from the layout; GetLayoutCheckBoxWidth gives
            ' that width back to the label.
            LayoutCheckBox.Visible = value
        End Set
    End Property

    Private Function GetLayoutCheckBoxWidth() As Integer
        If EnableLayoutWhitespace Then
            Return 0
        Else
            Return CInt(21 * Math.Abs(DPI.Skalierung.SkalierungsFaktor.Width))
        End If
    End Function

    <Global.System.ComponentModel.Description("Definiert, ob das Steuerelement für die Eingabe negative Werte zulässt.")>
    <Global.System.ComponentModel.DefaultValue(False)>
    Public Property AllowNegativeValues() As Boolean
        Get
            Return WertTextBox.AllowNegativeValues
        End Get
        Set(value As Boolean)
            WertTextBox.AllowNegativeValues = value
        End Set
    End Property

    <Global.System.ComponentModel.Description("Definiert, ob das Steuerelement die Eingabe von 0 zulässt. Wenn False, dann wird der Wert automatisch auf 0,1 gesetzt.")>
    <Global.System.ComponentModel.DefaultValue(True)>
    Public Property AllowZero() As Boolean
        Get
            ' AllowZero also picks the start number when no value exists yet: 0 when True, 0.1
            ' when False.
            Return WertTextBox.AllowZero
        End Get
        Set(value As Boolean)
            WertTextBox.AllowZero = value
        End Set
    End Property

    <Global.System.ComponentModel.Description("Definiert, welche physikalischen Größen im DropDown angezeigt werden.")>
    Public Property MassID() As Einheiten.Maß
        Get
            Return _massID
        End Get
        Set(value As Einheiten.Maß)
            ' Outside design time, setting MassID loads the metric unit first, then refills the
            ' dropdown and assigns a start value. An existing number is kept but placed in the
            ' start unit without conversion, e.g. 5 in one unit stays 5 in the configured unit.
            _massID = value
            If _isInDesignMode Then
                Exit Property
            End If
            LadeStandardEinheitMetrisch()
            SetDropDownDataSource()
        End Set
    End Property

    <Global.System.ComponentModel.Description("Der minimale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet. Wird eine kleinere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Minimum() As Double?
        Get
            Return _minimum
        End Get
        Set(value As Double?)
            _minimum = value
            ' Converted at once when a unit is selected; otherwise the raw limits go to the text
            ' box.
            SetMinMaxEinheitenAbhängig()
        End Set
    End Property

    <Global.System.ComponentModel.Description("Der maximale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet. Wird eine größere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Maximum() As Double?
        Get
            Return _maximum
        End Get
        Set(value As Double?)
            _maximum = value
            SetMinMaxEinheitenAbhängig()
        End Set
    End Property

    <Global.System.ComponentModel.ReadOnly(True)>
    <Global.System.ComponentModel.Browsable(False)>
    Public Property Wert() As Double
        Set(value As Double)
            ' The number is taken in the metric default unit and then converted, while the getter
            ' returns the number in the selected unit, so reading back the value just set gives a
            ' different number unless the metric unit is selected.
            Wert(_standardEinheitMetrisch) = value
        End Set
        Get
            Return TechnischerWert.Wert
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public WriteOnly Property Wert(ByVal wertEinheit As Einheit) As Double
        Set(value As Double)
            ' Nothing is stored while MassID is None or at design time. The value is converted
            ' into the selected unit and goes through TechnischerWert, which updates the display.
            If _massID = Einheiten.Maß.Undefiniert OrElse _isInDesignMode Then
                Exit Property
            End If
            Dim techWert As New DriveControl.Einheiten.TechnischerWert(value, wertEinheit, _massID)
            TechnischerWert = Einheiten.Einheitensystem.Instance.Umrechnen(techWert, Einheit, _massID)
        End Set
    End Property

    <Global.System.ComponentModel.Description("Angezeigter Name bzw. Beschreibung des technischen Wertes (z.B. nmax, P, a2)")>
    Public Property Bezeichnung As String
        Get
            Return BezeichnungLabel.Text
        End Get
        Set(ByVal value As String)
            BezeichnungLabel.Text = value
        End Set
    End Property

    <Global.System.ComponentModel.Description("Definiert, ob die Bezeichnung des technischen Wertes angezeigt oder ausgeblendet werden soll.")>
    <Global.System.ComponentModel.DefaultValue(True)>
    Public Property BezeichnungAnzeigen() As Boolean
        Get
            Return _bezeichnungAnzeigen
        End Get
        Set(value As Boolean)
            _bezeichnungAnzeigen = value
            BezeichnungLabel.Visible = _bezeichnungAnzeigen
        End Set
    End Property

    <Global.System.ComponentModel.Description("Definiert, ob die Einheit des technischen Wertes angezeigt oder ausgeblendet werden soll.")>
    <Global.System.ComponentModel.DefaultValue(True)>
    Public Property EinheitenDropDownAnzeigen() As Boolean
        Get
            Return _einheitAnzeigen
        End Get
        Set(value As Boolean)
            _einheitAnzeigen = value
            EinheitenDropDown.Visible = _einheitAnzeigen
        End Set
    End Property

    <Global.System.ComponentModel.Description("Definiert, ob das DropDown aus dem Layout entfernt wird")>
    <Global.System.ComponentModel.DefaultValue(False)>
    Public Property EinheitenDropDownCollapsed() As Boolean
        Get
            Return _einheitenDropDownCollapsed
        End Get
        Set(value As Boolean)
            _einheitenDropDownCollapsed = value
            ' Collapsing also hides the dropdown, but expanding again does not show it;
            ' EinheitenDropDownAnzeigen has to be set separately.
            If _einheitenDropDownCollapsed AndAlso EinheitenDropDownAnzeigen Then
                EinheitenDropDownAnzeigen = False
            End If

            If _einheitenDropDownCollapsed Then
                ' Collapsed: the value column takes the full width and the dropdown column none;
                ' otherwise the two share it 50/50.
                TableLayoutPanel1.ColumnStyles(2) = New Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100)
                TableLayoutPanel1.ColumnStyles(3) = New Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0)
            Else
                TableLayoutPanel1.ColumnStyles(2) = New Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)
                TableLayoutPanel1.ColumnStyles(3) = New Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50)
            End If
        End Set
    End Property

    Public Property EinheitenDropDownEnabled() As Boolean
        Get
            Return EinheitenDropDown.Enabled
        End Get
        Set(value As Boolean)
            EinheitenDropDown.Enabled = value
        End Set
    End Property

    <Global.System.ComponentModel.ReadOnly(True)>
    <Global.System.ComponentModel.Browsable(False)>
    Public Property TechnischerWert() As DriveControl.Einheiten.TechnischerWert
        Get
            Return _technischerWert
        End Get
        Set(value As DriveControl.Einheiten.TechnischerWert)
            If value Is Nothing Then
                Exit Property
            End If
            _technischerWert = value
            ' ReadData shows the new value while _changeIntern is set, so assigning here raises
            ' neither ValueChanged nor EinheitChanged.
            ReadData()
        End Set
    End Property

    <Global.System.ComponentModel.ReadOnly(True)>
    <Global.System.ComponentModel.Browsable(False)>
    Public Property KalkWert() As Double
        Get
            ' Converts the held value into the calculation unit of MassID.
            Dim kalkEinheit As Einheit = Repositories.Current.EinheitRepository.GetKalkEinheit(MassID)
            Return TechnischerWert.GetKalkWert(kalkEinheit)
        End Get
        Set(value As Double)
            If _isInDesignMode Then
                Exit Property
            End If
            Dim kalkEinheit As Einheit = Repositories.Current.EinheitRepository.GetKalkEinheit(MassID)
            ' Goes through Wert(unit), so the number is converted into the selected unit before it
            ' is shown.
            Wert(kalkEinheit) = value
        End Set
    End Property

    <Global.System.ComponentModel.ReadOnly(True)>
    <Global.System.ComponentModel.Browsable(False)>
    Public Property Einheit() As Einheit
        Get
            ' Nothing when no item is selected or the item has no bound Einheit.
            Return GetAusgewählteEinheit()
        End Get
        Set(value As Einheit)
            ' Ignored while the dropdown is disabled. Otherwise the selection runs
            ' EinheitenDropDown_SelectedValueChanged, which raises EinheitChanged.
            If value IsNot Nothing AndAlso EinheitenDropDownEnabled Then
                EinheitenDropDown.SelectedValue = value.EinheitenID
            End If
        End Set
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public Property EinheitenID() As Integer?
        Get
            ' CInt turns a Nothing selection into 0, so this getter gives 0 rather than Nothing
            ' when nothing is selected.
            Return CInt(EinheitenDropDown.SelectedValue)
        End Get
        Set(value As Integer?)
            EinheitenDropDown.SelectedValue = value
        End Set
    End Property

    <Global.System.ComponentModel.Description("Mit dieser Eigenschaft wird die Benutzereinheit für das Steuerelement überschrieben, sodass die ausgewählte Einheit mit der angegebenen ID vorbelegt ist.")>
    Public Property DefaultEinheitenID() As Short?
        Get
            Return _defaultEinheitenID
        End Get
        Set(value As Short?)
            ' Read only by SetStandardeinheit, so a new id takes effect on the next MassID
            ' assignment or ResetValue.
            _defaultEinheitenID = value
        End Set
    End Property

    <Global.System.ComponentModel.DefaultValue(False)>
    Public Property [ReadOnly]() As Boolean
        Get
            ' Read from TabStop, which the setter writes with it: Enabled also reads False while a
            ' parent is disabled (the owner form during a modal dialog under Mono).
            Return Not WertTextBox.TabStop
        End Get
        Set(value As Boolean)
            ' Enabled and TabStop are always written together, which keeps the getter's reading of
            ' TabStop in step with Enabled.
            WertTextBox.Enabled = Not value
            WertTextBox.TabStop = Not value
        End Set
    End Property

#End Region
    Private Sub Me_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load
        ' Fixed on load, overriding any margin set in the designer.
        Margin = New Padding(3, 3, 3, 3)
    End Sub

    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
    End Sub

    Private Sub BenutzereinheitenGeändert(sender As Object, e As EventArgs)
        ' Goes through the Einheit setter, so nothing changes while the dropdown is disabled;
        ' otherwise the user-selection path runs and raises its events.
        Einheit = Tools.GetKonfigurationseinheit(MassID)
    End Sub

    Private Sub EinheitenDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles EinheitenDropDown.SelectedValueChanged
        If _changeIntern Then
            Exit Sub
        End If
        ' Cursor.Current is not restored here; WinForms resets it once the application goes back
        ' to processing messages.
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' Blocks WertTextBox_ValueChanged while the text box is written below.
        _changeIntern = True
        If Not _isInDesignMode Then
            SetMinMaxEinheitenAbhängig()
        End If
        ' Two modes. Converting (read-only, or the config flag set) keeps the quantity and changes
        ' the shown number; otherwise the shown number stays and is reinterpreted in the new unit,
        ' e.g. 1000 stays 1000 but now means the new unit.
        Dim sofortUmrechnen As Boolean = ([ReadOnly] OrElse Main.gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung)
        If sofortUmrechnen Then
            ' Converted from _technischerWert while it still holds the old unit, so this has to
            ' run before the unit is overwritten below.
            Dim vergleichswert As DriveControl.Einheiten.TechnischerWert = Einheiten.Einheitensystem.Instance.Umrechnen(_technischerWert, GetAusgewählteEinheit(), _massID)
            WertTextBox.Wert = vergleichswert.Wert
            _technischerWert.Einheit = GetAusgewählteEinheit()
            _technischerWert.Wert = vergleichswert.Wert
        Else
            _technischerWert.Einheit = GetAusgewählteEinheit()
        End If
        _changeIntern = False
        ' Raised after the flag is cleared; TechnischerWert is the same object as
        ' _technischerWert, already holding the new unit.
        RaiseEvent EinheitChanged(Me, New TechnischerWertEinheitChangedEventArgs(TechnischerWert))

        If Not sofortUmrechnen Then
            ' The reinterpreted number is a different quantity, so a fresh value is built and
            ' ValueChanged is raised as for a user edit.
            _technischerWert = New DriveControl.Einheiten.TechnischerWert(WertTextBox.Wert, GetAusgewählteEinheit(), _massID)
            RaiseEvent ValueChanged(Me, New TechnischerWertValueChangedEventArgs(_technischerWert))
        End If
    End Sub

    Private Sub WertTextBox_ValueChanged(sender As Object, e As EventArgs) Handles WertTextBox.ValueChanged
        If _changeIntern Then
            Exit Sub
        End If

        ' Each user edit builds a fresh TechnischerWert in the selected unit; ValueChanged
        ' subscribers, including the change monitor, receive it.
        _technischerWert = New DriveControl.Einheiten.TechnischerWert(WertTextBox.Wert, GetAusgewählteEinheit(), _massID)
        RaiseEvent ValueChanged(Me, New TechnischerWertValueChangedEventArgs(_technischerWert))
    End Sub

    Public Sub EndEdit()
        ' Commits pending text only when focus is inside this control.
        If ContainsFocus Then
            WertTextBox.EndEdit()
        End If
    End Sub

    Private Sub SetMinMaxEinheitenAbhängig()

        ' Without a selected unit, or at design time, the limits go to the text box unconverted.
        If _isInDesignMode OrElse GetAusgewählteEinheit() Is Nothing Then
            WertTextBox.Minimum = _minimum
            WertTextBox.Maximum = _maximum
            Exit Sub
        End If

        ' A limit left Nothing stays Nothing, leaving that side unbounded.
        Dim xMinDouble, xMax As Double?
        If Minimum IsNot Nothing Then
            ' The raw limit is turned into a value for MassID and converted into the selected
            ' unit.
            xMinDouble = Einheiten.Einheitensystem.Instance.Umrechnen(Minimum.Value.ToTechnischerWert(MassID), GetAusgewählteEinheit(), MassID).Wert
        End If
        If Maximum IsNot Nothing Then
            xMax = Einheiten.Einheitensystem.Instance.Umrechnen(Maximum.Value.ToTechnischerWert(MassID), GetAusgewählteEinheit(), MassID).Wert
        End If
        WertTextBox.SetMinMax(xMinDouble, xMax)
    End Sub

    Public Sub ResetValue()
        ' Always starts from 0, whatever AllowZero says, in the default or configured unit; goes
        ' through the TechnischerWert setter, so no ValueChanged is raised.
        SetStandardeinheit(0)
    End Sub

    Private Function GetAusgewählteEinheit() As Einheit
        If EinheitenDropDown.SelectedItem Is Nothing OrElse EinheitenDropDown.SelectedItem.DataBoundItem Is Nothing Then
            Return Nothing
        End If
        Return DirectCast(EinheitenDropDown.SelectedItem.DataBoundItem, Einheit)
    End Function

    Private Sub ReadData()
        Try
            If _technischerWert Is Nothing Then
                Exit Sub
            End If

            _changeIntern = True
            ' The selection handler skips this selection, so the limits are converted here, before
            ' the value is checked against them.
            EinheitenDropDown.SelectedValue = _technischerWert.Einheit.EinheitenID
            SetMinMaxEinheitenAbhängig()
            ' The Finally block clears the flag even when selecting the unit or writing the number
            ' throws.
            WertTextBox.Wert = _technischerWert.Wert
        Finally
            _changeIntern = False
        End Try
    End Sub

    Private Sub LadeStandardEinheitMetrisch()
        ' Undefiniert has no metric unit; the Wert setter exits for this case before using the
        ' field.
        If _massID = Einheiten.Maß.Undefiniert Then
            _standardEinheitMetrisch = Nothing
            Exit Sub
        End If

        Dim massInstance As Entities.Maß = Repositories.Current.EinheitRepository.GetMaß(MassID)
        _standardEinheitMetrisch = Repositories.Current.EinheitRepository.GetEinheit(massInstance, massInstance.DefaultEinheitenIDMetrisch)
    End Sub

    Private Sub SetTechnischerWertMitStandardEinheit()
        Dim wert As Double
        ' An existing number is kept without unit conversion; with none, the start is 0 or 0.1
        ' depending on AllowZero.
        If TechnischerWert Is Nothing Then
            If AllowZero Then
                wert = 0
            Else
                wert = 0.1
            End If
        Else
            wert = TechnischerWert.Wert
        End If

        SetStandardeinheit(wert)
    End Sub

    Private Sub SetStandardeinheit(ByVal wert As Double)
        ' DefaultEinheitenID wins over the configured unit for MassID.
        If DefaultEinheitenID IsNot Nothing Then
            Dim massInstance As Entities.Maß = Repositories.Current.EinheitRepository.GetMaß(MassID)
            TechnischerWert = New Einheiten.TechnischerWert(wert, Repositories.Current.EinheitRepository.GetEinheit(massInstance, DefaultEinheitenID.Value), MassID)
        Else
            TechnischerWert = New Einheiten.TechnischerWert(wert, Tools.GetKonfigurationseinheit(MassID), MassID)
        End If
    End Sub

    Private Sub SetDropDownDataSource()
        ' The previous flag value is restored rather than reset to False, so a call made while
        ' suppression is already active keeps it active.
        Dim _changeIntern_ As Boolean = _changeIntern

        Try
            _changeIntern = True

            Dim einheiten = Repositories.Current.EinheitRepository.GetEinheiten(_massID)

            ' With no units found, the dropdown is cleared and the current value is left
            ' untouched.
            If einheiten Is Nothing Then
                EinheitenDropDown.DataSource = Nothing
                Exit Sub
            End If

            ' Replacing the data source can change the selection; the flag keeps the selection
            ' handler from converting or raising events.
            EinheitenDropDown.DataSource = einheiten
            ' The start value is then assigned, and its ReadData selects its unit in the freshly
            ' filled dropdown.
            SetTechnischerWertMitStandardEinheit()
            Exit Sub

        Finally
            ' Restored on both exits, including the early one for a Nothing result.
            _changeIntern = _changeIntern_
        End Try
    End Sub

    Public ReadOnly Property ScreenTipControls As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            ' Only the label receives screen tips.
            Return {BezeichnungLabel}
        End Get
    End Property

    Public ReadOnly Property ChangeMonitorControl As Nova.UI.Extender.ChangeMonitor.Control Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl.ChangeMonitorControl
        Get
            Return _changeMonitorControlInstance
        End Get
    End Property

    Public Property BorderHighlighted As Boolean Implements IHighlightMeldungen.BorderHighlighted
        Get
            Return _borderHighlighted
        End Get
        Set(value As Boolean)
            _borderHighlighted = value
            If _borderHighlighted Then
                ' ResetBorderColor returns the text box to its default border when the highlight
                ' is removed.
                WertTextBox.BorderColor = NORROVIOColors.TechnischerWertHighlightedBorderColor
            Else
                WertTextBox.ResetBorderColor()
            End If
        End Set
    End Property

    Public Property Highlighted As Boolean Implements IHighlightErgebnisHover.Highlighted
        Get
            Return _highlighted
        End Get
        Set(value As Boolean)
            _highlighted = value
            If _highlighted Then
                WertTextBox.BackColor = NORROVIOColors.TechnischerWertHighlightedBackcolor
            Else
                WertTextBox.BackColor = _defaultBackColor
            End If
        End Set
    End Property
End Class
End Namespace
