' Works out the bar colour, text colour and fill percentage for a lambda value display from two
' configured thresholds; all of it happens once in the constructor, and the properties just hold
' the results.
Namespace UI
Public Class LambdaControlProperties

    Public Sub New(auslastung As Double, wert As Double)
        SetColorProperties(auslastung, wert)
    End Sub

    Public Property BarColor As Color
    Public Property ForeColor As Color
    Public Property BarPercentageValue As Double
    Public Property BarPercentageValueEffective As Double

    Private Sub SetColorProperties(ByVal auslastung As Double, ByVal wert As Double)

        Dim lambdaWertGrün As Integer = gApp.Environment.Config.LambdaWertGruen
        Dim lambdaWertGelb As Integer = gApp.Environment.Config.LambdaWertGelb

        Dim Green As Color = [Lib].Color.NORROVIOColors.BarGreen
        Dim Yellow As Color = [Lib].Color.NORROVIOColors.BarYellow
        Dim Red As Color = [Lib].Color.NORROVIOColors.BarRed
        Dim White As Color = System.Drawing.Color.White
        Dim Black As Color = System.Drawing.Color.Black

        ' At or below the green threshold the bar fills in proportion, e.g. threshold 50 and value
        ' 25 give 25 / 50 * 100 = 50 percent; negative values clamp to 0.
        If wert <= lambdaWertGrün Then
            BarColor = Green
            ForeColor = Black

            Dim percentValueOfLamdaWert As Double = GetProzentualerAnteilVomLambdaWertGrün(wert)
            If percentValueOfLamdaWert < 0 Then
                percentValueOfLamdaWert = 0
            End If
            BarPercentageValue = percentValueOfLamdaWert
        End If

        If wert > lambdaWertGrün Then
            BarColor = Yellow
            ForeColor = Black
            BarPercentageValue = 100
        End If

        ' The checks run in sequence, so a value above both thresholds ends red with white text,
        ' and the effective percentage is always the utilisation passed in, not the value.
        If wert > lambdaWertGelb Then
            BarColor = Red
            ForeColor = White
            BarPercentageValue = 100
        End If

        BarPercentageValueEffective = auslastung
    End Sub

    Private Function GetProzentualerAnteilVomLambdaWertGrün(ByVal wert As Double) As Double
        Dim lambdaWertGrün As Integer = gApp.Environment.Config.LambdaWertGruen
        Return wert / lambdaWertGrün * 100
    End Function

End Class
End Namespace
