Imports System.Diagnostics
Imports System.IO
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports Nova.Utility

Namespace DriveControl

    ''' <summary>
    ''' The registry and repositories on the shipped data: NORROVIO.dat and the customer database are
    ''' built from 002's SQL text with sqlite3 (as the build does) and opened through the Jet stand-in.
    ''' </summary>
    Public Class RepositoriesTests
        Implements IDisposable

        Private ReadOnly _ordner As String = Path.Combine(Path.GetTempPath(), "norrovio004_" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _katalog As DataFactory
        Private ReadOnly _kunde As DataFactory

        Public Sub New()
            Directory.CreateDirectory(_ordner)
            _katalog = New DataFactory(New JetEngine.JetConnection($"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={Datenbank(_ordner, "NORROVIO.dat")};Mode=Read"))
            _kunde = New DataFactory(New JetEngine.JetConnection($"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={Datenbank(_ordner, "NORROVIOCustomer.mdb")}"))
            _kunde.Connection.Open()
            Repositories.UserVersion = New BenutzerversionMitProdukteinsatz(Benutzerversion.Kunde, False)
            Repositories.Current = New Repositories(_katalog, _kunde)
        End Sub

        ''' <summary>Builds the database <paramref name="name"/> from its SQL text into <paramref name="ordner"/>; also used by the tests under Database/.</summary>
        Friend Shared Function Datenbank(ordner As String, name As String) As String
            Dim sql = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "002_NORROVIO", "src", "Database", name & ".sql")
            Dim ziel = Path.Combine(ordner, name)
            Dim info As New ProcessStartInfo("sqlite3", $"-bail ""{ziel}"" "".read '{Path.GetFullPath(sql)}'""") With {.UseShellExecute = False}
            Using p = Process.Start(info)
                p.WaitForExit()
                Assert.Equal(0, p.ExitCode)
            End Using
            Return ziel
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _kunde.Connection.Close()
            _katalog.Connection.Close()
            Repositories.Current = Nothing
            Directory.Delete(_ordner, True)
        End Sub

        <Fact>
        Public Sub LoadsGearboxesMotorsAndUnitsFromTheCatalogue()
            Dim getriebe = Repositories.Current.GetriebeRepository.GetGetriebe()
            Dim einheit = Repositories.Current.EinheitRepository.GetEinheit(NORROVIO.DriveControl.Einheiten.Maß.Drehzahl, 5)

            Assert.NotEmpty(getriebe)
            Assert.Equal(getriebe.Min(Function(g) g.Verdrehspiel), Repositories.Current.GetriebeRepository.GetGetriebeDetails().VerdrehspielMin)
            Assert.Equal(getriebe.Min(Function(g) g.Uebersetzung), Repositories.Current.GetriebeRepository.GetGetriebeDetails().UebersetzungenMin)
            Assert.Equal(GetriebeAbtriebswelle.B, Repositories.Current.GetriebeRepository.GetGetriebe("NP090-5-1B").OP_AbW)
            Dim np090 = Repositories.Current.GetriebeRepository.GetGetriebe("NP090-5-1B")
            np090.OP_Obf = "2"
            np090.AktualisiereProduktschlüssel()
            Assert.Equal(np090.Produktschluessel, New Global.NORROVIO.DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe(np090).ProductKey())
            Assert.NotEmpty(Repositories.Current.MotorRepository.GetMotoren())
            Assert.NotNull(einheit)
        End Sub

        <Fact>
        Public Sub MotorRepository_InsertsUpdatesAndDeletesAnOwnMotor()
            Dim repository = Repositories.Current.MotorRepository
            Dim motor As New Motor With {.Hersteller = "Eigen", .Baureihe = "E1", .GrundTyp = "G", .SpezialTyp = "S", .Spannung = 400, .Spannungstyp = "AC", .Max_Drehmoment = 5}

            repository.InsertMotor(motor)
            motor.Max_Drehmoment = 7
            repository.UpdateMotor(motor)
            Dim gespeichert = New MotorRepository(_katalog, _kunde).GetBenutzerMotor(motor.GetKey)

            Assert.Equal(7.0, gespeichert.Max_Drehmoment)
            Assert.True(gespeichert.Benutzer)

            repository.DeleteMotor(motor)
            Assert.Empty(New MotorRepository(_katalog, _kunde).GetEigeneMotoren())
        End Sub

        <Fact>
        Public Sub RadRepository_GivesTheSeriesAndSizesOfAWheelInterface()
            Dim schnittstellen = Repositories.Current.RadRepository.GetRadSchnittstellen("NP090-A")

            Assert.Equal({("NP", 90)}, schnittstellen.Select(Function(s) (s.Serie, s.Baugroesse)))
        End Sub

        <Fact>
        Public Sub MotorRepository_RejectsUpdateOfAMotorNotInTheCustomerDatabase()
            Dim katalogMotor = Repositories.Current.MotorRepository.GetNORROVIOMotoren().First()

                        Assert.Throws(Of ArgumentException)(Sub() Repositories.Current.MotorRepository.UpdateMotor(katalogMotor))
        End Sub

        ''' <summary>
        ''' A message text as the messages grid gets it (Meldung.GetMeldungsText(gApp.Language)), the
        ''' language created as Application.Init does over the shipped Translations (Meldung_code);
        ''' parameters replace their keys. A code the Meldungen table lacks is refused.
        ''' </summary>
        <Fact>
        Public Sub Meldung_GivesItsTextFromTheTranslations()
            Dim language = Global.Nova.Web.Language.V2.Language.Create(New Global.Nova.Web.Language.V2.Setting With {.ConnectionString = _katalog.Connection.ConnectionString, .Name = "SPC_Meldungen",
                .AutoAddMissingSPC = False, .CachingEnabled = True, .TableName = "Translations", .PrimaryField = "LanguageCode"})
            language.TwoLetterIsoLanguageNames = {"DE"}

            Assert.Equal("Die Last wird im Reversierbetrieb gefahren.", New Global.NORROVIO.DriveControl.Regelstrecke.Meldungen.Meldung("Last_Reversierbetrieb").GetMeldungsText(language))
            Assert.Equal("Das maximale Abtriebsdrehmoment des Getriebes ist überschritten (T2max).", New Global.NORROVIO.DriveControl.Regelstrecke.Meldungen.Meldung("Getriebe_MaxAbtriebsdrehmomentUeberschritten", "%T2%", "T2max").GetMeldungsText(language))
            Assert.Throws(Of Global.NORROVIO.DriveControl.Regelstrecke.Meldungen.MeldungFehltException)(Function() New Global.NORROVIO.DriveControl.Regelstrecke.Meldungen.Meldung("Getriebe_Unbekannt"))
        End Sub

    End Class

End Namespace
