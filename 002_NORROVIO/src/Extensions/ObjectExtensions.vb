Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module ObjectExtensions
	''' <summary>
	''' Übergebene Werte sind hier auch ohne sie zu caste (_private_einheit)- Wert, _entwurf.Geschwindigkeit...
	''' </summary>
	''' <param name="formatString">formatString um Ausgabe übergebenen Wertes zu steuern. Bsp: "0.00"</param>
	<Extension()>
	Public Function ToString(ByVal value As Object, formatString As String) As String
		If value Is Nothing Then
			Return Nothing
		End If

		' Only Double and Integer use formatString, e.g. 3 with "0.00" gives "3.00". Other types,
		' Single and Decimal included, ignore it.
		If TypeOf value Is Double OrElse TypeOf value Is Integer Then
			Return Format(CDbl(value), formatString)
		Else
			Return value.ToString()
		End If
	End Function
End Module
End Namespace
