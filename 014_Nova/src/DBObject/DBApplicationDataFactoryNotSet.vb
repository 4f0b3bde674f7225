' Exception for a data factory name that has no entry in DBApplication; the message includes that
' name.
Namespace DBObject
Public Class DBApplicationDataFactoryNotSet
	Inherits DBObjectException

	''' <summary>
	''' A Nothing name throws ArgumentNullException, so the message never shows an empty name.
	''' </summary>
	Public Sub New(pstrDataFactoryName As String)
		If (pstrDataFactoryName Is Nothing) Then
			Throw New ArgumentNullException("pstrDataFactoryName")
		End If

		mstrDataFactoryName = pstrDataFactoryName
	End Sub

	Public Overrides ReadOnly Property Message As String
		Get
			Return String.Format("No datafactory under the name [{0}] in the db-application defined.", mstrDataFactoryName)
		End Get
	End Property

	Private mstrDataFactoryName As String

End Class
End Namespace
