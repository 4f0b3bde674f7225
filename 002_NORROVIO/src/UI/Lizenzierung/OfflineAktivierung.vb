' Dialog that walks the user through offline activation: the link label opens the service address
' passed to the constructor, and the save button copies the local license file to a chosen path
' and then enables activation. The activate button writes the typed key into the shared
' Main.ActivationManager and then replaces it with a fresh instance, whose ActivationOK decides
' the outcome. On success the dialog result becomes OK; otherwise a translated warning is shown
' and the dialog stays open.
Imports NORROVIO.Extensions

Namespace UI.Lizenzierung
Public Class OfflineAktivierung

    Private ReadOnly _serviceUrl As String

    Public Sub New(ByVal serviceUrl As String)
        InitializeComponent()
        _serviceUrl = serviceUrl
    End Sub

    Private Sub ActivationLinkUrlLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ActivationLinkUrlLabel.LinkClicked
        Cursor.Current = Cursors.WaitCursor
        Process.Start(_serviceUrl)
    End Sub

    Private Sub SpeichernButton_Click(sender As Object, e As EventArgs) Handles SpeichernButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using dlg As New SaveFileDialog
            dlg.FileName = "NORROVIO-License.txt"
            dlg.Filter = "*.txt|*.txt"
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Dim lizenzDatei As String = NORROVIO.Activation.License.GetLizenzdateiPfad()
                ' File.Copy throws when the source and target are the same file, so the copy is
                ' skipped if the user picks the license file's own path; True overwrites an
                ' existing target.
                If dlg.FileName <> lizenzDatei Then
                    IO.File.Copy(lizenzDatei, dlg.FileName, True)
                End If
                ' Activation is offered only after the save dialog returned OK; cancelling it
                ' leaves the button and focus unchanged.
                AktivierenButton.Enabled = True
                AktivierungsschlüsselTextBox.Focus()
            End If
        End Using

    End Sub

    Private Sub AktivierenButton_Click(sender As Object, e As EventArgs) Handles AktivierenButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' The key, both dates (today as day.month.four-digit year) and Pluto are set on the
        ' current manager; it is then replaced by a new instance, and only that instance's
        ' ActivationOK is checked.
        Main.ActivationManager.ActivationKey = AktivierungsschlüsselTextBox.Text
        Main.ActivationManager.Genesis = Date.Today.ToString("dd.MM.yyyy")
        Main.ActivationManager.Apollo = Date.Today.ToString("dd.MM.yyyy")
        Main.ActivationManager.Pluto = Main.ActivationManager.ActivationDriveSerialNo
        Main.ActivationManager = New NORROVIO.Activation.ActivationManager()

        If Main.ActivationManager.ActivationOK Then
            DialogResult = DialogResult.OK
            ' Genesis is set again on the new instance, after the check succeeded.
            Main.ActivationManager.Genesis = Date.Today.ToString("dd.MM.yyyy")
        Else
            NORROVIO.DriveControl.Manager.MessageBoxManager.Show(Main.gApp.Language.Text("Aktivierung_Offline_UngueltigerLizenzschluessel"), vbExclamation, "NORROVIO")
        End If

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon
        SetTranslations()
    End Sub

    Private Sub SetTranslations()
        Dim rawTitle As String = Main.gApp.Language.Text("Aktivierung_Offline")
        Text = rawTitle
        OfflineaktivierungTitelLabel.Text = rawTitle
        Schritt1Label.Text = Main.gApp.Language.Text("Aktivierung_Offline_Schritt1")
        Schritt2Label.Text = Main.gApp.Language.Text("Aktivierung_Offline_Schritt2")
        ' The link label shows the raw service address rather than translated text.
        ActivationLinkUrlLabel.Text = _serviceUrl
        Schritt3Label.Text = Main.gApp.Language.Text("Aktivierung_Offline_Schritt3")
        Schritt4Label.Text = Main.gApp.Language.Text("Aktivierung_Offline_Schritt4")
        AktivierenButton.Text = Main.gApp.Language.Text("norrovio_cmdAktivieren")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

End Class
End Namespace
