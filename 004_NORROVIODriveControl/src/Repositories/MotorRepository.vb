' Reads motors and motor-adaptation tables from a catalogue data factory that this class only
' reads, and writes user-defined motors back to the customer table Motoren_Benutzer. Each read
' getter loads its source on the first call and keeps the result in a private field for the life
' of the instance. GetMotoren joins the catalogue list and the customer list. InsertMotor,
' UpdateMotor and DeleteMotor change the database first, then patch the customer cache if it is
' already loaded, then raise the shared MotorGeändert event. UpdateMotor writes one row in two
' passes, and each pass copies matching properties through ToCustomerMotorDataRow.
Imports System.Collections.ObjectModel
Imports System.Data.OleDb
Imports NORROVIO.DriveControl.Entities
Imports Dapper
Imports Nova.Utility
Imports NORROVIO.DriveControl.Repositories.EntityMapping
Imports PELNOVAN.Tools.Extensions
Imports NORROVIO.DriveControl.Regelstrecke

Namespace Repositories

    ''' <summary>
    ''' All caches belong to one instance, so a second repository over the same databases keeps its
    ''' own copies and does not see this instance's inserts, updates or deletes in its caches.
    ''' </summary>
    Public Class MotorRepository
        ''' <summary>
        ''' Source for the catalogue motors and all Motoranpassung tables; no method here writes
        ''' through it.
        ''' </summary>
        Private ReadOnly _dataFactoryNorrovio As DataFactory
        ''' <summary>
        ''' Source and write target for the user motors in Motoren_Benutzer, and the owner of the
        ''' transaction that UpdateMotor may open.
        ''' </summary>
        Private ReadOnly _dataFactoryCustomer As DataFactory

        ''' <summary>
        ''' Lazy cache of catalogue motors; Nothing until GetNORROVIOMotoren first runs, and never
        ''' reloaded afterwards.
        ''' </summary>
        Private _norrovioMotoren As ReadOnlyCollection(Of Motor)
        ''' <summary>
        ''' Lazy cache of customer motors. The write methods change it only when it is already
        ''' loaded, so a Nothing value stays Nothing until the next read loads fresh rows.
        ''' </summary>
        Private _eigeneMotoren As List(Of Motor)

        Private _motoranpassungSpannsysteme As List(Of Motoranpassung_Spannsystem)

        ''' <summary>
        ''' Cached as raw DataTables, so every caller gets the same table instance, and changes a
        ''' caller makes to it are seen by later callers.
        ''' </summary>
        Private _motoranpassungFlanschreihen As DataTable
        Private _motoranpassungFlansche As DataTable

        Private _motoranpassungQuadratmaßgrenzen As List(Of MotoranpassungQuadratmaßgrenze)

        ''' <summary>
        ''' Built from the cached flange DataTable, so both views come from one database read.
        ''' </summary>
        Private _motoranpassungFlanschListe As List(Of MotoranpassungFlansch)

        ''' <summary>
        ''' The factories are stored as given and are not used until the first getter or write call.
        ''' </summary>
        Public Sub New(dataFactoryNorrovio As DataFactory, dataFactoryCustomer As DataFactory)
            _dataFactoryNorrovio = dataFactoryNorrovio
            _dataFactoryCustomer = dataFactoryCustomer
        End Sub

        ''' <summary>
        ''' Shared, so handlers subscribe once for all instances; sender is the repository instance
        ''' that made the change, and the token tells whether a motor was added, edited or deleted.
        ''' </summary>
        Public Shared Event MotorGeändert As EventHandler(Of MotorGetriebe.MotorGetriebeChangedEventArgs)

        ''' <summary>
        ''' Builds a new list on each call: catalogue motors first, then customer motors. The first
        ''' call loads both caches. The order matters to the lookups below, which return the first
        ''' or the only match.
        ''' </summary>
        Public Function GetMotoren() As ReadOnlyCollection(Of Motor)
            Dim result As New List(Of Motor)

            result.AddRange(GetNORROVIOMotoren)
            result.AddRange(GetEigeneMotoren)

            Return result.AsReadOnly
        End Function

        ''' <summary>
        ''' The query adds a constant Benutzer column of 0, so every catalogue motor is mapped with
        ''' Benutzer False and can be told apart from customer motors.
        ''' </summary>
        Public Function GetNORROVIOMotoren() As ReadOnlyCollection(Of Motor)
            If _norrovioMotoren Is Nothing Then
                _norrovioMotoren = _dataFactoryNorrovio.Connection.Query(Of Motor)(
                    "SELECT Motoren.*,
                                0 AS Benutzer
                             FROM Motoren").ToList.AsReadOnly
            End If

            Return _norrovioMotoren
        End Function

        ''' <summary>
        ''' FirstOrDefault walks the catalogue before the customer motors, so if both sources hold
        ''' the same MotorenNr the catalogue motor is returned. Returns Nothing when neither source
        ''' has the number.
        ''' </summary>
        Public Function GetMotor(motorenNr As Integer) As Motor
            Return GetMotoren.FirstOrDefault(Function(m) m.MotorenNr = motorenNr)
        End Function

        ''' <summary>
        ''' SingleOrDefault returns Nothing when no key matches, and throws
        ''' InvalidOperationException when two motors across both sources have equal keys.
        ''' </summary>
        Public Function GetMotor(motorKey As MotorKey) As Motor
            motorKey.Check4ArgumentNull(NameOf(motorKey))

            Return GetMotoren.SingleOrDefault(Function(m) motorKey.Equals(m.GetKey))
        End Function

        ''' <summary>
        ''' Searches only the customer motors. UpdateMotor uses it to check that the motor exists
        ''' before writing.
        ''' </summary>
        Public Function GetBenutzerMotor(motorKey As MotorKey) As Motor
            motorKey.Check4ArgumentNull(NameOf(motorKey))

            Return GetEigeneMotoren.SingleOrDefault(Function(m) motorKey.Equals(m.GetKey))
        End Function

        ''' <summary>
        ''' A SqlKata query built from a table name only selects every column of
        ''' Motoranpassung_Spannsystem; the factory runs it and maps the rows.
        ''' </summary>
        Public Function GetMotorenanpassungSpannsysteme() As List(Of Motoranpassung_Spannsystem)
            If _motoranpassungSpannsysteme Is Nothing Then
                Dim query As New SqlKata.Query("Motoranpassung_Spannsystem")
                _motoranpassungSpannsysteme = _dataFactoryNorrovio.Query(Of Motoranpassung_Spannsystem)(query).ToList
            End If

            Return _motoranpassungSpannsysteme
        End Function

        Public Function GetMotoranpassungFlanschreihen() As DataTable
            If _motoranpassungFlanschreihen Is Nothing Then
                _motoranpassungFlanschreihen = _dataFactoryNorrovio.GetDataTable("SELECT * FROM Motoranpassung_Flanschreihen")
            End If

            Return _motoranpassungFlanschreihen
        End Function

        Public Function GetMotoranpassungFlansche() As DataTable
            If _motoranpassungFlansche Is Nothing Then
                _motoranpassungFlansche = _dataFactoryNorrovio.GetDataTable("SELECT * FROM Motoranpassung_Flansche")
            End If

            Return _motoranpassungFlansche
        End Function

        Public Function GetMotoranpassungQuadratmaßgrenzen() As List(Of MotoranpassungQuadratmaßgrenze)
            If _motoranpassungQuadratmaßgrenzen Is Nothing Then
                _motoranpassungQuadratmaßgrenzen = _dataFactoryNorrovio.Connection.Query(Of MotoranpassungQuadratmaßgrenze)(
                    "SELECT * FROM Motoranpassung_Quadratmaßgrenzen").ToList
            End If

            Return _motoranpassungQuadratmaßgrenzen
        End Function

        ''' <summary>
        ''' Converts each row of the flange DataTable through
        ''' MotoranpassungFlansch.GetMotoranpassungFlansch, in table order. The first call also
        ''' loads the DataTable cache if it is still empty.
        ''' </summary>
        Public Function GetMotoranpassungFlanschListe() As List(Of MotoranpassungFlansch)
            If _motoranpassungFlanschListe Is Nothing Then
                _motoranpassungFlanschListe = GetMotoranpassungFlansche().AsEnumerable.Select(
                    Function(r) MotoranpassungFlansch.GetMotoranpassungFlansch(r)).ToList
            End If

            Return _motoranpassungFlanschListe
        End Function

        ''' <summary>
        ''' Distinct flange types over all motors, in order of first occurrence, compared
        ''' case-sensitively by the default string comparer. A motor with no Flanschtyp adds Nothing
        ''' to the list.
        ''' </summary>
        Public Function GetMontagearten() As List(Of String)
            Dim motoren = GetMotoren()

            Return motoren.Select(Function(m) m.Flanschtyp).Distinct.ToList
        End Function

        ''' <summary>
        ''' The query forces Abgekündigt to 0 and Benutzer to 1, so every customer motor is mapped
        ''' as not discontinued and user-owned, whatever else the table stores.
        ''' </summary>
        Public Function GetEigeneMotoren() As List(Of Motor)
            If _eigeneMotoren Is Nothing Then
                _eigeneMotoren = _dataFactoryCustomer.Connection.Query(Of Motor)(
                    "SELECT
                                Motoren_Benutzer.*,
                                0 AS Abgekündigt,
                                1 AS Benutzer
                             FROM Motoren_Benutzer;").ToList
            End If

            Return _eigeneMotoren
        End Function

        ''' <summary>
        ''' Copies motor properties into row, using each property name as the column name, so
        ''' renaming a property without renaming its column breaks writing. split1 writes the basic
        ''' data columns, split2 the group from Haltemoment to Datenqualität_Kennlinie_NORROVIO. The
        ''' row must contain every column of each enabled group, otherwise SetField throws. The same
        ''' row instance is returned.
        ''' </summary>
        Private Function ToCustomerMotorDataRow(row As DataRow, motor As Motor, Optional split1 As Boolean = True, Optional split2 As Boolean = True) As DataRow
            ' These columns match the first column group that WriteDataFelderTeil1 selects.
            ' MotorenId and MotorenNr are written here, so a row loaded by MotorenNr gets its key
            ' value set back to the same number.
            If split1 Then
                row.SetField(NameOf(motor.MotorenId), motor.MotorenId)
                row.SetField(NameOf(motor.MotorenNr), motor.MotorenNr)
                row.SetField(NameOf(motor.Hersteller), motor.Hersteller)
                row.SetField(NameOf(motor.Baureihe), motor.Baureihe)
                row.SetField(NameOf(motor.GrundTyp), motor.GrundTyp)
                row.SetField(NameOf(motor.SpezialTyp), motor.SpezialTyp)
                row.SetField(NameOf(motor.Max_Drehmoment), motor.Max_Drehmoment)
                row.SetField(NameOf(motor.Stillstandsdrehmoment), motor.Stillstandsdrehmoment)
                row.SetField(NameOf(motor.Max_Drehzahl), motor.Max_Drehzahl)
                row.SetField(NameOf(motor.Nenndrehmoment), motor.Nenndrehmoment)
                row.SetField(NameOf(motor.Nenndrehzahl), motor.Nenndrehzahl)
                row.SetField(NameOf(motor.Spannung), motor.Spannung)
                row.SetField(NameOf(motor.Spannungstyp), motor.Spannungstyp)
                row.SetField(NameOf(motor.Leistung), motor.Leistung)
                row.SetField(NameOf(motor.Massenträgheitsmoment), motor.Massenträgheitsmoment)
                row.SetField(NameOf(motor.Masse), motor.Masse)
                row.SetField(NameOf(motor.Motorwellenlänge), motor.Motorwellenlänge)
                row.SetField(NameOf(motor.NutzbareMotorwellenlänge), motor.NutzbareMotorwellenlänge)
                row.SetField(NameOf(motor.Zentrierbundlänge), motor.Zentrierbundlänge)
                row.SetField(NameOf(motor.Zentrierbundansatz), motor.Zentrierbundansatz)
                row.SetField(NameOf(motor.Flanschtyp), motor.Flanschtyp)
                row.SetField(NameOf(motor.Motorgehäuselänge), motor.Motorgehäuselänge)
                row.SetField(NameOf(motor.DurchmesserVierkantmaß), motor.DurchmesserVierkantmaß)
                row.SetField(NameOf(motor.DMotorwelle), motor.DMotorwelle)
                row.SetField(NameOf(motor.DZentrierbund), motor.DZentrierbund)
                row.SetField(NameOf(motor.Abgekündigt), motor.Abgekündigt)
                row.SetField(NameOf(motor.Verfügbar), motor.Verfügbar)
                row.SetField(NameOf(motor.Motorauslegung), motor.Motorauslegung)
                row.SetField(NameOf(motor.DLochkreis), motor.DLochkreis)
                row.SetField(NameOf(motor.Nennstrom), motor.Nennstrom)
                row.SetField(NameOf(motor.Drehmomentkonstante), motor.Drehmomentkonstante)
                row.SetField(NameOf(motor.Max_Strom), motor.Max_Strom)
                row.SetField(NameOf(motor.Zeitkonstante), motor.Zeitkonstante)
                row.SetField(NameOf(motor.Stillstandsstrom), motor.Stillstandsstrom)
                row.SetField(NameOf(motor.Max_Wicklungstemperaturdifferenz), motor.Max_Wicklungstemperaturdifferenz)
            End If

            ' These columns match WriteDataFelderTeil2's column list minus MotorenNr. That list is
            ' why the method is called with split1 disabled there: the first group's columns are
            ' not in that table.
            If split2 Then
                row.SetField(NameOf(motor.Haltemoment), motor.Haltemoment)
                row.SetField(NameOf(motor.Cont_0n), motor.Cont_0n)
                row.SetField(NameOf(motor.Cont_1n), motor.Cont_1n)
                row.SetField(NameOf(motor.Cont_2n), motor.Cont_2n)
                row.SetField(NameOf(motor.Cont_3n), motor.Cont_3n)
                row.SetField(NameOf(motor.Cont_4n), motor.Cont_4n)
                row.SetField(NameOf(motor.Cont_5n), motor.Cont_5n)
                row.SetField(NameOf(motor.Cont_6n), motor.Cont_6n)
                row.SetField(NameOf(motor.Cont_7n), motor.Cont_7n)
                row.SetField(NameOf(motor.Cont_8n), motor.Cont_8n)
                row.SetField(NameOf(motor.Cont_9n), motor.Cont_9n)
                row.SetField(NameOf(motor.Cont_0T), motor.Cont_0T)
                row.SetField(NameOf(motor.Cont_1T), motor.Cont_1T)
                row.SetField(NameOf(motor.Cont_2T), motor.Cont_2T)
                row.SetField(NameOf(motor.Cont_3T), motor.Cont_3T)
                row.SetField(NameOf(motor.Cont_4T), motor.Cont_4T)
                row.SetField(NameOf(motor.Cont_5T), motor.Cont_5T)
                row.SetField(NameOf(motor.Cont_6T), motor.Cont_6T)
                row.SetField(NameOf(motor.Cont_7T), motor.Cont_7T)
                row.SetField(NameOf(motor.Cont_8T), motor.Cont_8T)
                row.SetField(NameOf(motor.Cont_9T), motor.Cont_9T)
                row.SetField(NameOf(motor.Max_0n), motor.Max_0n)
                row.SetField(NameOf(motor.Max_1n), motor.Max_1n)
                row.SetField(NameOf(motor.Max_2n), motor.Max_2n)
                row.SetField(NameOf(motor.Max_3n), motor.Max_3n)
                row.SetField(NameOf(motor.Max_4n), motor.Max_4n)
                row.SetField(NameOf(motor.Max_5n), motor.Max_5n)
                row.SetField(NameOf(motor.Max_6n), motor.Max_6n)
                row.SetField(NameOf(motor.Max_7n), motor.Max_7n)
                row.SetField(NameOf(motor.Max_8n), motor.Max_8n)
                row.SetField(NameOf(motor.Max_9n), motor.Max_9n)
                row.SetField(NameOf(motor.Max_0T), motor.Max_0T)
                row.SetField(NameOf(motor.Max_1T), motor.Max_1T)
                row.SetField(NameOf(motor.Max_2T), motor.Max_2T)
                row.SetField(NameOf(motor.Max_3T), motor.Max_3T)
                row.SetField(NameOf(motor.Max_4T), motor.Max_4T)
                row.SetField(NameOf(motor.Max_5T), motor.Max_5T)
                row.SetField(NameOf(motor.Max_6T), motor.Max_6T)
                row.SetField(NameOf(motor.Max_7T), motor.Max_7T)
                row.SetField(NameOf(motor.Max_8T), motor.Max_8T)
                row.SetField(NameOf(motor.Max_9T), motor.Max_9T)
                row.SetField(NameOf(motor.Max_0f), motor.Max_0f)
                row.SetField(NameOf(motor.Max_1f), motor.Max_1f)
                row.SetField(NameOf(motor.Max_2f), motor.Max_2f)
                row.SetField(NameOf(motor.Max_3f), motor.Max_3f)
                row.SetField(NameOf(motor.Max_4f), motor.Max_4f)
                row.SetField(NameOf(motor.Max_5f), motor.Max_5f)
                row.SetField(NameOf(motor.Max_6f), motor.Max_6f)
                row.SetField(NameOf(motor.Max_7f), motor.Max_7f)
                row.SetField(NameOf(motor.Max_8f), motor.Max_8f)
                row.SetField(NameOf(motor.Max_9f), motor.Max_9f)
                row.SetField(NameOf(motor.Max_Startfrequenz), motor.Max_Startfrequenz)
                row.SetField(NameOf(motor.Frequenz_Ms), motor.Frequenz_Ms)
                row.SetField(NameOf(motor.Max_Startmoment), motor.Max_Startmoment)
                row.SetField(NameOf(motor.TemperaturLastfaktor_0), motor.TemperaturLastfaktor_0)
                row.SetField(NameOf(motor.TemperaturLastfaktor_1), motor.TemperaturLastfaktor_1)
                row.SetField(NameOf(motor.TemperaturLastfaktor_2), motor.TemperaturLastfaktor_2)
                row.SetField(NameOf(motor.TemperaturLastfaktor_3), motor.TemperaturLastfaktor_3)
                row.SetField(NameOf(motor.TemperaturLastfaktor_4), motor.TemperaturLastfaktor_4)
                row.SetField(NameOf(motor.Umgebungstemperatur_0), motor.Umgebungstemperatur_0)
                row.SetField(NameOf(motor.Umgebungstemperatur_1), motor.Umgebungstemperatur_1)
                row.SetField(NameOf(motor.Umgebungstemperatur_2), motor.Umgebungstemperatur_2)
                row.SetField(NameOf(motor.Umgebungstemperatur_3), motor.Umgebungstemperatur_3)
                row.SetField(NameOf(motor.Umgebungstemperatur_4), motor.Umgebungstemperatur_4)
                row.SetField(NameOf(motor.As_1), motor.As_1)
                row.SetField(NameOf(motor.As_2), motor.As_2)
                row.SetField(NameOf(motor.As_3), motor.As_3)
                row.SetField(NameOf(motor.As_4), motor.As_4)
                row.SetField(NameOf(motor.As_5), motor.As_5)
                row.SetField(NameOf(motor.As_6), motor.As_6)
                row.SetField(NameOf(motor.As_7), motor.As_7)
                row.SetField(NameOf(motor.As_8), motor.As_8)
                row.SetField(NameOf(motor.As_9), motor.As_9)
                row.SetField(NameOf(motor.As_10), motor.As_10)
                row.SetField(NameOf(motor.Aufstellhöhe_0), motor.Aufstellhöhe_0)
                row.SetField(NameOf(motor.Aufstellhöhe_1), motor.Aufstellhöhe_1)
                row.SetField(NameOf(motor.Aufstellhöhe_2), motor.Aufstellhöhe_2)
                row.SetField(NameOf(motor.Aufstellhöhe_3), motor.Aufstellhöhe_3)
                row.SetField(NameOf(motor.Aufstellhöhe_4), motor.Aufstellhöhe_4)
                row.SetField(NameOf(motor.AufstellhöheLastfaktor_0), motor.AufstellhöheLastfaktor_0)
                row.SetField(NameOf(motor.AufstellhöheLastfaktor_1), motor.AufstellhöheLastfaktor_1)
                row.SetField(NameOf(motor.AufstellhöheLastfaktor_2), motor.AufstellhöheLastfaktor_2)
                row.SetField(NameOf(motor.AufstellhöheLastfaktor_3), motor.AufstellhöheLastfaktor_3)
                row.SetField(NameOf(motor.AufstellhöheLastfaktor_4), motor.AufstellhöheLastfaktor_4)
                row.SetField(NameOf(motor.GewindeMotormontageB5), motor.GewindeMotormontageB5)
                row.SetField(NameOf(motor.GewindeMotormontageB14), motor.GewindeMotormontageB14)
                row.SetField(NameOf(motor.Motortyp), motor.Motortyp)
                row.SetField(NameOf(motor.Erfassungsdatum), motor.Erfassungsdatum)
                row.SetField(NameOf(motor.Änderungsdatum), motor.Änderungsdatum)
                row.SetField(NameOf(motor.Bearbeiter), motor.Bearbeiter)
                row.SetField(NameOf(motor.Datenqualität_NORROVIO), motor.Datenqualität_NORROVIO)
                row.SetField(NameOf(motor.Datenqualität_Kennlinie_NORROVIO), motor.Datenqualität_Kennlinie_NORROVIO)
            End If

            ' Callers that pass a fresh NewRow must still add it to the table themselves; this
            ' method only fills values.
            Return row
        End Function

        ''' <summary>
        ''' Takes the highest existing MotorenNr in the customer table and adds one: with 41 as the
        ''' highest, the new motor gets 42. Catalogue numbers are not included in the maximum.
        ''' </summary>
        Public Function GetNextMotorID() As Integer
            Return _dataFactoryCustomer.Executer("SELECT MAX(MotorenNr) FROM Motoren_Benutzer").ToInteger() + 1
        End Function

        ''' <summary>
        ''' Motortyp 0 is taken as "not yet set". Only then are the data-quality flags, the motor
        ''' type and the design mode filled in, so values that a caller already set for a typed
        ''' motor are kept.
        ''' </summary>
        Public Sub SetStandardValues(motor As Motor)
            If motor.Motortyp = 0 Then
                motor.Datenqualität_NORROVIO = True
                motor.Datenqualität_PDM = True
                motor.Motortyp = Motortyp.Servomotor
                motor.Motorauslegung = Motorauslegung.Nenndatenauslegung
            End If
        End Sub

        ''' <summary>
        ''' The order matters: the number must be assigned before the row is built, and the flags
        ''' are fixed before SetStandardValues so every inserted motor starts as a user motor that
        ''' is available and not discontinued.
        ''' </summary>
        Public Sub InsertMotor(motor As Motor)
            motor.MotorenNr = GetNextMotorID()
            motor.Benutzer = True
            motor.Abgekündigt = False
            motor.Verfügbar = True
            SetStandardValues(motor)

            ' Loads the whole customer table to get its schema. NewRow then has every column that
            ' ToCustomerMotorDataRow writes with both groups enabled.
            Dim table = _dataFactoryCustomer.GetDataTable("SELECT * FROM Motoren_Benutzer")
            Dim newRow = ToCustomerMotorDataRow(table.NewRow, motor)
            table.Rows.Add(newRow)

            ' The adapter writes the added row as an insert. If this throws, the cache and the
            ' event below are skipped, but MotorenNr and the flags already set on motor stay
            ' changed.
            Using dataAdapter As Common.DbDataAdapter = _dataFactoryCustomer.GetDataAdapter("SELECT * FROM Motoren_Benutzer", True)
                dataAdapter.Update(table)
            End Using

            ' Adds to the cache only if it was loaded; otherwise the next GetEigeneMotoren reads
            ' the new row from the database.
            _eigeneMotoren?.Add(motor)

            RaiseEvent MotorGeändert(Me, New MotorGetriebe.MotorGetriebeChangedEventArgs(motor, MotorGetriebeChangeToken.Hinzugefügt))
        End Sub

        ''' <summary>
        ''' Throws ArgumentException when no customer motor has the same key, so catalogue motors
        ''' cannot be updated through here.
        ''' </summary>
        Public Sub UpdateMotor(motor As Motor)
            Dim existierenderMotor = GetBenutzerMotor(motor.GetKey)
            If existierenderMotor Is Nothing Then
                Throw New ArgumentException($"Der Benutzermotor [{motor.GetKey.ToString}] konnte nicht in der Datenbank gefunden werden.")
            End If

            Dim withTransaction As Boolean

            Try
                'Keine explizite Transaktionsverwaltung
                withTransaction = _dataFactoryCustomer.Transaction Is Nothing

                ' Opens a transaction only when none is active. When the caller already has one,
                ' both passes join it and the caller alone decides on commit or rollback.
                If withTransaction Then _dataFactoryCustomer.TransactionBegin()

                ' Both passes load and write the same MotorenNr row; with the local transaction
                ' they are committed or rolled back together.
                WriteDataFelderTeil1(motor)

                WriteDataFelderTeil2(motor)

                If withTransaction Then _dataFactoryCustomer.TransactionCommit()
            Catch ex As Exception
                ' On a rollback failure both errors are raised together in an AggregateException
                ' with the rollback error first; otherwise the original exception is rethrown
                ' unchanged.
                If withTransaction Then
                    Try
                        _dataFactoryCustomer.TransactionRollback()
                    Catch ex2 As Exception
                        Throw New AggregateException(ex2, ex)
                    End Try
                End If
                Throw
            End Try

            ' Runs only after both writes succeed. The instance found by key is replaced by the
            ' passed motor, so the cache holds the caller's object from now on.
            _eigeneMotoren?.Remove(existierenderMotor)
            _eigeneMotoren?.Add(motor)

            RaiseEvent MotorGeändert(Me, New MotorGetriebe.MotorGetriebeChangedEventArgs(motor, MotorGetriebeChangeToken.Bearbeitet))
        End Sub

        ''' <summary>
        ''' Deletes by MotorenNr from the customer table only. No check is made that the row exists,
        ''' and the event is raised even if no row matched.
        ''' </summary>
        Public Sub DeleteMotor(motor As Motor)
            Dim query As String = $"DELETE FROM Motoren_Benutzer
                        WHERE MotorenNr = {motor.MotorenNr}"

            _dataFactoryCustomer.Executer(query).NonQuery()

            ' Remove works through the list's equality comparison, so the cache entry goes away
            ' when the passed motor compares equal to one in the list.
            _eigeneMotoren?.Remove(motor)

            RaiseEvent MotorGeändert(Me, New MotorGetriebe.MotorGetriebeChangedEventArgs(motor, MotorGetriebeChangeToken.Gelöscht))
        End Sub

        ''' <summary>
        ''' Loads the target row with only MotorenNr and the first column group, copies those
        ''' properties, and writes the row back. Columns that ToCustomerMotorDataRow does not set,
        ''' such as MaxDMotorwelle or DurchgangsbohrungB5, are selected but left with their loaded
        ''' values.
        ''' </summary>
        Private Sub WriteDataFelderTeil1(motor As Motor)
            Dim query As String = $"SELECT MotorenNr,
                          Hersteller,
                          Baureihe,
                          GrundTyp,
                          SpezialTyp,
                          Max_Drehmoment,
                          Stillstandsdrehmoment,
                          Max_Drehzahl,
                          Nenndrehmoment,
                          Nenndrehzahl,
                          Spannung,
						  Spannungstyp,
                          Leistung,
                          Massenträgheitsmoment,
                          Masse,
                          MaxDMotorwelle,
                          MinDMotorwelle,
                          Motorwellenlänge,
                          NutzbareMotorwellenlänge,
                          MinDZentrierbund,
                          MaxDZentrierbund,
                          Zentrierbundlänge,
                          Zentrierbundansatz,
                          MinDLochkreis,
                          MaxDLochkreis,
                          DurchgangsbohrungB5,
                          Flanschtyp,
                          Motorgehäuselänge,
                          DurchmesserVierkantmaß,
                          DMotorwelle,
                          DZentrierbund,
                          Abgekündigt,
                          Verfügbar,
                          MotorenId,
                          Motorauslegung,
                          DLochkreis,
                          Nennstrom,
                          Drehmomentkonstante,
                          Max_Strom,
                          Zeitkonstante,
                          Stillstandsstrom,
						  Max_Wicklungstemperaturdifferenz
                          FROM Motoren_Benutzer
                          WHERE MotorenNr = {motor.MotorenNr}"

            Dim table = _dataFactoryCustomer.GetDataTable(query)
            ' Single throws unless exactly one row has this MotorenNr, so a missing or duplicated
            ' number stops the update before anything is written.
            Dim row = table.AsEnumerable.Single

            ' split2 must be off because this table has none of the second group's columns, and
            ' SetField on a missing column throws.
            ToCustomerMotorDataRow(row, motor, split2:=False)

            ' The adapter is built from the same query as the table, so its commands cover the
            ' same column set; Update sends the row that SetField marked as modified.
            Using dataAdapter As Common.DbDataAdapter = _dataFactoryCustomer.GetDataAdapter(query, True)
                dataAdapter.Update(table)
            End Using
        End Sub

        ''' <summary>
        ''' Same pattern as WriteDataFelderTeil1 for the second column group. MotorenNr is selected
        ''' again so the row can be identified when it is written back.
        ''' </summary>
        Private Sub WriteDataFelderTeil2(motor As Motor)
            Dim query As String = $"SELECT MotorenNr, 
                          Haltemoment,
                          Cont_0n,
                          Cont_1n,
                          Cont_2n,
                          Cont_3n,
                          Cont_4n,
                          Cont_5n,
                          Cont_6n,
                          Cont_7n,
                          Cont_8n,
                          Cont_9n,
                          Cont_0T,
                          Cont_1T,
                          Cont_2T,
                          Cont_3T,
                          Cont_4T,
                          Cont_5T,
                          Cont_6T,
                          Cont_7T,
                          Cont_8T,
                          Cont_9T,
                          Max_0n,
                          Max_1n,
                          Max_2n,
                          Max_3n,
                          Max_4n,
                          Max_5n,
                          Max_6n,
                          Max_7n,
                          Max_8n,
                          Max_9n,
                          Max_0T,
                          Max_1T,
                          Max_2T,
                          Max_3T,
                          Max_4T,
                          Max_5T,
                          Max_6T,
                          Max_7T,
                          Max_8T,
                          Max_9T,
                          Max_0f,
                          Max_1f,
                          Max_2f,
                          Max_3f,
                          Max_4f,
                          Max_5f,
                          Max_6f,
                          Max_7f,
                          Max_8f,
                          Max_9f,
                          Max_Startfrequenz,
                          Frequenz_Ms,
                          Max_Startmoment,
                          TemperaturLastfaktor_0,
                          TemperaturLastfaktor_1,
                          TemperaturLastfaktor_2,
                          TemperaturLastfaktor_3,
                          TemperaturLastfaktor_4,
                          Umgebungstemperatur_0,
                          Umgebungstemperatur_1,
                          Umgebungstemperatur_2,
                          Umgebungstemperatur_3,
                          Umgebungstemperatur_4,
                          As_1,
                          As_2,
                          As_3,
                          As_4,
                          As_5,
                          As_6,
                          As_7,
                          As_8,
                          As_9,
                          As_10,
                          Aufstellhöhe_0,
                          Aufstellhöhe_1,
                          Aufstellhöhe_2,
                          Aufstellhöhe_3,
                          Aufstellhöhe_4,
                          AufstellhöheLastfaktor_0,
                          AufstellhöheLastfaktor_1,
                          AufstellhöheLastfaktor_2,
                          AufstellhöheLastfaktor_3,
                          AufstellhöheLastfaktor_4,
                          GewindeMotormontageB5,
                          GewindeMotormontageB14,
                          Motortyp,
                          Erfassungsdatum,
                          Änderungsdatum,
                          Bearbeiter,
                          Datenqualität_NORROVIO,
                          Datenqualität_Kennlinie_NORROVIO
                          FROM Motoren_Benutzer
                          WHERE MotorenNr = {motor.MotorenNr}"

            Dim table = _dataFactoryCustomer.GetDataTable(query)
            ' As in the first pass, this throws unless exactly one matching row exists. By now the
            ' first pass may already have written, and only a transaction around both passes
            ' undoes that write.
            Dim row = table.AsEnumerable.Single

            ' split1 must be off here: the first group's columns, including MotorenId, are not in
            ' this table.
            ToCustomerMotorDataRow(row, motor, split1:=False)

            ' Update writes the modified second-group values of the single loaded row.
            Using dataAdapter As Common.DbDataAdapter = _dataFactoryCustomer.GetDataAdapter(query, True)
                dataAdapter.Update(table)
            End Using
        End Sub

    End Class

End Namespace
