Namespace Color
    ''' <summary>
    ''' The program's colours in one place: the corporate greens that the forms' designers also use
    ''' (25, 114, 131 and 56, 154, 173), the traffic-light colours of the utilisation bars, and the
    ''' highlight and availability colours of the input controls.
    ''' </summary>
    Public NotInheritable Class NORROVIOColors

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property FensaniaGruen As System.Drawing.Color = System.Drawing.Color.FromArgb(25, 114, 131)
        Public Shared ReadOnly Property FensaniaHellGruen As System.Drawing.Color = System.Drawing.Color.FromArgb(56, 154, 173)
        Public Shared ReadOnly Property AcmeGruen As System.Drawing.Color = System.Drawing.Color.FromArgb(178, 208, 214)

        Public Shared ReadOnly Property BarGreen As System.Drawing.Color = System.Drawing.Color.FromArgb(112, 190, 80)
        Public Shared ReadOnly Property BarYellow As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 204, 0)
        Public Shared ReadOnly Property BarRed As System.Drawing.Color = System.Drawing.Color.FromArgb(204, 0, 0)

        Public Shared ReadOnly Property VerfuegbarForeColor As System.Drawing.Color = System.Drawing.Color.Black
        Public Shared ReadOnly Property NichtVerfuegbarForeColor As System.Drawing.Color = System.Drawing.Color.Red
        Public Shared ReadOnly Property TechnischerWertHighlightedBackcolor As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 192)
        Public Shared ReadOnly Property TechnischerWertHighlightedBorderColor As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 153, 0)
        Public Shared ReadOnly Property CollapsiblePanelForeColor As System.Drawing.Color = FensaniaGruen
        Public Shared ReadOnly Property EigeneMotorenUndEigeneGetriebeRowBackGroundColor As System.Drawing.Color = System.Drawing.Color.FromArgb(209, 225, 245)
        Public Shared ReadOnly Property ZellenGrau As System.Drawing.Color = System.Drawing.Color.FromArgb(230, 230, 230)

        ''' <summary>
        ''' Lightens the colour towards white for a positive factor and darkens it towards black for a
        ''' negative one (-1 to 1); alpha stays.
        ''' </summary>
        Public Shared Function ChangeColorBrightness(color As System.Drawing.Color, correctionFactor As Single) As System.Drawing.Color
            Dim rot As Single = color.R
            Dim gruen As Single = color.G
            Dim blau As Single = color.B

            If correctionFactor < 0 Then
                correctionFactor = 1 + correctionFactor
                rot *= correctionFactor
                gruen *= correctionFactor
                blau *= correctionFactor
            Else
                rot = (255 - rot) * correctionFactor + rot
                gruen = (255 - gruen) * correctionFactor + gruen
                blau = (255 - blau) * correctionFactor + blau
            End If

            Return System.Drawing.Color.FromArgb(color.A, CInt(rot), CInt(gruen), CInt(blau))
        End Function

    End Class
End Namespace
