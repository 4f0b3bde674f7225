Namespace Utility
	''' <summary>
	''' Wird ausgelöst, wenn eine zirkuläre Referenz erkannt wurde. Die Position wird in der Meldung angegeben.
	''' </summary>
	Public Class CircularReferenceException
		Inherits System.Exception
		Private mstrLocation As String

		Public Overrides ReadOnly Property Message() As String
			Get
				Return "Circular Reference defined: " & mstrLocation
			End Get
		End Property

		Public Sub New(ByRef pstrLocation As String)
			Me.mstrLocation = pstrLocation
		End Sub
	End Class
End Namespace
