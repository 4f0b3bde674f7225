' Replaces the Netzspannung column of Motoren_Benutzer with Spannung, using the same add, copy,
' drop order. It then adds a three-character Spannungstyp text column, for which no values are set
' here.
Imports NORROVIO.DBUpdate.Base
Imports Nova.Utility
Namespace DBUpdate
Public Class Update_1_05_NetzwerkspannugstypHinzufuegen
	Inherits NORROVIOCustomerDBUpdate

	Public Sub New(ByVal dataFactory As DataFactory)
		MyBase.New(1.05, dataFactory)
	End Sub

	Protected Overrides Sub Update()
		Dim sqlStatementAddNewColumn As String = "ALTER TABLE Motoren_Benutzer ADD COLUMN Spannung Double"
		DataFactory.Executer(sqlStatementAddNewColumn).NonQuery()

		' Copies every row, so Spannung holds the old voltage before Netzspannung is removed.
		Dim sqlStatementCopyDataToNewColumn As String = "UPDATE  Motoren_Benutzer SET Spannung = Netzspannung"
		DataFactory.Executer(sqlStatementCopyDataToNewColumn).NonQuery()

		Dim sqlStatementDeleteOldColumn As String = "ALTER TABLE Motoren_Benutzer DROP COLUMN Netzspannung"
		DataFactory.Executer(sqlStatementDeleteOldColumn).NonQuery()

		' The variable is reused, and this statement runs on its own after the drop.
		sqlStatementAddNewColumn = "ALTER TABLE Motoren_Benutzer ADD COLUMN
				Spannungstyp Text(3)"
		DataFactory.Executer(sqlStatementAddNewColumn).NonQuery()
	End Sub
End Class
End Namespace
