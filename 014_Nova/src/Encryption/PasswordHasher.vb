Imports System.Security.Cryptography

Namespace Encryption
	''' <summary>
	''' Kapselt das gängige Verfahren zum hashen von Passwörtern.
	''' 
	''' Ausgelagert in NV.Crypt
	''' </summary>
    <Obsolete("Unsicher! PasswordHashing aus NV.Crypt verwenden.")>
    Public Class PasswordHasher

	    Private Const SaltSize As Integer = 16
	    Private Const HashSize As Integer = 20
	    ''' <summary>
	    ''' Stored format is Identifier, iteration count, "$", then the Base64 of 16 salt bytes
	    ''' followed by 20 hash bytes. The 36 bytes give 48 Base64 characters, so with 10000
	    ''' iterations the result is 13 + 5 + 1 + 48 = 67 characters.
	    ''' </summary>
	    Private Const Identifier As String = "$NOVAHASH$V1$"
	
	    ''' <summary>
	    ''' Führt das Hashing des übergebenen Klartextpassworts durch.  
	    ''' </summary>
	    ''' <param name="password">Klartextpasswort</param>
	    ''' <param name="iterations">Anzahl der Iterationen beim Hashen</param>
	    ''' <returns>Hashwert</returns>
	    Public Shared Function Hash(ByVal password As String, ByVal iterations As Integer) As String
	        Dim salt As Byte() = New Byte(SaltSize - 1) {}
    
	        ' Erzeugen des Saltes in Bytes
	        Using rng As New RNGCryptoServiceProvider()
	            rng.GetBytes(salt)
	        End Using
    
	        ' This Rfc2898DeriveBytes constructor uses HMAC-SHA1, whose 20-byte output matches
	        ' HashSize.
	        Using pbkdf2 As New Rfc2898DeriveBytes(password, salt, iterations)
	            ' Hashing
	            Dim hashValue As Byte() = pbkdf2.GetBytes(HashSize)
	            ' Saltierten Hash erzeugen
	            Dim hashBytes As Byte() = New Byte((SaltSize + HashSize) - 1) {}
	            Array.Copy(salt, 0, hashBytes, 0, SaltSize)
	            Array.Copy(hashValue, 0, hashBytes, SaltSize, HashSize)
	            ' In Base64 umwandeln
	            Dim base64Hash As String = Convert.ToBase64String(hashBytes)
    
	            ' gesalzenen Hash in Prüfsumme
	            Return $"{Identifier}{iterations}${base64Hash}"
	        End Using
	    End Function
    
	    ''' <summary>
	    ''' Überladung der Hash-Methode.
	    ''' Führt das Hashing des übergebenen Klartextpassworts mit iterations==10000 durch.
	    ''' </summary>
	    ''' <param name="password">Klartextpasswort</param>
	    ''' <returns>Hashwert</returns>
	    Public Shared Function Hash(ByVal password As String) As String
	        Return Hash(password, 10000)
	    End Function
    
	    ''' <summary>
	    ''' Gibt an, ob der übergebene Hash und das Passwort übereinstimmen.
	    ''' </summary>
	    ''' <param name="password">Klartextpasswort</param>
	    ''' <param name="hashedPassword">Hash des Passworts</param>
	    ''' <returns>true, wenn übereinstimmend, false sonst.</returns>
	    Public Shared Function VerifyHash(ByVal password As String, ByVal hashedPassword As String) As Boolean
	        If Not IsHashSupported(hashedPassword) Then
	            Throw New NotSupportedException("Hashtype is not supported.")
	        End If
	        ' Iterations and salt are read from the stored string, so hashes made with other
	        ' iteration counts still verify.
	        Dim splittedHashString As String() = hashedPassword.Replace(Identifier, "").Split("$"c)
	        Dim iterations As Integer = Integer.Parse(splittedHashString(0))
	        Dim base64Hash As String = splittedHashString(1)
	        Dim hashBytes As Byte() = Convert.FromBase64String(base64Hash)
	        Dim salt As Byte() = New Byte(SaltSize - 1) {}
	        ' The first SaltSize bytes are the salt, and the hash is compared against the bytes
	        ' that follow them.
	        Array.Copy(hashBytes, 0, salt, 0, SaltSize)
	        Using pbkdf2 As New Rfc2898DeriveBytes(password, salt, iterations)
	            Dim hash As Byte() = pbkdf2.GetBytes(HashSize)
	            For i As Integer = 0 To HashSize - 1
	                If hashBytes(i + SaltSize) <> hash(i) Then
	                    Return False
	                End If
	            Next
	        End Using
	        Return True
	    End Function
	
	    'Service
	    Public Shared Function IsHashSupported(ByVal hashwert As String) As Boolean
	        ' This only checks that Identifier occurs somewhere in the string.
	        Return hashwert.Contains(Identifier)
	    End Function
    End Class
End Namespace
