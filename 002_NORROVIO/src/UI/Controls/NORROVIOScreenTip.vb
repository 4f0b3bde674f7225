' Builds a Telerik screen tip element whose body is a dock panel with a caption strip docked at
' the top and a content element below it. Both elements are created lazily on first access, so
' callers can configure them before or after CreateChildElements builds the tree. The caption gets
' a solid fill, a bold font and colours from the class constants.
Imports System.Drawing
Imports System.Windows.Forms
Imports Telerik.WinControls
Imports Telerik.WinControls.Layouts
Imports Telerik.WinControls.UI

Namespace UI.Controls
Public Class NORROVIOScreenTip
    Inherits RadScreenTipElement

    ''' <summary>
    ''' Defaults applied when the caption is first created. CaptionDefaultForeColor is an HTML
    ''' colour string converted with ColorTranslator.FromHtml.
    ''' </summary>
    Public Const CaptionDefaultBackcolor As KnownColor = KnownColor.Control
    Public Const CaptionDefaultFontFamily As String = "Segoe UI"
    Public Const CaptionDefaultFontSize As Double = 8.25
    Public Const CaptionDefaultFontStyle As FontStyle = System.Drawing.FontStyle.Bold
    Public Const CaptionDefaultForeColor As String = "#197283"

    Private _caption As LightVisualElement
    Private _content As LightVisualElement

    Public Sub New()
    End Sub

    Public ReadOnly Property CaptionElement As LightVisualElement
        Get
            ' Created once and then reused, so CreateChildElements and outside callers work on the
            ' same caption instance.
            If _caption Is Nothing Then
                _caption = New LightVisualElement
                _caption.DrawFill = True
                _caption.DrawText = True
                _caption.GradientStyle = GradientStyles.Solid
                _caption.BackColor = Color.FromKnownColor(CaptionDefaultBackcolor)
                _caption.Font = New System.Drawing.Font(CaptionDefaultFontFamily, CaptionDefaultFontSize, CaptionDefaultFontStyle)
                _caption.ForeColor = ColorTranslator.FromHtml(CaptionDefaultForeColor)
            End If

            Return _caption
        End Get
    End Property

    Public ReadOnly Property ContentElement As LightVisualElement
        Get
            If _content Is Nothing Then
                _content = New LightVisualElement
                _content.DrawFill = True
            End If

            Return _content
        End Get
    End Property

    Protected Overrides Sub CreateChildElements()
        Dim panel As New DockLayoutPanel()
        ' With LastChildFill, the last child added takes the space left under the top-docked
        ' caption. The order of the two Add calls therefore decides that the content element fills
        ' the panel.
        panel.LastChildFill = True
        Me.Children.Add(panel)

        panel.Children.Add(CaptionElement)
        DockLayoutPanel.SetDock(CaptionElement, Dock.Top)

        panel.Children.Add(ContentElement)

        Me.BackColor = Color.White
        Me.BorderThickness = New Padding(1)

        MyBase.CreateChildElements()
    End Sub
End Class
End Namespace
