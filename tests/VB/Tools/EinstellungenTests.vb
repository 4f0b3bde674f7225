Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Telerik.WinControls.UI
Imports NORROVIO.UI
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Einstellungen

Namespace Tools

    ''' <summary>The settings dialogs: general, language, units, user version.</summary>
    Public Class EinstellungenTests

        Private Shared ReadOnly Property Konfiguration As Global.NORROVIO.Configuration.ClientConfiguration
            Get
                Return Global.NORROVIO.Main.gApp.Environment.Config
            End Get
        End Property

        <Fact>
        Public Sub AllgemeineEinstellungen_RefuseYellowNotAboveGreen_ThenSaveTheLimitsAndTheProxyPasswordEncrypted()
            Starten()
            Dim gruenVorher = Konfiguration.LambdaWertGruen, gelbVorher = Konfiguration.LambdaWertGelb
            Try
                Using f As New AllgemeineEinstellungen(False)
                    f.Show()
                    Feld(Of RadSpinEditor)(f, "LambdaGrünTextBox").Value = 4D
                    Feld(Of RadSpinEditor)(f, "LambdaGelbTextBox").Value = 4D
                    Feld(Of RadButton)(f, "ÜbernehmenButton").PerformClick()
                    Assert.Equal(DialogResult.None, f.DialogResult)
                    Assert.Equal(gruenVorher, Konfiguration.LambdaWertGruen)

                    Feld(Of RadSpinEditor)(f, "LambdaGelbTextBox").Value = 7D
                    Feld(Of ProxyEinstellungen)(f, "ProxyEinstellungen").Passwort = "Geheim-1"
                    Feld(Of RadButton)(f, "ÜbernehmenButton").PerformClick()
                    Assert.Equal(DialogResult.OK, f.DialogResult)
                End Using

                Assert.Equal({4, 7}, {Konfiguration.LambdaWertGruen, Konfiguration.LambdaWertGelb})
                Assert.Equal("Geheim-1", Konfiguration.ProxyPasswort)
                Dim gespeichert = CStr(GetType(Global.NORROVIO.Configuration.ClientConfiguration).GetMethod("GetSetting", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(String)}, Nothing).Invoke(Konfiguration, {"ProxyPasswort"}))
                Assert.False(String.IsNullOrEmpty(gespeichert))
                Assert.DoesNotContain("Geheim-1", gespeichert)
            Finally
                Konfiguration.LambdaWertGruen = gruenVorher
                Konfiguration.LambdaWertGelb = gelbVorher
                Global.NORROVIO.Main.gApp.Environment.SaveConfiguration()
            End Try
        End Sub

        <Fact>
        Public Sub AllgemeineEinstellungen_LinkRsdxFilesToTheProgram_AndUnlinkThem()
            Starten()
            For Each verknuepfen In {True, False}
                Using f As New AllgemeineEinstellungen(False)
                    f.Show()
                    Dim box = Feld(Of RadCheckBox)(f, "DateiendungVerknüpfenCheckBox")
                    Assert.Equal(Not verknuepfen, box.Checked)
                    box.Checked = verknuepfen
                    Feld(Of RadButton)(f, "ÜbernehmenButton").PerformClick()
                End Using
                Assert.Equal(If(verknuepfen, Global.NORROVIO.Main.gApp.GetExePath(), ""), Global.NORROVIO.Lib.FileTypeAssociationHelper.GetApplication(".rsdx"))
            Next
        End Sub

        <Fact>
        Public Sub Sprache_SwitchingTheLanguage_RelabelsAnOpenWindow()
            Starten()
            Dim vorher = Konfiguration.Sprache
            Try
                Using hilfe As New PdfViewerTelerik(False, False, Global.NORROVIO.Tools.GetHelpfileName(), "Ribbon_Hilfe")
                    hilfe.Show()
                    Dim titel As New List(Of String)
                    For Each ziel In {"DE", "EN"}
                        Using s As New Sprache()
                            s.Show()
                            ' Each language named in its own language, as the shipped data holds all seven.
                            Assert.Equal("Deutsch", Feld(Of RadRadioButton)(s, "DeutschRadioButton").Text)
                            Feld(Of RadRadioButton)(s, If(ziel = "DE", "DeutschRadioButton", "EnglischRadioButton")).IsChecked = True
                            Feld(Of RadButton)(s, "ÜbernehmenButton").PerformClick()
                        End Using
                        Assert.Equal(ziel, Konfiguration.Sprache)
                        Assert.EndsWith($"NORROVIO_{ziel.ToLower()}.pdf", hilfe.Dokument)
                        titel.Add(hilfe.Text)
                    Next
                    Assert.Equal(Global.NORROVIO.Main.gApp.Language.Text("Ribbon_Hilfe"), titel(1))
                    Assert.NotEqual(titel(0), titel(1))
                End Using
            Finally
                Konfiguration.Sprache = vorher
                Global.NORROVIO.Main.gApp.Language.TwoLetterIsoLanguageName = vorher
            End Try
        End Sub

        <Fact>
        Public Sub Einheiten_SwitchingTheUnitSystem_ConvertsAShownValue()
            Starten()
            Using host As New Form(), wert As New TechnischerWert With {.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Weg}
                host.Controls.Add(wert)
                host.Show()
                wert.KalkWert = 25.4
                For Each knopf In {"USRadioButton", "MetrischRadioButton"}
                    Using f As New Einheiten()
                        f.Show()
                        Feld(Of RadRadioButton)(f, knopf).IsChecked = True
                        Feld(Of RadButton)(f, "ÜbernehmenButton").PerformClick()
                    End Using
                    Assert.Equal(If(knopf = "USRadioButton", "in", "mm"), wert.Einheit.Einheit)
                    Assert.Equal(25.4, wert.KalkWert, 6)
                Next
            End Using
        End Sub

        <Fact>
        Public Sub Benutzerversion_WithoutAnExpertKey_IsTheStandardVersionWhateverTheSettingsSay()
            Starten()
            Dim vorher = Konfiguration.Expertenmodus
            Try
                Konfiguration.Expertenmodus = True
                Dim version = Global.NORROVIO.Tools.CreateBenutzerversionObjekt()
                Assert.Equal(0, CInt(version.Benutzerversion))
                Assert.False(version.Expertenmodus)
            Finally
                Konfiguration.Expertenmodus = vorher
            End Try
        End Sub

    End Class

End Namespace
