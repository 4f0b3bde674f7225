' Extension helpers for Double: a test for a fractional part, and conversions from nullable values
' to text that return an empty string when there is no value.
Imports System.Runtime.CompilerServices
Imports System.Math

Namespace Extensions
Public Module DoubleExtensions

    ''' <summary>
    ''' Stellt fest, ob der Dezimalwert des decimal-Wertes != 0 ist
    ''' </summary>
    <Extension()>
    Public Function HasDecimalPlaces(pdecValue As Double) As Boolean

        ' Truncate cuts toward zero, so 7.25 gives 7 and returns True, while -4.0 gives -4 and
        ' returns False. NaN never equals itself, so NaN returns True; infinities return False.
        Return Truncate(pdecValue) <> pdecValue

    End Function


#Region "Nullable Double To String Conversions"

    ''' <summary>
    ''' An empty string stands for no value. A present value, including NaN, is formatted by
    ''' Double.ToString.
    ''' </summary>
    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Double?) As String
        If value.HasValue Then
            Return value.Value.ToString()
        Else
            Return String.Empty
        End If
    End Function


    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Double?, ByVal format As String) As String
        If value.HasValue Then
            Return value.Value.ToString(format)
        Else
            Return String.Empty
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Double?, ByVal provider As System.IFormatProvider) As String
        If value.HasValue Then
            Return value.Value.ToString(provider)
        Else
            Return String.Empty
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Double?, ByVal format As String, ByVal provider As System.IFormatProvider) As String
        If value.HasValue Then
            Return value.Value.ToString(format, provider)
        Else
            Return String.Empty
        End If
    End Function

#End Region

End Module
End Namespace
