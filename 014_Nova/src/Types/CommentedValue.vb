' Pairs a value of any type with an optional text comment. Both are fixed at construction and are
' read-only afterwards, and the one-argument constructor leaves the comment Nothing.
Namespace Types
	<Obsolete("Stattdessen sind Tuples zu verwenden", False)>
	Public Class CommentedValue(Of T)
		Private mValue As T
		Private mstrComment As String

		Public Sub New(ByVal pValue As T)
			Me.new(pValue, Nothing)
		End Sub
		Public Sub New(ByVal pValue As T, ByVal pstrComment As String)
			mValue = pValue
			mstrComment = pstrComment
		End Sub

		Public ReadOnly Property Value() As T
			Get
				Return mValue
			End Get
		End Property

		Public ReadOnly Property Comment As String
			Get
				Return mstrComment
			End Get
		End Property
	End Class
End Namespace
