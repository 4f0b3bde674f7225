' Derives display settings for a utilization bar once, at construction: an integer bar percentage,
' back and fore colors, and the unrounded effective value. The constructor stores its three inputs
' and then calls SetControlProperties, which either takes every value from LambdaControlProperties
' or computes them for a generic bar.
Imports NORROVIO.DriveControl

Namespace UI

    Public Class ProgressBarControlProperties

        ''' <summary>
        ''' Set only in the constructor and read only by SetControlProperties.
        ''' </summary>
        Private ReadOnly _auslastung As Double
        Private ReadOnly _wert As Double
        Private ReadOnly _auslastungsbalkenTyp As Enums.AuslastungsbalkenTyp
        Private _BarPercentageValue As Integer
        Private _BarBackColor As Drawing.Color
        Private _ForeColor As Drawing.Color
        Public Property BarPercentageValue() As Integer
            Get
                Return _BarPercentageValue
            End Get
            Set(value As Integer)
                _BarPercentageValue = value
            End Set
        End Property
        Public Property BarBackColor() As Color
            Get
                Return _BarBackColor
            End Get
            Set(value As Color)
                _BarBackColor = value
            End Set
        End Property
        Public Property ForeColor() As Color
            Get
                Return _ForeColor
            End Get
            Set(value As Color)
                _ForeColor = value
            End Set
        End Property
        ''' <summary>
        ''' Keeps the value before any capping, so 130 stays 130 here while BarPercentageValue
        ''' becomes 100.
        ''' </summary>
        Public Property BarPercentageValueEffective() As Double
            Get
                Return _BarPercentageValueEffective
            End Get
            Set(value As Double)
                _BarPercentageValueEffective = value
            End Set
        End Property
        Private _BarPercentageValueEffective As Double

        Public Sub New(ByVal auslastung As Double, ByVal wert As Double, ByVal auslastungsbalkenTyp As Enums.AuslastungsbalkenTyp)
            _auslastung = auslastung
            _wert = wert
            _auslastungsbalkenTyp = auslastungsbalkenTyp
            ' Must come after the three assignments because SetControlProperties reads those
            ' fields.
            Call SetControlProperties()
        End Sub

        Private Sub SetControlProperties()
            Select Case _auslastungsbalkenTyp

                Case Enums.AuslastungsbalkenTyp.Lambda
                    Dim LambdaControlProperties As New LambdaControlProperties(_auslastung, _wert)
                    ' CInt rounds the Double to the nearest integer, with ties going to the even
                    ' number.
                    BarPercentageValue = CInt(LambdaControlProperties.BarPercentageValue)
                    BarBackColor = LambdaControlProperties.BarColor
                    ForeColor = LambdaControlProperties.ForeColor
                    BarPercentageValueEffective = LambdaControlProperties.BarPercentageValueEffective
                Case Else                           ' generic progress bar
                    ' Only the upper end is capped: 130 gives 100, while 42.6 gives 43 through
                    ' CInt.
                    If _auslastung <= 100 Then      ' >100 shows as overflow!
                        BarPercentageValue = CInt(_auslastung)
                    Else
                        BarPercentageValue = 100
                    End If
                    ' Colors come from the uncapped value, so 130 and 100 can get different colors
                    ' even though both draw a full bar.
                    Dim ColorSet As [Lib].Color.ColorSet = Tools.GetDynamicProgressBarColor(_auslastung)
                    BarBackColor = ColorSet.BackColor
                    ForeColor = ColorSet.ForeColor
                    BarPercentageValueEffective = _auslastung
            End Select
        End Sub
    End Class

End Namespace
