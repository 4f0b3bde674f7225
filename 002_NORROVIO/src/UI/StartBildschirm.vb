' A start dialog where the user picks either a load application type, through ten tagged buttons,
' or a control-path file, from a recently-used grid or a file dialog. The caller reads the choice
' through GewaehlteApplikation and DateiPfad. The constructor tags the buttons, binds the
' recent-file grid and then localizes texts and column headers by name, so the grid columns must
' exist by then. Every close goes through FormClosing, which fills in a default application and
' sets the result to OK. An embedded browser shows a language-specific news page, and its toolbar
' buttons follow the browser history.
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports Nova.WinForms.TelerikExt.Extensions
Imports Telerik.WinControls.UI

Namespace UI
    Partial Public Class StartBildschirm
        Inherits NorrovioForm
        ''' <summary>
        ''' Stays Nothing until a load-type button is clicked, and FormClosing replaces Nothing with
        ''' Allgemein, so after closing it always holds a value.
        ''' </summary>
        Private _applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation?
        ''' <summary>
        ''' Set by DateiOeffnen or AusgewaehlteDateiOeffnen; reset to an empty string when a chosen
        ''' recent file no longer exists.
        ''' </summary>
        Private _dateiPfad As String

        ''' <summary>
        ''' Button tags must be set before any load-type click can be handled, and ReadData binds
        ''' the grid before InitLocalization sets header texts on the columns "Dateiname" and
        ''' "Pfad".
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            InitButtonTags()
            ReadData()
            InitLocalization()
        End Sub

        Private Sub ZuletztGeoeffneteDateienRadGridView_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles ZuletztGeoeffneteDateienRadGridView.CellFormatting
            e.SetCellFormatting()
        End Sub

        Private Sub ZuletztGeoeffneteDateienRadGridView_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) Handles ZuletztGeoeffneteDateienRadGridView.ViewCellFormatting
            ' Left-aligns header and group cells only; data cells keep their own alignment.
            If TypeOf e.CellElement Is GridHeaderCellElement OrElse TypeOf e.CellElement Is GridGroupContentCellElement Then
                e.CellElement.TextAlignment = ContentAlignment.MiddleLeft
            End If
        End Sub

        ''' <summary>
        ''' One grid row per recent file, splitting the full path into file name and folder; for
        ''' example, C:\Daten\Achse.xyz gives Dateiname "Achse.xyz" and Pfad "C:\Daten".
        ''' </summary>
        Private Class ZuletztGeoeffneteDatei

            Public Sub New(datei As String)
                Dateiname = System.IO.Path.GetFileName(datei)
                Pfad = System.IO.Path.GetDirectoryName(datei)
                FullPath = datei
            End Sub

            Public Property Dateiname() As String

            Public Property Pfad() As String

            Public Property FullPath() As String
        End Class

        ''' <summary>
        ''' Runs on every close, whichever control closed the form; the result is forced to OK and
        ''' the application is defaulted to Allgemein when none was picked, so callers always get a
        ''' value.
        ''' </summary>
        Private Sub StartBildschirm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            If Not _applikation.HasValue Then
                _applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End Sub

        Private Sub StartBildschirm_Load(sender As Object, e As EventArgs) Handles Me.Load
            SetNewsLink()
        End Sub

        ''' <summary>
        ''' The wait cursor is set even for header clicks; a negative row index (the header row)
        ''' returns without opening anything. When the file is missing, the result is set to None so
        ''' the dialog stays open.
        ''' </summary>
        Private Sub ZuletztGeoeffneteDateienRadGridView_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) Handles ZuletztGeoeffneteDateienRadGridView.CellDoubleClick
            Cursor.Current = Cursors.WaitCursor
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            If Not AusgewaehlteDateiOeffnen() Then
                Me.DialogResult = DialogResult.None
            End If
        End Sub

        ''' <summary>
        ''' Wired to DurchsuchenRadButton, whatever the method name says, and opens the file-picker
        ''' path.
        ''' </summary>
        Private Sub ProjektOeffnenRadButton_Click(sender As Object, e As EventArgs) Handles DurchsuchenRadButton.Click
            Cursor.Current = Cursors.WaitCursor
            DateiOeffnen()
        End Sub


        ''' <summary>
        ''' Same flow as a double-click on a grid row: an existing file closes with OK, and a
        ''' missing one keeps the dialog open.
        ''' </summary>
        Private Sub UebernehmenRadButton_Click(sender As Object, e As EventArgs) Handles OeffnenRadButton.Click
            Cursor.Current = Cursors.WaitCursor
            If Not AusgewaehlteDateiOeffnen() Then
                Me.DialogResult = DialogResult.None
            End If
        End Sub

        ''' <summary>
        ''' Shared by all ten load-type buttons; the enum value comes from the Tag set in
        ''' InitButtonTags. The handler only records the choice and does not close the form.
        ''' </summary>
        Private Sub OnLastfallButtonClicked(sender As Object, e As EventArgs) Handles AllgemeineLastRadButton.Click, DrehtischRadButton.Click, FahrantriebRadButton.Click, FoerderbandRadButton.Click, KontaktwicklerRadButton.Click, RiemenRadButton.Click, RitzelZahnstangeRadButton.Click, SchubkurbelRadButton.Click, SpindelRadButton.Click, ZentrumswicklerRadButton.Click
            _applikation = CType(DirectCast(sender, RadButton).Tag, DriveControl.Regelstrecke.Last.Einstellungen.Applikation)
        End Sub


        Private Sub BackWardsToolStripButton_Click(sender As Object, e As EventArgs) Handles BackWardsToolStripButton.Click
            NewsWebBrowser.GoBack()
        End Sub

        Private Sub ForwardsToolStripButton_Click(sender As Object, e As EventArgs) Handles ForwardsToolStripButton.Click
            NewsWebBrowser.GoForward()
        End Sub

        Private Sub RefreshToolStripButton_Click(sender As Object, e As EventArgs) Handles RefreshToolStripButton.Click
            NewsWebBrowser.Refresh()
        End Sub

        Private Sub HomeToolStripButton_Click(sender As Object, e As EventArgs) Handles HomeToolStripButton.Click
            SetNewsLink()
        End Sub

        ''' <summary>
        ''' Runs after each navigation so Back and Forward match the browser's current history.
        ''' </summary>
        Private Sub NewsWebBrowser_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles NewsWebBrowser.Navigated
            SetMoveButtonsEnabled()
        End Sub

        ''' <summary>
        ''' Nothing only while the form is open and no load type has been clicked.
        ''' </summary>
        Public ReadOnly Property GewaehlteApplikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation?
            Get
                Return _applikation
            End Get
        End Property

        ''' <summary>
        ''' Nothing or empty when no file was chosen, or after a missing recent file cleared it.
        ''' </summary>
        Public ReadOnly Property DateiPfad As String
            Get
                Return _dateiPfad
            End Get
        End Property

        ''' <summary>
        ''' The news URL is looked up by the UI language's two-letter code. A non-empty link must be
        ''' an absolute URI, since New Uri throws otherwise. An empty link disables the navigation
        ''' buttons instead of loading a page.
        ''' </summary>
        Private Sub SetNewsLink()
            Dim newsLink = DriveControl.Repositories.Repositories.Current.DropDownsRepository.GetLanguage(Main.gApp.Language.TwoLetterIsoLanguageName).NewsLink
            If Not String.IsNullOrEmpty(newsLink) Then
                NewsWebBrowser.Url = New Uri(newsLink)
            Else
                BackWardsToolStripButton.Enabled = False
                ForwardsToolStripButton.Enabled = False
                RefreshToolStripButton.Enabled = False
            End If
        End Sub

        Private Sub SetMoveButtonsEnabled()
            BackWardsToolStripButton.Enabled = NewsWebBrowser.CanGoBack
            ForwardsToolStripButton.Enabled = NewsWebBrowser.CanGoForward
        End Sub

        ''' <summary>
        ''' The path is stored even if the file does not exist, but DialogResult becomes OK only for
        ''' an existing file; cancelling the dialog changes nothing.
        ''' </summary>
        Private Sub DateiOeffnen()
            Using ofd = New OpenFileDialog()
                ofd.Filter = Main.gApp.GetRegelstreckenDateiOeffnenDialogFilter()
                If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    _dateiPfad = ofd.FileName
                    If IO.File.Exists(_dateiPfad) Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Uses the grid's current row as the selection. A missing file is reported with {filename}
        ''' replaced by its path, removed from the recently-used list and cleared, and the grid is
        ''' rebound so the removal shows. False tells the callers to keep the dialog open.
        ''' </summary>
        Private Function AusgewaehlteDateiOeffnen() As Boolean
            Dim datei = ZuletztGeoeffneteDateienRadGridView.GetCurrentRow(Of ZuletztGeoeffneteDatei)()
            _dateiPfad = datei.FullPath
            If IO.File.Exists(_dateiPfad) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Return True
            Else
                MessageBoxManager.Show(Main.gApp.Language.Text("NORROVIO_MsgDateiExistiertNicht").Replace("{filename}", _dateiPfad), vbExclamation, "NORROVIO")
                Tools.ZuletztVerwendetEntfernen(_dateiPfad)
                _dateiPfad = ""
                ReadData()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds a left-aligned ColumnHeader with the given text.
        ''' </summary>
        Private Function GetColumnHeader(headerText As String) As ColumnHeader
            Return New ColumnHeader() With {
                .Text = headerText,
                .TextAlign = HorizontalAlignment.Left
            }
        End Function

        ''' <summary>
        ''' Every visible text and tooltip is looked up by resource key in the current UI language.
        ''' </summary>
        Private Sub InitLocalization()
            Text = Main.gApp.Language.Text("StartBildschirm_Titel")
            WelcheAktionMoechtenSieDurchfuehrenlLabel.Text = Main.gApp.Language.Text("StartBildschirm_WelcheAktionDurchfuehren")
            NeueAuslegungLabel.Text = Main.gApp.Language.Text("StartBildschirm_EineNeueAuslegungDurchfuehren")
            EineZuletztVerwendeteRegelstreckeOeffnenLabel.Text = Main.gApp.Language.Text("StartBildschirm_EineZuletztVerwendeteRegelstreckeOeffnen")
            AllgemeineLastRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_tstcmdAllgLast")
            DrehtischRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuDrehtisch")
            FahrantriebRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuFahrantrieb")
            FoerderbandRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuFoerderband")
            KontaktwicklerRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuOWickler")
            RiemenRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuRiemen")
            RitzelZahnstangeRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuRitzelZahnstangen")
            SchubkurbelRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuSchubkurbel")
            SpindelRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuSpindel")
            ZentrumswicklerRadButton.ButtonElement.ToolTipText = Main.gApp.Language.Text("norrovio_mnuZWickler")

            ' The column names match the property names of ZuletztGeoeffneteDatei that the grid is
            ' bound to.
            CType(ZuletztGeoeffneteDateienRadGridView.Columns("Dateiname"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("StartBildschirm_DateinameSpaltenTitel")
            CType(ZuletztGeoeffneteDateienRadGridView.Columns("Pfad"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("StartBildschirm_PfadSpaltenTitel")

            DurchsuchenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Durchsuchen")
            OeffnenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Oeffnen")
        End Sub

        Private Sub ReadData()
            GetColumnHeader(Main.gApp.Language.Text("StartBildschirm_DateinameSpaltenTitel"))
            GetColumnHeader(Main.gApp.Language.Text("StartBildschirm_PfadSpaltenTitel"))

            ' Snapshots the configured recent-file list and turns each entry into a row. Open is
            ' enabled only when there is at least one entry, so an empty list leaves the grid
            ' empty and Open disabled.
            Dim z = Main.gApp.Environment.Config.ZuletztVerwendeteDateien.ToArray()
            Dim dl = z.Select(Function(d) New ZuletztGeoeffneteDatei(d)).ToList()
            ZuletztGeoeffneteDateienRadGridView.DataSource = dl
            ZuletztGeoeffneteDateienRadGridView.AutoSizeRows = True
            OeffnenRadButton.Enabled = dl.Any()
        End Sub

        ''' <summary>
        ''' Each button carries its enum value in Tag, and OnLastfallButtonClicked reads it back. A
        ''' new load-type button needs both a tag here and an entry in that handler's Handles list.
        ''' </summary>
        Private Sub InitButtonTags()
            AllgemeineLastRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein
            DrehtischRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Drehtisch
            FahrantriebRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Fahrantrieb
            FoerderbandRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Förderband
            KontaktwicklerRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler
            RiemenRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Riemen
            RitzelZahnstangeRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange
            SchubkurbelRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Schubkurbel
            SpindelRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Spindel
            ZentrumswicklerRadButton.Tag = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler
        End Sub
    End Class
End Namespace
