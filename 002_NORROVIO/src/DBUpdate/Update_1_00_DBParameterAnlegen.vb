' Sets up the DBParameter table that holds the database version, creating it with one row when it
' is missing, and drops the older DatabaseVersion table if it is there.
Imports NORROVIO.DBUpdate.Base

Namespace DBUpdate
    Public Class Update_1_00_DBParameterAnlegen
        Inherits NORROVIOCustomerDBUpdate

        Public Sub New(ByVal dataFactory As Nova.Utility.DataFactory)
            MyBase.New(1.0, dataFactory)
        End Sub

        Protected Overrides Sub Update()
            Dim parameterTableExists = DataFactory.TableExists(UpdateFramework.ParameterTableName)
            Dim sql As String
            If DataFactory.TableExists("DatabaseVersion") Then
                sql = "DROP TABLE DatabaseVersion"
                DataFactory.Executer(sql).NonQuery()
            End If

            If Not parameterTableExists Then
                sql = $"CREATE TABLE {UpdateFramework.ParameterTableName} (Version DOUBLE)"
                DataFactory.Executer(sql).NonQuery()

                ' Without this row, Run's later UPDATE would have no row to change, and the
                ' version would not be stored.
                sql = $"INSERT INTO {UpdateFramework.ParameterTableName} (Version)
                        VALUES (@Version)"
                DataFactory.Executer(sql, New With {Version}).NonQuery()
            End If

        End Sub
    End Class
End Namespace
