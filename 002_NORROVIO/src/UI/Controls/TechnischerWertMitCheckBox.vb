' Shows a physical quantity as a number plus a unit picked from a drop-down, with a check box and
' an optional label. The stored TechnischerWert holds number and unit. Values set from code pass
' through ReadData, which selects the unit, converts the limits and fills the text box while an
' internal flag keeps this control's own handlers quiet. User edits run the other way: the text
' box and drop-down handlers rebuild the stored value and raise ValueChanged or EinheitChanged.
' Setting MassID reloads the metric standard unit and the unit list. Limits stay in
' metric/calculation values and are converted again on every unit change.
Imports System.ComponentModel
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Color
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Entities
Imports Nova.UI.Extensions
Imports System

Namespace UI.Controls
''' <summary>
''' Über diese Control kann ein physischer Wert in verschiedenen Einheiten (deren Dimension gleich sind oder Kleinfachmaßeinheiten sind) angezeigt und manipuliert werden.
''' Das Control besteht aus einer TextBox, einen Checkbox und einer Combobox zum Einheitenwechsel. Zusätzlich kann ein Bezeichnungstext eingeblendet werden.
''' <example>
''' <code>
'''     <para>Umrechnen des technischen Wertes vom Kalkulationswert in die aktuell eingestellte Einheit:</para>
'''     <para>technischerWertMitCheckBox1.TechnischerWert = New TechnischerWert(lastNennleistung, standardKalkEinheit_Nennleistung, MassID.Nennleistung)</para>
''' 
'''     <para>Auslesen des technischen Wertes (eingegebener Wert) und dessen Umrechnen in die Kalkulationseinheit:</para>
'''     <para>Dim aktuellerTechnischerWert = technischerWertMitCheckBox1.TechnischerWert</para>
'''     <para>Dim kalkWert = aktuellerTechnischerWert.GetKalkWert(standardKalkEinheit_Nennleistung)</para>
''' 
'''     <para>Auslesen des aktuellen Wertes in den Single-Variablen nennleistungKW:</para>
'''     <para>Dim aktuellerTechnischerWert = technischerWertMitCheckBox1.TechnischerWert</para>
'''     <para>Dim kalkWert = aktuellerTechnischerWert.GetKalkWert(standardKalkEinheit_Nennleistung)</para>
'''     <para>nennleistungKW = kalkWert</para>
''' </code>
''' <para>'Erzeugen eines technischen Wertes aus dem Kalkulationswert:</para>
''' <para>Dim nennleistungKW As New TechnischerWert(10.12, LeistungKW, MassID.Leistung)'///</para>
''' 
''' <para>Controls1.Reihengroesse = nennleistungKW'///</para>
''' </example>
''' </summary>
<DefaultEvent("ValueChanged")>
Public Class TechnischerWertMitCheckBox : Inherits NORROVIO.UI.Common.NorrovioControl
    Implements IScreenTipSupportControl
    Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl
    Implements IHighlightErgebnisHover
    Implements IHighlightMeldungen

#Region "Events"
    
    ''' <summary>
    ''' Raised from the Checked setter and from the check box's CheckStateChanged handler, each time
    ''' carrying the check box state.
    ''' </summary>
    <Description("Tritt ein, wenn sich der Status der CheckBox ändert.")>
    Public Event CheckedChanged As EventHandler(Of CheckChangeEventArgs)
    ''' <summary>
    ''' Raised only for user-driven changes: a text box edit, or a unit switch that keeps the
    ''' displayed number. Values assigned through TechnischerWert, Wert or KalkWert go through
    ''' ReadData with the internal flag set, so they do not raise it.
    ''' </summary>
    <Description("Tritt ein, wenn sich der Wert des Steuerelements ändert.")>
    Public Event ValueChanged As EventHandler(Of TechnischerWertValueChangedEventArgs)
    ''' <summary>
    ''' Raised after the stored value has already been moved to the newly selected unit.
    ''' </summary>
    <Description("Tritt ein, sobald Benutzer eine andere Einheit im DropDown ausgewählt hat.")>
    Public Event EinheitChanged As EventHandler(Of TechnischerWertEinheitChangedEventArgs)
#End Region

#Region "Members"
    
    ''' <summary>
    ''' Current number together with its unit; the setter ignores Nothing, so once assigned it is
    ''' only ever replaced by another value.
    ''' </summary>
    Private _technischerWert As DriveControl.Einheiten.TechnischerWert
    ''' <summary>
    ''' True while the control itself changes the drop-down or the text box, so the two change
    ''' handlers return early and raise no events.
    ''' </summary>
    Private _changeIntern As Boolean
    Private _massID As Einheiten.Maß
    ''' <summary>
    ''' When set, it takes precedence over the configured user unit in SetStandardeinheit.
    ''' </summary>
    Private _defaultEinheitenID As Short?

    ''' <summary>
    ''' Metric default unit of MassID; the Wert setter reads its incoming number in this unit. It is
    ''' Nothing when MassID is Undefiniert.
    ''' </summary>
    Private _standardEinheitMetrisch As Einheit

    Private _minimum, _maximum As Double?  'Minimum und Maximum sind immer absolutwerte in den metrischen/Kalkwerten
