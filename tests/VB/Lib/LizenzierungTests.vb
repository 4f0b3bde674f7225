Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports NORROVIO.Lib.KeyGeneration

Namespace [Lib]

    ''' <summary>
    ''' The activation web client against the licence-service stand-in (stubs/LicenseService), started
    ''' on a free loopback port as the README starts it; the program's setting points the client at
    ''' http://127.0.0.1:port/&lt;language&gt;.
    ''' </summary>
    Public Class LizenzierungTests
        Implements IDisposable

        Private ReadOnly _dienst As Process
        Private ReadOnly _serviceUrl As String

        Public Sub New()
            Dim frei As New TcpListener(IPAddress.Loopback, 0)
            frei.Start()
            Dim port = CType(frei.LocalEndpoint, IPEndPoint).Port
            frei.Stop()

            Dim exe = Path.Combine(AppContext.BaseDirectory, "LicenseService.exe")
            _dienst = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {port}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The stand-in writes one line once it listens.
            _dienst.StandardOutput.ReadLine()
            _serviceUrl = $"http://127.0.0.1:{port}/de"
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _dienst.Kill()
            _dienst.WaitForExit()
            _dienst.Dispose()
        End Sub

        <Fact>
        Public Sub Aktivierungsstatus_OfARefusedProductIsNotRegistered()
            Assert.Equal(LicenseState.NotRegistered, NORROVIO.Lib.Lizenzierung.GetAktivierungsStatus(_serviceUrl, "PRODUKT-1", Nothing))
        End Sub

        <Fact>
        Public Sub Aktivierungsschluessel_IsNotHandedOut()
            Assert.Null(NORROVIO.Lib.Lizenzierung.GetAktivierungsSchlüssel(_serviceUrl, "PRODUKT-1", Nothing))
        End Sub

        <Fact>
        Public Sub UnknownRequest_FailsWithTheServiceRefusal()
            Dim ex = Assert.Throws(Of WebException)(Function() NORROVIO.Lib.Lizenzierung.ExecuteWebRequest(_serviceUrl, "verify?productCode=PRODUKT-1", "GET", Nothing, Nothing, Nothing))

            Assert.Equal(HttpStatusCode.Forbidden, CType(ex.Response, HttpWebResponse).StatusCode)
        End Sub

    End Class

End Namespace
