' Holds environmental conditions for the drive: temperatures in kelvin and an installation
' altitude from which the factor FaktorH is derived.
Namespace Regelstrecke.Umgebungsbedingungen
    Public Class Umgebungsbedingungen

        Public Property TemperaturGetriebe As Double = 363.15 'in K
        Public Property TemperaturUmgebung As Double = 293.15 'in K
        Public Property GetriebeStarttemperatur As Double = 293.15 'in K

        Private _aufstellhöhe As Double = 100 ' in m
        Private _factorH As Double

        Public Property Aufstellhöhe() As Double
            Get
                Return _aufstellhöhe
            End Get
            Set(ByVal value As Double)
                _aufstellhöhe = value
                BerechneH()
            End Set
        End Property

        Public ReadOnly Property FaktorH As Double
            Get
                ' Recomputes on every read, so the value matches the altitude even though the
                ' field initializer never runs BerechneH.
                BerechneH()
                Return _factorH
            End Get
        End Property


        Private Sub BerechneH()
            Dim h = _aufstellhöhe
            ' Quadratic in altitude, clamped to 0.1 to 1. Example: h = 2000 gives 1.045 − 0.0351 −
            ' 0.0728 ≈ 0.937, while h = 100 gives about 1.041, which is clamped to 1.
            _factorH = -0.0000000087857 * (h ^ 2) - 0.000036386 * h + 1.045
            If _factorH > 1 Then
                _factorH = 1
            End If
            If _factorH < 0.1 Then
                _factorH = 0.1
            End If
        End Sub

    End Class
End Namespace