#End Region

#Region "InitControl"
    Public Sub New()
        InitializeComponent()

        ' Set before the unit list is loaded, because the first default value is 0 when AllowZero
        ' is True and 0.1 otherwise.
        AllowZero = True
        LayoutTextBox.AutoSize = False
        LayoutTextBox.Height = 0
        ' Mono keeps every text box at least at its font height, so the helper is hidden instead;
        ' its width is the value box's with margins, so the column keeps its width.
        LayoutTextBox.Visible = False

        ' The repositories are only queried at run time; in the designer the drop-down stays
        ' empty.
        If Not Me.IsDesignTime(Me.DesignMode) Then
            SetDropDownDataSource()
        End If

        ' The handler is removed again in Me_Disposed, so a disposed control is no longer called
        ' when the user units change.
        AddHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Margin = New Padding(3, 3, 3, 3)
    End Sub

    Private Sub Me_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
    End Sub

    ''' <summary>
    ''' Selects the configured unit for MassID, which goes through the selection handler like a user
    ''' choice: the number is converted or reinterpreted and the events are raised.
    ''' </summary>
    Private Sub BenutzereinheitenGeändert(sender As Object, e As EventArgs)
        Me.Einheit = Tools.GetKonfigurationseinheit(Me.MassID)
    End Sub
#End Region

