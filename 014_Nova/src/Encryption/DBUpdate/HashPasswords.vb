' Database update task that replaces stored passwords with hashes: it widens the password column
' to the hash length, loads every row of the user table, hashes each password value and writes the
' table back through the same SELECT. Widening must come first so the longer strings fit.
Imports Nova.DBUpdate

Namespace Encryption.DBUpdate
    Public Class HashPasswords
        Inherits BaseTask

        Private ReadOnly _userTable as String
        Private ReadOnly _passwordColumn As String

        Public Sub New(ByVal modulName As String, ByVal version As Double, ByVal userTable As String, ByVal passwordColumn As String)
            MyBase.New(modulName, version, """Hasht"" bestehende Passwörter")
            _userTable = userTable
            _passwordColumn = passwordColumn
        End Sub

        Public Overrides Sub Update()
            ' This iteration count must match the one passed to Hash below so the column length
            ' fits the strings produced.
            Dim hashLength As Integer = PELNOVAN.Tools.Encryption.PasswordHasher.GetHashLength(10000)

            Dim sSql As String = $"ALTER TABLE {_userTable}"
            sSql += $" ALTER COLUMN {_passwordColumn} nvarchar({hashLength}) NULL"
            DataFactory.Executer(sSql).NonQuery() ' Ändern der Spalte auf eine längere Zeichenkette

            sSql = $"SELECT * FROM {_userTable}"
            Dim data As DataTable = DataFactory.GetDataTable(sSql)

            For Each row As DataRow In data.Rows
                Dim oldPassword As String = row.Field(Of String)(_passwordColumn) ' klar notierte Version
                Dim newPassword As String = PELNOVAN.Tools.Encryption.PasswordHasher.Hash(oldPassword, 10000) ' Hashing

                row.SetField(Of String)(_passwordColumn, newPassword)
            Next

            DataFactory.Update(sSql, data)
        End Sub
    End Class

End Namespace
