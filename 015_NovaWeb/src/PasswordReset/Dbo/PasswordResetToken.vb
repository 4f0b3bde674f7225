' Maps one row of the PasswordResetTokens table, keyed by PasswordResetTokenId, through the
' DBObject base class; each property reads and writes the column of the same name. GetByToken
' builds a SqlKata query for one token and loads the row through the given DataFactory.
Imports Nova.DBObject
Imports Nova.Utility
Imports SqlKata

Namespace PasswordReset.Dbo
    <DBObject.DBMapping("PasswordResetTokens", "PasswordResetTokenId")>
    Public Class PasswordResetToken
        Inherits DBObject.DBObject

        Public Property User As String
            Get
                Return GetStringValue("User")
            End Get
            Set(value As String)
                SetStringValue("User", value)
            End Set
        End Property

        Public Property Token As String
            Get
                Return GetStringValue("Token")
            End Get
            Set(value As String)
                SetStringValue("Token", value)
            End Set
        End Property

        Public Property Expiry As DateTime
            Get
                ' A missing or NULL Expiry reads as DateTime.MinValue, which any later-than-now
                ' check treats as already past.
                Return GetNullableValue(Of DateTime)("Expiry").GetValueOrDefault()
            End Get
            Set(value As DateTime)
                SetNullableValue(Of DateTime)("Expiry", value)
            End Set
        End Property

        Public Shared Function GetByToken(token As String, dataFactory As DataFactory) As PasswordResetToken
            ' The case-sensitive collation matters because Base64 tokens differ by letter case.
            ' The token is passed as a binding for the ? placeholder rather than spliced into the
            ' SQL text.
            Dim query = New Query("PasswordResetTokens").WhereRaw("Token=? COLLATE SQL_Latin1_General_CP1_CS_AS", token)
            Return dataFactory.GetDBObject(Of PasswordResetToken)(query)
        End Function

        Public Sub New()
        End Sub

        Public Sub New(dBObjectArgs As DBObjectArgs)
            MyBase.New(dBObjectArgs)
        End Sub
    End Class
End Namespace
