' Moves the user motor table Motoren_Benutzer onto a new, wider column layout. Update first
' creates Motoren_Benutzer2 with the full layout. UebernehmeDaten then copies each old row into
' it, using a column map read from an embedded CSV, inverting one flag and setting MotorenId from
' MotorenNr. Only after that copy is the old table dropped. RenameNewTable then rebuilds
' Motoren_Benutzer from the new table and restores its primary key before dropping
' Motoren_Benutzer2. Each step needs the table state the previous one leaves, so their order
' cannot change.
Imports NORROVIO.DBUpdate.Base
Imports NORROVIO.DBUpdate.Helper

Namespace DBUpdate
    Public Class Update_1_02_Motoren_BenutzerErweitern
        Inherits NORROVIOCustomerDBUpdate

        Public Sub New(ByVal dataFactory As Nova.Utility.DataFactory)
            ' 1.02 is the Version that Run stores when this step finishes and that
            ' GetUpdatesPending compares against.
            MyBase.New(1.02, dataFactory)
        End Sub

        Protected Overrides Sub Update()
            Dim sqlBenutzer As String
            ' MotorenNr is the primary key, while MotorenId is an ordinary column that the copy
            ' later fills from MotorenNr. Column names here must match the keys of the CSV map,
            ' because the copy writes each mapped value by name.
            sqlBenutzer = "CREATE TABLE Motoren_Benutzer2(
                                MotorenId LONG,
                                MotorenNr LONG PRIMARY KEY,
                                Motortyp SHORT,
                                Erfassungsdatum datetime,
                                Änderungsdatum datetime,
                                Bearbeiter VARCHAR(100),
                                Hersteller VARCHAR(100),
                                Baureihe VARCHAR(100),
                                Grundtyp VARCHAR(100),
                                Spezialtyp VARCHAR(100),
                                Bezeichnung VARCHAR(100),
                                Motorvariante VARCHAR(50),
                                Servoreglerkombination bit,
                                Bremse bit,
                                Kühlung bit,
                                Feedback VARCHAR(50),
                                Max_Drehmoment DOUBLE,
                                Stillstandsdrehmoment DOUBLE,
                                Nenndrehmoment DOUBLE,
                                Max_Drehzahl DOUBLE,
                                Nenndrehzahl DOUBLE,
                                Massenträgheitsmoment DOUBLE,
                                Haltemoment DOUBLE,
                                Leistung DOUBLE,
                                Netzspannung DOUBLE,
                                Motorkonstante DOUBLE,
                                Zeitkonstante DOUBLE,
                                Wicklungstyp VARCHAR(50),
                                Polpaarzahl DOUBLE,
                                Statorwiderstand DOUBLE,
                                Rotorwiderstand DOUBLE,
                                Max_Strom DOUBLE,
                                Stillstandsstrom DOUBLE,
                                Nennstrom DOUBLE,
                                Nennspannung DOUBLE,
                                Leistungsfaktor DOUBLE,
                                Wirkungsgrad DOUBLE,
                                Wirkungsgrad_100 DOUBLE,
                                Wirkungsgrad_75 DOUBLE,
                                Max_Wicklungstemperaturdifferenz DOUBLE,
                                Netzfrequenz DOUBLE,
                                Masse DOUBLE,
                                Max_0n DOUBLE,
                                Max_0T DOUBLE,
                                Max_1n DOUBLE,
                                Max_1T DOUBLE,
                                Max_2n DOUBLE,
                                Max_2T DOUBLE,
                                Max_3n DOUBLE,
                                Max_3T DOUBLE,
                                Max_4n DOUBLE,
                                Max_4T DOUBLE,
                                Max_5n DOUBLE,
                                Max_5T DOUBLE,
                                Max_6n DOUBLE,
                                Max_6T DOUBLE,
                                Max_7n DOUBLE,
                                Max_7T DOUBLE,
                                Max_8n DOUBLE,
                                Max_8T DOUBLE,
                                Max_9n DOUBLE,
                                Max_9T DOUBLE,
                                Cont_0n DOUBLE,
                                Cont_0f DOUBLE,
                                Cont_0T DOUBLE,
                                Cont_1n DOUBLE,
                                Cont_1f DOUBLE,
                                Cont_1T DOUBLE,
                                Cont_2n DOUBLE,
                                Cont_2f DOUBLE,
                                Cont_2T DOUBLE,
                                Cont_3n DOUBLE,
                                Cont_3f DOUBLE,
                                Cont_3T DOUBLE,
                                Cont_4n DOUBLE,
                                Cont_4f DOUBLE,
                                Cont_4T DOUBLE,
                                Cont_5n DOUBLE,
                                Cont_5f DOUBLE,
                                Cont_5T DOUBLE,
                                Cont_6n DOUBLE,
                                Cont_6f DOUBLE,
                                Cont_6T DOUBLE,
                                Cont_7n DOUBLE,
                                Cont_7f DOUBLE,
                                Cont_7T DOUBLE,
                                Cont_8n DOUBLE,
                                Cont_8f DOUBLE,
                                Cont_8T DOUBLE,
                                Cont_9n DOUBLE,
                                Cont_9f DOUBLE,
                                Cont_9T DOUBLE,
                                Umgebungstemperatur_0 DOUBLE,
                                TemperaturLastfaktor_0 DOUBLE,
                                Umgebungstemperatur_1 DOUBLE,
                                TemperaturLastfaktor_1 DOUBLE,
                                Umgebungstemperatur_2 DOUBLE,
                                TemperaturLastfaktor_2 DOUBLE,
                                Umgebungstemperatur_3 DOUBLE,
                                TemperaturLastfaktor_3 DOUBLE,
                                Umgebungstemperatur_4 DOUBLE,
                                TemperaturLastfaktor_4 DOUBLE,
                                Aufstellhöhe_0 DOUBLE,
                                AufstellhöheLastfaktor_0 DOUBLE,
                                Aufstellhöhe_1 DOUBLE,
                                AufstellhöheLastfaktor_1 DOUBLE,
                                Aufstellhöhe_2 DOUBLE,
                                AufstellhöheLastfaktor_2 DOUBLE,
                                As_1 DOUBLE,
                                As_2 DOUBLE,
                                As_3 DOUBLE,
                                As_4 DOUBLE,
                                As_5 DOUBLE,
                                As_6 DOUBLE,
                                As_7 DOUBLE,
                                As_8 DOUBLE,
                                As_9 DOUBLE,
                                As_10 DOUBLE,
                                Max_Startfrequenz DOUBLE,
                                Max_Startmoment DOUBLE,
                                Frequenz_Ms DOUBLE,
                                DMotorwelle DOUBLE,
                                Toleranzeingabe_Motorwelle VARCHAR(50),
                                MaxToleranzDMotorwelle DOUBLE,
                                MinToleranzDMotorwelle DOUBLE,
                                MaxDMotorwelle DOUBLE,
                                MinDMotorwelle DOUBLE,
                                Motorwellenlänge DOUBLE,
                                NutzbareMotorwellenlänge DOUBLE,
                                DZentrierbund DOUBLE,
                                Toleranzeingabe_Zentrierbund VARCHAR(50),
                                MaxToleranzDZentrierbund DOUBLE,
                                MinToleranzDZentrierbund DOUBLE,
                                MaxDZentrierbund DOUBLE,
                                MinDZentrierbund DOUBLE,
                                Zentrierbundlänge DOUBLE,
                                Zentrierbundansatz DOUBLE,
                                DLochkreis DOUBLE,
                                MaxDLochkreis DOUBLE,
                                MinDLochkreis DOUBLE,
                                Flanschtyp VARCHAR(50),
                                DurchgangsbohrungB5 DOUBLE,
                                GewindeMotormontageB5 VARCHAR(50),
                                GewindeMotormontageB14 VARCHAR(50),
                                Motorgehäuselänge DOUBLE,
                                DurchmesserVierkantmaß DOUBLE,
                                Motorform VARCHAR(50),
                                MotorFlanschdicke DOUBLE,
                                Einsatzgebiet VARCHAR(100),
                                Abgekündigt bit,
                                Datum_Nicht_Verfügbar date,
                                Verfügbar bit,
                                Datenqualität_PDM bit,
                                Datenqualität_NORROVIO bit,
                                Kommentar VARCHAR(100))"
            ' Creating the table fails when Motoren_Benutzer2 already exists, which is why the
            ' copy's error path drops it again.
            DataFactory.Executer(sqlBenutzer).NonQuery()

            ' Motoren_Benutzer is dropped only after the copy succeeded. If the copy failed, only
            ' the new table is dropped and the old data stays as it was. The copy error is then
            ' rethrown, so Run does not record 1.02 and the update is tried again.
            If UebernehmeDaten() Then
                ' The old table must be gone before RenameNewTable runs, because its SELECT INTO
                ' creates a table under the same name and fails if one already exists.
                LoescheAlteTabelle()
                RenameNewTable()
            Else
                LoescheNeueTabelle()
            End If
        End Sub

        ''' <summary>
        ''' Returns True at once for an empty old table, and the new table stays empty. Any
        ''' exception during the copy drops the new table and is rethrown.
        ''' </summary>
        Private Function UebernehmeDaten() As Boolean
            ' The Try covers reading, mapping and writing, so a failure in any of those steps
            ' reaches the Catch.
            Try
                Dim sqlOldTable As String
                sqlOldTable = "SELECT * FROM Motoren_Benutzer"
                ' The whole old table is read into memory before anything is written.
                Dim oldTable = DataFactory.GetDataTable(sqlOldTable)

                If oldTable.Rows.Count = 0 Then Return True

                Dim sqlNewTable As String
                sqlNewTable = "SELECT * FROM Motoren_Benutzer2"
                ' The new table is still empty here; it is read only to get a DataTable with its
                ' columns, so that NewRow yields rows of the new layout.
                Dim newTable = DataFactory.GetDataTable(sqlNewTable)

                For Each oldRow As DataRow In oldTable.Rows
                    Dim newRow As DataRow = newTable.NewRow
                    ' Keys are columns of Motoren_Benutzer2 and values are columns of
                    ' Motoren_Benutzer. For an entry with key K and value V, newRow(K) receives
                    ' oldRow(V). A name that matches no column makes the DataRow indexer throw,
                    ' which ends the copy.
                    Dim importData As Dictionary(Of String, String) = MotorenBenutzer2ImportHelper.GetDataFromCsv()
                    For Each kvp In importData
                        ' This flag is stored inverted: an old value of True becomes False.
                        ' Field(Of Boolean) throws on DBNull, and that exception ends the copy
                        ' and is rethrown.
                        If kvp.Key = "Abgekündigt" Then
                            newRow.SetField(kvp.Key, Not oldRow.Field(Of Boolean)(kvp.Value))
                        Else
                            ' The raw value is copied, DBNull included, so empty old fields stay
                            ' empty, and new columns the map does not name stay DBNull.
                            newRow(kvp.Key) = oldRow(kvp.Value)
                        End If
                    Next
                    ' This runs after the map loop because only the map sets MotorenNr; if the map
                    ' leaves MotorenNr unset, both columns stay DBNull.
                    newRow("MotorenId") = newRow("MotorenNr")
                    ' Rows are only collected here, and nothing reaches the database until the
                    ' single Update call after the loop.
                    newTable.Rows.Add(newRow)
                Next
                ' Writes the collected rows to Motoren_Benutzer2 through its SELECT statement,
                ' once every old row has been mapped.
                DataFactory.Update(sqlNewTable, newTable)

                Return True
            Catch ex As Exception
                ' Dropping the half-filled table lets the next attempt run its CREATE TABLE again.
                LoescheNeueTabelle()
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Rebuilds Motoren_Benutzer from the new table instead of renaming it. SELECT INTO copies
        ''' columns and data but not the primary key, so the key on MotorenNr is added afterwards.
        ''' The temporary table is dropped last, so the copied rows always exist in at least one of
        ''' the two tables.
        ''' </summary>
        Private Sub RenameNewTable()
            Dim sqlNewTable As String
            sqlNewTable = "SELECT * INTO Motoren_Benutzer FROM Motoren_Benutzer2"
            DataFactory.Executer(sqlNewTable).NonQuery()
            sqlNewTable = "ALTER TABLE Motoren_Benutzer
                    ADD PRIMARY KEY (MotorenNr)"
            ' The MotorenNr values already passed the primary key of Motoren_Benutzer2, so adding
            ' the same key here restores it on the rebuilt table.
            DataFactory.Executer(sqlNewTable).NonQuery()


            sqlNewTable = "DROP TABLE Motoren_Benutzer2"
            DataFactory.Executer(sqlNewTable).NonQuery()
        End Sub
        ''' <summary>
        ''' Called only after UebernehmeDaten has returned True, so the data already sits in
        ''' Motoren_Benutzer2.
        ''' </summary>
        Private Sub LoescheAlteTabelle()
            Dim sql As String
            sql = "DROP TABLE Motoren_Benutzer"
            DataFactory.Executer(sql).NonQuery()
        End Sub

        ''' <summary>
        ''' Used both by the copy's error path and by the Else branch of Update.
        ''' </summary>
        Private Sub LoescheNeueTabelle()
            Dim sql As String
            sql = "DROP TABLE Motoren_Benutzer2"
            DataFactory.Executer(sql).NonQuery()
        End Sub

    End Class
End Namespace
