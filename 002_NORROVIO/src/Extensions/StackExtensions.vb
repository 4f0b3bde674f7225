Imports System.Runtime.CompilerServices

Namespace Extensions
''' <summary>
''' Erweiterungen für typsicheren Stapel <see cref="System.Collections.Generic.Stack(Of T)"/>.
''' </summary>
Public Module StackExtensions
	''' <summary>
	''' Verschiebt ein Element von <paramref name="source"/> nach <paramref name="destination"/>.
	''' </summary>
	<Extension>
	Public Function PopTo(Of T)(source As Stack(Of T), destination As Stack(Of T)) As T
		' On an empty source Pop throws before destination is touched, so nothing is moved.
		Dim result = source.Pop()
		destination.Push(result)
		Return result
	End Function
End Module
End Namespace
