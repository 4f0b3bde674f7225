Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Repositories
Imports Nova.UI.Extensions

Namespace UI.Controls
<System.ComponentModel.DefaultEvent("ValueChanged")>
Partial Public Class TechnischerWertMitRadioButton
    Inherits NorrovioControl
    Implements IScreenTipSupportControl
    Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl
    Implements IHighlightErgebnisHover
    Implements IHighlightMeldungen

    Public Sub New()
        MyBase.New()
        'Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()

        'Standard-Initialisierung nach dem Aufruf von InitializeComponent()
        Me.AllowZero = True
        ' AutoSize must be off first, because an auto-sized single-line TextBox keeps its
        ' font-based height and ignores Height 0.
        Me.LayoutTextBox.AutoSize = False
        Me.LayoutTextBox.Height = 0
        ' Mono keeps every text box at least at its font height, so the helper is hidden instead;
        ' its width is the value box's with margins, so the column keeps its width.
        Me.LayoutTextBox.Visible = False
        ' Loading the units needs the repositories, which are only used outside design time.
        If Not Me.IsDesignTime(Me.DesignMode) Then
            Me.SetDropDownDataSource()
        End If
        AddHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Margin = New Padding(3, 3, 3, 3)
    End Sub

    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Without removing the handler, the application event would keep this control referenced
        ' and call it after disposal.
        RemoveHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
    End Sub

    Private Sub BenutzereinheitenGeändert(sender As System.Object, e As System.EventArgs)
        ' Only the selection is changed, so the dropdown handler converts or keeps the value and
        ' raises the events as it does for a user choice.
        Me.Einheit = Tools.GetKonfigurationseinheit(Me.MassID)
    End Sub

