Imports System.Data.Common
Imports System.IO
Imports Nova.DBObject
Imports Nova.NDM
Imports Nova.Utility
Imports SqlKata

Namespace Database

    ''' <summary>
    ''' Nova's data access on the Jet engine stand-in, reached as the program reaches it: the
    ''' connection string names the Jet provider, which the test config (App.config beside this
    ''' file) registers in DbProviderFactories. The databases are built from 002's SQL text.
    ''' </summary>
    Public Class DatabaseTests
        Implements IDisposable

        Private ReadOnly _ordner As String = Path.Combine(Path.GetTempPath(), "norrovioDb_" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _kunde As DataFactory

        ''' <summary>An own motor of the customer database (Motoren_Benutzer, key MotorenNr).</summary>
        <DBMapping("Motoren_Benutzer", "MotorenNr", False)>
        Private NotInheritable Class EigenerMotor
            Inherits DBObject

            Public Sub New(args As DBObjectArgs)
                MyBase.New(args)
            End Sub
        End Class

        Private NotInheritable Class Aktualisierung
            Inherits Global.Nova.DBUpdate.Process

            Public Sub New(factory As DataFactory)
                MyBase.New(factory, New Dictionary(Of String, String))
            End Sub

            Protected Overrides Sub SetDBTasks()
            End Sub

            Protected Overrides Sub OnDBUpdateSimpleTask(e As Global.Nova.DBUpdate.UpdateArgs)
            End Sub

            Protected Overrides Sub Init()
            End Sub
        End Class

        Public Sub New()
            Directory.CreateDirectory(_ordner)
            Dim datei = DriveControl.RepositoriesTests.Datenbank(_ordner, "NORROVIOCustomer.mdb")
            _kunde = New DataFactory(New ConnectionString($"Provider=Microsoft.Jet.OLEDB.4.0; Data Source={datei}; Jet OLEDB:Database Password=pw; Mode=ReadWrite;").CreateConnection)
            _kunde.Connection.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _kunde.Connection.Close()
            Directory.Delete(_ordner, True)
        End Sub

        <Fact>
        Public Sub DataFactory_UpdatesAndQueriesTheCustomerDatabase()
            Const auswahl = "SELECT MotorenNr, Hersteller, Max_Drehmoment FROM Motoren_Benutzer"
            Dim tabelle = _kunde.GetDataTable(auswahl)
            tabelle.Rows.Add(1, "Eigen", 5.0)
            tabelle.Rows.Add(2, "Fremd", 9.0)
            _kunde.Update(auswahl, tabelle)
            tabelle.Rows(0)("Max_Drehmoment") = 7.0
            _kunde.Update(auswahl, tabelle)

            Dim gefiltert = _kunde.GetDataTable("SELECT Hersteller FROM Motoren_Benutzer WHERE Max_Drehmoment > @Min ORDER BY MotorenNr", New With {.Min = 6.0})
            Dim kata = _kunde.GetSingleDataRow(New Query("Motoren_Benutzer").Where("Hersteller", "Eigen").Select("Max_Drehmoment"))

            Assert.Equal({"Eigen", "Fremd"}, gefiltert.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Hersteller"))))
            Assert.Equal(7.0, CDbl(kata("Max_Drehmoment")))
            Assert.Throws(Of InvalidOperationException)(Sub() _kunde.GetSingleOrDefaultDataRow(New Query("Motoren_Benutzer")))
        End Sub

        <Fact>
        Public Sub DBObject_InsertsLoadsUpdatesAndDeletesAnOwnMotor()
            Dim neu As New EigenerMotor(_kunde)
            neu.NewRow()
            neu.SetStringValue("Hersteller", "Eigen")
            neu.Update()

            Dim geladen As New EigenerMotor(_kunde) With {.ID = neu.ID}
            Assert.Equal("Eigen", geladen.GetStringValue("Hersteller"))
            geladen.SetStringValue("Hersteller", "Geändert")
            geladen.Update()
            Assert.Equal("Geändert", New EigenerMotor(_kunde) With {.ID = neu.ID}.GetStringValue("Hersteller"))

            geladen.Delete()
            Assert.False(New EigenerMotor(_kunde) With {.ID = neu.ID}.Exists)
        End Sub

        <Fact>
        Public Sub DBObject_RejectsAnIdentityMappingOnAKeyThatIsNoAutoincrement()
            Dim motor As New EigenerMotor(New DBObjectArgs(_kunde, New DBMapping("Motoren_Benutzer", "MotorenNr")))
            motor.NewRow()

            Assert.Throws(Of IdentityPKException)(Sub() motor.Update())
        End Sub

        ''' <summary>Removals through the non-generic IList, as data binding makes them, are logged.</summary>
        <Fact>
        Public Sub DBObjectList_LogsRemovalsMadeThroughIList()
            Dim liste As New DBObjectList(Of EigenerMotor) From {New EigenerMotor(_kunde), New EigenerMotor(_kunde)}
            liste.AcceptChanges()
            CType(liste, IList).RemoveAt(0)
            CType(liste, IList).Clear()

            Assert.Equal(2, liste.ItemStates.Where(Function(s) s.State = DBObjectList(Of EigenerMotor).StateID.Removed).Count())
        End Sub

        ''' <summary>A cart line taken off the list before the cart is deleted is deleted with it.</summary>
        <Fact>
        Public Sub ShoppingCart_DeletesALineTakenOffItsList()
            DBApplication.Get().DataFactory("shoppingcart") = _kunde
            Try
                _kunde.Executer("CREATE TABLE ShoppingCart (ShoppingCartID COUNTER PRIMARY KEY, CreatedDate DATETIME, OrderDate DATETIME)").NonQuery()
                _kunde.Executer("CREATE TABLE ShoppingCartPositions (ShoppingCartPositionID COUNTER PRIMARY KEY, ShoppingCartID INTEGER, [Position] INTEGER, OrderCode TEXT, Description TEXT, Quantity DOUBLE, UnitPrice DOUBLE, TotalPrice DOUBLE)").NonQuery()
                Dim korb As New Global.Nova.ShoppingCart.ShoppingCart(Of Global.Nova.ShoppingCart.Position)
                korb.NewRow()
                korb.NewPosition("A", "Ritzel", 1)
                korb.NewPosition("B", "Motor", 2)
                korb.Update()

                Dim geladen As New Global.Nova.ShoppingCart.ShoppingCart(Of Global.Nova.ShoppingCart.Position) With {.ID = korb.ID}
                geladen.Positions.Remove(geladen.Positions.Item(0))
                geladen.Delete()
                Assert.Equal(0, _kunde.Executer("SELECT COUNT(*) FROM ShoppingCartPositions").ToInteger)
            Finally
                DBApplication.Get().DataFactory("shoppingcart") = Nothing
            End Try
        End Sub

        ''' <summary>Nova's DB update process builds its log connection as an SqlConnection and refuses any other.</summary>
        <Fact>
        Public Sub DBUpdateProcess_RefusesAJetDataFactory()
            Assert.Throws(Of ArgumentException)(Function() New Aktualisierung(_kunde))
        End Sub

        ''' <summary>
        ''' Rights whose load stopped at an unknown right are loaded again when the same ID is set
        ''' again, and a group set back to its earlier ID gets that group's rights.
        ''' </summary>
        <Fact>
        Public Sub Rights_ReloadAfterALoadThatStoppedAtAnUnknownRight()
            _kunde.Executer("CREATE TABLE Rights (RightName TEXT, Description TEXT)").NonQuery()
            _kunde.Executer("INSERT INTO Rights VALUES ('Lesen', 'Lesen')").NonQuery()
            For Each tabelle In {"UserRights", "GroupRights"}
                _kunde.Executer($"CREATE TABLE {tabelle} ({tabelle.Replace("Rights", "ID")} INTEGER, RightName TEXT, Allowed BIT, Denied BIT)").NonQuery()
                _kunde.Executer($"INSERT INTO {tabelle} VALUES (5, 'Lesen', 1, 0)").NonQuery()
                _kunde.Executer($"INSERT INTO {tabelle} VALUES (7, 'Fehlt', 1, 0)").NonQuery()
            Next
            Dim benutzer As New Global.Nova.Authorization.UserRights(_kunde) With {.ID = 5}
            Dim gruppe As New Global.Nova.Authorization.GroupRights(_kunde) With {.ID = 5}

            For Each versuch In {1, 2}
                Assert.Throws(Of Exception)(Sub() benutzer.ID = 7)
                Assert.Throws(Of Exception)(Sub() gruppe.ID = 7)
            Next
            benutzer.ID = 5
            gruppe.ID = 5
            Assert.True(benutzer.Effective("Lesen"))
            Assert.True(gruppe.Effective("Lesen"))
        End Sub

        ''' <summary>With invisible countries shown, the list is read without the WHERE clause.</summary>
        <Fact>
        Public Sub CountryList_ShowsInvisibleCountries()
            _kunde.Executer("CREATE TABLE CountryList (CountryListID TEXT PRIMARY KEY, de TEXT, Visible BIT)").NonQuery()
            _kunde.Executer("INSERT INTO CountryList VALUES ('FR', 'Frankreich', 0)").NonQuery()
            Dim laender As New CountryList With {.Connection = _kunde.Connection, .ShowInvisibleCountries = True}
            Assert.Equal("Frankreich", laender.GetCountryList("de").Rows(0)("Country"))
        End Sub

        ''' <summary>
        ''' 002's update step 1.02 on an older customer database whose own motor has no availability
        ''' flag: the copy fails, so the step is not recorded and the old table stays.
        ''' </summary>
        <Fact>
        Public Sub Update102_WhoseCopyFails_IsNotRecordedAndKeepsTheOldTable()
            Dim alteSpalten = Global.NORROVIO.DBUpdate.Helper.MotorenBenutzer2ImportHelper.GetDataFromCsv().Values.Distinct()
            _kunde.Executer("DROP TABLE Motoren_Benutzer").NonQuery()
            _kunde.Executer($"CREATE TABLE Motoren_Benutzer ({String.Join(", ", alteSpalten.Select(Function(s) $"[{s}] " & If(s = "MotorenNr", "INTEGER", "VARCHAR(50)")))})").NonQuery()
            _kunde.Executer("INSERT INTO Motoren_Benutzer (MotorenNr) VALUES (1)").NonQuery()
            _kunde.Executer("UPDATE DBParameter SET Version = 1.01").NonQuery()

            Assert.Throws(Of InvalidCastException)(Sub() Call New Global.NORROVIO.DBUpdate.Update_1_02_Motoren_BenutzerErweitern(_kunde).Run())

            Assert.Equal(1.01, _kunde.Executer("SELECT Version FROM DBParameter").ToDouble())
            Assert.Equal(1, _kunde.GetDataTable("SELECT * FROM Motoren_Benutzer").Rows.Count)
        End Sub

        ''' <summary>
        ''' As 002 Main.ConnectToDatabase: the open fails while the first 159 bytes are scrambled,
        ''' succeeds on the restored ones, and the open connection keeps working after the header
        ''' is scrambled again.
        ''' </summary>
        <Fact>
        Public Sub Open_FailsOnAScrambledHeaderAndWorksOnTheRestoredOne()
            Dim datei = DriveControl.RepositoriesTests.Datenbank(_ordner, "NORROVIO.dat")
            Dim katalog As New DataFactory(New ConnectionString($"Provider=Microsoft.Jet.OLEDB.4.0; Data Source={datei}; Jet OLEDB:Database Password=pw; Jet OLEDB:System Database={_ordner}/NORROVIO.mdw; User ID=user; Password=pw; Mode=Read;").CreateConnection)
            Dim kopf(158) As Byte
            Using datenStrom As New FileStream(datei, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
                datenStrom.Read(kopf, 0, 159)
                Dim verwuerfelt = kopf.Select(Function(b) CByte(b Xor &HA5)).ToArray()
                Schreiben(datenStrom, verwuerfelt)
                Assert.ThrowsAny(Of DbException)(Sub() katalog.Connection.Open())

                Schreiben(datenStrom, kopf)
                katalog.Connection.Open()
                Schreiben(datenStrom, verwuerfelt)
            End Using

            Assert.Equal(10, katalog.Executer("SELECT COUNT(*) FROM Getriebe WHERE Kennung = @Kennung", New With {.Kennung = "A"}).ToInteger)
            katalog.Connection.Close()
        End Sub

        <Fact>
        Public Sub ChangeLog_NamesAChangedColumnByItsColumnName()
            Dim tabelle As New DataTable
            tabelle.Columns.Add("Menge", GetType(Integer)).Caption = "Stückzahl"
            tabelle.Rows.Add(3)
            tabelle.AcceptChanges()
            tabelle.Rows(0)("Menge") = 5

            Dim protokoll As New Global.Nova.NDM.ChangeLog(tabelle.Rows(0))
            Assert.Equal("Menge", protokoll.Columns.Single().Name)
        End Sub

        ''' <summary>A child's change time is read back as written, whatever calendar the culture uses.</summary>
        <Fact>
        Public Sub ChildrenInfo_KeepsTheChangeTimeUnderAThaiCulture()
            Dim zeit As New Date(2024, 5, 6, 7, 8, 9)
            Dim kultur = Threading.Thread.CurrentThread.CurrentCulture
            Dim xml As String
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("th-TH")
            Try
                Dim info As New ChildrenInfo
                info.Children.Add(New ChildrenInfo.Child("Motoren_Benutzer", Guid.NewGuid(), Generation.ActionTypeID.Update, "Eigen", "Test", zeit))
                xml = info.GetDocument().OuterXml
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = kultur
            End Try
            Assert.Equal(zeit, ChildrenInfo.FromXML(xml).Children.Single().ModifiedDate)
        End Sub

        ''' <summary>
        ''' Logging a generation again for its action type gives it the object's next number, after
        ''' those of other types; without the GenerationNr column the row is still updated.
        ''' </summary>
        <Fact>
        Public Sub Generation_LogsASingleGenerationPerActionTypeAsTheNewest()
            Dim objekt = Guid.NewGuid()
            Global.Nova.NDM.Environment.Get().DataFactory = _kunde
            Try
                _kunde.Executer("CREATE TABLE ndmObjectGenerations (GenerationID COUNTER PRIMARY KEY, ObjectGUID GUID, GenerationNr INTEGER, ModifiedUser TEXT, ModifiedDate DATETIME, ActionType BYTE, ChangeLog TEXT, PubChecked BIT)").NonQuery()
                For Each art In {Generation.ActionTypeID.Insert, Generation.ActionTypeID.Update, Generation.ActionTypeID.Insert}
                    Generation.LogSingleGenerationPerActionType(objekt, art, "Test", Date.Now)
                Next
                Assert.Equal({"Update", "Insert"}, Generation.GetGenerations(objekt).Select(Function(g) g.ActionType.ToString))
                Assert.Equal(3, Generation.GetLastGeneration(objekt).GenerationNr)

                _kunde.Executer("ALTER TABLE ndmObjectGenerations DROP COLUMN GenerationNr").NonQuery()
                Global.Nova.NDM.Environment.GenerationNrColumnExists = False
                Assert.Equal("Zweiter", Generation.LogSingleGenerationPerActionType(objekt, Generation.ActionTypeID.Update, "Zweiter", Date.Now).ModifiedUser)
            Finally
                Global.Nova.NDM.Environment.GenerationNrColumnExists = True
                Global.Nova.NDM.Environment.Get().DataFactory = Nothing
            End Try
        End Sub

        Private Shared Sub Schreiben(datenStrom As FileStream, kopf As Byte())
            datenStrom.Position = 0
            datenStrom.Write(kopf, 0, kopf.Length)
            datenStrom.Flush()
        End Sub

    End Class

End Namespace
