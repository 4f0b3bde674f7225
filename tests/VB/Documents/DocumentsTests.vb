Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports NORROVIO.UI
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Manager
Imports NORROVIO.Tests.Tools.Programm

Namespace Documents

    ''' <summary>
    ''' The document jobs of a design after Main.Init(): the documentation through its
    ''' dialog, the print preview and the PDF export, the order request, the CAD request file and the JSON
    ''' export. The design is a control registered with the program's RegelstreckenManager, calculated
    ''' for a chosen motor and gearbox; the modal previews are handled from a timer inside their loop.
    ''' </summary>
    Public Class DocumentsTests
        Implements IDisposable

        Private ReadOnly _manager As RegelstreckenManager
        Private ReadOnly _strecke As Regelstrecke
        Private ReadOnly _fenster As New Form With {.Width = 1280, .Height = 900}
        Private ReadOnly _ordner As String = Path.Combine(Path.GetTempPath(), "norrovio-doc-" & Guid.NewGuid().ToString("N"))

        Public Sub New()
            Starten()
            Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen = False
            Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen = False
            _strecke = New Regelstrecke
            _manager = Entwurf(_fenster, _strecke)
            _strecke.Motor = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotor(1001)
            _strecke.Getriebe = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe("NP060-5-1A")
            Directory.CreateDirectory(_ordner)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _manager.Dispose()
            _fenster.Dispose()
            Directory.Delete(_ordner, True)
        End Sub

        ''' <summary>Runs <paramref name="ausloeser"/>, which opens a modal form of type T; <paramref name="imDialog"/> gets that form, then it closes. Message boxes on the way are answered.</summary>
        Private Shared Sub Modal(Of T As Form)(ausloeser As Action, imDialog As Action(Of T))
            Dim erledigt = False
            Dim fehler As Exception = Nothing
            Using timer As New Timer With {.Interval = 200}
                AddHandler timer.Tick,
                    Sub()
                        Dim offen = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
                        offen.FirstOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))?.Close()
                        Dim dialog = offen.OfType(Of T)().FirstOrDefault()
                        If dialog Is Nothing OrElse erledigt Then Return
                        erledigt = True
                        ' Later, so this tick ends and the next ones can answer a message box the step opens.
                        dialog.BeginInvoke(Sub()
                                               Try
                                                   imDialog(dialog)
                                               Catch ex As Exception
                                                   fehler = ex
                                               Finally
                                                   dialog.Close()
                                               End Try
                                           End Sub)
                    End Sub
                timer.Start()
                ausloeser()
            End Using
            Assert.True(erledigt, $"{GetType(T).Name} did not open")
            If fehler IsNot Nothing Then Throw New Exception(fehler.Message, fehler)
        End Sub

        Private Shared Function Rufe(o As Object, name As String, ParamArray args() As Object) As Object
            Return o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
        End Function

        ''' <summary>The documentation dialog filled as the ribbon's button fills it.</summary>
        Private Function Dokumentation() As DokumentationRegelstreckeForm
            Dim schluessel = _strecke.Calc.Ergebnisse.Produktschlüssel
            Dim form As New DokumentationRegelstreckeForm With {
                .BestellAnfrageBezeichnung = If(_strecke.Motor Is Nothing, "", New Global.NORROVIO.BestellAnfrage(_strecke.Motor, _strecke.Getriebe, schluessel, Nothing).AnfrageBezeichnung),
                .GetriebeBestellAnfrageBezeichnung = Global.NORROVIO.BestellAnfrage.GetGetriebeBezeichnung(schluessel),
                .KalkulationsKern = _strecke.Calc,
                .NorrovioApps = _strecke.LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps,
                .KomplexeLast = _strecke.GetKomplexeLastWennAktiv(),
                .DrucksteuerElemente = _strecke.GetPrintableControls(),
                .Meldungen = _strecke.MeldungenErmitteln().ToList(),
                .Verbindungselemente = _strecke.Verbindungselemente}
            form.Show()
            Return form
        End Function

        ''' <summary>OK in the documentation dialog, then "create PDF" in the preview (the file named by the document, no file dialog).</summary>
        Private Function DokumentationAlsPdf(pdf As String) As C1.C1Preview.C1PrintDocument
            Dim dokument As C1.C1Preview.C1PrintDocument = Nothing
            Using form = Dokumentation()
                Modal(Of Global.Nova.UI.Printing.frmPreView)(
                    Sub() Feld(Of Telerik.WinControls.UI.RadButton)(form, "OkRadButton").PerformClick(),
                    Sub(vorschau)
                        dokument = vorschau.Document
                        dokument.DocumentInfo.UserData("ShowPDFSaveFileDialog") = "False"
                        dokument.DocumentInfo.UserData("PDFPathAndFileName") = Path.ChangeExtension(pdf, Nothing)
                        Rufe(vorschau, "cmdCreatePDF_Click", vorschau, EventArgs.Empty)
                    End Sub)
            End Using
            Return dokument
        End Function

        Private Shared Function PdfSeiten(pdf As String) As Integer
            Dim inhalt = File.ReadAllText(pdf, System.Text.Encoding.GetEncoding(28591))
            Assert.StartsWith("%PDF-", inhalt)
            Return Regex.Matches(inhalt, "/Type /Page\b(?!s)").Count
        End Function

        <Fact>
        Public Sub Dokumentation_ShowsThePagesOfTheDesign_AndExportsThemAsPdf()
            Dim pdf = Path.Combine(_ordner, "Doku.pdf")

            Dim dokument = DokumentationAlsPdf(pdf)

            Assert.True(dokument.PageCount >= 10, $"{dokument.PageCount} pages")
            Assert.Equal(dokument.PageCount, PdfSeiten(pdf))
        End Sub

        ''' <summary>A belt stage between motor and gearbox prints each value in the configured unit it was converted into.</summary>
        <Fact>
        Public Sub Dokumentation_PrintsATransmissionElementsValuesWithTheirConfiguredUnits()
            _strecke.Verbindungselemente.MotorGetriebe = New Global.NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe With {.J1 = 3}
            _manager.NeuBerechnen(False)

            Dim dokument = DokumentationAlsPdf(Path.Combine(_ordner, "Riemen.pdf"))

            Dim texte = dokument.Body.Children.OfType(Of C1.C1Preview.RenderArea)().SelectMany(Function(a) a.Children.OfType(Of C1.C1Preview.RenderTable)()).SelectMany(Function(t) t.Cells).Select(Function(c) c.Text).ToList()
            Assert.Contains("3 kgcm²", texte)
            Assert.Contains("3,437,747 Nm/arcmin", texte)
        End Sub

        <Fact>
        Public Sub Dokumentation_WithoutAMotor_LeavesTheMotorChapterOut()
            Dim mitMotor = DokumentationAlsPdf(Path.Combine(_ordner, "mit.pdf")).PageCount
            _strecke.Motor = Nothing
            _manager.NeuBerechnen(False)

            Dim ohneMotor = DokumentationAlsPdf(Path.Combine(_ordner, "ohne.pdf")).PageCount

            Assert.True(ohneMotor < mitMotor, $"{ohneMotor} pages without, {mitMotor} with a motor")
        End Sub

        ''' <summary>Through-shafts on both sides: only the one between gearbox and load has values, and the transmission elements are printed by default.</summary>
        <Fact>
        Public Sub Dokumentation_WaehltDieUebertragungselementeVor_WennNurDieWelleZurLastWerteHat()
            _strecke.Verbindungselemente.MotorGetriebe = New Global.NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle With {.C = 0}
            _strecke.Verbindungselemente.GetriebeLast = New Global.NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle
            _manager.NeuBerechnen(False)

            Using form = Dokumentation()
                Assert.True(Feld(Of Telerik.WinControls.UI.RadCheckBox)(form, "ÜbertragungselementeRadCheckBox").Checked)
            End Using
        End Sub

        ''' <summary>The design picture's PDF buttons show their one preview window again and again: each time its own strip
        ''' (print, create PDF) is the first row and the preview's strips (page view, navigation, zoom, text) the second,
        ''' side by side, all inside the tool strip panel.</summary>
        <Fact>
        Public Sub PdfButtonsOfTheDesign_ShowThePreviewEachTimeWithItsToolStripsWhole()
            For Each knopf In {"PDFMotorButton", "PDFGetriebeButton", "PDFMotorButton"}
                Modal(Of Global.Nova.UI.Printing.frmPreView)(
                    Sub() Feld(Of Telerik.WinControls.UI.RadButton)(_strecke, knopf).PerformClick(),
                    Sub(vorschau)
                        Dim panel = Feld(Of C1.Win.C1Preview.C1PrintPreviewControl)(vorschau, "PreviewControl").TopToolStripPanel
                        Dim nova = panel.Controls("ToolStripNOVA")
                        Assert.Equal(New System.Drawing.Point(3, 0), nova.Location)
                        Dim links = 3
                        For Each name In {"pageStrip", "navigationStrip", "zoomStrip", "textStrip"}
                            Dim leiste = panel.Controls(name)
                            Assert.Equal(New System.Drawing.Point(links, nova.Bottom), leiste.Location)
                            Assert.True(leiste.Bottom <= panel.Height, $"{name} ends at {leiste.Bottom}, the panel at {panel.Height}")
                            links = leiste.Right
                        Next
                    End Sub)
            Next
        End Sub

        ''' <summary>The preview's page box shows the current page's number in the box's 40 px.</summary>
        <Fact>
        Public Sub Vorschau_ShowsThePageNumberInItsPageBox()
            Modal(Of Global.Nova.UI.Printing.frmPreView)(
                Sub() Feld(Of Telerik.WinControls.UI.RadButton)(_strecke, "PDFMotorButton").PerformClick(),
                Sub(vorschau)
                    Dim seite = Feld(Of C1.Win.C1Preview.C1PrintPreviewControl)(vorschau, "PreviewControl").ToolBars.Navigation.PageNo
                    Assert.Equal("1", seite.Text)
                    Assert.Equal(40, seite.TextBox.Width)
                End Sub)
        End Sub

        ''' <summary>NP090's catalogue backlash, 6 arcmin, in the gearbox documentation: φ &lt; 0.1 ° in the configured angle unit; its drive system row is named so.</summary>
        <Fact>
        Public Sub GetriebeDokumentation_PrintsTheCatalogueBacklashInArcmin()
            _strecke.Getriebe = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe("NP090-5-1B")
            _manager.NeuBerechnen(False)
            Dim texte As New List(Of String)
            Modal(Of Global.Nova.UI.Printing.frmPreView)(
                Sub() Feld(Of Telerik.WinControls.UI.RadButton)(_strecke, "PDFGetriebeButton").PerformClick(),
                Sub(vorschau) texte.AddRange(vorschau.Document.Body.Children.OfType(Of C1.C1Preview.RenderTable)().SelectMany(Function(t) t.Cells).Select(Function(c) c.Text)))

            Assert.Contains("< 0.1 °", texte)
            Assert.Contains("Drive system", texte)
        End Sub

        ''' <summary>A complex load's time-interval table leaves out the current I and shows the process torque T at start and end.</summary>
        <Fact>
        Public Sub Dokumentation_KomplexeLast_ZeigtDieZeitintervalltabelle()
            _manager.LastfallWechseln(Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KomplexeLast)
            Dim control = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").OfType(Of Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition)().Single()
            Dim segment = control.KomplexeLast.AddNewSegment(Global.NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(control), "Anfahren", Nothing)
            segment.Zeit = 2 : segment.EndGeschwindigkeit = 100 : segment(1).StartWert = 10 : segment(1).EndWert = 30 : segment.Calculate()
            _manager.NeuBerechnen(False)

            Dim dokument = DokumentationAlsPdf(Path.Combine(_ordner, "Last.pdf"))

            Dim tabelle = dokument.Body.Children.OfType(Of C1.C1Preview.RenderTable)().Single(Function(t) t.Cells(0, 0).Text = "Pos.")
            Dim zellen = Function(r As Integer) Enumerable.Range(0, tabelle.Cols.Count).Select(Function(i) tabelle.Cells(r, i).Text)
            Assert.DoesNotContain(Nothing, zellen(0))
            Assert.Equal({"0", "0", "10", "30", "0", "0", "0", "0"}, zellen(1).Skip(11))
        End Sub

        ''' <summary>
        ''' A rack and pinion on NP060-5-1A with "Use pinion" ticked (the gearbox's pinion taken) documents
        ''' its pinion page, which reads the chosen pinion and the units of its table's columns.
        ''' </summary>
        <Fact>
        Public Sub Dokumentation_OfARackAndPinionWithItsPinion_ExportsThePdf()
            _manager.ApplikationWechseln(Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange)
            Dim controls = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().ToArray()
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Last"), "M_TechnischerWert"), "100")
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Dynamik"), "n2_TechnischerWert"), "1")
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Dynamik"), "t_TechnischerWert"), "2")
            Feld(Of Telerik.WinControls.UI.RadCheckBox)(Alle(_strecke).OfType(Of Global.NORROVIO.UI.Ritzel.RitzelAuswahl)().Single(), "VerwendenCheckBox").Checked = True
            Dim pdf = Path.Combine(_ordner, "Ritzel.pdf")

            Dim dokument = DokumentationAlsPdf(pdf)

            Assert.Equal(dokument.PageCount, PdfSeiten(pdf))

            ' "Use pinion" ticked with no pinion chosen: the pinion page keeps its labels, without values.
            _strecke.Calc.Regelstrecke.AppLast.RitzelKalkulation = Nothing
            Using form = Dokumentation()
                Dim tabelle = CType(Rufe(form, "GetPrintDocument"), C1.C1Preview.C1PrintDocument).Body.Children.OfType(Of C1.C1Preview.RenderTable)().Single(Function(t) t.Cells(1, 0).Text = Global.NORROVIO.Main.gApp.Language.Text("Regelstrecke_Ritzel_RitzelTyp"))
                Assert.Null(tabelle.Cells(1, 2).Text)
            End Using
        End Sub

        ''' <summary>A travel drive with "Use wheel" ticked and no wheel chosen documents its wheel page without values.</summary>
        <Fact>
        Public Sub Dokumentation_OfATravelDriveWithoutAChosenWheel_PrintsTheWheelPageWithoutValues()
            _manager.ApplikationWechseln(Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Fahrantrieb)
            Feld(Of Telerik.WinControls.UI.RadCheckBox)(Alle(_strecke).OfType(Of Global.NORROVIO.UI.Rad.RadAuswahl)().Single(), "VerwendenCheckBox").Checked = True
            _strecke.Calc.Regelstrecke.AppLast.RadKalkulation = Nothing
            Using form = Dokumentation()
                Dim tabellen = CType(Rufe(form, "GetPrintDocument"), C1.C1Preview.C1PrintDocument).Body.Children.OfType(Of C1.C1Preview.RenderTable)()
                Dim rad = tabellen.Single(Function(t) t.Cells(7, 0).Text = Global.NORROVIO.Main.gApp.Language.Text("norrovio_lblFan_Rollwiderstand"))
                Assert.Null(rad.Cells(1, 2).Text)
            End Using
        End Sub

        ''' <summary>
        ''' An angle gearbox's expert documentation: the gearing table's WI row shows the angle stage, and each
        ''' gauge's table fills its rows from the first one below its header.
        ''' </summary>
        <Fact>
        Public Sub Dokumentation_OfAnAngleGearboxInExpertMode_PrintsTheAngleStageAndEachGaugeFromItsFirstRow()
            _strecke.Getriebe = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe("NW060-5-2A")
            _manager.NeuBerechnen(False)
            Using form = Dokumentation()
                Feld(Of Telerik.WinControls.UI.RadRadioButton)(form, "ExpertenmodusRadRadioButton").IsChecked = True

                Dim dokument = CType(Rufe(form, "GetPrintDocument"), C1.C1Preview.C1PrintDocument)

                Dim tabellen = dokument.Body.Children.OfType(Of C1.C1Preview.RenderArea)().SelectMany(Function(a) a.Children.OfType(Of C1.C1Preview.RenderTable)()).ToList()
                Dim verzahnung = tabellen.Single(Function(t) t.Cells(1, 0).Text = "Gearing planetary stage 1: service life")
                Assert.Equal("Gearing angle stage: service life", verzahnung.Cells(3, 0).Text)
                Dim messuhren = tabellen.Where(Function(t) t.Cells.Any(Function(c) c.Text = "Ratio")).ToList()
                Assert.True(messuhren.Count >= 2)
                Assert.All(messuhren, Sub(t) Assert.Equal("Mass moment of inertia", t.Cells(1, 0).Text))
            End Using
        End Sub

        ''' <summary>The order request dialog as the ribbon's button fills it, with quantities and remarks typed in.</summary>
        Private Function Bestellanfrage(bemerkung As String, ParamArray staffeln() As String) As BestellAnfrageForm
            Dim anfrage As New Global.NORROVIO.BestellAnfrage(_strecke.Motor, _strecke.Getriebe, _strecke.Calc.Ergebnisse.Produktschlüssel, Nothing)
            Dim form As New BestellAnfrageForm With {.AnfrageBezeichnung = anfrage.AnfrageBezeichnung, .MotorHinweis = anfrage.MotorHinweis}
            form.Show()
            For i = 0 To staffeln.Length - 1
                Feld(Of Control)(form, $"txtPos{i + 1}").Text = staffeln(i)
            Next
            Feld(Of Control)(form, "txtBemerkungen").Text = bemerkung
            Return form
        End Function

        <Fact>
        Public Sub Bestellanfrage_PrintsTheRequestWithItsQuantities_ButNotWithRemarksOver200Characters()
            Using form = Bestellanfrage("Bitte mit Schmierung F", "10", "50")
                Dim seiten = 0
                Modal(Of Global.Nova.UI.Printing.frmPreView)(
                    Sub() Feld(Of Telerik.WinControls.UI.RadButton)(form, "OkRadButton").PerformClick(),
                    Sub(vorschau) seiten = vorschau.Document.PageCount)
                Assert.Equal({"10", "50"}, form.Staffeln.Cast(Of String)())
                Assert.True(seiten >= 1)
            End Using

            Using form = Bestellanfrage(New String("x"c, 201), "10")
                Feld(Of Telerik.WinControls.UI.RadButton)(form, "OkRadButton").PerformClick()
                Assert.Empty(form.Staffeln)
                ' The dialog stays open with what was typed, so the remark can be shortened.
                Assert.Equal(DialogResult.None, form.DialogResult)
                Assert.DoesNotContain(System.Windows.Forms.Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is Global.Nova.UI.Printing.frmPreView)
            End Using
        End Sub

        ''' <summary>A tier typed and deleted again leaves its box open for a new entry while the tier before it is filled.</summary>
        <Fact>
        Public Sub Bestellanfrage_GeloeschteStaffel_BleibtEingebbar()
            Using form = Bestellanfrage("", "10", "50", "100")
                Feld(Of Control)(form, "txtPos3").Text = ""
                Assert.True(Feld(Of Control)(form, "txtPos3").Enabled)
                Feld(Of Control)(form, "txtPos2").Text = ""
                Assert.True(Feld(Of Control)(form, "txtPos2").Enabled)
                Assert.False(Feld(Of Control)(form, "txtPos3").Enabled)
                Feld(Of Control)(form, "txtPos1").Text = ""
                Assert.False(Feld(Of Control)(form, "txtPos2").Enabled)
            End Using
        End Sub

        Private Function CadDaten() As CadDatenForm
            Dim form As New CadDatenForm With {
                .Motor = _strecke.Motor, .Getriebe = _strecke.Getriebe, .Produktschluessel = _strecke.VollständigerProduktschlüssel,
                .LicUserdata = New Global.NORROVIO.Activation.License, .Zubehoer = Enumerable.Empty(Of Global.NORROVIO.UI.Zubehoer.IZubehoer)()}
            form.Show()
            Return form
        End Function

        <Fact>
        Public Sub CadDaten_WritesTheRequestFileWithItsChecksum_IntoAnExistingFolderOnly()
            Global.NORROVIO.Main.gApp.Environment.Config.CadFilePath = _ordner
            Using form = CadDaten()
                Feld(Of Telerik.WinControls.UI.RadButton)(form, "DateiSpeichernButton").PerformClick()
            End Using
            Dim datei = Assert.Single(Directory.GetFiles(_ordner, "*.txt"))
            Dim inhalt = File.ReadAllText(datei)
            Assert.Contains("Gearbox: Code#" & _strecke.VollständigerProduktschlüssel & vbCrLf, inhalt)
            Assert.Contains("Motor: Manufacturer#Muster Antriebe", inhalt)
            Assert.Matches("\r\nHash: Code#\S+$", inhalt)

            Dim fehlt = Path.Combine(_ordner, "fehlt")
            Global.NORROVIO.Main.gApp.Environment.Config.CadFilePath = fehlt
            Using form = CadDaten()
                Feld(Of Telerik.WinControls.UI.RadButton)(form, "DateiSpeichernButton").PerformClick()
            End Using
            Assert.False(Directory.Exists(fehlt))
        End Sub

        <Fact>
        Public Sub JsonExport_CopiesTheGearboxRequestOfTheLastCalculation()
            Clipboard.Clear()
            Using form As New JsonExportForm(_strecke, _manager.ApplikationsManager.GetSerializedLast())
                form.Show()
                Feld(Of Telerik.WinControls.UI.RadRadioButton)(form, "GetriebeKalkulationRadRadioButton").IsChecked = True
                Feld(Of Telerik.WinControls.UI.RadButton)(form, "InZwischenablageKopierenRadButton").PerformClick()
            End Using

            Dim json = Newtonsoft.Json.Linq.JObject.Parse(Clipboard.GetText())
            Assert.Contains(json.Descendants().OfType(Of Newtonsoft.Json.Linq.JValue)(), Function(v) v.ToString() = _strecke.Getriebe.Serie)
        End Sub

    End Class

End Namespace
