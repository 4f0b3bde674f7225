' Renames Motorkonstante to Drehmomentkonstante in Motoren_Benutzer in three steps: it adds the
' new DOUBLE column, copies every row's value across, and only then drops the old column.
Imports NORROVIO.DBUpdate.Base
Imports Nova.Utility
Namespace DBUpdate
Public Class Update_1_04_MotorkonstanteInDrehmomentkonstanteUmbenennen
	Inherits NORROVIOCustomerDBUpdate

	Public Sub New(ByVal dataFactory As DataFactory)
		MyBase.New(1.04, dataFactory)
	End Sub

	Protected Overrides Sub Update()
		Dim sqlStatementAddNewColumn As String = "ALTER TABLE Motoren_Benutzer ADD COLUMN
	                           Drehmomentkonstante DOUBLE"
		DataFactory.Executer(sqlStatementAddNewColumn).NonQuery()

		' The copy must run before the old column is dropped below; in the reverse order the
		' stored values would be lost.
		Dim sqlStatementCopyDataToNewColumn As String = "UPDATE Motoren_Benutzer SET Drehmomentkonstante = Motorkonstante"
		DataFactory.Executer(sqlStatementCopyDataToNewColumn).NonQuery()

		Dim sqlStatementDeleteOldColumn As String = "ALTER TABLE Motoren_Benutzer DROP COLUMN Motorkonstante"
		DataFactory.Executer(sqlStatementDeleteOldColumn).NonQuery()
	End Sub

End Class
End Namespace
