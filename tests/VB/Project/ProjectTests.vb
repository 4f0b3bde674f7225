Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI
Imports V4 = NORROVIO.Serialization.V4.Regelstrecke

Namespace Project

    ''' <summary>
    ''' The main window's project jobs (files, designs, undo, compare, closing) through its own menu
    ''' handlers, shortcuts and managers, behind Main.Init() as the program joins them. One window
    ''' serves all tests, as in the program; each test starts a new project. Its questions and file
    ''' dialogs are answered from a timer inside their modal loop, as a user would.
    ''' </summary>
    Public Class ProjectTests
        Implements IDisposable

        Private Shared ReadOnly Ordner As String = AppContext.BaseDirectory
        Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly

        Private Shared ReadOnly Fenster As New Lazy(Of MainForm)(
            Function()
                Tools.Programm.Starten()
                ' As Sub Main does: questions are shown (and answered here), not suppressed.
                Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen = True
                Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen = True
                Global.NORROVIO.Main.gApp.Environment.Config.ReleaseinformationenAnzeigen = False
                Dim f As New MainForm()
                Dim gezeigt = False
                AddHandler f.Shown, Sub() gezeigt = True
                f.Show()
                Do Until gezeigt
                    Windows.Forms.Application.DoEvents()
                Loop
                Return f
            End Function)

        Private ReadOnly _f As MainForm = Fenster.Value

        Public Sub New()
            ' The window may have been made by an earlier class (MeldungslisteTests), and a class with repositories of
            ' its own since have cleared Repositories.Current.
            Tools.Programm.Starten()
            Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen = True
            Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen = True
            Taste(Keys.Control Or Keys.Shift Or Keys.N)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen = False
            Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen = False
            ' An answer not used by this test must not answer another test's dialog.
            For Each t In Antworten
                t.Dispose()
            Next
            Antworten.Clear()
            Dim f = Fehler
            Fehler = Nothing
            If f IsNot Nothing Then ExceptionDispatchInfo.Capture(f).Throw()
        End Sub

