Namespace Helpers
    Public Class StringMessureHelper

        ''' <summary>
        ''' Kürzt den Text und hängt '...' an, wenn er sonst das Viewport
        ''' (max. Breite) zu weit überschreiten würde. In Abhängigkeit des Fonts.
        ''' Gilt nur für Anzeige einzeiliger Texte.
        ''' </summary>
        ''' <param name="maxWidth">Viewport. Die maximal erlaubte Breite in Pixel.</param>
        Public Shared Function TruncateTextWithEllipsis(control As System.Windows.Forms.Control, text As String, font As Font, maxWidth As Integer) As String
            Using g As Graphics = control.CreateGraphics()
                'Normalerweise (große Bildschirme) ist der Faktor 1. Sonst ist es > 1.
                Dim factor As Single = DPI.Skalierung.CurrentDpi / g.DpiX
                Dim ellipsis As String = "..."

                If (g.MeasureString(text, font).Width * factor) <= maxWidth Then Return text

                'Puh, viel zu lang. Also kommen wir zur Zeichen-Schnippelei.
                For i As Integer = text.Length - 1 To 0 Step -1
                    Dim truncatedString = $"{text.Substring(0, i)}{ellipsis}"

                    If (g.MeasureString(truncatedString, font).Width * factor) <= maxWidth Then
                        Return truncatedString
                    End If
                Next

                ' Reached only when even the ellipsis alone is too wide; it is returned anyway and
                ' exceeds maxWidth.
                Return ellipsis
            End Using
        End Function
    End Class
End Namespace
