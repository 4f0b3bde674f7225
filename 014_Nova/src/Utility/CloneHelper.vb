Imports System

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Utility
	' <Summary>
	' Provides a method for cloning objects using binary serialization.
	' </Summary>
	Public Class CloneHelper

		' <Summary>
		' Creates a deep clone of an object through serialization and deserialization.
		' </Summary>

		Public Shared Function DeepClone(Of T)(ByVal value As T) As T
			If value Is Nothing Then
				Throw New ArgumentNullException("value")
			End If
			Using ms = New MemoryStream()
				Dim bf = New BinaryFormatter()
				bf.Serialize(ms, value)
				ms.Position = 0

				Return CType(bf.Deserialize(ms), T)
			End Using
		End Function
	End Class
End Namespace