#Region "Helpers"

        Private Shared Function Mitglied(o As Object, name As String) As Object
            Dim t = o.GetType()
            Do
                Dim p = t.GetProperty(name, Flags)
                If p IsNot Nothing Then Return p.GetValue(o)
                Dim f = t.GetField(name, Flags)
                If f IsNot Nothing Then Return f.GetValue(o)
                t = t.BaseType
            Loop
        End Function

        Private Shared Function Rufe(o As Object, name As String, ParamArray args() As Object) As Object
            Dim t = o.GetType()
            Do
                Dim m = t.GetMethods(Flags).FirstOrDefault(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
                If m IsNot Nothing Then
                    Try
                        Return m.Invoke(o, args)
                    Catch ex As TargetInvocationException
                        ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                    End Try
                End If
                t = t.BaseType
            Loop
        End Function

        Private Shared Function Alle(c As Control) As IEnumerable(Of Control)
            Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(Alle(k)))
        End Function

        Private Shared Function Finde(c As Control, name As String) As Control
            Return Alle(c).First(Function(k) k.Name = name)
        End Function

        Private Sub Klick(element As String)
            Rufe(Mitglied(_f, element), "PerformClick")
        End Sub

        Private Sub Taste(tasten As Keys)
            Rufe(_f, "OnKeyDown", New KeyEventArgs(tasten))
        End Sub

        Private ReadOnly Property Manager As UI.Manager.RegelstreckenManager
            Get
                Return _f.RegelstreckenManager
            End Get
        End Property

        Private ReadOnly Property Titel As String()
            Get
                Return Manager.RegistrierteRegelstrecken.Select(Function(r) r.Titel).OrderBy(Function(t) t).ToArray()
            End Get
        End Property

        ''' <summary>Types a value into a field of the current design and leaves it.</summary>
        Private Sub Eingabe(feld As String, text As String)
            Dim box = Finde(CType(Manager.AktuelleRegelstrecke, Control), feld)
            If TypeOf box IsNot UI.Controls.TechnischerWertTextBox Then box = Finde(box, "WertTextBox")
            box.Text = text
            Rufe(box, "EndEdit")
        End Sub

        Private Function Wert(feld As String) As Double
            Return CDbl(Mitglied(Finde(CType(Manager.AktuelleRegelstrecke, Control), feld), "Wert"))
        End Function

        Private Shared ReadOnly Antworten As New List(Of Timer)
        Private Shared Fehler As Exception

        ''' <summary>
        ''' Answers the next dialog of the given form type from a timer tick inside its modal loop. A
        ''' failing answer closes the dialog (the test would wait on it) and fails the test in Dispose.
        ''' </summary>
        Private Shared Sub Beantworte(formTyp As String, antwort As Action(Of Form))
            Dim timer As New Timer With {.Interval = 100}
            Antworten.Add(timer)
            AddHandler timer.Tick,
                Sub()
                    ' Not from inside a DoEvents of the dialog's own Load.
                    If New StackTrace().ToString().Contains("DoEvents") Then Return
                    Dim f = Windows.Forms.Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.IsHandleCreated AndAlso x.Visible AndAlso x.GetType().Name = formTyp)
                    If f Is Nothing Then Return
                    timer.Dispose()
                    ' Posted, so the answer runs inside the dialog's own message loop.
                    f.BeginInvoke(New Action(
                        Sub()
                            Try
                                antwort(f)
                            Catch ex As Exception
                                Fehler = If(Fehler, ex)
                                f.Close()
                            End Try
                        End Sub))
                End Sub
            timer.Start()
        End Sub

        Private Shared Sub DateiAngeben(pfad As String)
            Beantworte("DialogForm",
                Sub(f)
                    Alle(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = pfad
                    f.AcceptButton.PerformClick()
                End Sub)
        End Sub

        ''' <summary>Answers a message box (Mono's) with the given button; returns its text afterwards.</summary>
        Private Shared Function Frage(knopf As String) As Func(Of String)
            Dim text As String = Nothing
            Beantworte("MessageBoxForm",
                Sub(f)
                    text = String.Join(" ", Alle(f).Select(Function(c) c.Text)) & f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f)?.ToString()
                    Alle(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = knopf).PerformClick()
                End Sub)
            Return Function() text
        End Function

        Private Shared Sub Druecke(f As Form, knopf As String)
            Rufe(Finde(f, knopf), "PerformClick")
        End Sub

        Private Sub Fallenlassen(datei As String)
            Rufe(_f, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {datei}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        End Sub

        ''' <summary>Ticks the first designs of the add-from-file dialog, as a user clicks them.</summary>
        Private Shared Sub Ankreuzen(f As Form, anzahl As Integer)
            Dim liste = Alle(f).OfType(Of CheckedListBox)().First()
            For i = 0 To anzahl - 1
                liste.SetItemChecked(i, True)
            Next
        End Sub

        Private Shared Function Datei(name As String) As String
            Dim pfad = Path.Combine(Ordner, "Projekt", name)
            Directory.CreateDirectory(Path.GetDirectoryName(pfad))
            File.Delete(pfad)
            Return pfad
        End Function

#End Region

        <Fact>
        Public Sub ApplicationMenu_SaveAsCloseAndOpen_KeepTheDesignsAndTheirValues()
            Assert.Single(Manager.RegistrierteRegelstrecken)
            Taste(Keys.Control Or Keys.N)
            Eingabe("KATextBox", "1.5")
            Dim pfad = Datei("Zwei.rsdx")

            DateiAngeben(pfad)
            Klick("SpeichernUnterMenuItem")
            Assert.Equal(pfad, _f.Dateiname)
            Assert.False(Manager.UngespeicherteRegelstreckenVorhanden)
            Klick("ProjektSchließenMenuItem")
            Assert.Empty(Manager.RegistrierteRegelstrecken)
            DateiAngeben(pfad)
            Klick("ProjektÖffnenMenuItem")

            Assert.Equal({"Design 1", "Design 2"}, Titel)
            ' The designs are written in the manager's order, which need not be the tabs' order: Design 2's tab is chosen.
            Dim dock = Mitglied(_f, "Dock")
            Rufe(dock, "ActivateWindow", CType(Mitglied(dock, "DockWindows"), IEnumerable).Cast(Of Control)().First(Function(w) w.Text.StartsWith("Design 2")))
            Assert.Equal("Design 2", Manager.AktuelleRegelstrecke.Titel)
            Assert.Equal(1.5, Wert("KATextBox"))
            Assert.Equal(pfad, _f.Dateiname)
        End Sub

        <Fact>
        Public Sub ADamagedFile_IsReportedAsAnError()
            Dim kaputt = Datei("Kaputt.rsdx")
            File.WriteAllText(kaputt, "<?xml version=""1.0""?><NORROVIOData FileVersion=""5""><Regelstrecken><Regel")

            Assert.Throws(Of Xml.XmlException)(Sub() Rufe(_f, "DateiLaden", kaputt))
        End Sub

        <Fact>
        Public Sub AnEleventhDesign_IsRefused()
            For i = 2 To 10
                Taste(Keys.Control Or Keys.N)
            Next
            Assert.Equal(10, Manager.RegistrierteRegelstrecken.Count())

            Taste(Keys.Control Or Keys.N)
            Rufe(Mitglied(Mitglied(_f, "AddTabDocumentWindow"), "TabStripItem"), "PerformClick")
            Assert.Equal(10, Manager.RegistrierteRegelstrecken.Count())
            Assert.False(CBool(Mitglied(Mitglied(_f, "NeuButton"), "Enabled")))
        End Sub

        <Fact>
        Public Sub UndoAndRedo_OfAValueAndOfTheApplication()
            Eingabe("KATextBox", "1.5")
            Rufe(Mitglied(_f, "ApplikationDrehtischToggleButton"), "set_ToggleState", Telerik.WinControls.Enumerations.ToggleState.On)
            Assert.Equal(Applikation.Drehtisch, Manager.ApplikationsManager.Applikation)

            Taste(Keys.Control Or Keys.Z)
            Assert.Equal(Applikation.Allgemein, Manager.ApplikationsManager.Applikation)
            Assert.Equal(1.5, Wert("KATextBox"))
            Taste(Keys.Control Or Keys.Z)
            Assert.Equal(1.0, Wert("KATextBox"))
            Assert.False(Manager.RueckgaengigVerfuegbar)

            Taste(Keys.Control Or Keys.Y)
            Assert.Equal(1.5, Wert("KATextBox"))
            Taste(Keys.Control Or Keys.Y)
            Assert.Equal(Applikation.Drehtisch, Manager.ApplikationsManager.Applikation)
            Assert.False(Manager.WiederholenVerfuegbar)
        End Sub

        <Fact>
        Public Sub Compare_ShowsTheResultsOfTwoDesigns()
            Taste(Keys.Control Or Keys.N)
            Eingabe("t_TechnischerWert", "1")
            Eingabe("n2_TechnischerWert", "1000")
            Dim seiten As String() = Nothing
            Dim ergebnisse As New List(Of Object())
            Beantworte("Regelstreckenvergleich",
                Sub(f)
                    seiten = {Finde(f, "Auslegung1DropDown").Text, Finde(f, "Auslegung2DropDown").Text}
                    For Each seite In {"Regelstreckenergebnisse1", "Regelstreckenergebnisse2"}
                        ergebnisse.Add(CType(Mitglied(Finde(f, seite), "Ergebnisse"), IEnumerable).Cast(Of Object)().Select(Function(e) Mitglied(e, "Wert")).ToArray())
                    Next
                    Druecke(f, "SchliessenButton")
                End Sub)
            Klick("AuslegungVergleichenButton")

            Assert.Equal({"Design 2", "Design 1"}, seiten)
            Assert.NotEmpty(ergebnisse(0))
            Assert.NotEqual(ergebnisse(0), ergebnisse(1))
        End Sub

        <Fact>
        Public Sub Closing_AsksToSaveAChangedProject_AndKeepsTheLayout()
            Eingabe("KATextBox", "3")
            Dim layout = CStr(Rufe(_f, "GetLayoutDateipfad"))
            File.Delete(layout)

            Dim meldung = Frage("Cancel")
            Dim abbrechen As New FormClosingEventArgs(CloseReason.UserClosing, False)
            Rufe(_f, "OnFormClosing", abbrechen)
            Assert.True(abbrechen.Cancel)
            Assert.Contains(Global.NORROVIO.Main.gApp.Language.Text("norrovio_FrageDateiSpeichern"), meldung())
            Assert.False(File.Exists(layout))

            Frage("No")
            Dim schliessen As New FormClosingEventArgs(CloseReason.UserClosing, False)
            Rufe(_f, "OnFormClosing", schliessen)
            Assert.False(schliessen.Cancel)
            Assert.True(File.Exists(layout))
            ' The monitor's DPI is kept: the next start (LoadToolWindows) restores the layout only when it matches.
            Assert.Equal(Telerik.WinControls.NativeMethods.GetMonitorDpi(Screen.FromControl(_f), Telerik.WinControls.NativeMethods.DpiType.Effective), Global.NORROVIO.Main.gApp.Environment.Config.ZuletztVerwendeterMonitorDpi)
        End Sub

        <Fact>
        Public Sub RecentFiles_HoldASavedProject_AfterTheConfigurationIsReadAgain()
            Dim pfad = Datei("Zuletzt.rsdx")
            Global.NORROVIO.Main.gApp.Environment.Config.ReleaseinformationenAnzeigen = False
            DateiAngeben(pfad)
            Klick("SpeichernUnterMenuItem")
            Klick("ProjektSchließenMenuItem")
            Dim eintrag = CType(Mitglied(Mitglied(_f, "Ribbon"), "StartMenuRightColumnItems"), IEnumerable).Cast(Of Object)().First(Function(m) pfad.Equals(Mitglied(m, "Tag")))
            Rufe(eintrag, "PerformClick")
            Assert.Equal(pfad, _f.Dateiname)

            ' As the next start reads them: the list, and a setting saved before in the same file.
            Dim gelesen As New Global.NORROVIO.Configuration.ClientConfiguration()
            Assert.Equal(pfad, gelesen.ZuletztVerwendeteDateien.ToArray().First())
            Assert.False(gelesen.ReleaseinformationenAnzeigen)

            ' An entry is removed by its file name, the collection's key.
            Dim liste As New Global.NORROVIO.Configuration.RecentFiles.RecentFilesCollection()
            liste.Add(New Global.NORROVIO.Configuration.RecentFiles.RecentFileElement With {.Dateiname = pfad})
            liste.Remove(liste.AsList().First())
            Assert.Empty(liste.AsList())
        End Sub

        <Fact>
        Public Sub AnOlderFile_IsOpenedAndUpgraded()
            Dim wert = Function(w As Double) New V4.TechnischerWert With {.Wert = w, .EinheitenID = 2}
            Dim welle = Function() New V4.VerbindungselementTypen.DurchgehendeWelle With {.MassenträgheitGesamtsystem = wert(0.1), .Verdrehsteifigkeit = wert(0)}
            Dim alt As New V4.Regelstrecke With {.Titel = "Spindel alt", .Kommentar = "aus V4", .Applikation = Applikation.Spindel, .Last = New List(Of V4.LastObjekt),
                .Verbindungselemente = New V4.Verbindungselemente(welle(), welle()),
                .Umgebungsbedingungen = New V4.Umgebungsbedingungen With {.TemperaturUmgebung = wert(20), .TemperaturGetriebe = wert(40), .GetriebeStarttemperatur = wert(20), .Aufstellhöhe = wert(0)}}
            Dim pfad = Datei("Alt.rsdx")
            File.WriteAllText(pfad, Global.NORROVIO.Tests.Serialization.RegelstreckenLoaderTests.AlsXml(New V4.NORROVIOData(New List(Of V4.Regelstrecke) From {alt})))

            DateiAngeben(pfad)
            Taste(Keys.Control Or Keys.O)

            Assert.Equal({"Spindel alt"}, Titel)
            Assert.Equal("aus V4", Manager.AktuelleRegelstrecke.Kommentar)
            Assert.Equal(Applikation.Spindel, Manager.ApplikationsManager.Applikation)
            Assert.Equal(pfad, _f.Dateiname)
        End Sub

        <Fact>
        Public Sub ADroppedProject_IsAddedOrOpenedAsANewProject()
            Dim pfad = Datei("Abgelegt.rsdx")
            Taste(Keys.Control Or Keys.N)
            DateiAngeben(pfad)
            Klick("SpeichernUnterMenuItem")
            Taste(Keys.Control Or Keys.Shift Or Keys.N)

            Beantworte("ProjektDragDropRadMessageBox", Sub(f) Druecke(f, "RegelstreckeHinzuladenRadButton"))
            Beantworte("RegelstreckeHinzuladenForm", Sub(f)
                                                         Ankreuzen(f, 1)
                                                         Druecke(f, "UebernehmenRadButton")
                                                     End Sub)
            Fallenlassen(pfad)
            Assert.Equal({"Design 1", "Design 1"}, Titel)
            Assert.Null(_f.Dateiname)

            Beantworte("ProjektDragDropRadMessageBox", Sub(f) Druecke(f, "NeuesProjektRadButton"))
            Fallenlassen(pfad)
            Assert.Equal({"Design 1", "Design 2"}, Titel)
            Assert.Equal(pfad, _f.Dateiname)

            Dim meldung = Frage("OK")
            Fallenlassen(Datei("Notiz.txt"))
            Assert.Contains(Global.NORROVIO.Main.gApp.Language.Text("Msg_DragDrop_FalschesDateiformat"), meldung())
            Assert.Equal(2, Manager.RegistrierteRegelstrecken.Count())
        End Sub

        <Fact>
        Public Sub DesignsFromAFile_AreAddedUpToTheFreeSlots()
            Dim pfad = Datei("Quelle.rsdx")
            Taste(Keys.Control Or Keys.N)
            DateiAngeben(pfad)
            Klick("SpeichernUnterMenuItem")
            For i = 3 To 9
                Taste(Keys.Control Or Keys.N)
            Next

            Beantworte("RegelstreckeHinzuladenForm", Sub(f)
                                                         DateiAngeben(pfad)
                                                         Druecke(f, "BrowseAusgewaehlteDateiRadButton")
                                                         ' One slot is free: the second tick is refused.
                                                         Ankreuzen(f, 2)
                                                         Druecke(f, "UebernehmenRadButton")
                                                     End Sub)
            Klick("HinzuladenButton")

            Assert.Equal(10, Manager.RegistrierteRegelstrecken.Count())
            Assert.Equal("Design 1", Manager.AktuelleRegelstrecke.Titel)
        End Sub

        <Fact>
        Public Sub UndoAndRedo_OfAChosenGearbox()
            CType(Finde(CType(Manager.AktuelleRegelstrecke, Control), "GetriebeBaureiheDropDown"), UI.Controls.UpDownComboBox).SelectedValue = "NW"
            Assert.Equal("NW060-5-2A", Manager.AktuelleRegelstrecke.Getriebe.Produktschluessel)

            Taste(Keys.Control Or Keys.Z)
            Assert.Null(Manager.AktuelleRegelstrecke.Getriebe)
            Taste(Keys.Control Or Keys.Y)
            Assert.Equal("NW060-5-2A", Manager.AktuelleRegelstrecke.Getriebe.Produktschluessel)
        End Sub

        <Fact>
        Public Sub ClosingTheCurrentDesignsTab_MakesTheDesignBeforeItCurrent()
            Taste(Keys.Control Or Keys.N)
            Taste(Keys.Control Or Keys.N)
            Dim dock = Mitglied(_f, "Dock")

            Frage("Yes")
            Rufe(dock, "CloseWindow", Mitglied(dock, "ActiveWindow"))

            Assert.Equal({"Design 1", "Design 2"}, Titel)
            Assert.Equal("Design 2", Manager.AktuelleRegelstrecke?.Titel)
            Assert.Contains(CType(Manager.AktuelleRegelstrecke, Control), CType(Mitglied(dock, "ActiveWindow"), Control).Controls.Cast(Of Control)())
        End Sub

        <Fact>
        Public Sub TheReleaseNotes_LeaveTheMainWindowUsable_AfterTheyClose()
            Beantworte("PdfViewerTelerik", Sub(f) Druecke(f, "SchließenButton"))
            Klick("ReleaseInformationenButton")
            Assert.True(_f.Enabled)
        End Sub

        <Fact>
        Public Sub TitleAndComment_OfADesignWithoutComment_AreSaved()
            Assert.Null(Manager.AktuelleRegelstrecke.Kommentar)
            Beantworte("RegelstreckentexteBearbeiten",
                Sub(f)
                    Assert.Equal("", Finde(f, "KommentarRichTextBox").Text)
                    Finde(f, "TitelTextBox").Text = "Achse X"
                    Finde(f, "KommentarRichTextBox").Text = "checked"
                    Druecke(f, "UebernehmenButton")
                End Sub)
            ' An exception in the dialog's Load reaches the UI thread's handler, as Sub Main's reports it.
            Dim fehler As Exception = Nothing
            Dim melden As Threading.ThreadExceptionEventHandler = Sub(s, e) fehler = e.Exception
            AddHandler Windows.Forms.Application.ThreadException, melden
            Klick("TitelUndKommentarButton")
            RemoveHandler Windows.Forms.Application.ThreadException, melden
            Assert.Null(fehler)
            Assert.Equal("Achse X", Manager.AktuelleRegelstrecke.Titel)
            Assert.Contains("checked", Manager.AktuelleRegelstrecke.Kommentar)
        End Sub

        <Fact>
        Public Sub HelpTemplates_OpenEachShippedTemplateAsADesign_AndShowItsHelp()
            Dim vorlagen = Directory.GetFiles(Global.NORROVIO.Main.gApp.GetHelpTemplatePath(), "*.rsdx")
            Assert.NotEmpty(vorlagen)
            For Each vorlage In vorlagen
                Dim hilfe = {"_DE.pdf", "_EN.pdf"}.Select(Function(s) Path.ChangeExtension(vorlage, Nothing) & s).ToArray()
                Assert.All(hilfe, Sub(h) Assert.True(File.Exists(h), h))

                DateiAngeben(vorlage)
                Klick("TemplatesOeffnenRadButtonElement")

                Assert.Equal({Path.GetFileNameWithoutExtension(vorlage)}, Titel)
                Assert.NotNull(Manager.AktuelleRegelstrecke.Getriebe)
                Dim viewer = Global.NORROVIO.Main.HilfePdfViewer
                Assert.Contains(viewer.Dokument, hilfe)
                Assert.NotNull(Tools.Programm.Feld(Of Telerik.WinControls.UI.RadPdfViewer)(viewer, "PDFViewer").Document)
                viewer.Dispose()
            Next
        End Sub

        <Fact>
        Public Sub DefaultWindows_AfterAToolWindowWasClosed_LeaveTheDesignAreaAtItsSize()
            Dim dock = CType(Mitglied(_f, "Dock"), Telerik.WinControls.UI.Docking.RadDock)
            Klick("StandardFensterAnordnungButton")
            Dim groesse = dock.MainDocumentContainer.Size

            CType(Mitglied(_f, "MessuhrenGrafikToolWindow"), Telerik.WinControls.UI.Docking.DockWindow).Close()
            Klick("StandardFensterAnordnungButton")

            Assert.Equal(groesse, dock.MainDocumentContainer.Size)
        End Sub

    End Class

End Namespace
