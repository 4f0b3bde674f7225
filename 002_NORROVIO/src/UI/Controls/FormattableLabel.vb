' A label that splits its text into a main part and a stacked superscript/subscript part written
' with sup and sub tags. The Text setter strips the tagged segments into MainTextLabel and builds
' a two-line HTML text for SupSubTextLabel. LabelWidth fixes the control width, scaled by the
' display factor. It then truncates the main text with an ellipsis so that the measured sup/sub
' part still fits. SizeChanged reapplies the stored width when the control grows past it.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports NORROVIO.DPI
Imports NORROVIO.Helpers
Imports PELNOVAN.Tools

Namespace UI.Controls
Public Class FormattableLabel
    Implements IScreenTipSupportControl

    Private Shared ReadOnly SubscriptRegex As New Regex("(?<=\<sub\>).*(?=\<\/sub\>)", RegexOptions.Compiled)
    Private Shared ReadOnly SuperscriptRegex As New Regex("(?<=\<sup\>).*(?=\<\/sup\>)", RegexOptions.Compiled)
    ''' <summary>
    ''' Removes whole tagged segments, so for "m&lt;sup&gt;2&lt;/sup&gt;" the main label shows only
    ''' "m".
    ''' </summary>
    Private Shared ReadOnly MainRegex As New Regex("(\<sup\>).*(\<\/sup\>)|(\<sub\>).*(\<\/sub\>)", RegexOptions.Compiled)

    ''' <summary>
    ''' Fills an empty superscript or subscript line so the HTML label keeps two rows; it is removed
    ''' again before measuring.
    ''' </summary>
    Private Const HtmlLeerzeichen As String = "&nbsp;"

    ''' <summary>
    ''' Holds the width after scaling; 0 means no width has been set, which turns off the
    ''' SizeChanged re-clamp.
    ''' </summary>
    Private _labelWidth As Integer
    ''' <summary>
    ''' When True, LabelWidth uses the value as given, because it is already scaled.
    ''' </summary>
    Private _nichtSkalieren As Boolean

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        TabStop = False
    End Sub

    Public Property ToolTipText As String
        Get
            Return ToolTip.GetToolTip(MainTextLabel)
        End Get
        Set(value As String)
            ' Both inner labels get the tooltip so hovering either part shows it; the getter reads
            ' it back from the main label only.
            ToolTip.SetToolTip(MainTextLabel, value)
            ToolTip.SetToolTip(SupSubTextLabel, value)
        End Set
    End Property

    Public Property LabelWidth As Integer
        Get
            Return Width
        End Get
        Set(value As Integer)
            ' Example: a value of 100 with a scaling width of 1.5 becomes 150, which is used as
            ' both minimum and maximum width with height left unconstrained.
            _labelWidth = value
            If Not _nichtSkalieren AndAlso
                    Skalierung.SkalierungsFaktor <> New SizeF(1, 1) Then
                'Skalieren
                _labelWidth = CInt(_labelWidth * Math.Abs(Skalierung.SkalierungsFaktor.Width))
            End If
            MinimumSize = New Size(_labelWidth, 0)
            MaximumSize = New Size(_labelWidth, 0)
            ' Truncation reads MaximumSize, so it must run after the size limits are set.
            MainLabelTextKuerzen()
        End Set
    End Property

    <DefaultValue(True)>
    Public Overrides Property AutoSize As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal value As Boolean)
            MyBase.AutoSize = value
        End Set
    End Property

    <EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    <Bindable(True)>
    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            ' Nothing becomes an empty string so the regex calls always get a string.
            value = If(value, "")
            MyBase.Text = value
            MainTextLabel.Text = MainRegex.Replace(value, "")
            Dim superScript As String = SuperscriptRegex.Match(value).Value
            Dim subscript As String = SubscriptRegex.Match(value).Value
            ' For "m<sup>2</sup>" the subscript is empty, giving "<html>2<br>&nbsp;".
            If String.IsNullOrEmpty(superScript) Then superScript = HtmlLeerzeichen
            If String.IsNullOrEmpty(subscript) Then subscript = HtmlLeerzeichen
            SupSubTextLabel.Text = $"<html>{superScript}<br>{subscript}"
        End Set
    End Property

    Public ReadOnly Property ScreenTipControls As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            Return New Object() {MainTextLabel, SupSubTextLabel}
        End Get
    End Property

    Private Sub TableLayoutPanel1_SizeChanged(sender As Object, e As EventArgs) Handles TableLayoutPanel1.SizeChanged
    End Sub

    Private Sub FormattableLabel_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Acts only when a width has been set and the control has grown wider than it.
        If Width <= _labelWidth OrElse _labelWidth = 0 Then Return
        ' Reapplies the stored, already scaled width with _nichtSkalieren routed through
        ' BooleanTempValue, which the setter checks before scaling.
        Using New BooleanTempValue(_nichtSkalieren, Sub(c) _nichtSkalieren = c, Nothing)
            LabelWidth = _labelWidth
        End Using
    End Sub

    Private Sub MainLabelTextKuerzen()
        ' With no maximum width there is nothing to fit against.
        If MaximumSize.Width = 0 Then Return

        Using g As Graphics = CreateGraphics()
            ' Converts measurements from the graphics DPI to the current DPI.
            Dim dpiFactor As Single = Skalierung.CurrentDpi / g.DpiX
            g.ScaleTransform(Skalierung.SkalierungsFaktor.Width, Skalierung.SkalierungsFaktor.Height)

            ' The main part is the text before the first sub or sup tag; the rest, stripped of
            ' tags and placeholders, is measured.
            Dim textMain As String = Text.Split(New String() {"<sub>", "<sup>"}, StringSplitOptions.None).FirstOrDefault()
            Dim textSupSub As String = Text.Substring(textMain.Length) _
                .Replace("<sub>", "").Replace("</sub>", "") _
                .Replace("<sup>", "").Replace("</sup>", "") _
                .Replace(HtmlLeerzeichen, "")
            Dim supSubWidth As Integer = CInt(g.MeasureString(textSupSub, SupSubTextLabel.Font).Width * dpiFactor)

            ' Example: a maximum width of 150 and a sup/sub width of 10 leave 140 pixels for the
            ' main text.
            MainTextLabel.Text = StringMessureHelper.TruncateTextWithEllipsis(MainTextLabel, MainTextLabel.Text, MainTextLabel.Font, MaximumSize.Width - supSubWidth)
        End Using
    End Sub

End Class
End Namespace
