Imports NORROVIO.DBUpdate.Base
Imports Nova.Utility
Namespace DBUpdate
''' <summary>
''' Entfern die Tabelle "Getriebe_Benutzer". Die Einträge sind mit dem Auto-Update des Getriebemanagers 
''' in die "Getriebe"-Tabelle übertragen worden, da die Datenstruktur identisch ist
''' </summary>
Public Class Update_1_06_Getriebe_Benutzer_Entfernen
	Inherits NORROVIOCustomerDBUpdate
	
	Public Sub New(ByVal dataFactory As DataFactory)
		MyBase.New(1.06, dataFactory)
	End Sub

	Protected Overrides Sub Update()
		' Drops the table with all its rows. Nothing here copies them, so entries not already in
		' "Getriebe" are lost.
		Dim sqlStatementDeleteGetriebeBenutzer As String = "DROP Table Getriebe_Benutzer"
		DataFactory.Executer(sqlStatementDeleteGetriebeBenutzer).NonQuery()
	End Sub
End Class
End Namespace
