' Builds a copy of a GDI+ Font with one constructor argument replaced. The six arguments are read
' into a name-keyed table, the named entry is overwritten, and a new Font is built from the table.
Imports System.Runtime.CompilerServices
Imports System.Drawing
Imports System.Collections.Generic

Namespace Extensions
Public Module FontExtensions

	<Extension()>
	Public Function GetChangedFont(font As Font, propertyName As String, propertyValue As Object) As Font

		' Keys match case-insensitively, so "size" and "SIZE" both replace Size.
		Dim fontDescriptionDictionary As New Dictionary(Of String, Object)(StringComparer.CurrentCultureIgnoreCase) From {
			{"FontFamily", font.FontFamily.Name},
			{"Size", font.Size},
			{"Style", font.Style},
			{"Unit", font.Unit},
			{"GdiCharSet", font.GdiCharSet},
			{"GdiVerticalFont", font.GdiVerticalFont}
		}

		' An unknown name throws ArgumentException before any Font is built.
		If fontDescriptionDictionary.ContainsKey(propertyName) Then
			fontDescriptionDictionary(propertyName) = propertyValue
		Else
			Throw New ArgumentException(String.Format("Unhandled Propertyname [{0}]", propertyName))
		End If

		Return New Font(CStr(fontDescriptionDictionary("FontFamily")), CSng(fontDescriptionDictionary("Size")), CType(fontDescriptionDictionary("Style"), FontStyle), CType(fontDescriptionDictionary("Unit"), GraphicsUnit), CByte(fontDescriptionDictionary("GdiCharSet")), CBool(fontDescriptionDictionary("GdiVerticalFont")))

	End Function

End Module
End Namespace
