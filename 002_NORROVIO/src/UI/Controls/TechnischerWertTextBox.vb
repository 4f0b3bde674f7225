' A numeric input box that keeps a committed value apart from the text being typed, and shows that
' value in one format while editing and another format otherwise. Entering the control switches to
' edit mode. Keystrokes are filtered as they arrive. Pressing Enter, leaving the control, or a
' successful calculator evaluation then goes through EndEdit. EndEdit parses the text, rounds and
' clamps the number, rewrites the text, and raises ValueChanged only when the committed value
' actually differs. One shared change-monitor adapter listens to that event to mark the control as
' changed.
Imports Nova.Expressions.Evaluator
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.Einstellungen
Imports System.ComponentModel
Imports Nova.UI.Extender.ChangeMonitor
Imports Telerik.WinControls
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Namespace UI.Controls
<DefaultEvent(NameOf(TechnischerWertTextBox.ValueChanged))>
Public Class TechnischerWertTextBox
    Inherits RadButtonTextBox
    Implements IChangeMonitorControl

    ''' <summary>
    ''' Optional bounds, where Nothing leaves that side open. Both are written only through
    ''' SetMinMax, which rejects a minimum that is not below the maximum.
    ''' </summary>
    Private _minimumValue As Double?
    Private _maximumValue As Double?
    ''' <summary>
    ''' Last committed value. EndEdit compares against it to decide whether ValueChanged fires, and
    ''' OnEnter redraws the text from it.
    ''' </summary>
    Private _startValue As Double
    ''' <summary>
    ''' Selects input or display formatting in TextAktualisieren and drives the calculator button's
    ''' visibility.
    ''' </summary>
    Private _eingabeModusAktiv As Boolean
    Private WithEvents _calculatorDropDownButton As CalculatorDropDownButtonElement
    ''' <summary>
    ''' Holds Enabled while the calculator evaluates, so Validated can restore it afterwards.
    ''' </summary>
    Private _preValidatingEnabledState As Boolean

    <Description("Tritt ein, wenn sich der Wert des Steuerelements geändert hat und die Eingabe gültig ist.")>
    Public Event ValueChanged As EventHandler

    Public Sub New()

        Me.MaxLength = 20
        Me.MinimumSize = New Size(0, 20)
        Me.TextAlign = HorizontalAlignment.Right

        Me.TextBoxElement.Padding = New Padding(2, 0, 2, 0)
        CreateButtonItems()

        ' Dispose removes this handler again when disposing.
        AddHandler Application.AnwendungseinstellungenGeaendert, AddressOf Application_AnwendungseinstellungGeaendert

    End Sub

#Region "Properties"

    <DefaultValue(GetType(Size), "0, 20")>
    Public Overrides Property MinimumSize As Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set(value As Size)
            MyBase.MinimumSize = value
        End Set
    End Property

    <Browsable(False)>
    Public Overrides Property MaximumSize As Size
        Get
            Return MyBase.MaximumSize
        End Get
        Set(value As Size)
            ' An empty size is accepted but never passed to the base, so the base value stays
            ' untouched.
            If Not value.IsEmpty Then
                Throw New InvalidOperationException("Muss immer auf dem Default Value (0, 0) stehen (Danke Telerik!)")
            End If
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property BorderColor As Color
        Get
            Return TextBoxElement.Border.ForeColor
        End Get
        Set(value As Color)
            TextBoxElement.Border.ForeColor = value
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property BorderWidth As Single
        Get
            Return TextBoxElement.Border.Width
        End Get
        Set(value As Single)
            TextBoxElement.Border.Width = value
        End Set
    End Property

    <DefaultValue(False)>
    Private Property EingabeModusAktiv As Boolean
        Get
            Return _eingabeModusAktiv
        End Get
        Set(value As Boolean)
            _eingabeModusAktiv = value
            ' Outside edit mode the button is always collapsed. Visible is only requested when
            ' CalculatorEnabled is true, so the CalculatorButtonVisibility setter cannot throw
            ' from here.
            CalculatorButtonVisibility = If(CalculatorEnabled AndAlso value, ElementVisibility.Visible, ElementVisibility.Collapsed)
        End Set
    End Property

    <DefaultValue(ElementVisibility.Visible)>
    Public Property CalculatorButtonVisibility As ElementVisibility
        Get
            Return _calculatorDropDownButton.Visibility
        End Get
        Set(Value As ElementVisibility)
            ' Only Visible is refused while the calculator is disabled. Collapsed or Hidden can
            ' always be set.
            If Not CalculatorEnabled AndAlso Value = ElementVisibility.Visible
                Throw New ArgumentException("Der Calculator ist deaktiviert, jedoch wurde versucht die Schaltfläche einzublenden.", "Value")
            End If
            _calculatorDropDownButton.Visibility = Value
        End Set
    End Property

    <DefaultValue(True)>
    Public Property CalculatorEnabled As Boolean = True

    <DefaultValue(False)>
    Public Property AllowNegativeValues As Boolean = False

    <DefaultValue(True)>
    Public Property AllowZero As Boolean = True

    <Description("Der minimale Wert, den die TextBox annehmen kann. Wird eine kleinere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Minimum As Double?
        Get
            Return _minimumValue
        End Get
        Set(value As Double?)
            ' Pairs the new minimum with the current maximum, so the check runs against the old
            ' bound. When moving both bounds, calling SetMinMax directly avoids a transient
            ' conflict.
            SetMinMax(value, Maximum)
        End Set
    End Property

    <Description("Der maximale Wert, den die TextBox annehmen kann. Wird eine größere Zahl eingegeben, wird der Wert auf diese Zahl festgelegt.")>
    Public Property Maximum As Double?
        Get
            Return _maximumValue
        End Get
        Set(value As Double?)
            SetMinMax(Minimum, value)
        End Set
    End Property

    Public Property Wert As Double
        Get
            ' The bounds and flags are reapplied on every read, so later changes take effect
            ' without touching _startValue. For example, _startValue 5 read after Maximum is set
            ' to 3 returns 3.
            Return EffektiverWertErmitteln(_startValue)
        End Get
        Set(value As Double)
            ' Rounds, clamps, stores and redraws the value, but raises no ValueChanged, so only
            ' user commits count as changes.
            _startValue = EffektiverWertErmitteln(ZahlenformatManager.GetEingabezahlGerundet(value))
            TextAktualisieren(_startValue)
        End Set
    End Property

#End Region

#Region "Methods"

    Public Sub ResetBorderColor()
        TextBoxElement.Border.ResetLocalValue(BorderPrimitive.ForeColorProperty)
    End Sub

    Public Sub ResetBorderWidth()
        TextBoxElement.Border.ResetLocalValue(BorderPrimitive.WidthProperty)
    End Sub

    Public Sub SetMinMax(min As Double?, max As Double?)
        ' When both bounds are given they must differ with min below max, so (5, 5) throws. The
        ' stored value is not reclamped here, but the Wert getter applies the new bounds on its
        ' next read.
        If min.HasValue AndAlso max.HasValue AndAlso min >= max Then
            Throw New ArgumentOutOfRangeException(String.Format("Der definierte Minimalwert {0} muss kleiner sein als der Maximalwert {1}.", min, max))
        ElseIf max.HasValue AndAlso min.HasValue AndAlso max <= min Then
            Throw New ArgumentOutOfRangeException(String.Format("Der definierte Maximalwert {0} muss größer sein als der Minimalwert {1}.", max, min))
        End If

        _minimumValue = min
        _maximumValue = max
    End Sub

    Public Sub EndEdit()
        ' Reads, rounds and clamps the typed text. For example, with Maximum 100 the input 150
        ' becomes 100 and the text is rewritten to 100. No event fires if _startValue was already
        ' 100.
        Dim wert As Double = ZahlenformatManager.GetEingabezahlGerundet(GetAktuelleEingabe())
        wert = EffektiverWertErmitteln(wert)
        TextAktualisieren(wert)

        If wert <> _startValue Then
            _startValue = wert
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)

        ' A minus sign is rejected outright when negatives are not allowed. Every other key is
        ' checked against the current text, caret position, selection length and the effective
        ' number format.
        If Not AllowNegativeValues AndAlso e.KeyChar.ToString() = Globalization.NumberFormatInfo.CurrentInfo.NegativeSign Then
            e.Handled = True
        ElseIf Not ZahlenformatManager.IsValidDecimalNumber(Text, e.KeyChar, SelectionStart, SelectedText.Length, 19, Nothing, ZahlenformatManager.Instance.GetEffektivesZahlenFormat()) Then
            e.Handled = True
        End If

        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)

        Select Case e.KeyCode
            ' Enter commits the input while keeping focus, and F2 opens the calculator only when
            ' it is enabled.
            Case Keys.Enter
                EndEdit()
                e.Handled = True
            Case Keys.F2
                If CalculatorEnabled Then
                    _calculatorDropDownButton.ShowDropDown()
                    e.Handled = True
                End If
        End Select

        MyBase.OnKeyUp(e)
    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)

        MyBase.OnClick(e)

        ' An empty or zero field is fully selected on click, so the next keystroke replaces it.
        If String.IsNullOrEmpty(Text) OrElse GetAktuelleEingabe() = 0 Then
            SelectAll()
        End If

    End Sub

    Protected Overrides Sub OnEnter(e As EventArgs)

        ' Edit mode is set before the text is redrawn, so it switches to the input format.
        ' SelectAll comes after the base call.
        EingabeModusAktiv = True
        TextAktualisieren(_startValue)
        MyBase.OnEnter(e)
        SelectAll()

    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)

        ' Edit mode is cleared before EndEdit, so the committed value is written in the display
        ' format.
        EingabeModusAktiv = False
        EndEdit()
        MyBase.OnLeave(e)

    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)

        MyBase.Dispose(disposing)

        If disposing Then
            RemoveHandler Application.AnwendungseinstellungenGeaendert, AddressOf Application_AnwendungseinstellungGeaendert
        End If

    End Sub

    Private Sub Application_AnwendungseinstellungGeaendert(sender As Object, e As EinstellungenGeaendertEventArgs)

        ' Changed separators make the existing text stale, so it is reformatted from the clamped
        ' value.
        If e.Einstellung.HasFlag(Einstellung.Trennzeichen) Then
            TextAktualisieren(Wert)
        End If

    End Sub

    Private Sub CalculatorDropDownButton_Validating(sender As Object, e As EventArgs) Handles _calculatorDropDownButton.Validating

        ' The control is disabled while the calculator evaluates, and the prior state is saved so
        ' Validated can restore it.
        _preValidatingEnabledState = Enabled

        Enabled = False

    End Sub

    Private Sub CalculatorDropDownButton_Validated(sender As Object, e As EventArgs(Of EvaluationResult(Of Double))) Handles _calculatorDropDownButton.Validated

        If e.Argument.EvaluationSuccessful Then
            ' The result goes through the text and then EndEdit, so it gets the same rounding,
            ' clamping and event logic as typed input. If evaluation fails, the dropdown stays
            ' open but Enabled is still restored.
            TextAktualisieren(e.Argument.Result)
            EndEdit()
            _calculatorDropDownButton.HideDropDown()
        End If

        Enabled = _preValidatingEnabledState

    End Sub

    Private Sub CreateButtonItems()

        ' The calculator receives GetAktuelleEingabe as a delegate, so it reads the current input
        ' when it needs it.
        _calculatorDropDownButton = New CalculatorDropDownButtonElement(AddressOf GetAktuelleEingabe)
        LeftButtonItems.Add(_calculatorDropDownButton)

        _calculatorDropDownButton.Margin = New Padding(-1, 1, 1, 1)

    End Sub

    ''' <summary>
    ''' Rules are applied in order: negatives become 0, then 0 becomes 0.1 if zero is disallowed,
    ''' then the value is clamped. For example, with negatives and zero disallowed and Minimum 1,
    ''' the input -3 goes to 0, then 0.1, then 1. Only one bound can apply because SetMinMax keeps
    ''' min below max.
    ''' </summary>
    Private Function EffektiverWertErmitteln(quellWert As Double) As Double

        Dim effektivWert As Double = quellWert

        If Not AllowNegativeValues AndAlso quellWert < 0 Then
            effektivWert = 0
        End If

        If effektivWert = 0 AndAlso Not AllowZero Then
            effektivWert = 0.1 'als Workaround
        End If

        If Maximum IsNot Nothing AndAlso effektivWert > Maximum
            effektivWert = Maximum.Value
        ElseIf Minimum IsNot Nothing AndAlso effektivWert < Minimum
            effektivWert = Minimum.Value
        End If

        Return effektivWert

    End Function

    Private Sub TextAktualisieren(neuerWert As Double)

        If EingabeModusAktiv Then
            Text = ZahlenformatManager.Instance.GetZahlFuerEingabeFormatiert(neuerWert)
        Else
            Text = ZahlenformatManager.Instance.GetZahlFormatiert(neuerWert)
        End If

        ' The caret moves to the end after each rewrite.
        SelectionStart = Text.Length

    End Sub

    Private Function GetAktuelleEingabe() As Double

        ' Empty text, and a lone sign as typed to start a number, counts as 0.
        Dim zahlenFormat = ZahlenformatManager.Instance.GetEffektivesZahlenFormat()
        If String.IsNullOrEmpty(Text) OrElse Text = zahlenFormat.PositiveSign OrElse Text = zahlenFormat.NegativeSign Then Return 0
        ' Any other text is parsed with the effective format, and Double.Parse throws if it does
        ' not parse.
        Return Double.Parse(Text, zahlenFormat)

    End Function

#End Region

#Region "Change Detection"

    ''' <summary>
    ''' One adapter is shared by all instances and created on first access.
    ''' </summary>
    Private Shared _changeMonitorControlInstance As TechnischerWertTextboxChangeMonitorControl

    Private Shared ReadOnly Property ChangeMonitorControlInstance As TechnischerWertTextboxChangeMonitorControl
        Get
            If _changeMonitorControlInstance Is Nothing Then
                _changeMonitorControlInstance = New TechnischerWertTextboxChangeMonitorControl
            End If
            Return _changeMonitorControlInstance
        End Get
    End Property

    Public ReadOnly Property ChangeMonitorControl As Nova.UI.Extender.ChangeMonitor.Control Implements IChangeMonitorControl.ChangeMonitorControl
        Get
            Return ChangeMonitorControlInstance
        End Get
    End Property

    Private Class TechnischerWertTextboxChangeMonitorControl
        Inherits Nova.UI.Extender.ChangeMonitor.Control

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides Sub Init()

            ' Only ValueChanged is mapped, so the change monitor reacts to committed value changes
            ' and not to each keystroke.
            Dim handler As New EventHandler(AddressOf ValueChanged)
            mType = GetType(TechnischerWertTextBox)

            mEventMapping.Add(mType.GetEvent("ValueChanged"), handler)

        End Sub

        Private Sub ValueChanged(sender As Object, e As EventArgs)
            ' The sender is the box whose value was committed, and it is marked as changed.
            ChangeMonitor.SetChangeState(CType(sender, TechnischerWertTextBox))
        End Sub

    End Class

#End Region

End Class
End Namespace
