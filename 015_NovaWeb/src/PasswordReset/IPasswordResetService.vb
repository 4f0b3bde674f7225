' Contract for token-based password reset: issue an expiring token for a username, check a token,
' then reset the password and report success with the username.
Namespace PasswordReset
    Public Interface IPasswordResetService
        Function CreateToken(username As String, expiryInMinutes As Integer) As String
        Function TokenIsValid(token As String) As Boolean
        Function ResetPassword(token As String, newPassword As String) As (success As Boolean, username As String)
    End Interface

End Namespace
