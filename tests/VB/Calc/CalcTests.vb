Imports System.IO
Imports NORROVIO.Calc
Imports NORROVIO.Calc.Core
Imports NORROVIO.Calc.Helfer
Imports NORROVIO.DriveControl.Entities

Namespace Calc

    Public Class UmrechnungTests

        <Fact>
        Public Sub GetRpm_TurnsRadiansPerSecondIntoRevolutionsPerMinute()
            Assert.Equal(60.0, UmrechnungsHelfer.GetRpm(2 * Math.PI), 9)
        End Sub

        <Fact>
        Public Sub MotorKurve_TakesTheSetPointsOfTheMotorCurve()
            Dim motor As New Motor With {.Cont_0n = 0, .Cont_0T = 12, .Cont_1n = 3000, .Cont_1T = 10}

            Dim kurve As New MotorKurve("Cont", motor, 0, 0, 0)

            Assert.Equal({0.0, 3000.0}, kurve.n)
            Assert.Equal({12.0, 10.0}, kurve.T)
        End Sub

    End Class

    ''' <summary>The header encoding that Main.ConnectToDatabase applies to the first 159 bytes of NORROVIO.dat.</summary>
    Public Class DatenbankKopfTests

        Private Const Schluessel As String = "<DATABASE_HEADER_KEY>"

        <Fact>
        Public Sub Encrypt_IsUndoneOnlyBySecondCallWithTheSameKey()
            Dim kopf = Enumerable.Range(0, 159).Select(Function(i) CByte(i)).ToArray()

            Dim verschluesselt = LagerLebensdauerRechner.Encrypt(kopf, Schluessel)

            Assert.Equal(159, verschluesselt.Length)
            Assert.NotEqual(kopf, verschluesselt)
            Assert.Equal(kopf, LagerLebensdauerRechner.Encrypt(verschluesselt, Schluessel))
            Assert.NotEqual(kopf, LagerLebensdauerRechner.Encrypt(verschluesselt, "anderer"))
        End Sub

        <Fact>
        Public Sub Encrypt_EncodedCatalogueIsRefusedUntilDecodedAgain()
            Dim ordner = Path.Combine(Path.GetTempPath(), "norrovio019_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(ordner)
            Try
                Dim datei = DriveControl.RepositoriesTests.Datenbank(ordner, "NORROVIO.dat")
                Dim verbindung = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={datei};Mode=Read"
                Dim kopf(158) As Byte
                Using stream As New FileStream(datei, FileMode.Open, FileAccess.ReadWrite)
                    stream.Read(kopf, 0, 159)
                    stream.Position = 0
                    stream.Write(LagerLebensdauerRechner.Encrypt(kopf, Schluessel), 0, 159)
                End Using

                Assert.Throws(Of JetEngine.JetException)(Sub() Call New JetEngine.JetConnection(verbindung).Open())

                Using stream As New FileStream(datei, FileMode.Open, FileAccess.ReadWrite)
                    Dim gelesen(158) As Byte
                    stream.Read(gelesen, 0, 159)
                    stream.Position = 0
                    stream.Write(LagerLebensdauerRechner.Encrypt(gelesen, Schluessel), 0, 159)
                End Using
                Using connection As New JetEngine.JetConnection(verbindung)
                    connection.Open()
                End Using
            Finally
                Directory.Delete(ordner, True)
            End Try
        End Sub

    End Class

End Namespace
