' Shows a program info dialog with the version, the build time taken from the entry assembly's
' file write time, the user and machine names, and the online update status. A background worker
' checks the network and queries the updater. It reports each outcome by raising StateChanged,
' whose handler stores the latest state and updates the button, label and icon on the UI thread.
' The button handler reads that stored state to choose between searching again and installing. The
' install worker searches again first and, if updates are still available, runs the updater and
' ends the application. A failed query is kept so the details link can show it and start a retry.
Imports NORROVIO.Lib.EventArgs
Imports System.Threading
Imports System.Globalization
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports Telerik.WinControls
Imports Nova.ApplicationUpdate
Imports NORROVIO.Extensions
Imports Nova.UI

Namespace UI
Public Class Programminfo
    Inherits NORROVIO.UI.Common.NorrovioForm

    ''' <summary>
    ''' Raised from worker threads; StateHasChanged is its only subscriber, attached in the
    ''' constructor and removed on Disposed.
    ''' </summary>
    Private Event StateChanged As EventHandler(Of OnlineupdateStateChangedEventArgs)
    ''' <summary>
    ''' Latest reported state; the click handler and the install worker read it to decide whether an
    ''' update is pending.
    ''' </summary>
    Private _currentState As OnlineupdateStateChangedEventArgs
    ''' <summary>
    ''' Exception from the most recent failed update query, shown through the details link.
    ''' </summary>
    Private _verbindungsfehler As Exception

    Private Sub Me_Disposed() Handles Me.Disposed
        RemoveHandler StateChanged, AddressOf StateHasChanged
    End Sub

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Shows a neutral valid icon until the first search reports a result.
        UpdateStatePictureBox.SvgImage = My.Resources.ValidSvg
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        AddHandler StateChanged, AddressOf StateHasChanged

    End Sub

    Private Sub Programminfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        SetTranslations()
        CopyrightLabel.Text = $"Copyright © 2007-{Date.Now.Year} Fensania GmbH"

        VersionLabel.Text = My.Application.Info.Version.ToString(3)
        Dim aktuelleKultur As CultureInfo = Tools.GetCurrentCultureInfo()
        ' Format "G" gives the short date with long time in the culture returned by Tools.
        VersionsdatumLabel.Text = IO.File.GetLastWriteTime(Reflection.Assembly.GetEntryAssembly().Location).ToString("G", aktuelleKultur)

        If String.IsNullOrEmpty(System.Environment.UserDomainName) Then
            BenutzerLabel.Text = System.Environment.UserName
        Else
            BenutzerLabel.Text = $"{System.Environment.UserDomainName}\{System.Environment.UserName}"
        End If

        RechnerLabel.Text = System.Environment.MachineName

        ' The first search starts as soon as the dialog loads.
        SearchUpdatesBackgroundWorker.RunWorkerAsync()
    End Sub

    Private Sub UpdatesSuchenAktualisierenButton_Click(sender As Object, e As EventArgs) Handles UpdatesSuchenAktualisierenButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' When updates are pending the button installs them; otherwise it searches again.
        If _currentState.UpdatesAvailable Then
            ExecuteUpdateBackgroundWorker.RunWorkerAsync()
        Else
            SearchUpdatesBackgroundWorker.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Runs on whichever thread raised the event, usually a worker thread, so the state is stored
    ''' there and controls are changed only inside Invoke.
    ''' </summary>
    Private Sub StateHasChanged(sender As Object, e As OnlineupdateStateChangedEventArgs)
        _currentState = e

        Invoke(New Action(
                   Sub()
                       If e.UpdatesAvailable Then
                           UpdatesSuchenAktualisierenButton.Text = Main.gApp.Language.Text("OnlineUpdate_UpdateNow")
                       Else
                           UpdatesSuchenAktualisierenButton.Text = Main.gApp.Language.Text("OnlineUpdate_SearchForUpdates")
                       End If

                       UpdateStateLabel.Text = e.StateDescription
                       UpdateStatePictureBox.SvgImage = e.Icon
                   End Sub
               ))
    End Sub


    Private Sub DetailsLabel_Click(sender As Object, e As EventArgs) Handles DetailsLabel.Click
        Cursor.Current = Cursors.WaitCursor

        ' Produces the text "407"; if the stored error message contains it, the details dialog is
        ' told that proxy authentication is required.
        Dim proxyAnmeldungErforderlich As String = CInt(Net.HttpStatusCode.ProxyAuthenticationRequired).ToString()

        Using details As New Meldungsdetails(_verbindungsfehler.Message, _verbindungsfehler.Message.Contains(proxyAnmeldungErforderlich))
            ' Closing the details dialog with OK starts a new search.
            If details.ShowDialog(Me) = DialogResult.OK Then
                SearchUpdatesBackgroundWorker.RunWorkerAsync()
            End If
        End Using
    End Sub


    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("Ribbon_Programminfo")
        VersionTitelLabel.Text = Main.gApp.Language.Text("Programminfo_Version")
        DatumTitelLabel.Text = Main.gApp.Language.Text("Programminfo_Datum")
        BenutzerTitelLabel.Text = Main.gApp.Language.Text("norrovio_Benutzer")
        RechnerTitelLabel.Text = Main.gApp.Language.Text("Programminfo_Rechner")
        SchließenButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")
    End Sub

    ''' <summary>
    ''' DoWork runs off the UI thread, so the spinner and control changes are marshalled through
    ''' Invoke before the blocking search.
    ''' </summary>
    Private Sub SearchUpdatesBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchUpdatesBackgroundWorker.DoWork
        Invoke(New Action(
                   Sub()
                       Cursor = Cursors.WaitCursor
                       DetailsLabel.Visible = False
                       UpdateStatePictureBox.Visible = False
                       Ladekringel.Visible = True
                       Ladekringel.StartWaiting()
                       UpdatesSuchenAktualisierenButton.Enabled = False

                   End Sub))

        SearchForUpdates()
    End Sub

    ''' <summary>
    ''' Raised on the thread that started the worker, here the UI thread, so controls are reset
    ''' directly.
    ''' </summary>
    Private Sub SearchUpdatesBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchUpdatesBackgroundWorker.RunWorkerCompleted
        Cursor = Cursors.Default
        UpdateStatePictureBox.Visible = True
        Ladekringel.Visible = False
        Ladekringel.StopWaiting()
        UpdatesSuchenAktualisierenButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Reports "searching" first and then exactly one outcome: no rights, updates available, up to
    ''' date, connection error, or no network.
    ''' </summary>
    Private Sub SearchForUpdates()
        RaiseEvent StateChanged(Me, New OnlineupdateStateChangedEventArgs(False, Main.gApp.Language.Text("OnlineUpdate_SearchingForUpdates"), Nothing))

        If NetworkInterface.GetIsNetworkAvailable() Then

            ' damit Laderingel anzeige angezeigt werden kann
            Thread.Sleep(500)
            Dim updater = OnlineUpdate.GetUpdater()
            Dim fehlerBeiUpdateSuche As Boolean = False

            Try
                ' Rights are checked before availability; UpdatesAvailable is compared as a count,
                ' so any value above zero means updates are pending.
                If Not updater.UpdatesPossible Then
                    RaiseEvent StateChanged(Me, New OnlineupdateStateChangedEventArgs(False, Main.gApp.Language.Text("OnlineUpdate_NoRights"), My.Resources.WarningErrorSvg))
                ElseIf updater.UpdatesAvailable > 0 Then
                    Dim status As String = Main.gApp.Language.Text("OnlineUpdate_UpdatesAvailable")

                    If CommandLine.Adminmodus Then
                        status &= " [ADMIN-TESTVERSION]"
                    End If

                    RaiseEvent StateChanged(Me, New OnlineupdateStateChangedEventArgs(True, status, My.Resources.WarningSvg))
                Else
                    RaiseEvent StateChanged(Me, New OnlineupdateStateChangedEventArgs(False, Main.gApp.Language.Text("OnlineUpdate_UpToDate"), My.Resources.ValidSvg))
                End If
            Catch ex As Exception
                fehlerBeiUpdateSuche = True
                _verbindungsfehler = ex
                RaiseEvent StateChanged(Me, New OnlineupdateStateChangedEventArgs(False, Main.gApp.Language.Text("Aktivierung_Verbindungsfehler"), My.Resources.WarningErrorSvg))
            End Try

            Invoke(New Action(
                       Sub()
                           ' Invoke is synchronous, so the label already holds the new text; the
                           ' link is placed right after it, e.g. X 120 plus width 200 gives X 320,
                           ' keeping its Y.
                           DetailsLabel.Location = New Point(UpdateStateLabel.Location.X + UpdateStateLabel.Width, DetailsLabel.Location.Y)
                       End Sub
            ))
            Invoke(New Action(
                       Sub()
                           DetailsLabel.Visible = fehlerBeiUpdateSuche
                       End Sub
                  ))

        Else
            ' Without a network interface no updater is contacted and the details link stays
            ' hidden.
            RaiseEvent StateChanged(Me, New OnlineupdateStateChangedEventArgs(False, Main.gApp.Language.Text("norrovio_OU_Internet"), My.Resources.WarningErrorSvg))
            Invoke(New Action(
                        Sub()
                            DetailsLabel.Visible = False
                        End Sub
                  ))
        End If

    End Sub

    ''' <summary>
    ''' Searches again before installing so that the decision uses fresh state rather than the state
    ''' from the button click.
    ''' </summary>
    Private Sub ExecuteUpdateBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ExecuteUpdateBackgroundWorker.DoWork

        Invoke(New Action(
                   Sub()
                       Cursor = Cursors.WaitCursor
                       DetailsLabel.Visible = False
                       UpdatesSuchenAktualisierenButton.Enabled = False
                       Ladekringel.Visible = True
                       Ladekringel.StartWaiting()
                   End Sub))

        SearchForUpdates()

        ' RaiseEvent calls StateHasChanged synchronously, so _currentState already holds the
        ' result of the search above.
        If _currentState.UpdatesAvailable Then
            RaiseEvent StateChanged(Me, New OnlineupdateStateChangedEventArgs(True, Main.gApp.Language.Text("OnlineUpdate_Updating"), Nothing))

            Dim updater = OnlineUpdate.GetUpdater()
            ' After UpdatesExecute returns, the End statement that follows terminates the
            ' application, so RunWorkerCompleted runs only when no update was started or an
            ' exception escaped.
            updater.UpdatesExecute()

            End
        End If
    End Sub

    Private Sub ExecuteUpdateBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ExecuteUpdateBackgroundWorker.RunWorkerCompleted
        ' Exceptions thrown in DoWork arrive in e.Error; after they are shown, a new search
        ' refreshes the displayed status.
        If e.Error IsNot Nothing Then
            System.Windows.Forms.MessageBox.Show(Me, e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        SearchUpdatesBackgroundWorker.RunWorkerAsync()
        Cursor = Cursors.Default

        Ladekringel.Visible = False
        Ladekringel.StopWaiting()
        UpdatesSuchenAktualisierenButton.Enabled = True
    End Sub

End Class
End Namespace
