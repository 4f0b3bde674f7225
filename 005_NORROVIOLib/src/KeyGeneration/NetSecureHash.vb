' Derives an activation key from a product ID. The ID is extended with a shifted copy of its
' characters, hashed with SHA-1 into uppercase hex, and split into hyphen-separated blocks of
' five. MakeActivationKey runs this chain, using the other two functions as its steps.
Imports System.Text
Imports System.Security.Cryptography

Namespace KeyGeneration
Public Module NetSecureHash
    ' ------------------------------------------------------------------------------------------
    Public Function MakeSHA1HashString(startString As String) As String
        Dim sha As SHA1CryptoServiceProvider = New SHA1CryptoServiceProvider
        Dim strValue As String = ""
        ' Encodes the text as UTF-8. The 20-byte SHA-1 hash becomes 40 hex characters through X2.
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(startString)
        Dim hash As Byte() = sha.ComputeHash(bytes)

        For Each b As Byte In hash
            strValue += b.ToString("X2")
        Next

        Return strValue
    End Function

    ' ------------------------------------------------------------------------------------------
    Public Function ProgCodeProf(startString As String) As String
        Dim endString As String
        Dim i As Integer

        endString = ""
        ' Mid is 1-based, and a hyphen follows every fifth character, so "ABCDEFGHIJK" becomes
        ' "ABCDE-FGHIJ-K". A 40-character hash gives eight blocks after the trailing hyphen is
        ' removed.
        For i = 1 To Len(startString)
            If i Mod 5 = 0 Then
                endString = endString + Mid(startString, i, 1) + "-"
            Else
                endString = endString + Mid(startString, i, 1)
            End If
        Next
        If Right(endString, 1) = "-" Then
            ProgCodeProf = Mid(endString, 1, Len(endString) - 1)
        Else
            ProgCodeProf = Mid(endString, 1, Len(endString))
        End If
    End Function

    ' ------------------------------------------------------------------------------------------
    Public Function MakeActivationKey(sProductID As String) As String
        Dim temp As Integer
        Dim startString As String

        startString = sProductID

        ' Appends each character with its code raised by 13, so "AB" becomes "ABNO" before
        ' hashing.
        For temp = 0 To Len(sProductID) - 1 Step 1
            startString = startString + CStr(Chr(Asc(sProductID.Substring(temp, 1)) + 13))
        Next

        MakeActivationKey = ProgCodeProf(MakeSHA1HashString(startString))
    End Function
End Module
End Namespace