#Region "Properties"

    <System.ComponentModel.DefaultValue(42)>
    Public Property LabelWidth As Integer
        Get
            Return Me.BezeichnungLabel.LabelWidth
        End Get
        Set(value As Integer)
            Me.BezeichnungLabel.LabelWidth = value
        End Set
    End Property

    <System.ComponentModel.Description("Definiert, ob das Steuerelement für die Eingabe negative Werte zulässt.")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property AllowNegativeValues As Boolean
        Get
            Return Me.WertTextBox.AllowNegativeValues
        End Get
        Set(value As Boolean)
            Me.WertTextBox.AllowNegativeValues = value
        End Set
    End Property

    <System.ComponentModel.Description("Definiert, ob das Steuerelement die Eingabe von 0 zulässt. Wenn False, dann wird der Wert automatisch auf 0,1 gesetzt.")>
    <System.ComponentModel.DefaultValue(True)>
    Public Property AllowZero As Boolean
        Get
            Return Me.WertTextBox.AllowZero
        End Get
        Set(value As Boolean)
            Me.WertTextBox.AllowZero = value
        End Set
    End Property

    <System.ComponentModel.Description("Gibt an, ob der RadioButton und das Textfeld aktiv sind.")>
    <System.ComponentModel.DefaultValue(True)>
    Public Property WerteTextBoxEnabled() As Boolean
        Get
            Return Me.WertTextBox.Enabled
        End Get
        Set(value As Boolean)
            Me.WertTextBox.Enabled = value
        End Set
    End Property

    Public Property RadioButtonChecked() As Boolean
        Get
            Return Me.TechnischerWertRadRadioButton.IsChecked
        End Get
        Set(value As Boolean)
            Me.TechnischerWertRadRadioButton.IsChecked = value
        End Set
    End Property

    Private _massID As NORROVIO.DriveControl.Einheiten.Maß

    <System.ComponentModel.Description("Definiert, welche physikalischen Größen im DropDown angezeigt werden.")>
    Public Property MassID() As NORROVIO.DriveControl.Einheiten.Maß
        Get
            Return Me._massID
        End Get
        Set(value As NORROVIO.DriveControl.Einheiten.Maß)
            Me._massID = value
            'Wenn MassID gesetzt wurde, muss DropDownList neu geladen werden
            If System.ComponentModel.LicenseManager.UsageMode <> System.ComponentModel.LicenseUsageMode.Designtime AndAlso Not Me.DesignMode Then
                'Wenn MassID gesetzt wurde, muss auch die StandardEinheitMetrisch neu geladen werden
                Me.LadeStandardEinheitMetrisch()

                ' The metric default unit was reloaded first, so Wert uses the default of the new
                ' Maß. Reloading the list then resets the value into the default unit.
                Me.SetDropDownDataSource()
            End If
        End Set
    End Property

    Private _minimum As System.Nullable(Of Double)

    <System.ComponentModel.Description("Der minimale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet. Wird eine kleinere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Minimum As System.Nullable(Of Double)
        Get
            Return Me._minimum
        End Get
        Set(value As System.Nullable(Of Double))
            Me._minimum = value
            Me.SetMinMaxEinheitenAbhängig()
        End Set
    End Property

    Private _maximum As System.Nullable(Of Double)
    <System.ComponentModel.Description("Der maximale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet. Wird eine größere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Maximum As System.Nullable(Of Double)
        Get
            Return Me._maximum
        End Get
        Set(value As System.Nullable(Of Double))
            Me._maximum = value
            Me.SetMinMaxEinheitenAbhängig()
        End Set
    End Property

    Private _standardEinheitMetrisch As Einheit

    Private _defaultEinheitenID As System.Nullable(Of Short)
    ''' <summary>
    ''' Mit dieser Eigenschaft wird die Benutzereinheit für das Steuerelement überschrieben, sodass die ausgewählte Einheit mit der angegebenen ID vorbelegt ist.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Mit dieser Eigenschaft wird die Benutzereinheit für das Steuerelement überschrieben, sodass die ausgewählte Einheit mit der angegebenen ID vorbelegt ist.")>
    Public Property DefaultEinheitenID As System.Nullable(Of Short)
        Get
            Return Me._defaultEinheitenID
        End Get
        Set(value As System.Nullable(Of Short))
            Me._defaultEinheitenID = value
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public Property Wert() As Double
        Get
            Return Me.TechnischerWert.Wert
        End Get
        Set(value As Double)
            ' The value is taken as being in the metric default unit of MassID and converted into
            ' the selected unit, so the getter does not return what was set. Writing 1 (m) while
            ' mm is selected reads back as 1000.
            Me.Wert(Me._standardEinheitMetrisch) = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public WriteOnly Property Wert(allgemeineEinheit As Einheit) As Double
        Set(value As Double)
            ' Without MassID the write is dropped silently.
            If Me._massID <> Nothing Then
                Dim temp = New DriveControl.Einheiten.TechnischerWert(value, allgemeineEinheit, Me._massID)

                'Umrechnen muss mit Einheitensystem erfolgen
                Me.TechnischerWert = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(temp, Me.Einheit, Me.MassID)
            End If
        End Set
    End Property

    <System.ComponentModel.Description("Angezeigter Name bzw. Beschreibung des technischen Wertes (z.B. nmax, P, a2)")>
    Public Property Bezeichnung() As String
        Get
            Return Me.BezeichnungLabel.Text
        End Get
        Set(value As String)
            Me.BezeichnungLabel.Text = value
        End Set
    End Property

    <System.ComponentModel.Description("Definiert, ob die Bezeichnung des technischen Wertes angezeigt oder ausgeblendet werden soll.")>
    Public Property BezeichnungAnzeigen() As Boolean
        Get
            Return Me.BezeichnungLabel.Visible
        End Get
        Set(value As Boolean)
            Me.BezeichnungLabel.Visible = value
        End Set
    End Property

    Private _technischerWert As DriveControl.Einheiten.TechnischerWert

    <System.ComponentModel.Browsable(False)>
    Public Property TechnischerWert As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me._technischerWert
        End Get
        Set(value As DriveControl.Einheiten.TechnischerWert)
            ' Nothing is ignored and the previous value stays.
            If value IsNot Nothing Then
                Me._technischerWert = value
                Me.ReadData()
            End If
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public Property KalkWert() As Double
        Get
            Dim kalkEinheit = Repositories.Current.EinheitRepository.GetKalkEinheit(Me.MassID)
            ' The value is converted to the calculation unit whatever unit is displayed.
            Return Me.TechnischerWert.GetKalkWert(kalkEinheit)
        End Get
        Set(value As Double)
            Dim kalkEinheit = Repositories.Current.EinheitRepository.GetKalkEinheit(Me.MassID)
            Me.Wert(kalkEinheit) = value
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public Property Einheit() As Einheit
        Get
            Return Me.GetAusgewählteEinheit()
        End Get
        Set(value As Einheit)
            If value IsNot Nothing Then
                Me.EinheitenDropDown.SelectedValue = value.EinheitenID
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property EinheitenID() As Integer
        Get
            Return CInt(Me.EinheitenDropDown.SelectedValue)
        End Get
        Set(value As Integer)
            Me.EinheitenDropDown.SelectedValue = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property [ReadOnly]() As Boolean
        Get
            Return Not Me.WertTextBox.Enabled
        End Get
        Set(value As Boolean)
            ' ReadOnly and WerteTextBoxEnabled both act on WertTextBox.Enabled, so setting one
            ' changes the other.
            Me.WertTextBox.Enabled = Not value
            Me.WertTextBox.TabStop = Not value
        End Set
    End Property

    Private _highlighted As Boolean
    Public Property Highlighted As Boolean Implements IHighlightErgebnisHover.Highlighted
        Get
            Return Me._highlighted
        End Get
        Set(Value As Boolean)
            Me._highlighted = Value
            If Me._highlighted Then
                Me.WertTextBox.BackColor = NORROVIO.Lib.Color.NORROVIOColors.TechnischerWertHighlightedBackcolor
            Else
                Me.WertTextBox.BackColor = System.Drawing.Color.White
            End If
        End Set
    End Property

    Public ReadOnly Property ScreenTipControls() As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            Return New Object() {Me.BezeichnungLabel}
        End Get
    End Property

    ''' <summary>
    ''' While True, value, unit and radio button events of this control are suppressed.
    ''' </summary>
    Public Property ChangeIntern As Boolean
#End Region

#Region "Events"

    ''' <summary>
    ''' Tritt ein, wenn sich der Status des RadioButtons ändert.
    ''' </summary>
    <System.ComponentModel.Description("Tritt ein, wenn sich der Status des RadioButtons ändert.")>
    Public Event CheckedChanged As EventHandler(Of NORROVIO.Lib.EventArgs.CheckChangeEventArgs)

    ''' <summary>
    ''' Tritt ein, wenn sich der Wert des Steuerelements ändert.
    ''' </summary>
    <System.ComponentModel.Description("Tritt ein, wenn sich der Wert des Steuerelements ändert.")>
    Public Event ValueChanged As EventHandler(Of NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs)

    ''' <summary>
    ''' Tritt ein, sobald Benutzer eine andere Einheit im DropDown ausgewählt hat.
    ''' </summary>
    <System.ComponentModel.Description("Tritt ein, sobald Benutzer eine andere Einheit im DropDown ausgewählt hat.")>
    Public Event EinheitChanged As EventHandler(Of NORROVIO.Lib.EventArgs.TechnischerWertEinheitChangedEventArgs)

    ''' <summary>
    ''' Setzt die gegebenen Maximal- und Minimalwerte nach der ausgewählten Einheit.
    ''' </summary>
    Private Sub SetMinMaxEinheitenAbhängig()
        ' The old limits are cleared first, so a new minimum is not checked against the maximum in
        ' the previous unit (233.15 K against 60 °C).
        Me.WertTextBox.SetMinMax(Nothing, Nothing)
        ' With no unit selected, the limits are passed on unconverted, in the calculation unit.
        If Me.IsDesignTime(Me.DesignMode) OrElse Me.GetAusgewählteEinheit Is Nothing Then
            Me.WertTextBox.Minimum = Me._minimum
            Me.WertTextBox.Maximum = Me._maximum
            Exit Sub
        End If

        ' Minimum and Maximum are kept in the calculation unit and converted to the selected unit
        ' on every call. A minimum of 0.5 with calculation unit m becomes 500 when mm is selected.
        If Me.Minimum IsNot Nothing Then
            'Wert in Kalkulationseinheit liegt vor
            Dim kalkTechnischerWert = Me.Minimum.Value.ToTechnischerWert(Me.MassID)
            'Umrechnen in ausgewählte Einheit
            Dim einheitenMinimum = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(kalkTechnischerWert, Me.GetAusgewählteEinheit(), Me.MassID)
            Me.WertTextBox.Minimum = einheitenMinimum.Wert
        Else
            Me.WertTextBox.Minimum = Nothing
        End If

        If Me.Maximum IsNot Nothing Then
            'Wert in Kalkulationseinheit liegt vor
            Dim kalkTechnischerWert = Me.Maximum.Value.ToTechnischerWert(Me.MassID)
            'Umrechnen in ausgewählte Einheit
            Dim einheitenMaximum = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(kalkTechnischerWert, Me.GetAusgewählteEinheit(), Me.MassID)
            Me.WertTextBox.Maximum = einheitenMaximum.Wert
        Else
            Me.WertTextBox.Maximum = Nothing
        End If
    End Sub


    Public Sub ResetValue()
        ' Sets 0 even when AllowZero is False.
        Me.SetStandardeinheit(0)
    End Sub

    ''' <summary>
    ''' Gibt die im DropDown menu ausgewählte Einheit zurück.
    ''' </summary>
    ''' <returns>Einheit </returns>
    ''' <remarks></remarks>
    Private Function GetAusgewählteEinheit() As Einheit
        Dim Einheit As Einheit
        If Me.EinheitenDropDown.SelectedItem Is Nothing OrElse Me.EinheitenDropDown.SelectedItem.DataBoundItem Is Nothing Then
            Einheit = Nothing
        Else
            Einheit = DirectCast(Me.EinheitenDropDown.SelectedItem.DataBoundItem, Einheit)
        End If
        Return Einheit
    End Function

    ''' <summary>
    ''' überträgt die Werte vom Technischer Wert in die Einheitentextbox und das Einheitendropdownmenu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadData()
        Try
            If Me._technischerWert Is Nothing Then
                Exit Sub
            End If
            ' With the flag set, filling the text box and selecting the unit below raise neither
            ' ValueChanged nor EinheitChanged and trigger no conversion. The number is shown
            ' exactly as stored.
            Me.ChangeIntern = True

            ' The dropdown handler skips this selection, so the limits are reconverted here,
            ' before the value is checked against them.
            Me.EinheitenDropDown.SelectedValue = Me._technischerWert.Einheit.EinheitenID
            Me.SetMinMaxEinheitenAbhängig()
            Me.WertTextBox.Wert = Me._technischerWert.Wert

        Finally
            Me.ChangeIntern = False
        End Try
    End Sub

    Private Sub LadeStandardEinheitMetrisch()
        If Me._massID = Nothing Then
            Me._standardEinheitMetrisch = Nothing
        Else
            Dim mass = Repositories.Current.EinheitRepository.GetMaß(Me.MassID)
            Me._standardEinheitMetrisch = Repositories.Current.EinheitRepository.GetEinheit(mass, mass.DefaultEinheitenIDMetrisch)
        End If
    End Sub

    ''' <summary>
    ''' Setzt die aktuellen Standardeinheit
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTechnischerWertMitStandardEinheit()
        Dim wert As Double
        ' If there is no value yet, 0 is used, or 0.1 when zero is not allowed, matching the text
        ' box rule.
        If Me.TechnischerWert Is Nothing Then
            If Me.AllowZero Then
                wert = 0.0
            Else
                wert = 0.1
            End If
        Else
            wert = Me.TechnischerWert.Wert
        End If
        Me.SetStandardeinheit(wert)
    End Sub

    ''' <summary>
    ''' Setzt den neuen technischen Wert in der Standardeinheit neu, abhängig vom gegebenen Wert.
    ''' </summary>
    ''' <param name="wert">Wert, der der Standardeinheit zugewiesen wird </param>
    ''' <remarks>Es wird die Einheit aus den Entityklassen verwendet </remarks>
    Private Sub SetStandardeinheit(wert As Double)
        ' A DefaultEinheitenID overrides the configured user unit. It is looked up within the Maß
        ' of MassID.
        If Me.DefaultEinheitenID.HasValue Then
            Dim mass = Repositories.Current.EinheitRepository.GetMaß(Me.MassID)
            Me.TechnischerWert = New DriveControl.Einheiten.TechnischerWert(wert, Repositories.Current.EinheitRepository.GetEinheit(mass, Me.DefaultEinheitenID.Value), Me.MassID)
        Else
            Me.TechnischerWert = New DriveControl.Einheiten.TechnischerWert(wert, Tools.GetKonfigurationseinheit(Me.MassID), Me.MassID)
        End If
    End Sub

    Private Sub SetDropDownDataSource()
        ' The previous flag is restored instead of False, so a call made while ChangeIntern is
        ' already set does not end that suppression early.
        Dim isChangeInternDefault As Boolean = Me.ChangeIntern
        Try
            Me.ChangeIntern = True
            Dim dataSource As List(Of Einheit) = Repositories.Current.EinheitRepository.GetEinheiten(Me._massID)
            ' Without units for MassID the list is emptied and no unit is selected, so Einheit
            ' returns Nothing.
            If dataSource Is Nothing Then
                Me.EinheitenDropDown.DataSource = Nothing
            Else
                Me.EinheitenDropDown.DataSource = dataSource

                ' The current number is moved to the default unit without conversion, so 5 in mm
                ' becomes 5 in the default unit. Every MassID change passes through here.
                Me.SetTechnischerWertMitStandardEinheit()
            End If

        Finally
            Me.ChangeIntern = isChangeInternDefault
        End Try
    End Sub

#End Region
#Region "Eventhandler"

    ''' <summary>
    '''Methode, die ausgeführt wird, wenn der DropDown ausgewählt wird, dabei wird also Änderung der ausgewählten Einheit berücksichtigt.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EinheitenDropDown_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles EinheitenDropDown.SelectedValueChanged
        ' This also skips selections made by ReadData and SetDropDownDataSource.
        If Me.ChangeIntern OrElse Me.IsDesignTime(Me.DesignMode) Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' While ChangeIntern is set, WertTextBox_ValueChanged ignores the text box update below,
        ' so a pure conversion raises no ValueChanged.
        Me.ChangeIntern = True
        ' Limits are converted to the new unit before the value is, so the text box checks the
        ' converted value against limits in the same unit.
        SetMinMaxEinheitenAbhängig()
        ' Read-only controls always convert the number to the new unit. Otherwise the
        ' configuration decides. With conversion, 1000 shown in mm becomes 1 when m is chosen.
        ' Without it, the 1000 stays and now means 1000 m.
        Dim umrechnenBeiAenderung = Me.ReadOnly OrElse Main.gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung

        If umrechnenBeiAenderung Then
            Dim einheit = Me.GetAusgewählteEinheit()
            Dim einheitenwert = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(Me._technischerWert, einheit, Me._massID)

            'Twert setzen (wird aber nicht für ChangeMonitor benötigt, da Einheit und kalkWert des Technischen Wertes identisch bleibt)
            Me.WertTextBox.Wert = einheitenwert.Wert

            'TechnischerWert und damit das SourceField ändert sich bei neuer Einheit (immer in neues Controlfenster), Kalkulationswert aber nicht 
            Me._technischerWert.Einheit = Me.GetAusgewählteEinheit()
            Me._technischerWert.Wert = einheitenwert.Wert
        Else
            'TechnischerWert und damit das SourceField ändert sich bei neuer Einheit 
            Me._technischerWert.Einheit = Me.GetAusgewählteEinheit()
        End If

        ' ChangeIntern is cleared before the events are raised, so handlers that write back into
        ' this control are processed normally. EinheitChanged must come first because it carries
        ' only the unit change and must not alter the value.
        Me.ChangeIntern = False
        'Erst Einheit ändern, sodass dabei AUF KEINEN FALL das Value geändert wird 
        'kein TwertEinheitWert übergeben, da Wert überschrieben würde
        RaiseEvent EinheitChanged(Me, New NORROVIO.Lib.EventArgs.TechnischerWertEinheitChangedEventArgs(Me.TechnischerWert))

        'Dann Value ändern, auf Txt Werte wird sonst in ValueChanged von TextBox noch zugegriffen, die sonst die aktuelle Einheit haben
        If Not umrechnenBeiAenderung Then
            ' Without conversion the number in the text box is kept and paired with the new unit,
            ' so ValueChanged reports a different physical quantity.
            Me._technischerWert = New DriveControl.Einheiten.TechnischerWert(Me.WertTextBox.Wert, Me.GetAusgewählteEinheit, Me._massID)
            RaiseEvent ValueChanged(Me, New NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs(Me._technischerWert))
        End If
    End Sub

    Private Sub WertTextBox_ValueChanged(sender As System.Object, e As System.EventArgs) Handles WertTextBox.ValueChanged
        If Me.ChangeIntern Then
            Exit Sub
        End If
        ' Each edit creates a new TechnischerWert in the selected unit instead of changing the old
        ' one.
        Me._technischerWert = New DriveControl.Einheiten.TechnischerWert(Me.WertTextBox.Wert, Me.GetAusgewählteEinheit, Me._massID)
        RaiseEvent ValueChanged(Me, New NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs(Me._technischerWert))
    End Sub

    Private Sub TechnischerWertRadRadioButton_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles TechnischerWertRadRadioButton.CheckStateChanged
        ' Radio button changes made while ChangeIntern is set raise no CheckedChanged.
        If Me.ChangeIntern Then
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        RaiseEvent CheckedChanged(Me, New NORROVIO.Lib.EventArgs.CheckChangeEventArgs(Me.TechnischerWertRadRadioButton.IsChecked))
    End Sub

    ''' <summary>
    ''' Führt EndEdit von TextBox aus, es sei denn man verliert den Fokus
    ''' </summary>
    ''' <remarks>
    ''' Wenn der Fokus verloren wird (Siehe TechnischerWertTextBox) wird doppeltes EndEdit ausgeführt? (ValueChanged wird zweimal ausgelöst) 
    ''' Notwendig wenn in einer anderen View das Bindingsourcedtatatarget geändert wird und die aktuelle View aber den aktuellen Wert nicht übernehmen soll.</remarks>
    Public Sub EndEdit()
        ' Without focus inside the control, a pending edit is not committed.
        If Me.ContainsFocus = True Then
            Me.WertTextBox.EndEdit()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only ValueChanged is tracked. A converted unit change or a radio button change alone does
    ''' not mark the control as changed.
    ''' </summary>
    Private Class TechnischerWertMitRadioButtonChangeMonitorControl
        Inherits Nova.UI.Extender.ChangeMonitor.Control

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides Sub Init()
            Dim valueChangedHdlr As New EventHandler(Of NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs)(AddressOf ValueChanged)

            mType = GetType(TechnischerWertMitRadioButton)

            ' GetEvent looks the event up by name, so renaming ValueChanged breaks this mapping.
            mEventMapping.Add(mType.GetEvent("ValueChanged"), valueChangedHdlr)
        End Sub

        Private Sub ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs)
            MyBase.ChangeMonitor.SetChangeState(DirectCast(sender, TechnischerWertMitRadioButton))
        End Sub

    End Class


#Region "ChangeMonitor und HighlightMonitor "
    ''' <summary>
    ''' Egal welches der Steuerelemente innerhalb von ColorMonitorControl verändert wurde, es ist notwendig, dass ein TwertWert an den ColorMonitor weitergegeben wird, dahe rist es ausreichend .TechnischerWert zu übergeben und einen Changemonitor für diesen zu machen
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared ReadOnly _changeMonitorControlInstance As New TechnischerWertMitRadioButtonChangeMonitorControl
    ''' <summary>
    ''' A single shared instance serves all controls, and the handler tells them apart by sender.
    ''' </summary>
    Public ReadOnly Property ChangeMonitorControl As Nova.UI.Extender.ChangeMonitor.Control Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl.ChangeMonitorControl
        Get
            Return _changeMonitorControlInstance
        End Get
    End Property

    Public Property BorderHighlighted As Boolean Implements IHighlightMeldungen.BorderHighlighted
        Get
            Return Me._borderHighlighted
        End Get
        Set(Value As Boolean)
            Me._borderHighlighted = Value
            If Me._borderHighlighted Then
                Me.WertTextBox.BorderColor = NORROVIO.Lib.Color.NORROVIOColors.TechnischerWertHighlightedBorderColor
            Else
                ' Resetting restores the text box's own border color instead of setting a fixed
                ' one.
                Me.WertTextBox.ResetBorderColor()
            End If
        End Set
    End Property

    Private _borderHighlighted As Boolean

    Public Property BorderHighlightedTooltip As String Implements IHighlightMeldungen.BorderHighlightedTooltip
#End Region


End Class
End Namespace
