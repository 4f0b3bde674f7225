Imports System.CodeDom.Compiler
Imports System.Diagnostics
Imports System.IO
Imports NORROVIO.Activation
Imports NORROVIO.Lib.KeyGeneration

Namespace Program

    ''' <summary>
    ''' NORROVIO's start as Main joins it. The test config pins a single-place install, so the user
    ''' path (licence file, NORROVIO.dat, Customer folder) is the test assembly's folder; the two
    ''' databases are built there from the shipped SQL, as the program's build puts them beside
    ''' NORROVIO.exe.
    ''' </summary>
    Public Class StartTests

        Private Shared ReadOnly Ordner As String = AppContext.BaseDirectory
        Private Shared ReadOnly Lizenzdatei As String = License.GetLizenzdateiPfad()

        ''' <summary>Main.Init() once, on freshly built databases; the dialogs need its language texts.</summary>
        Friend Shared ReadOnly Gestartet As New Lazy(Of Boolean)(
            Function()
                For Each name In {"NORROVIO.dat", "NORROVIOCustomer.mdb"}
                    File.Delete(Path.Combine(Ordner, name))
                    DriveControl.RepositoriesTests.Datenbank(Ordner, name)
                Next
                ' Main copies the customer template into Customer\ only when no copy is there yet.
                File.Delete(Global.NORROVIO.Main.gApp.Environment.Config.ConnectionStringCustomer.DataSource)
                Global.NORROVIO.Main.Init()
                ' Sub Main handles UI-thread exceptions; without a handler Mono ends with Application.Exit,
                ' closing the windows other tests keep open. Here they are printed.
                AddHandler Windows.Forms.Application.ThreadException, Sub(s, e) Console.WriteLine(e.Exception)
                Return True
            End Function)

        <Fact>
        Public Sub Init_LoadsTheShippedGearboxesAndMotors_AndTheTextsAnswerInGermanAndEnglish()
            ' Main.Init once per process; repositories cleared by other tests are loaded again as Init loads them.
            Tools.Programm.Starten()

            Dim repositories = Global.NORROVIO.DriveControl.Repositories.Repositories.Current
            Assert.NotEmpty(repositories.GetriebeRepository.GetGetriebe())
            Assert.NotEmpty(repositories.MotorRepository.GetMotoren())
            Dim sprache = Global.NORROVIO.Main.gApp.Language
            sprache.TwoLetterIsoLanguageName = "DE"
            Assert.Equal("Offline-Aktivierung", sprache.Text("Aktivierung_Offline"))
            sprache.TwoLetterIsoLanguageName = "EN"
            Assert.Equal("Offline activation", sprache.Text("Aktivierung_Offline"))
        End Sub

        <Fact>
        Public Sub ActivationManager_WithoutLicenceFile_IsRefusedForWantOfAKey()
            File.Delete(Lizenzdatei)

            Dim manager As New ActivationManager()

            Assert.False(manager.ActivationOK)
            Assert.Equal(ActivationState.NoKey, manager.AktivierungsStatus)
            ' The start writes a fresh licence file holding this machine's product id.
            Assert.Contains($"ProductID={manager.ProductID}", File.ReadAllText(Lizenzdatei))
        End Sub

        ''' <summary>Enters a key as the offline activation does: dates of today, this drive.</summary>
        Private Shared Function KeyEintragen(key As String, erstnutzung As Date) As ActivationManager
            File.Delete(Lizenzdatei)
            Dim manager As New ActivationManager()
            manager.ActivationKey = key
            manager.Genesis = erstnutzung.ToString("dd.MM.yyyy")
            manager.Apollo = Date.Today.ToString("dd.MM.yyyy")
            manager.Pluto = manager.ActivationDriveSerialNo
            Return New ActivationManager()
        End Function

        ''' <summary>A key of the right form (length, checksum) made for another product id.</summary>
        Private Shared Function FremderKey() As String
            Dim teil = NetSecureHash.MakeActivationKey("ANDERES-PRODUKT") & "-34090"
            Return teil & "-" & Crc32.MakeChecksum_Crc32(teil & "NORROVIO29")
        End Function

        <Fact>
        Public Sub ActivationManager_WithAWellFormedKeyOfAnotherProduct_IsRefused()
            Dim key = FremderKey()
            Dim manager = KeyEintragen(key, Date.Today)

            Assert.True(manager.CheckActivationKey(key))
            Assert.False(manager.ActivationOK)
            Assert.Equal(ActivationState.InvalidKey, manager.AktivierungsStatus)
        End Sub

        <Fact>
        Public Sub ActivationManager_AfterTheActivationPeriod_IsRefusedAndGetsANewProductId()
            Dim manager = KeyEintragen(FremderKey(), Date.Today.AddDays(-400))

            Assert.False(manager.ActivationOK)
            Assert.Equal(ActivationState.NoTime, manager.AktivierungsStatus)
            Assert.Contains($"ProductID={manager.ProductID}", File.ReadAllText(Lizenzdatei))
        End Sub

        <Fact>
        Public Sub CommandLine_ReadsItsSwitchesAndTheDesignFile()
            ' CommandLine reads the process's own command line, so a small program started with the
            ' switches reports what NORROVIO's CommandLine makes of them.
            Dim probe = Path.Combine(Ordner, "CommandLineProbe.exe")
            Dim parameter As New CompilerParameters({Path.Combine(Ordner, "NORROVIO.exe")}, probe) With {.GenerateExecutable = True}
            Dim ergebnis = New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(parameter,
                "class P { static void Main() { System.Console.Write(string.Join(""|"", NORROVIO.CommandLine.Adminmodus, NORROVIO.CommandLine.SkipStartBildschirm, NORROVIO.CommandLine.FensaniaGetriebeLaden, NORROVIO.CommandLine.KeepDatabaseHeader, NORROVIO.CommandLine.Regelstreckendatei)); } }")
            Assert.Empty(ergebnis.Errors)
            Dim datei = Path.Combine(Ordner, "Auslegung.rsdx")
            File.WriteAllText(datei, "")

            Assert.Equal($"True|True|False|False|{datei}", Starten(probe, $"""{datei}"" /admin /SKIPSTART /noFensaniaGetriebe"))
            ' A first argument that names no file is no design file.
            Assert.Equal("False|False|True|True|", Starten(probe, "fehlt.rsdx /keepDatabaseHeader"))
        End Sub

        <Fact>
        Public Sub OfflineActivation_SavesTheLicenceFileAsRequestFile()
            Assert.True(Gestartet.Value)
            File.Delete(Lizenzdatei)
            Global.NORROVIO.Main.ActivationManager = New ActivationManager()
            Dim anfrage = Path.Combine(Ordner, "Anfrage.txt")
            File.Delete(anfrage)

            Using dialog As New Global.NORROVIO.UI.Lizenzierung.OfflineAktivierung("http://127.0.0.1:1/de")
                ' Clicks "save request file", answers the file dialog with the request path, then
                ' closes the offline dialog.
                Dim timer As New Windows.Forms.Timer With {.Interval = 200}
                AddHandler timer.Tick,
                    Sub()
                        Dim formulare = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                        Dim dateiDialog = formulare.FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                        If dateiDialog IsNot Nothing Then
                            FindeControls(dateiDialog).OfType(Of Windows.Forms.ComboBox)().Single(Function(c) c.Text = License.LizenzdateiName).Text = anfrage
                            dateiDialog.AcceptButton.PerformClick()
                        ElseIf File.Exists(anfrage) Then
                            timer.Stop()
                            dialog.Close()
                        Else
                            ' Posted, so this tick returns: Mono fires no tick while one runs, and the
                            ' file dialog's own loop needs the next one.
                            Dim speichern = DirectCast(FindeControls(dialog).Single(Function(c) c.Name = "SpeichernButton"), Telerik.WinControls.UI.RadButton)
                            dialog.BeginInvoke(New Action(AddressOf speichern.PerformClick))
                        End If
                    End Sub
                timer.Start()
                dialog.ShowDialog()
                timer.Dispose()
            End Using

            Assert.Equal(File.ReadAllBytes(Lizenzdatei), File.ReadAllBytes(anfrage))
            Assert.Contains($"ProductID={Global.NORROVIO.Main.ActivationManager.ProductID}", File.ReadAllText(anfrage))
        End Sub

        Private Shared Function FindeControls(c As Windows.Forms.Control) As IEnumerable(Of Windows.Forms.Control)
            Return c.Controls.Cast(Of Windows.Forms.Control)().SelectMany(Function(k) {k}.Concat(FindeControls(k)))
        End Function

        Private Shared Function Starten(exe As String, argumente As String) As String
            Using p = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {argumente}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim ausgabe = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return ausgabe
            End Using
        End Function

    End Class

End Namespace
