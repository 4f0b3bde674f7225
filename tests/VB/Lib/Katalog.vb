Imports System.IO
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports Nova.Utility

Namespace [Lib]

    ''' <summary>
    ''' The repositories on the shipped data, as the program sets them up: NORROVIO.dat and the
    ''' customer database built from 002's SQL text (the helper of the DriveControl tests) and
    ''' opened through the Jet stand-in, the registry set as Repositories.Current.
    ''' </summary>
    Public MustInherit Class Katalog
        Implements IDisposable

        Private ReadOnly _ordner As String = Path.Combine(Path.GetTempPath(), "norrovio005_" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _katalog As DataFactory
        Private ReadOnly _kunde As DataFactory

        Protected Sub New()
            Directory.CreateDirectory(_ordner)
            _katalog = New DataFactory(New JetEngine.JetConnection($"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={DriveControl.RepositoriesTests.Datenbank(_ordner, "NORROVIO.dat")};Mode=Read"))
            _kunde = New DataFactory(New JetEngine.JetConnection($"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={DriveControl.RepositoriesTests.Datenbank(_ordner, "NORROVIOCustomer.mdb")}"))
            _kunde.Connection.Open()
            Repositories.UserVersion = New BenutzerversionMitProdukteinsatz(Benutzerversion.Kunde, False)
            Repositories.Current = New Repositories(_katalog, _kunde)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _kunde.Connection.Close()
            _katalog.Connection.Close()
            Repositories.Current = Nothing
            Directory.Delete(_ordner, True)
        End Sub

    End Class

End Namespace
