Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Telerik.WinControls.UI
Imports NORROVIO.Serialization.FileLoader

Namespace Tools

    ''' <summary>Context help, NORROVIO's side of the online update, and the admin unit testing.</summary>
    Public Class HilfeUndUpdateTests

        <Fact>
        Public Sub Kontexthilfe_OpensTheHelpPdfAtThePageHelpNaviListsForTheControl()
            Starten()
            Dim app = Global.NORROVIO.Main.gApp
            app.LadeHelpNaviControls()
            Using f As New Form With {.Name = "MotorBearbeiten"}, eingabe As New TextBox With {.Name = "Typ"}
                f.Controls.Add(eingabe)
                app.AddHelpMenuStrip(f)
                f.Show()
                Assert.Equal(app.Language.Text("norrovio_mnuDirekthilfe"), eingabe.ContextMenuStrip.Items(0).Text)

                app.OeffneNORROVIOHilfe(app.GetHilfeSeite(eingabe))
                Dim hilfe = Global.NORROVIO.Main.HilfePdfViewer
                Assert.True(hilfe.Visible)
                Assert.Equal(20, hilfe.SeitenZahl)
                ' The shipped help PDF has the page.
                Assert.Equal(20, Feld(Of RadPdfViewer)(hilfe, "PDFViewer").PdfViewerElement.CurrentPage.PageNo)
                hilfe.Dispose()
            End Using
            ' A control that HelpNavi does not know opens the first page.
            Using fremd As New Form With {.Name = "Unbekannt"}
                Assert.Equal(1, app.GetHilfeSeite(fremd))
            End Using
        End Sub

        <Fact>
        Public Sub Releaseinformationen_AndMessageDetails_OpenTheShippedHelpFiles()
            Starten()
            ' As the first start shows the release notes.
            Using news As New Global.NORROVIO.UI.PdfViewerTelerik(True, False, Global.NORROVIO.Tools.GetReleaseinformationenDateiname(), "Ribbon_Releaseinformationen")
                news.Show()
                Assert.NotNull(Feld(Of RadPdfViewer)(news, "PDFViewer").Document)
            End Using
            ' As a double-click on a result message opens its page of the message details.
            Using details As New Global.NORROVIO.UI.PdfViewerTelerik(False, True, Global.NORROVIO.Tools.GetMeldungsdetailsDateiname(), "") With {.SeitenZahl = 42}
                details.Show()
                Assert.Equal(42, Feld(Of RadPdfViewer)(details, "PDFViewer").PdfViewerElement.CurrentPage.PageNo)
            End Using
        End Sub

        ''' <summary>
        ''' The update check as the start and Programminfo run it (OnlineUpdate.GetUpdater, then 006's
        ''' UpdatesAvailable), in a small program started beside the tests: 006 takes the program folder
        ''' from the entry assembly, which the test host has not. The setting UpdateUrl points it at the
        ''' update service stand-in, which serves one file the folder lacks.
        ''' </summary>
        <Fact>
        Public Sub UpdateCheck_FindsTheUpdateOnTheServiceTheSettingNames_AndFailsWithoutService()
            Starten()
            Dim ordner = AppContext.BaseDirectory
            Dim probe = Path.Combine(ordner, "UpdateProbe.exe")
            Dim parameter As New CodeDom.Compiler.CompilerParameters({Path.Combine(ordner, "NORROVIO.exe"), Path.Combine(ordner, "MivoTro.exe")}, probe) With {.GenerateExecutable = True}
            Assert.Empty(New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(parameter,
                "class P { static void Main() { NORROVIO.Main.Init(); try { System.Console.Write(NORROVIO.OnlineUpdate.GetUpdater().UpdatesAvailable); } catch (System.Exception e) { System.Console.Write(e.GetType().Name); } } }").Errors)
            Dim listener As New TcpListener(IPAddress.Loopback, 0)
            listener.Start()
            Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
            listener.Stop()
            File.WriteAllText(probe & ".config", File.ReadAllText(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile).Replace("</configuration>",
                $"<appSettings><add key=""UpdateUrl"" value=""http://127.0.0.1:{port}/update.aspx?app=NORROVIO"" /></appSettings></configuration>"))
            Dim dienst = Path.Combine(Path.GetTempPath(), "upd018_" & Guid.NewGuid().ToString("N"))
            Try
                Directory.CreateDirectory(Path.Combine(dienst, "NORROVIO"))
                File.WriteAllText(Path.Combine(dienst, "NORROVIO", "Neu.txt"), "neu")
                Using server As New UpdateService.UpdateServer(dienst, Nothing)
                    server.Start(port)
                    Assert.Equal("1", Ausfuehren(probe))
                End Using
                Assert.Equal(NameOf(WebException), Ausfuehren(probe))
            Finally
                Directory.Delete(dienst, True)
            End Try
        End Sub

        Private Shared Function Ausfuehren(exe As String) As String
            Using p = Process.Start(New ProcessStartInfo("mono", $"""{exe}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim ausgabe = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return ausgabe
            End Using
        End Function

        <Fact>
        Public Sub UnitTesting_RecalculatesTheTestFiles_AndReportsAChangedResult()
            Starten()
            Dim ordner = Path.Combine(Path.GetTempPath(), "rsdt018_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(ordner)
            Try
                Using manager As New Global.NORROVIO.UI.Manager.RegelstreckenManager(Global.NORROVIO.Main.gApp.Language), strecke As New Global.NORROVIO.UI.Controls.Regelstrecke()
                    manager.RegelstreckeRegistrieren(strecke)
                    manager.BerechneRegelstrecke(strecke, False, False)
                    File.WriteAllText(Path.Combine(ordner, "a.rsdt"), RegelstreckenTestLoader.Instance.ToXML(manager.NORROVIODataErmitteln(RegelstreckenTestLoader.Instance).NorrovioData))
                End Using
                Dim validator As New Global.NORROVIO.UnitTesting.TestFileValidator(ordner)
                Dim ergebnisse = validator.GetOrderedComparisonResults().Select(Function(r) r.ErgebnisComparisonResult).ToList()
                Assert.NotEmpty(ergebnisse)
                Assert.All(ergebnisse, Sub(r) Assert.True(r.IsOk, r.Name))

                ' The first expected result altered: its comparison fails.
                Dim xml = File.ReadAllText(Path.Combine(ordner, "a.rsdt"))
                Dim i = xml.IndexOf("<Wert>", xml.IndexOf("<Ergebnisse>")) + "<Wert>".Length
                File.WriteAllText(Path.Combine(ordner, "a.rsdt"), xml.Substring(0, i) & "12345.678" & xml.Substring(xml.IndexOf("</Wert>", i)))
                Assert.Single(validator.GetOrderedComparisonResults(), Function(r) Not r.ErgebnisComparisonResult.IsOk)
            Finally
                Directory.Delete(ordner, True)
            End Try
        End Sub

        <Fact>
        Public Sub UnitTesting_WithAMissingFolder_SavesWithoutAnException()
            Starten()
            Dim config = Global.NORROVIO.Main.gApp.Environment.Config
            Dim vorher = config.RegelstreckenErgebnisUnitTestPfad
            config.RegelstreckenErgebnisUnitTestPfad = Path.Combine(Path.GetTempPath(), "fehlt018_" & Guid.NewGuid().ToString("N"))
            Try
                Using f As New Global.NORROVIO.UI.UnitTesting.UnitTesting()
                    f.Show()
                    Feld(Of CommandBarButton)(f, "SpeichernUndAktualisierenCommandBarButton").PerformClick()
                End Using
            Finally
                config.RegelstreckenErgebnisUnitTestPfad = vorher
            End Try
        End Sub

    End Class

End Namespace
