' Extension helpers for Decimal: a test for a fractional part, reading the scale stored in the
' value, and turning nullable decimals into text with an empty string when there is no value.
Imports System.Runtime.CompilerServices
Imports System.Math

Namespace Extensions
Public Module DecimalExtensions

    ''' <summary>
    ''' Stellt fest, ob der Dezimalwert des decimal-Wertes != 0 ist
    ''' </summary>
    <Extension()>
    Public Function HasDecimalPlaces(pdecValue As Decimal) As Boolean

        ' Truncate drops the fraction toward zero, so 2.50 gives 2 and returns True, while 3.00
        ' gives 3, compares equal and returns False.
        Return Truncate(pdecValue) <> pdecValue

    End Function

    <Extension>
    Public Function GetDecimalPlaces(ByVal value As Decimal, keepTrailingZeros As Boolean) As Integer

        If Not keepTrailingZeros Then
            ' Passing through Double drops stored trailing zeros: 1.50 becomes 1.5, so the result
            ' is 1 instead of 2. Values with more digits than a Double holds can be changed by
            ' this conversion.
            value = New Decimal(CDbl(value))
        End If

        Dim numbits() As Integer
        numbits = Decimal.GetBits(value)

        'Extract the byte representing the exponent value
        Dim buffer() As Byte
        ' The fourth integer from GetBits holds sign and scale, with the scale in bits 16 to 23,
        ' which is byte index 2 of its little-endian bytes.
        buffer = BitConverter.GetBytes(numbits(3))

        Return buffer(2)
    End Function

#Region "Nullable Decimal To String Conversions"

    ''' <summary>
    ''' Each overload returns String.Empty when there is no value, and otherwise uses the matching
    ''' Decimal.ToString overload.
    ''' </summary>
    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Decimal?) As String
        If value.HasValue Then
            Return value.Value.ToString()
        Else
            Return String.Empty
        End If
    End Function


    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Decimal?, ByVal format As String) As String
        If value.HasValue Then
            Return value.Value.ToString(format)
        Else
            Return String.Empty
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Decimal?, ByVal provider As System.IFormatProvider) As String
        If value.HasValue Then
            Return value.Value.ToString(provider)
        Else
            Return String.Empty
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Decimal?, ByVal format As String, ByVal provider As System.IFormatProvider) As String
        If value.HasValue Then
            Return value.Value.ToString(format, provider)
        Else
            Return String.Empty
        End If
    End Function

#End Region

End Module
End Namespace
