' Migrates the Motoren_Benutzer table to version 1.03 by running four SQL statements in a fixed
' order through DataFactory.Executer(...).NonQuery(). First it drops ten Cont_ columns. Next it
' adds installation height and load factor columns, a Motorauslegung field and ten Max_ columns.
' Then it sets Motortyp to 1 on every existing row, and last it adds two bit columns for
' characteristic-curve data quality.
Imports NORROVIO.DBUpdate.Base
Imports Nova.Utility
Namespace DBUpdate
Public Class Update_1_03_Motoren_BenutzerErgaenzen
	Inherits NORROVIOCustomerDBUpdate

	Public Sub New(ByVal dataFactory As DataFactory)
		' The version number 1.03 is handed to NORROVIOCustomerDBUpdate together with the data
		' factory.
		MyBase.New(1.03, dataFactory)
	End Sub

	Protected Overrides Sub Update()
		' The drop runs before the adds, so the table never holds the Cont_ and Max_ columns at
		' the same time. No values are carried over from the dropped columns.
		Dim sqlStatement As String = "ALTER TABLE Motoren_Benutzer DROP COLUMN 
                                Cont_0f,
                                Cont_1f,
                                Cont_2f,
                                Cont_3f,
                                Cont_4f,
                                Cont_5f,
                                Cont_6f,
                                Cont_7f,
                                Cont_8f,
                                Cont_9f"
		DataFactory.Executer(sqlStatement).NonQuery()

		sqlStatement = "ALTER TABLE Motoren_Benutzer ADD COLUMN
	                           Aufstellhöhe_3 DOUBLE,
                               Aufstellhöhe_4 DOUBLE,
                               AufstellhöheLastfaktor_3 DOUBLE,
                               AufstellhöheLastfaktor_4 DOUBLE,
                               Motorauslegung SHORT,
                               Max_0f DOUBLE,
                               Max_1f DOUBLE,
                               Max_2f DOUBLE,
                               Max_3f DOUBLE,
                               Max_4f DOUBLE,
                               Max_5f DOUBLE,
                               Max_6f DOUBLE,
                               Max_7f DOUBLE,
                               Max_8f DOUBLE,
                               Max_9f DOUBLE"
		DataFactory.Executer(sqlStatement).NonQuery()

		' There is no WHERE clause, so every existing row gets Motortyp 1 whatever it held before.
		sqlStatement = "UPDATE Motoren_Benutzer SET Motortyp = 1"
		DataFactory.Executer(sqlStatement).NonQuery()

		' These bit columns are added after the UPDATE, so that statement does not touch them.
		sqlStatement = "ALTER TABLE Motoren_Benutzer ADD COLUMN
	                           Datenqualität_Kennlinie_NORROVIO bit,
                               Datenqualität_Kennlinie_PDM bit"
		DataFactory.Executer(sqlStatement).NonQuery()
	End Sub

End Class
End Namespace
