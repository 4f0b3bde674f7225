Imports System.Windows.Forms

Namespace Helpers
    Public Class ToolStripHelper

        Public Shared Sub ScaleToolStrip(toolStrip As ToolStrip)
            Dim factor As Single
            ' Only the width factor is used; both image dimensions and the font are scaled by it.
            With DPI.Skalierung.SkalierungsFaktor
                factor = .Width
            End With

            'Auf Quadratzahlen achten, denn es kommt zu Unschärfe, wenn die gecachten, skalierten Bilder unskaliert verwendet werden.
            If factor <= 1 Then Exit Sub

            ' Reached only for a factor above 1, so nothing is ever shrunk. Example: 16x16 at 1.5
            ' becomes 24x24; each call multiplies again.
            toolStrip.ImageScalingSize = New Size(CInt(toolStrip.ImageScalingSize.Width * factor), CInt(toolStrip.ImageScalingSize.Height * factor))
            toolStrip.Font = New Font(toolStrip.Font.FontFamily, toolStrip.Font.Size * factor)
        End Sub
    End Class
End Namespace
