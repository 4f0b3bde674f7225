' Issues password reset tokens and redeems them against an ASP.NET MembershipProvider. CreateToken
' stores a random token with the user name and an expiry. TokenIsValid accepts only a stored,
' unexpired token, and ResetPassword then replaces the user's password and removes the token on
' success. Expiry is both written and checked with local DateTime.Now, so both sides use the same
' clock.
Imports System.Security.Cryptography
Imports System.Web.Security
Imports Nova.Utility
Imports PELNOVAN.Tools.Extensions

Namespace PasswordReset
    Public Class PasswordResetService
        Implements IPasswordResetService

        Private ReadOnly _dataFactory As DataFactory
        Private ReadOnly _membershipProvider As MembershipProvider

        Public Sub New(dataFactory As DataFactory, membershipProvider As MembershipProvider)
            _dataFactory = dataFactory
            _membershipProvider = membershipProvider
        End Sub

        Public Function CreateToken(username As String, expiryInMinutes As Integer) As String Implements IPasswordResetService.CreateToken
            username.Check4ArgumentNull("username")

            Dim entry = New Dbo.PasswordResetToken(_dataFactory)
            entry.NewRow()
            entry.Expiry = DateTime.Now.AddMinutes(expiryInMinutes)
            entry.User = username
            entry.Token = GenerateToken()
            entry.Update()
            Return entry.Token
        End Function

        Public Function TokenIsValid(token As String) As Boolean Implements IPasswordResetService.TokenIsValid
            If String.IsNullOrEmpty(token) Then Return False
            Dim entry = Dbo.PasswordResetToken.GetByToken(token, _dataFactory)
            ' Exists is False when no row matched, as for an unknown or mistyped token.
            Return entry.Exists AndAlso entry.Expiry > DateTime.Now
        End Function

        Public Function ResetPassword(token As String, newPassword As String) As (Boolean, String) Implements IPasswordResetService.ResetPassword
            token.Check4ArgumentNull("token")
            newPassword.Check4ArgumentNull("newPassword")
            If Not TokenIsValid(token) Then Throw New InvalidOperationException("Token ist ungültig")

            Dim tokenEntry = Dbo.PasswordResetToken.GetByToken(token, _dataFactory)
            ' MembershipProvider changes a password only when given the current one. So the
            ' password is first reset to a generated value, which then serves as the old password
            ' in ChangePassword.
            Dim generatedPassword = _membershipProvider.ResetPassword(tokenEntry.User, Nothing)
            Dim success = _membershipProvider.ChangePassword(tokenEntry.User, generatedPassword, newPassword)

            ' The user name is read before Delete so it can be returned with the result.
            Dim user = tokenEntry.User

            If success Then tokenEntry.Delete()
            Return (success, user)
        End Function

        ''' <summary>
        ''' Sixteen random bytes (array upper bound 15) from a cryptographic generator encode to 24
        ''' Base64 characters ending in "==", well within the 64-character Token column.
        ''' </summary>
        Protected Overridable Function GenerateToken() As String
            Dim tokenBytes(15) As Byte
            Using rng = RandomNumberGenerator.Create()
                rng.GetBytes(tokenBytes)
            End Using
            Return Convert.ToBase64String(tokenBytes)
        End Function
    End Class
End Namespace
