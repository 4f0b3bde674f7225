' Pairs a value string with a display label and compares instances by both strings. Two instances
' are equal only when Wert and Bezeichnung both match, and equal instances give the same hash, so
' they work as keys or in Distinct.
Namespace Filter.Auswahl
	Public Class WertMitBezeichnung
		Public Sub New(wert As String, bezeichnung As String)
			Me.Wert = wert
			Me.Bezeichnung = bezeichnung
		End Sub
		Private _Wert As String
		Public Property Wert() As String
			Get
				Return _Wert
			End Get
			Set(ByVal value As String)
				_Wert = value
			End Set
		End Property

		Private _Bezeichnung As String
		Public Property Bezeichnung() As String
			Get
				Return _Bezeichnung
			End Get
			Set(ByVal value As String)
				_Bezeichnung = value
			End Set
		End Property

		Public Overrides Function Equals(obj As Object) As Boolean
			If obj Is Nothing OrElse Not TypeOf obj Is WertMitBezeichnung Then
				Return False
			End If

			Dim andere = CType(obj, WertMitBezeichnung)
			Return Wert = andere.Wert AndAlso Bezeichnung = andere.Bezeichnung
		End Function

		Public Overrides Function GetHashCode() As Integer
			' The hash comes from the concatenation, so ("ab","c") and ("a","bc") share a hash but
			' are not Equal.
			Return (Wert + Bezeichnung).GetHashCode
		End Function
	End Class
End Namespace
