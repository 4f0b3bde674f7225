Imports System.ComponentModel

Namespace Controls
''' <summary>
''' A panel that draws a one pixel border in BorderColor around its client area.
''' </summary>
Public Class BorderPanel
    Inherits Panel

    Private _borderColor As Color = SystemColors.ControlDark

    Public Sub New()
        DoubleBuffered = True
        ResizeRedraw = True
        Padding = New Padding(1)
    End Sub

    <DefaultValue(GetType(Color), "ControlDark")>
    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ControlPaint.DrawBorder(e.Graphics, ClientRectangle, _borderColor, ButtonBorderStyle.Solid)
    End Sub

End Class
End Namespace
