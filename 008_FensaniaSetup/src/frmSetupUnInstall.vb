' Runs the uninstall dialog. On load it shows the install and settings paths and enables the
' uninstall button from the installation's permissions. Clicking uninstall copies the settings
' checkbox onto the shared Main.gInstallation and starts a BackgroundWorker, which calls
' UnInstall, UnInstallLinks and UnRegister in that order. mInstallation points at that same
' object, so its Progress and Exception events reach this form, and progress is forwarded through
' ReportProgress to update the bar and labels. When the worker ends, Complete is enabled and
' success is announced only without error or cancel.
Partial Public Class frmSetupUnInstall
    Inherits NORROVIO.UI.Dialoge.frmNorrovioBaseDialog

    ''' <summary>
    ''' Assigned only in cmdUninstall_Click, so its events are handled only once an uninstall has
    ''' started.
    ''' </summary>
    Private WithEvents mInstallation As Nova.Setup.SetupInstallation
    Private mbCompleted As Boolean

    Public Overrides Sub SetTexte()
        Me.Text = WizardApplication.Resources.GetString("frmSetupBase_Title")
        Me.lblHinweis.Text = WizardApplication.Resources.GetString("frmSetupUnInstall_lblHinweis")
        Me.lblKomponenteInfo.Text = WizardApplication.Resources.GetString("frmSetupUnInstall_lblKomponenteInfo")
        Me.cmdUninstall.Text = WizardApplication.Resources.GetString("frmSetupUnInstall_cmdUninstall")
        Me.cmdCancel.Text = WizardApplication.Resources.GetString("frmSetupUnInstall_cmdCancel")
        Me.cmdComplete.Text = WizardApplication.Resources.GetString("frmSetupUnInstall_cmdComplete")
        Me.lblRechte.Text = WizardApplication.Resources.GetString("frmSetupUnInstall_lblRechte")
        Me.chkDeleteSettings.Text = WizardApplication.Resources.GetString("frmSetupUnInstall_chkDeleteSettings")

        ' Cleared so no component or file shows until the first progress report.
        Me.lblKomponente.Text = ""
        Me.lblFile.Text = ""
    End Sub

    Private Sub ExecuteUnInstall()
        Try

            mInstallation.UnInstall()
            mInstallation.UnInstallLinks()                 'De-Installiert Start Menü und Desktop-Verknüpfungen
            mInstallation.UnRegister 'Hiermit wird die Deinstallation unter Programme und Funktionen angezeigt

            ' Sets the bar to 100 after all three steps, whatever percentage the last Progress
            ' event reported.
            BackgroundWorker.ReportProgress(100)

        Catch ex As Exception
            ' Every exception is shown here and rethrown, so RunWorkerCompleted gets it in e.Error.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
            Throw
        End Try
    End Sub

    Private Sub SetRights()
        ' Both flags must be true; lblRechte is shown when CanUninstall alone is false.
        Me.cmdUninstall.Enabled = Main.gInstallation.IsAllowed And Main.gInstallation.CanUninstall
        Me.lblRechte.Visible = Not Main.gInstallation.CanUninstall
    End Sub

    Private Sub frmSetupUnInstall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label gets the path shortened to 90, while the tooltip keeps the full path.
        lblPath.Text = Main.GetShortenedPath(Main.gInstallation.InstallLocation, 90)
        ToolTip.SetToolTip(lblPath, Main.gInstallation.InstallLocation)
        lblPathSettings.Text = Main.GetShortenedPath(Main.gInstallation.SettingsLocation, 90)
        ToolTip.SetToolTip(lblPathSettings, Main.gInstallation.SettingsLocation)

        SetRights()

    End Sub

    Private Sub cmdComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComplete.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdUninstall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUninstall.Click

        ' Uninstall is hidden and Complete is shown disabled, so the run cannot start twice;
        ' Complete is enabled only in RunWorkerCompleted.
        Me.cmdComplete.Visible = True
        Me.cmdComplete.Enabled = False
        Me.cmdUninstall.Visible = False

        Main.gInstallation.RemoveSettings = Me.chkDeleteSettings.Checked

        ' Assigning the WithEvents field hooks the Exception and Progress handlers below to the
        ' shared installation.
        Me.mInstallation = Main.gInstallation
        Me.BackgroundWorker.RunWorkerAsync()

    End Sub

    Private Sub BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker.DoWork
        ExecuteUnInstall()
    End Sub

    Private Sub BackgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker.ProgressChanged
        Me.ProgressBar.Value = e.ProgressPercentage
        ' Labels change only when Task or FileSource is set, otherwise they keep their previous
        ' text.
        Dim p As Nova.Setup.Events.SetupProgressEventArgs = Main.gInstallation.CurrentEvent
        If Main.gInstallation.CurrentEvent.Task IsNot Nothing Then
            Me.lblKomponente.Text = Main.gInstallation.CurrentEvent.Task.Name
        End If
        If p.FileSource IsNot Nothing Then
            Me.lblFile.Text = p.FileSource.FullName
        End If
    End Sub

    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker.RunWorkerCompleted
        Me.Cursor = Cursors.WaitCursor
        Me.cmdComplete.Enabled = True
        ' Stays silent when the rethrow in ExecuteUnInstall put an exception in e.Error or the
        ' installation reports itself cancelled.
        If e.Error Is Nothing AndAlso Not Main.gInstallation.IsCancelled Then
            MsgBox(WizardApplication.Resources.GetString("frmSetupUnInstall_Success"))
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mInstallation_Exception(ByVal sender As Object, ByVal e As Nova.Setup.Events.SetupExceptionEventArgs) Handles mInstallation.Exception
        ' Abort sets Cancel and Retry sets Retry on the event args for the raising installation to
        ' read; Ignore leaves both unset.
        Select Case MsgBox(e.Exception.Message, MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical)
            Case MsgBoxResult.Abort
                e.Cancel = True
            Case MsgBoxResult.Retry
                e.Retry = True
            Case MsgBoxResult.Ignore
                'do nothing
        End Select
    End Sub

    Private Sub mInstallation_Progress(ByVal sender As Object, ByVal e As Nova.Setup.Events.SetupProgressEventArgs) Handles mInstallation.Progress
        ' Raised on the worker thread; ReportProgress hands the value to ProgressChanged, which
        ' the BackgroundWorker raises on the form's thread.
        Me.BackgroundWorker.ReportProgress(e.Percent)
    End Sub

End Class
