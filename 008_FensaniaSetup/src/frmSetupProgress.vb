Imports System.ComponentModel
Imports System.IO
Imports Ionic.Zip
Imports Nova.Setup
Imports Nova.Setup.Events

Public Class frmSetupProgress

    Private WithEvents mInstallation As Nova.Setup.SetupInstallation
    Private mthdExecute As System.Threading.Thread

    Private mbSuccessFull As Boolean
    Private mbCompleted As Boolean
    Private mbExtractFailed As Boolean

    ''' <summary>
    ''' Load the translations into the individual fields.
    ''' </summary>
    Public Overrides Sub SetTexte()
        Me.Text = WizardApplication.Resources().GetString("frmSetupBase_Title")

        lblDest.Text = WizardApplication.Resources().GetString("frmSetupProgress_lblDest")
        lblSource.Text = WizardApplication.Resources().GetString("frmSetupProgress_lblSource")
        lblDatei.Text = WizardApplication.Resources().GetString("frmSetupProgress_lblDatei")
        lblHinweis.Text = WizardApplication.Resources().GetString("frmSetupProgress_lblHinweis")
        lblKomponenteInfo.Text = WizardApplication.Resources().GetString("frmSetupProgress_lblKomponenteInfo")
        ' These stay empty until the first progress report.
        lblKomponente.Text = ""
        lblFile.Text = ""
        lblFileDest.Text = ""

    End Sub

    ''' <summary>
    ''' Start the execution of the installation to extract the application package.
    ''' </summary>
    Private Sub ExecuteInstall()

        Try

            'Kopien aus Archive extrahieren
            mbSuccessFull = False
            mbCompleted = False
            mbExtractFailed = False
            Extract()

            ' The bar is set to full without a file name, which clears the file labels.
            BackgroundWorker.ReportProgress(100)

        Catch ex As Exception

            ' The exception is shown and not rethrown, so DoWork still writes the install type and
            ' RunWorkerCompleted follows normally.
            mbExtractFailed = True
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Extract the installation package to the destination.
    ''' </summary>
    Private Sub Extract()
        Dim current As Long

        Using content As Stream = WizardApplication.GetZipStream()
            Using zip = zipfile.Read(content)
                For Each entry As ZipEntry In zip.Entries
                    ' Existing files in the target folder are replaced without asking.
                    entry.Extract(gInstallation.InstallLocation, ExtractExistingFileAction.OverwriteSilently)
                    current += entry.UncompressedSize
                    ' Here "/" divides as Double and CInt rounds. For example, 3,000,000 of
                    ' 12,000,000 bytes gives 25.
                    Dim percentDone As Integer = CInt(current / gInstallation.Required.Byte * 100)
                    BackgroundWorker.ReportProgress(percentDone, entry.FileName)
                Next
            End Using
        End Using
    End Sub

    Private Sub frmSetupProgress_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Static blnWorkerStarted As Boolean

        Me.Cursor = Cursors.Default

        ' Assigning the WithEvents field connects the Exception and Progress handlers below to
        ' gInstallation.
        mInstallation = gInstallation

        ' Activated fires again when the user comes back from a later step. The Static flag keeps
        ' the worker from being started a second time.
        If blnWorkerStarted = False Then           'Activated wird mehrfach aufgerufen (nach Rückkehrt um nächsten Schritt und wieder zurück)
            blnWorkerStarted = True
            BackgroundWorker.RunWorkerAsync()        'Ermöglicht eine ASynchrone Ausführung damit das Form reagieren kann
        End If


    End Sub

    ''' <summary>
    ''' Handle the close event of the dialog
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmSetupProgress_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If mbCompleted = True Then

            If mbSuccessFull Then
                'Gleich weiter zu Schritt 6
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                'Beibehalten um Schritt 5
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Else
            If BackgroundWorker.IsBusy Then

                ' Closing is refused while extraction runs and has not yet completed.
                e.Cancel = True

            End If
        End If

    End Sub


    ''' <summary>
    ''' Asynchrone Ausführung ermöglicht Reaktion von Fenster in Vordergrund
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker.DoWork
        ExecuteInstall()

        ConfigHelper.SetInstallTypeInConfig()
    End Sub

    ''' <summary>
    ''' Update the information about the current installation progress.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker.ProgressChanged
        ProgressBar.Value = e.ProgressPercentage
        Dim fileName As String = CStr(e.UserState)
        ' Reports without a file name come from ExecuteInstall and mInstallation_Progress, so the
        ' file labels are cleared.
        If fileName Is Nothing Then
            lblKomponente.Text = gInstallation.Name
            lblFile.Text = String.Empty
            lblFileDest.Text = String.Empty
        Else
            lblKomponente.Text = gInstallation.Name
            lblFile.Text = fileName
            ' The path is joined by plain concatenation. The shown text is only a correct path
            ' when InstallLocation ends with a separator.
            lblFileDest.Text = gInstallation.InstallLocation & fileName
        End If
    End Sub

    ''' <summary>
    ''' Check if the installation could be completed without an error.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker.RunWorkerCompleted

        ' Success is decided by IsCancelled and by whether the extraction failed.
        If Not gInstallation.IsCancelled AndAlso Not mbExtractFailed Then
            mbSuccessFull = True
        Else
            MsgBox(WizardApplication.Resources().GetString("frmSetupProgress_NotSuccessful"), Microsoft.VisualBasic.MsgBoxStyle.Exclamation)
        End If
        mbCompleted = True

        'Fenster schließen beim erfolgreichen Schritt 
        'sonst Reaktion durch frmSetupProgress_Closing
        If mbSuccessFull Then
            ' On success the wizard moves on here. Otherwise Close lets frmSetupProgress_Closing
            ' return Cancel.
            gApp.Wizard.GoToStep(5)
        Else
            Me.Close()
        End If

    End Sub

    Private Sub mInstallation_Exception(ByVal sender As Object, ByVal e As SetupExceptionEventArgs) Handles mInstallation.Exception
        ' Abort sets Cancel and Retry sets Retry. Ignore leaves both unset, so the installation
        ' goes on.
        Select Case MsgBox(e.Exception.Message, MsgBoxStyle.Critical Or MsgBoxStyle.AbortRetryIgnore)
            Case MsgBoxResult.Abort
                e.Cancel = True
            Case MsgBoxResult.Retry
                e.Retry = True
            Case MsgBoxResult.Ignore
        End Select
    End Sub

    Private Sub mInstallation_Progress(ByVal sender As Object, ByVal e As SetupProgressEventArgs) Handles mInstallation.Progress
        BackgroundWorker.ReportProgress(e.Percent)
    End Sub

End Class
