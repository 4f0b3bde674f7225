' Binds a field name to a function that extracts the option string for that field from an entity.
' Both are set only by the constructor and are exposed read-only.
Namespace Filter
	Public Class FeldEinstellung(Of TEntity)

		Public Sub New(feldName As String, optionSelector As Func(Of TEntity, String))
			_FeldName = feldName
			_OptionSelector = optionSelector
		End Sub

		Private _FeldName As String
		Public ReadOnly Property FeldName() As String
			Get
				Return _FeldName
			End Get
		End Property

		Private _OptionSelector As Func(Of TEntity, String)
		Public ReadOnly Property OptionSelector() As Func(Of TEntity, String)
			Get
				Return _OptionSelector
			End Get
		End Property

	End Class
End Namespace
