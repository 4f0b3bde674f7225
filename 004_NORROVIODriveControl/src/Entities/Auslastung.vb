' Carries a utilisation percentage, a value and a bar style, and lets the object pass through
' IConvertible conversions as if it were its Wert. It reports itself as TypeCode.Double. The
' numeric targets other than SByte and Byte narrow Wert with VB conversion operators, and the
' string and ToType conversions also work from Wert. Boolean, Char, SByte, Byte and DateTime raise
' an InvalidCastException through one shared helper. AuslastungProzent never takes part in any
' conversion.
Namespace Entities
Public Class Auslastung
    Implements IConvertible

    Public Sub New(auslastungProzent As Double, wert As Double)
        Me.AuslastungProzent = auslastungProzent
        Me.Wert = wert
        ' The shorter constructor fixes the bar style to Normal; the second overload lets the
        ' caller choose it.
        AuslastungsbalkenTyp = Enums.AuslastungsbalkenTyp.Normal
    End Sub

    Public Sub New(auslastungProzent As Double, wert As Double, auslastungsbalkenTyp As Enums.AuslastungsbalkenTyp)
        Me.AuslastungProzent = auslastungProzent
        Me.Wert = wert
        Me.AuslastungsbalkenTyp = auslastungsbalkenTyp
    End Sub

    Public Property AuslastungProzent As Double
    Public Property Wert As Double
    Public Property AuslastungsbalkenTyp As Enums.AuslastungsbalkenTyp

    Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
        Return TypeCode.Double
    End Function

    'die nicht implementierten Konvertierungen werden wie 'normale' Objekte behandelt una lösen eine Exception aus

    Public Function ToBoolean(provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
        ThrowInvalidCastException(GetType(Boolean))
    End Function

    Public Function ToChar(provider As IFormatProvider) As Char Implements IConvertible.ToChar
        ThrowInvalidCastException(GetType(Char))
    End Function

    Public Function ToSByte(provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
        ThrowInvalidCastException(GetType(SByte))
    End Function

    Public Function ToByte(provider As IFormatProvider) As Byte Implements IConvertible.ToByte
        ThrowInvalidCastException(GetType(Byte))
    End Function

    Public Function ToInt16(provider As IFormatProvider) As Short Implements IConvertible.ToInt16
        ' VB integer conversions round to the nearest whole number, with ties going to the even
        ' one, so Wert 2.5 gives 2 and 3.5 gives 4. A Wert outside the Short range raises an
        ' OverflowException.
        Return CShort(Wert)
    End Function

    Public Function ToUInt16(provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
        ' Unsigned targets reject negative results after rounding, so Wert -1 raises an
        ' OverflowException.
        Return CUShort(Wert)
    End Function

    Public Function ToInt32(provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
        Return CInt(Wert)
    End Function

    Public Function ToUInt32(provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
        Return CUInt(Wert)
    End Function

    Public Function ToInt64(provider As IFormatProvider) As Long Implements IConvertible.ToInt64
        Return CLng(Wert)
    End Function

    Public Function ToUInt64(provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
        Return CULng(Wert)
    End Function

    Public Function ToSingle(provider As IFormatProvider) As Single Implements IConvertible.ToSingle
        ' Single keeps only about seven significant digits, so finer precision in Wert is lost.
        Return CSng(Wert)
    End Function

    Public Function ToDouble(provider As IFormatProvider) As Double Implements IConvertible.ToDouble
        Return Wert
    End Function

    Public Function ToDecimal(provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
        Return CDec(Wert)
    End Function

    Public Function ToDateTime(provider As IFormatProvider) As DateTime Implements IConvertible.ToDateTime
        ThrowInvalidCastException(GetType(DateTime))
    End Function

    Public Function ToString(provider As IFormatProvider) As String Implements IConvertible.ToString
        ' The provider is ignored and the current culture decides the format, so 1.5 may appear as
        ' "1,5" under a German culture.
        Return Wert.ToString()
    End Function

    Public Function ToType(conversionType As Type, provider As IFormatProvider) As Object Implements IConvertible.ToType
        ' CTypeDynamic converts the Double Wert at run time to the requested type, so that type's
        ' own conversion rules decide whether it works, not the throwing methods above.
        Return CTypeDynamic(Wert, conversionType)
    End Function

    Private Sub ThrowInvalidCastException(type As Type)
        ' The message names this object's runtime type and the requested target type. Every
        ' unsupported conversion ends here, so those functions never return a value.
        Throw New InvalidCastException(String.Format("Das Objekt des Typs {0} kann nicht in den Zieltyp {1} konvertiert werden.", Me.GetType().Name, type.Name))
    End Sub

End Class
End Namespace