#Region "Properties"
    <DefaultValue(42)>
    Public Property LabelWidth() As Integer
        Get
            Return BezeichnungLabel.LabelWidth
        End Get
        Set(ByVal value As Integer)
            BezeichnungLabel.LabelWidth = value
        End Set
    End Property

    <DefaultValue(False)>
    <Description("Definiert, ob das Steuerelement für die Eingabe negative Werte zulässt.")>
    Public Property AllowNegativeValues() As Boolean
        Get
            Return WertTextBox.AllowNegativeValues
        End Get
        Set(ByVal value As Boolean)
            WertTextBox.AllowNegativeValues = value
        End Set
    End Property

    <DefaultValue(True)>
    <Description("Definiert, ob das Steuerelement die Eingabe von 0 zulässt. Wenn False, dann wird der Wert automatisch auf 0,1 gesetzt.")>
    Public Property AllowZero As Boolean
        Get
            Return WertTextBox.AllowZero
        End Get
        Set(value As Boolean)
            WertTextBox.AllowZero = value
        End Set
    End Property

    ''' <summary>
    ''' The setter raises CheckedChanged even when the value does not change.
    ''' </summary>
    <DefaultValue(False)>
    <Description("Gibt an, ob der technische Wert aktiv ist.")>
    Public Property Checked() As Boolean
        Get
            Return CheckBox.Checked
        End Get
        Set(ByVal value As Boolean)
            CheckBox.Checked = value
            RaiseEvent CheckedChanged(Me, New CheckChangeEventArgs(value))
        End Set
    End Property

    ''' <summary>
    ''' The getter reports only the check box state, so it can differ from the text box after
    ''' ReadOnly or CheckBoxEnabled has been set on its own.
    ''' </summary>
    <DefaultValue(True)>
    <Description("Gibt an, ob die CheckBox und das Textfeld aktiv sind.")>
    Public Property ControlsEnabled() As Boolean
        Get
            Return CheckBox.Enabled
        End Get
        Set(value As Boolean)
            CheckBox.Enabled = value
            WertTextBox.Enabled = value
        End Set
    End Property

    <DefaultValue(True)>
    <Description("Gibt an, ob die CheckBox aktiv ist.")>
    Public Property CheckBoxEnabled() As Boolean
        Get
            Return CheckBox.Enabled
        End Get
        Set(value As Boolean)
            CheckBox.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' At run time the setter reloads the unit list and reassigns the value in the default unit
    ''' with its number unchanged. For example, 5 stays 5 but now in the new quantity's default
    ''' unit.
    ''' </summary>
    <Description("Definiert, welche physikalischen Größen im DropDown angezeigt werden.")>
    Public Property MassID() As Einheiten.Maß
        Get
            Return _massID
        End Get
        Set(ByVal value As Einheiten.Maß)

            _massID = value

            ' LicenseManager.UsageMode also detects the designer inside constructors, where
            ' DesignMode is still False.
            If LicenseManager.UsageMode <> LicenseUsageMode.Designtime AndAlso Not Me.DesignMode Then
                LadeStandardEinheitMetrisch()
                SetDropDownDataSource()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Der minimale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet.
    ''' Wird eine kleinere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.
    ''' </summary>
    ''' <value>Minimum</value>
    <Description("Der minimale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet. Wird eine kleinere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Minimum() As Double?
        Get
            Return _minimum
        End Get
        Set(ByVal value As Double?)
            _minimum = value
            SetMinMaxEinheitenAbhängig()
        End Set
    End Property

    ''' <summary>
    ''' Der maximale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet.
    ''' Wird eine größere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.
    ''' </summary>
    ''' <value>Maximum</value>
    <Description("Der maximale Wert, den das Steuerelement annehmen kann. Dieser Wert wird in der Kalkulationseinheit erwartet. Wird eine größere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Maximum() As Double?
        Get
            Return _maximum
        End Get
        Set(ByVal value As Double?)
            _maximum = value
            SetMinMaxEinheitenAbhängig()
        End Set
    End Property

    <[ReadOnly](True)>
    <Browsable(False)>
    Public Property Wert() As Double
        Get
            Return TechnischerWert.Wert
        End Get
        Set(ByVal value As Double)
            Me.Wert(_standardEinheitMetrisch) = value
        End Set
    End Property

    <Browsable(False)>
    Public WriteOnly Property Wert(allgemeineEinheit As Entities.Einheit) As Double
        Set(ByVal value As Double)
            If Me.MassID = Einheiten.Maß.Undefiniert Then Exit Property

            Dim techWert As New DriveControl.Einheiten.TechnischerWert(value, allgemeineEinheit, Me.MassID)
            Me.TechnischerWert = Einheiten.Einheitensystem.Instance.Umrechnen(techWert, Me.Einheit, Me.MassID)
        End Set
    End Property

    <Description("Angezeigter Name bzw. Beschreibung des technischen Wertes (z.B. nmax, P, a2)")>
    Public Property Bezeichnung() As String
        Get
            Return BezeichnungLabel.Text
        End Get
        Set(ByVal value As String)
            BezeichnungLabel.Text = value
        End Set
    End Property

    <Description("Definiert, ob die Bezeichnung des technischen Wertes angezeigt oder ausgeblendet werden soll.")>
    Public Property BezeichnungAnzeigen() As Boolean
        Get
            Return BezeichnungLabel.Visible
        End Get
        Set(ByVal value As Boolean)
            BezeichnungLabel.Visible = value
        End Set
    End Property

    <Browsable(False)>
    Public Property TechnischerWert() As DriveControl.Einheiten.TechnischerWert
        Get
            Return _technischerWert
        End Get
        Set(ByVal value As DriveControl.Einheiten.TechnischerWert)
            ' Nothing is ignored, so the last valid value stays displayed.
            If value Is Nothing Then Return

            _technischerWert = value
            ReadData()
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes in the repository's calculation unit for MassID. The setter goes through
    ''' Wert(unit), so the number shown is converted into the displayed unit.
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property KalkWert() As Double
        Get
            Dim kalkeinheit = NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(Me.MassID)
            Return Me.TechnischerWert.GetKalkWert(kalkeinheit)
        End Get
        Set(value As Double)
            Dim kalkeinheit = NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetKalkEinheit(Me.MassID)
            Me.Wert(kalkeinheit) = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the selected list item, or Nothing when none is selected. The setter
    ''' selects by ID, which runs the selection handler just like a user choice.
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property Einheit() As Einheit
        Get
            Return GetAusgewählteEinheit()
        End Get
        Set(ByVal value As Einheit)
            If value Is Nothing Then Exit Property
            EinheitenDropDown.SelectedValue = value.EinheitenID
        End Set
    End Property

    <Browsable(False)>
    Public Property EinheitenID() As Integer
        Get
            ' CInt on the selected value; this path does not check for an empty selection the way
            ' GetAusgewählteEinheit does.
            Return CInt(EinheitenDropDown.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            EinheitenDropDown.SelectedValue = value
        End Set
    End Property

    ''' <summary>
    ''' Only stored here; it takes effect the next time SetStandardeinheit runs, for example through
    ''' MassID or ResetValue.
    ''' </summary>
    <Description("Mit dieser Eigenschaft wird die Benutzereinheit für das Steuerelement überschrieben, sodass die ausgewählte Einheit mit der angegebenen ID vorbelegt ist.")>
    Public Property DefaultEinheitenID() As Short?
        Get
            Return _defaultEinheitenID
        End Get
        Set(ByVal value As Short?)
            _defaultEinheitenID = value
        End Set
    End Property

    ''' <summary>
    ''' Besides locking the text box, ReadOnly makes unit switches always convert the number (see
    ''' the selection handler).
    ''' </summary>
    <DefaultValue(False)>
    Public Property [ReadOnly]() As Boolean
        Get
            Return Not WertTextBox.Enabled
        End Get
        Set(ByVal value As Boolean)
            WertTextBox.Enabled = Not value
            WertTextBox.TabStop = Not value
        End Set
    End Property
#End Region


#Region "Events"

    Private Sub EinheitenDropDown_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EinheitenDropDown.SelectedValueChanged
        ' Skips selections made by ReadData or SetDropDownDataSource, and selections made in the
        ' designer.
        If _changeIntern OrElse Me.IsDesignTime(Me.DesignMode) Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        ' The flag keeps the converted number written below from reaching
        ' WertTextBox_ValueChanged. The limits are converted first, so that number is checked
        ' against limits in the new unit.
        _changeIntern = True
        SetMinMaxEinheitenAbhängig()

        ' Two modes. Converting keeps the physical quantity, so a value of 1000 shown in mm
        ' becomes 1 when m is chosen. Otherwise 1000 stays in the box and now means 1000 m.
        Dim soll_WertImmerBeibehalten As Boolean = Me.ReadOnly OrElse Main.gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung
        If soll_WertImmerBeibehalten Then
            Dim techWert As DriveControl.Einheiten.TechnischerWert = Einheiten.Einheitensystem.Instance.Umrechnen(Me._technischerWert, GetAusgewählteEinheit(), Me._massID)
            WertTextBox.Wert = techWert.Wert
            ' The new unit and number are written into the existing object instead of creating a
            ' new one.
            Me._technischerWert.Einheit = GetAusgewählteEinheit()
            Me._technischerWert.Wert = techWert.Wert
        Else
            ' Only the unit changes; the number already matches the text box.
            Me._technischerWert.Einheit = GetAusgewählteEinheit()
        End If
        _changeIntern = False

        ' EinheitChanged comes before ValueChanged. In the keep-number mode, a separate value
        ' built from the text box is then sent with ValueChanged.
        RaiseEvent EinheitChanged(Me, New TechnischerWertEinheitChangedEventArgs(Me.TechnischerWert))
        If Not soll_WertImmerBeibehalten Then
            Me._technischerWert = New DriveControl.Einheiten.TechnischerWert(WertTextBox.Wert, GetAusgewählteEinheit(), Me._massID)
            RaiseEvent ValueChanged(Me, New TechnischerWertValueChangedEventArgs(Me._technischerWert))
        End If
    End Sub

    Private Sub WertTextBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WertTextBox.ValueChanged
        If _changeIntern Then Exit Sub

        ' A user edit rebuilds the value from the text box number and the selected unit.
        Me._technischerWert = New DriveControl.Einheiten.TechnischerWert(WertTextBox.Wert, GetAusgewählteEinheit(), Me._massID)
        RaiseEvent ValueChanged(Me, New TechnischerWertValueChangedEventArgs(Me._technischerWert))
    End Sub

    Private Sub CheckBox_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox.CheckStateChanged
        Cursor.Current = Cursors.WaitCursor
        RaiseEvent CheckedChanged(Me, New CheckChangeEventArgs(CheckBox.Checked))
    End Sub

#End Region

#Region "Methods"
    Public Overloads Sub EndEdit()
        ' Commits pending input only when focus is inside this control.
        If Me.ContainsFocus Then WertTextBox.EndEdit()
    End Sub

    ''' <summary>
    ''' Converts the metric limits into the selected unit. In the designer, or when no unit is
    ''' selected, the raw limits are passed through unchanged.
    ''' </summary>
    Private Sub SetMinMaxEinheitenAbhängig()
        ' The old limits are cleared first, so a new minimum is not checked against the maximum in
        ' the previous unit (233.15 K against 60 °C).
        WertTextBox.SetMinMax(Nothing, Nothing)
        If Me.IsDesignTime(Me.DesignMode) OrElse
           GetAusgewählteEinheit() Is Nothing Then

            WertTextBox.Minimum = _minimum
            WertTextBox.Maximum = _maximum
            Exit Sub
        End If

        If Me.Minimum.HasValue Then
            ' Wraps the stored limit as a value of MassID so the unit system can convert it into
            ' the selected unit.
            Dim metrischMinimum = Me.Minimum.Value.ToTechnischerWert(Me.MassID)
            Dim minimum = Einheiten.Einheitensystem.Instance.Umrechnen(metrischMinimum, GetAusgewählteEinheit(), Me.MassID)
            WertTextBox.Minimum = minimum.Wert
        Else
            ' An unset limit clears the text box limit in this unit as well.
            WertTextBox.Minimum = Nothing
        End If

        If Me.Maximum.HasValue Then
            Dim metrischMaximum = Me.Maximum.Value.ToTechnischerWert(Me.MassID)
            Dim maximum = Einheiten.Einheitensystem.Instance.Umrechnen(metrischMaximum, GetAusgewählteEinheit(), Me.MassID)
            WertTextBox.Maximum = maximum.Wert
        Else
            WertTextBox.Maximum = Nothing
        End If

    End Sub

    Public Sub ResetValue()
        ' Always resets to 0 in the default unit, whatever AllowZero says.
        SetStandardeinheit(0)
    End Sub

    Private Function GetAusgewählteEinheit() As Einheit
        ' Nothing when no item is selected or the item has no bound object, for example before a
        ' unit list is loaded.
        If EinheitenDropDown.SelectedItem Is Nothing OrElse _
            EinheitenDropDown.SelectedItem.DataBoundItem Is Nothing Then
            Return Nothing
        End If

        Return CType(EinheitenDropDown.SelectedItem.DataBoundItem, Einheit)
    End Function

    Private Sub ReadData()
        Try
            If Not _technischerWert Is Nothing Then
                _changeIntern = True
                ' Requires a non-Nothing Einheit on the value. The selection handler skips this
                ' selection, so the limits are converted here, before the value is checked against
                ' them.
                EinheitenDropDown.SelectedValue = _technischerWert.Einheit.EinheitenID
                SetMinMaxEinheitenAbhängig()
                ' The number is written last, after the unit and its limits are in place.
                WertTextBox.Wert = _technischerWert.Wert
            End If
        Finally
            ' Sets the flag to False rather than its earlier state; when called from
            ' SetDropDownDataSource, that method's Finally restores the saved state afterwards.
            _changeIntern = False
        End Try
    End Sub

    Private Sub LadeStandardEinheitMetrisch()
        If _massID = Einheiten.Maß.Undefiniert Then
            _standardEinheitMetrisch = Nothing
            Exit Sub
        End If

        ' Looks up the quantity entity, then its metric default unit by
        ' DefaultEinheitenIDMetrisch.
        Dim maß As Entities.Maß = NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(MassID)
        _standardEinheitMetrisch = NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(maß, maß.DefaultEinheitenIDMetrisch)
    End Sub

    ''' <summary>
    ''' Keeps the current number without conversion; with no value yet it starts at 0, or 0.1 when
    ''' zero is not allowed.
    ''' </summary>
    Private Sub SetTechnischerWertMitStandardEinheit()

        Dim wert As Double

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

    Private Sub SetStandardeinheit(wert As Double)
        ' DefaultEinheitenID wins over the configured user unit. Assigning through TechnischerWert
        ' runs ReadData, so the drop-down follows the new unit.
        If DefaultEinheitenID.HasValue Then
            Dim maß As Entities.Maß = NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(MassID)
            TechnischerWert = New DriveControl.Einheiten.TechnischerWert(wert, NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(maß, DefaultEinheitenID.Value), MassID)
        Else
            TechnischerWert = New DriveControl.Einheiten.TechnischerWert(wert, Tools.GetKonfigurationseinheit(MassID), MassID)
        End If
    End Sub


    Private Sub SetDropDownDataSource()
        ' Saves and restores the flag instead of clearing it, so a call made during another
        ' internal change leaves that change protected.
        Dim tmpChangeIntern = _changeIntern
        Try
            _changeIntern = True

            Dim einheiten = NORROVIO.DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheiten(_massID)
            ' Without a unit list the drop-down is emptied and the stored value is left as it is.
            If einheiten Is Nothing Then
                EinheitenDropDown.DataSource = Nothing
                Exit Sub
            End If

            ' Replacing the data source can change the selection; the flag keeps the selection
            ' handler from acting on it.
            EinheitenDropDown.DataSource = einheiten
            ' Reassigns the value in the default unit so the selection and the number match the
            ' new list.
            SetTechnischerWertMitStandardEinheit()
        Finally
            _changeIntern = tmpChangeIntern
        End Try

    End Sub

#End Region

#Region "ChangeMonitorControl"
    
    ''' <summary>
    ''' Lets the change monitor mark this control as changed whenever ValueChanged is raised.
    ''' </summary>
    Private class TechnischerWertMitCheckBoxChangeMonitorControl : Inherits Nova.UI.Extender.ChangeMonitor.Control

        Public Overrides Sub Init()
            Dim evth As EventHandler(Of TechnischerWertValueChangedEventArgs) = AddressOf ValueChanged
            mType = GetType(TechnischerWertMitCheckBox)
            ' The event is found by its name through reflection, so renaming ValueChanged breaks
            ' this mapping.
            mEventMapping.Add(mType.GetEvent("ValueChanged"), evth)
        End Sub

        Private Sub ValueChanged(ByVal sender As Object, ByVal e As TechnischerWertValueChangedEventArgs)
            ChangeMonitor.SetChangeState(CType(sender, TechnischerWertMitCheckBox))
        End Sub
    End Class


    ''' <summary>
    ''' One shared instance serves every control; the sender tells ChangeMonitor which control
    ''' changed.
    ''' </summary>
    Private Shared ReadOnly _changeMonitorControlInstance As TechnischerWertMitCheckBoxChangeMonitorControl = New TechnischerWertMitCheckBoxChangeMonitorControl

    Public ReadOnly Property ChangeMonitorControl() As Nova.UI.Extender.ChangeMonitor.Control Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl.ChangeMonitorControl
        Get
            Return _changeMonitorControlInstance
        End Get
    End Property
#End Region

#Region "Highlight"
    Private _highlighted As Boolean
    ''' <summary>
    ''' Switching off always sets white, not the text box's earlier color.
    ''' </summary>
    Public Property Highlighted As Boolean Implements IHighlightErgebnisHover.Highlighted
        Get
            Return _highlighted
        End Get
        Set(Value As Boolean)
            _highlighted = Value
            If _highlighted Then
                Me.WertTextBox.BackColor = NORROVIOColors.TechnischerWertHighlightedBackcolor
            Else
                Me.WertTextBox.BackColor = Drawing.Color.White
            End If
        End Set
    End Property

    ''' <summary>
    ''' Screen tips are attached to the label only.
    ''' </summary>
    Public ReadOnly Property ScreenTipControls As System.Collections.Generic.IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            Return New Object() {Me.BezeichnungLabel}
        End Get
    End Property

    Private _borderHighlighted As Boolean
    ''' <summary>
    ''' Switching off resets the text box border to its own default instead of storing the previous
    ''' color.
    ''' </summary>
    Public Property BorderHighlighted As Boolean Implements IHighlightMeldungen.BorderHighlighted
        Get
            Return _borderHighlighted
        End Get
        Set(Value As Boolean)
            _borderHighlighted = Value

            If _borderHighlighted Then
                Me.WertTextBox.BorderColor = NORROVIOColors.TechnischerWertHighlightedBorderColor
            Else
                Me.WertTextBox.ResetBorderColor()
            End If
        End Set
    End Property

    Public Property BorderHighlightedTooltip As String Implements IHighlightMeldungen.BorderHighlightedTooltip
#End Region
End Class

End Namespace
