' Holds one component of an IP pattern as its text, a byte value and a wildcard flag, and compares
' it against bytes or other parts so that a wildcard matches any value.
Namespace IP
	<Nova.Utility.CodeDescription(2006, 11, 29, "torbevia", "Repräsentiert einen Bestanteil einer IP-Adresse")> _
	Public Class IpPart
		Implements System.IComparable

#Region "Properties"
		Private mbytValue As Byte
		Private mstrText As String
		Private mbWildcard As Boolean

		Public Sub New(ByVal pstrText As String)
			mstrText = pstrText
			mbWildcard = mstrText.Equals("*")

			If mstrText.Length > 3 Then Throw New System.FormatException("Ip-parts can only have 3 characters")
			If mstrText.Length = 0 Then Throw New System.FormatException("Ip-parts cannot be of length 0")

			' Val reads leading digits, so "*" and non-numeric text store 0 and "12a" stores 12; a
			' value above 255, such as "300", makes the Byte conversion throw an
			' OverflowException.
			mbytValue = CType(Val(mstrText), Byte)
		End Sub

		Public ReadOnly Property Text() As String
			Get
				Return mstrText
			End Get
		End Property

		Public ReadOnly Property IsWildcard() As Boolean
			Get
				Return mbWildcard
			End Get
		End Property

		Public Function ToByte() As Byte
			Return mbytValue
		End Function

		Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
			Dim bytValue As Byte

			If TypeOf (obj) Is Byte Then
				bytValue = CByte(obj)
			ElseIf TypeOf (obj) Is IpPart Then
				bytValue = CType(obj, IpPart).ToByte()
			Else
				Return 0
			End If

			If mbWildcard Then
				Return 0
			Else
				' The argument is compared against this part, so a part of 10 given the byte 20
				' returns a positive number; an IpPart argument contributes only its stored value,
				' not its wildcard flag.
				Return bytValue.CompareTo(mbytValue)
			End If
		End Function
#End Region

	End Class
End Namespace
