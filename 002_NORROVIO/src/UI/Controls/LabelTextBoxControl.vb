' Builds one labeled input from a caption label and a value text box. Caption text, value text,
' caption visibility and read-only state are properties that write straight through to those child
' controls. Every value text change is forwarded as ValueChanged, the default event. The caption
' width is kept in a field, and the label is given that width plus a DPI-scaled allowance. The two
' highlight interfaces recolor the value box's background and its border independently of each
' other.
Imports System.ComponentModel

Namespace UI.Controls
<DefaultEvent("ValueChanged")>
Public Class LabelTextBoxControl
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements IScreenTipSupportControl
    Implements NORROVIO.UI.Controls.IHighlightErgebnisHover
    Implements NORROVIO.UI.Controls.IHighlightMeldungen

    ''' <summary>
    ''' Caption width in pixels before the DPI-scaled allowance is added.
    ''' </summary>
    Public Const DefaultBezeichnungLabelMinWidth As Integer = 42

    <Description("Tritt ein, wenn sich der Wert des Steuerelements ändert.")>
    Public Event ValueChanged As EventHandler(Of EventArgs)

    Sub New()
        InitializeComponent()

        ' Background that Highlighted restores when cleared; it is fixed to white here rather than
        ' read from the text box.
        _defaultBackColor = Color.White
        _isInDesignMode = (LicenseManager.UsageMode = LicenseUsageMode.Designtime) OrElse Me.DesignMode

        _bezeichnungAnzeigen = True
        ' The designer leaves the declared default unwritten, so it is set here.
        LabelWidth = DefaultBezeichnungLabelMinWidth
        LayoutTextBox.AutoSize = False
        LayoutTextBox.Height = 0
        ' Mono keeps every text box at least at its font height, so the helper is hidden instead;
        ' its width is the value box's with margins, so the column keeps its width.
        LayoutTextBox.Visible = False
    End Sub

    <DefaultValue(DefaultBezeichnungLabelMinWidth)>
    Public Property LabelWidth As Integer
        Get
            Return _labelWidth
        End Get
        Set(value As Integer)
            _labelWidth = value
            ' The getter still returns the unscaled value. For example, at a scaling factor of
            ' 1.5, a width of 42 gives the label 42 + CInt(31.5) = 42 + 32 = 74.
            BezeichnungLabel.LabelWidth = value + GetLayoutCheckBoxWidth()
        End Set
    End Property

    Private Function GetLayoutCheckBoxWidth() As Integer
        ' Math.Abs keeps the allowance non-negative. CInt rounds half to even, so a factor of 1.25
        ' gives 26.25, which becomes 26.
        Return CInt(21 * Math.Abs(DPI.Skalierung.SkalierungsFaktor.Width))
    End Function

    <Description("Angezeigter Name bzw. Beschreibung des technischen Wertes (z.B. nmax, P, a2)")>
    Public Property Bezeichnung As String
        Get
            Return BezeichnungLabel.Text
        End Get
        Set(value As String)
            BezeichnungLabel.Text = value
        End Set
    End Property

    <Description("Beinhaltet den Text der WertTextBox")>
    Public Shadows Property Text As String
        Get
            Return WertTextBox.Text
        End Get
        Set(value As String)
            WertTextBox.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Definiert, ob die Bezeichnung des technischen Wertes angezeigt oder ausgeblendet werden soll.
    ''' </summary>
    ''' <remarks>Properties.DefaultValue = True</remarks>
    <Description("Definiert, ob die Bezeichnung des technischen Wertes angezeigt oder ausgeblendet werden soll.")>
    <DefaultValue(True)>
    Public Property BezeichnungAnzeigen As Boolean
        Get
            Return _bezeichnungAnzeigen
        End Get
        Set(value As Boolean)
            _bezeichnungAnzeigen = value
            BezeichnungLabel.Visible = _bezeichnungAnzeigen
        End Set
    End Property

    <DefaultValue(False)>
    Public Property [ReadOnly] As Boolean
        Get
            ' ReadOnly is derived from Enabled, so enabling the text box elsewhere also clears
            ' ReadOnly.
            Return Not WertTextBox.Enabled
        End Get
        Set(value As Boolean)
            WertTextBox.Enabled = Not value
            ' While read-only, the value box is also dropped from the tab order.
            WertTextBox.TabStop = Not value
        End Set
    End Property

    Private _changeIntern As Boolean
    Private _bezeichnungAnzeigen As Boolean
    Private ReadOnly _isInDesignMode As Boolean
    Private _defaultBackColor As Color
    Private _highlighted As Boolean
    Private _borderHighlighted As Boolean
    Private _labelWidth As Integer

    Public Property Highlighted As Boolean Implements IHighlightErgebnisHover.Highlighted
        Get
            Return _highlighted
        End Get
        Set(value As Boolean)
            _highlighted = value
            ' This only changes the background; the border is controlled separately by
            ' BorderHighlighted.
            If _highlighted Then
                WertTextBox.BackColor = [Lib].Color.NORROVIOColors.TechnischerWertHighlightedBackcolor
            Else
                WertTextBox.BackColor = _defaultBackColor
            End If
        End Set
    End Property

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The margin is forced on Load, overriding any value set in the designer.
        Me.Margin = New Padding(3, 3, 3, 3)
    End Sub

    Public ReadOnly Property ScreenTipControls As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            ' Only the caption label is offered for screen tips, not the value box.
            Return New Object() {BezeichnungLabel}
        End Get
    End Property

    Public Property BorderHighlighted As Boolean Implements IHighlightMeldungen.BorderHighlighted
        Get
            Return _borderHighlighted
        End Get
        Set(Value As Boolean)
            _borderHighlighted = Value
            If _borderHighlighted Then
                Me.WertTextBox.TextBoxElement.Border.ForeColor = [Lib].Color.NORROVIOColors.TechnischerWertHighlightedBorderColor
            Else
                ' Removing the local value lets the theme's border color apply again, instead of
                ' setting a fixed color.
                Me.WertTextBox.TextBoxElement.Border.ResetLocalValue(Telerik.WinControls.VisualElement.ForeColorProperty)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The tooltip is only stored here; this class does not display it.
    ''' </summary>
    Public Property BorderHighlightedTooltip As String Implements IHighlightMeldungen.BorderHighlightedTooltip

    Private Sub WertTextBox_TextChanged(sender As Object, e As EventArgs) Handles WertTextBox.TextChanged
        ' Raised for every text change, including changes made through the Text property, and the
        ' text box's event arguments are passed on.
        RaiseEvent ValueChanged(Me, e)
    End Sub
End Class
End Namespace
