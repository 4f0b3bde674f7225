' Decides which customer database updates still have to run, then runs them. GetUpdates lists
' every step in run order. GetUpdatesPending keeps the steps whose Version is above the stored
' one, or all steps when DBParameter does not exist yet. Update then runs the pending steps in
' list order. Each step stores its version as it finishes, so an exception stops the loop and the
' next call resumes after the last finished step.
Imports Nova.Utility

Namespace DBUpdate.Base
    Public Class UpdateFramework

        Public Const ParameterTableName As String = "DBParameter"

        ''' <summary>
        ''' This field is read once, when the class is first used, so the application's customer
        ''' DataFactory must be set before any member here is called.
        ''' </summary>
        Shared ReadOnly dataFactoryCustomer As DataFactory = Main.gApp.DataFactoryCustomer

        Public Shared Function GetUpdates() As List(Of NORROVIOCustomerDBUpdate)
            Dim list As New List(Of NORROVIOCustomerDBUpdate)

            ' List order is run order and nothing sorts it, so versions must rise along the list.
            list.Add(New Update_1_00_DBParameterAnlegen(dataFactoryCustomer))
            list.Add(New Update_1_01_GetriebeBenutzerAnlegen(dataFactoryCustomer))
            list.Add(New Update_1_02_Motoren_BenutzerErweitern(dataFactoryCustomer))
            list.Add(New Update_1_03_Motoren_BenutzerErgaenzen(dataFactoryCustomer))
            list.Add(New Update_1_04_MotorkonstanteInDrehmomentkonstanteUmbenennen(dataFactoryCustomer))
            list.Add(New Update_1_05_NetzwerkspannugstypHinzufuegen(dataFactoryCustomer))
            list.Add(New Update_1_06_Getriebe_Benutzer_Entfernen(dataFactoryCustomer))

            Return list
        End Function

        Public Shared Function GetUpdatesPending() As List(Of NORROVIOCustomerDBUpdate)
            Dim updates As List(Of NORROVIOCustomerDBUpdate) = GetUpdates()

            If Not ParameterTableExists() Then Return updates

            Dim dbVersion As Double = GetDBVersion()
            ' For a stored 1.02, the 1.0 and 1.02 steps are dropped and only steps with a higher
            ' Version remain.
            Return updates.Where(Function(u) u.Version > dbVersion).ToList()
        End Function

        Public Shared Function UpdatesAvailable() As Boolean
            Return GetUpdatesPending().Any()
        End Function

        Public Shared Sub Update()
            For Each db In GetUpdatesPending()
                db.Run()
            Next
        End Sub

        Private Shared Function ParameterTableExists() As Boolean
            Using schema = CType(dataFactoryCustomer.Connection, System.Data.Common.DbConnection).GetSchema("TABLES")
                ' Table names from the connection schema are compared without regard to case.
                Return schema.AsEnumerable().Select(Function(r) r.Field(Of String)("TABLE_NAME")).Any(Function(t) String.Equals(t, ParameterTableName, StringComparison.OrdinalIgnoreCase))
            End Using
        End Function

        Public Shared Function GetDBVersion() As Double
            Return dataFactoryCustomer.Executer($"SELECT Version FROM [{ParameterTableName}]").ToDouble()
        End Function

    End Class
End Namespace
