Imports System.IO
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports Nova.Utility

Namespace DriveControl

    ''' <summary>The edition filter of the gearbox catalogue (Getriebe.Kennung) on the shipped NORROVIO.dat.</summary>
    Public Class GetriebeEditionTests
        Implements IDisposable

        Private ReadOnly _ordner As String = Path.Combine(Path.GetTempPath(), "norrovio004_" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _katalog As DataFactory

        Public Sub New()
            Directory.CreateDirectory(_ordner)
            _katalog = New DataFactory(New JetEngine.JetConnection($"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={RepositoriesTests.Datenbank(_ordner, "NORROVIO.dat")};Mode=Read"))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _katalog.Connection.Close()
            Directory.Delete(_ordner, True)
        End Sub

        <Theory>
        <InlineData(Benutzerversion.Kunde, True, "A")>
        <InlineData(Benutzerversion.Vertreter, False, "A,V")>
        <InlineData(Benutzerversion.InternerEinsatz, False, "A,I,V")>
        <InlineData(Benutzerversion.InternerEinsatz, True, "A,I,S,V")>
        Public Sub GetGetriebe_ShowsTheGearboxesOfTheEdition(version As Benutzerversion, expertenmodus As Boolean, kennungen As String)
            Dim repository As New GetriebeRepository(_katalog, Nothing, New BenutzerversionMitProdukteinsatz(version, expertenmodus))

            Dim gezeigt = repository.GetGetriebe().Select(Function(g) g.Kennung).Distinct().OrderBy(Function(k) k, StringComparer.Ordinal)

            Assert.Equal(kennungen, String.Join(",", gezeigt))
        End Sub

    End Class

End Namespace
