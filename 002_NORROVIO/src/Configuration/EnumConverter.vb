' Lets an enum type T be stored as its number: text is parsed into a Long and cast to T, and T is
' cast to Long before formatting.
Imports System.ComponentModel
Imports System.Globalization

Namespace Configuration
	Public Class EnumConverter(Of T As {IComparable, IConvertible, IFormattable, Structure})
		Inherits Int64Converter

		Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
			Return CType(MyBase.ConvertFrom(context, culture, value), T)
		End Function

		Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
			' The enum is cast to Long first, so the base converter receives an Int64 it can
			' format.
			Return MyBase.ConvertTo(context, culture, CType(value, Long), destinationType)
		End Function

	End Class
End Namespace
