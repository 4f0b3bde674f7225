' Parses dotted address text into four IpPart objects and compares them, part by part, against a
' System.Net.IPAddress or another IpAddress. Wildcard parts are skipped during comparison, so they
' match any byte in that position. IpRange builds its bounds from this class.
Namespace IP
	<Nova.Utility.CodeDescription(2006, 11, 29, "torbevia", "Repräsentiert eine IP-Adresse; kann im Gegensatz zu System.Net.IpAddress auch Wildcards")> _
	Public Class IpAddress
		Implements IIpCompare, System.IComparable

#Region "Properties"
		Private mbWildcard As Boolean
		Private mParts() As IpPart

		''' <summary>
		''' Expects exactly four dot-separated parts; a fifth part overruns the four-slot array. Any
		''' "*" part makes the address a wildcard.
		''' </summary>
		Public Sub New(ByVal pstrText As String)
			Dim inti As Integer
			Dim strPart As String

			' Always four slots, whatever the input; inti starts at 0 and fills them in split
			' order.
			ReDim mParts(3)

			For Each strPart In pstrText.Split(CChar("."))
				mParts(inti) = New IpPart(strPart)
				If mParts(inti).IsWildcard Then mbWildcard = True
				inti += 1
			Next
		End Sub

		Public ReadOnly Property Text() As String Implements IIpCompare.Text
			Get
				' Always joins all four slots, so the constructor must have filled each one.
				Return mParts(0).Text & "." & mParts(1).Text & "." & mParts(2).Text & "." & mParts(3).Text
			End Get
		End Property

		Public ReadOnly Property IsWildcard() As Boolean Implements IIpCompare.IsWildcard
			Get
				Return mbWildcard
			End Get
		End Property

		Public ReadOnly Property Parts() As IpPart()
			Get
				' Returns the internal array itself, so a caller's changes to it change this
				' address.
				Return mParts
			End Get
		End Property
#End Region

#Region "IIpCompare Implementations"
		Public Function Fits(ByVal pIpAddress As System.Net.IPAddress) As Boolean Implements IIpCompare.Fits
			' Matches by equality only. Because wildcard parts are skipped, "192.168.*.*" fits any
			' address that starts with 192.168.
			Return CompareTo(pIpAddress) = 0
		End Function

		Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
			Dim intPartNumber As Integer
			Dim intBuf As Integer

			Dim TmpPart As IpPart

			' Parts are compared from first to last, and the first nonzero result decides.
			For Each TmpPart In mParts
				If Not TmpPart.IsWildcard Then
					If TypeOf (obj) Is System.Net.IPAddress Then
						intBuf = TmpPart.CompareTo(CType(obj, System.Net.IPAddress).GetAddressBytes()(intPartNumber))
					ElseIf TypeOf obj Is IpAddress Then
						intBuf = TmpPart.CompareTo(CType(obj, IpAddress).Parts(intPartNumber).ToByte)
					Else
						' An object of any other type compares as equal.
						Return 0
					End If
					If intBuf <> 0 Then
						Return intBuf
					End If
				End If
				' Also advanced for wildcard parts, so the index stays aligned with the other
				' address's bytes.
				intPartNumber += 1
			Next

			Return 0
		End Function
#End Region
	End Class
End Namespace
