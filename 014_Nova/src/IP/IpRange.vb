' Holds a from-to pair of IpAddress bounds parsed from "from-to" text. An address fits when both
' bounds' CompareTo results satisfy the test in Fits. Any wildcard in either bound marks the whole
' range as a wildcard.
Namespace IP
	<Nova.Utility.CodeDescription(2006, 11, 29, "torbevia", "ein Von-bis-Bereich von IP-Adressen")> _
	Public Class IpRange
		Implements IIpCompare

#Region "Properties"
		Private mIpFrom As IpAddress
		Private mIpTo As IpAddress
		Private mbWildcard As Boolean

		''' <summary>
		''' Text is "from-to" with exactly one hyphen, each side a four-part address that may hold
		''' wildcards.
		''' </summary>
		Public Sub New(ByVal pstrText As String)
			Dim strEntry() As String

			strEntry = pstrText.Split(CChar("-"))

			' Rejects a missing hyphen (one piece) as well as extra hyphens; "a-b-c" gives three
			' pieces.
			If strEntry.GetLength(0) <> 2 Then Throw New System.FormatException("Ip-ranges cannot have more than 2 parts")

			mIpFrom = New IpAddress(strEntry(0))
			mIpTo = New IpAddress(strEntry(1))

			' True if either bound contains any "*" part.
			mbWildcard = mIpTo.IsWildcard Or mIpFrom.IsWildcard
		End Sub

		Public ReadOnly Property From() As IpAddress
			Get
				Return mIpFrom
			End Get
		End Property

		Public ReadOnly Property [To]() As IpAddress
			Get
				Return mIpTo
			End Get
		End Property

		Public ReadOnly Property Text() As String Implements IIpCompare.Text
			Get
				Return mIpFrom.Text & "-" & mIpTo.Text
			End Get
		End Property

		Public ReadOnly Property IsWildcard() As Boolean Implements IIpCompare.IsWildcard
			Get
				Return mbWildcard
			End Get
		End Property
#End Region

#Region "IIpCompare Implementations"
		Public Function Fits(ByVal pIpAddress As System.Net.IPAddress) As Boolean Implements IIpCompare.Fits
			' Non-short-circuit And, so both comparisons always run. Each bound skips its own
			' wildcard parts, so a From of "10.*.0.0" constrains only its first, third and fourth
			' bytes.
			If mIpFrom.CompareTo(pIpAddress) >= 0 And mIpTo.CompareTo(pIpAddress) <= 0 Then
				Return True
			Else
				Return False
			End If
		End Function
#End Region

	End Class
End Namespace
