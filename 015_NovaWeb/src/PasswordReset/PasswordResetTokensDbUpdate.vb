' Update task registered under PASSWORDRESET at version 1.0 that creates the PasswordResetTokens
' table used by PasswordResetToken and PasswordResetService. Update sends the CREATE TABLE
' statement through DataFactory as a non-query.
Imports Nova.DBUpdate
Imports SqlKata

Namespace PasswordReset
    Public Class PasswordResetTokensDbUpdate
        Inherits BaseTask

        Public Sub New()
            MyBase.New("PASSWORDRESET", 1.0, "Standardtabelle für PasswortResetTokens anlegen")
        End Sub

        Public Overrides Sub Update()
            ' Column names and the identity key match the PasswordResetToken mapping. Token allows
            ' 64 characters, more than the 24 a generated token uses.
            DataFactory.Executer("CREATE TABLE [PasswordResetTokens](
	                    [PasswordResetTokenId] [int] IDENTITY(1,1) NOT NULL,
	                    [User] [nvarchar](100) NOT NULL,
	                    [Token] [nvarchar](64) NOT NULL,
	                    [Expiry] [datetime] NOT NULL,
                     CONSTRAINT [PK_PasswordResetTokenId] PRIMARY KEY CLUSTERED 
                    (
	                    [PasswordResetTokenId] ASC
                    )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]
                    ) ON [PRIMARY]").NonQuery()
        End Sub
    End Class
End Namespace
