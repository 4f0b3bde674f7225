' Parses a multi-line IP rule text into address and range members and answers whether a given
' address matches any of them. The constructor builds the member list once and records whether any
' member is a wildcard. After that the block does not change: Members hands out copies, Text
' rebuilds the rule text from the members, and Fits tests the members in input order until the
' first match.
Namespace IP
	<Nova.Utility.CodeDescription(2006, 11, 29, "torbevia", "Ein zeilenbasierten IP-Regelwerk bestehend aus mehreren IP-Adressen (mit und ohne Platzhalter) sowie IP-Adressbereichen")> _
	Public Class IpBlock
		Implements IIpCompare

#Region "Properties"
		Private mMembers As New ArrayList
		Private mbWildcard As Boolean
		''' <summary>
		''' True only when the constructor text had length zero; a text made only of line breaks
		''' gives False here but still has no members.
		''' </summary>
		Private mbEmpty As Boolean

		''' <summary>
		''' One entry per line, split on vbNewLine; empty lines are skipped. An entry containing "-"
		''' becomes an IpRange, any other an IpAddress. Empty text leaves the block without members.
		''' </summary>
		Public Sub New(ByVal pstrText As String)
			Dim strEntry As String
			Dim strEntrys() As String
			Dim inti As Integer

			mbEmpty = pstrText.Length = 0

			If Not mbEmpty Then
				' Splits on CR+LF only, so a text with bare LF line ends stays a single entry.
				strEntrys = pstrText.Split(New String() {vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
				For inti = 0 To strEntrys.Length - 1
					strEntry = strEntrys(inti)
					If strEntry.IndexOf("-") > -1 Then
						mMembers.Add(New IpRange(strEntry))
					Else
						mMembers.Add(New IpAddress(strEntry))
					End If
				Next

				With mMembers.GetEnumerator
					Do While .MoveNext
						If DirectCast(.Current, IIpCompare).IsWildcard Then
							mbWildcard = True
							Exit Do
						End If
					Loop
				End With
			End If
		End Sub

		Public ReadOnly Property Members() As IIpCompare()
			Get
				' A fresh array is built on each call, so callers cannot change the member list;
				' with zero members the upper bound is -1 and the array is empty.
				Dim buf(mMembers.Count - 1) As IIpCompare

				mMembers.CopyTo(buf)

				Return buf
			End Get
		End Property

		Public ReadOnly Property Text() As String Implements IIpCompare.Text
			Get
				Dim strReturn As String
				Dim objMember As IIpCompare

				For Each objMember In Members
					' Starts from Nothing, so a block with no members returns Nothing rather than
					' an empty string.
					If strReturn Is Nothing Then
						strReturn = objMember.Text
					Else
						strReturn = strReturn & vbNewLine & objMember.Text
					End If
				Next
				Return strReturn
			End Get
		End Property

		Public ReadOnly Property IsWildcard() As Boolean Implements IIpCompare.IsWildcard
			Get
				Return mbWildcard
			End Get
		End Property

		Public ReadOnly Property IsEmpty() As Boolean
			Get
				Return mbEmpty
			End Get
		End Property
#End Region

#Region "IIpCompare Implementations"
		Public Function Fits(ByVal pIpAddress As System.Net.IPAddress) As Boolean Implements IIpCompare.Fits
			Dim objMember As IIpCompare
			For Each objMember In Members
				If objMember.Fits(pIpAddress) Then Return True
			Next

			Return False
		End Function
#End Region
	End Class
End Namespace
