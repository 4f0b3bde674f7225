' Implements the licensing form, which shows the product's license state and lets the user
' register online or offline. On Shown, StatusWorker queries the activation service in the
' background and passes the resulting LicenseState to SetStatus. SetStatus maps that state to
' language codes kept in fields, and SetTranslations and SetTranslationsStatus render those codes
' on the UI thread. Online registration runs on RegistrierungsWorker, which validates, writes the
' entered data and posts the license file; its completion handler re-queries the status. While the
' product is Registered, a Timer polls until SetStatus sees Licensed. Background code touches
' controls only through Invoke, but it writes the shared status fields directly.
Imports Nova.Tools
Imports Telerik.WinControls.UI
Imports System.IO
Imports NORROVIO.Common
Imports NORROVIO.Extensions
Imports System.ComponentModel
Imports MsgBox = NORROVIO.DriveControl.Manager.MessageBoxManager
Imports NORROVIO.UI.Lizenzierung
Imports NORROVIO.Activation
Imports NORROVIO.Lib
Imports NORROVIO.Lib.ServiceResults
Imports NORROVIO.Lib.KeyGeneration
Imports Newtonsoft.Json

Namespace UI.Lizenzierung
Partial Public Class Lizenzierung
    Inherits NORROVIO.UI.Common.NorrovioForm

#Region "Fields"

#End Region 'Fields

#Region "Eigenschaften"

#Region "Öffentliche"

    ''' <summary>
    ''' Nothing means the status is unknown because the last query failed or no network was
    ''' available. SignupOffline sets it to Licensed before closing, so the caller can read the
    ''' outcome after the dialog ends.
    ''' </summary>
    Public ReadOnly Property Status As LicenseState?
        Get
            Return _status
        End Get
    End Property

#End Region 'Öffentliche

#End Region 'Eigenschaften

#Region "Sub New"

    Public Sub New()

        MyBase.New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _formInitialized = True
        ' The status text starts as the "fetching data" code until StatusWorker replaces it.
        _statusSprachcode = "Aktivierung_Status_DatenAbrufen"
        _registrierenButtonSprachcode = "Aktivierung_Registrieren"
        ' Proxy credentials are read once here and read again only after the details dialog is
        ' confirmed with OK.
        _proxyCredentials = Tools.GetProxyCredentials
        ' Records whether activation was already OK when the form opened. SetStatus uses this flag
        ' to fetch a key and reset the activation dates only on a first activation.
        _licensed = Main.ActivationManager.ActivationOK

    End Sub

#End Region 'Sub New

#Region "Events"

#Region "Formularereignisse"

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()

        ' The language dropdown is filled before the translations are applied, and ReadData runs
        ' last so the fields are populated under the current language.
        SetSpracheDropDownDataSource()
        SetTranslations()
        ReadData()
    End Sub

    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The status query starts on Shown rather than Load, so the form is already visible while
        ' the slow network call runs.
        StatusWorker.RunWorkerAsync()
    End Sub

    Private Sub Lizenzierung_FormClosing(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' If the activation period has run out, closing the form restores the previous product ID
        ' through SetProductID.
        If Main.ActivationManager.AktivierungsStatus = ActivationState.NoTime Then
            Main.ActivationManager.SetProductID(Main.ActivationManager.ProductIDAlt)
        End If
    End Sub

#End Region 'Formularereignisse

#Region "StatusWorker"

    Private Sub StatusWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles StatusWorker.RunWorkerCompleted
        ' RunWorkerCompleted is raised on the UI thread, so controls are updated here directly
        ' without Invoke.
        Ladekringel.StopWaiting()
        Ladekringel.Visible = False
        ErneutButton.Enabled = True
        ' Polling starts only for Registered, because that state waits for the user to confirm the
        ' e-mail. The Licensed branch of SetStatus stops the timer again.
        If _status = LicenseState.Registered Then
            Timer.Start()
        End If
    End Sub

#End Region 'StatusWorker

#Region "RegistrierungsWorker"

    Private Sub RegistrierungsWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles RegistrierungsWorker.RunWorkerCompleted
        Ladekringel.StopWaiting()
        Ladekringel.Visible = False
        RegistrierenButton.Enabled = True
        ' The state from before the re-query is captured so the change message can be limited to
        ' products that were already registered or licensed.
        Dim vorherLizenziert = _status
        Dim erfolgreichGeändert = CheckData(False)
        ' The status is re-queried only when a status was known and CheckData(False) reports a
        ' successful change.
        If _status.HasValue Then
            If erfolgreichGeändert Then
                StatusWorker.RunWorkerAsync()
            End If
        End If
        ' The message appears only when the previous state was known and not NotRegistered,
        ' meaning existing registration data was changed.
        If vorherLizenziert.HasValue AndAlso vorherLizenziert <> LicenseState.NotRegistered Then
            If erfolgreichGeändert Then
                MsgBox.Show(Main.gApp.Language.Text("Aktivierung_MsgDatenGeaendert"), MsgBoxStyle.Information, "NORROVIO")
            End If
        End If
    End Sub

#End Region 'RegistrierungsWorker

#Region "Timer"

    Private Sub Timer_Tick(sender As Object, e As System.EventArgs) Handles Timer.Tick
        ' The service is called synchronously on the UI thread on every tick, so the form blocks
        ' for the length of each request.
        SetStatus(NORROVIO.Lib.Lizenzierung.GetAktivierungsStatus(Main.gApp.Environment.Config.ServiceUrlWithLng, Main.ActivationManager.ProductID, _proxyCredentials))
    End Sub

#End Region 'Timer

#Region "Buttons"

    Private Sub ErneutButton_Click(sender As Object, e As System.EventArgs) Handles ErneutButton.Click
        Cursor.Current = Cursors.WaitCursor
        ErneutButton.Enabled = False

        ' The button's action follows the state: it retries the status query after errors or
        ' offline, and it resends the verification mail when Registered.
        Select Case _statusButtonAction

            Case StatusButtonAction.StatusAktualisieren
                StatusWorker.RunWorkerAsync()
            Case StatusButtonAction.EmailErneutSenden

                Dim method = "GET"

                ' The resend request is a GET with the product code in the query. Its response is
                ' not read, and the button is enabled again as soon as the call returns.
                NORROVIO.Lib.Lizenzierung.ExecuteWebRequest(GetKommunikationssprachenabhängigeUrl(), $"resend?productCode={Main.ActivationManager.ProductID}", method, Nothing, Nothing, _proxyCredentials)
                ErneutButton.Enabled = True

            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(_statusButtonAction)
        End Select
    End Sub

    Private Sub SpracheDropDown_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles SpracheDropDown.SelectedValueChanged
        Cursor.Current = Cursors.WaitCursor
        ' _formInitialized is set only after InitializeComponent, so selection changes raised
        ' during construction are ignored. _changeIntern suppresses reactions to selections made
        ' by code.
        If _formInitialized AndAlso Not _changeIntern Then
            Dim sprache = DirectCast(SpracheDropDown.SelectedItem.DataBoundItem, DriveControl.Entities.Language).LngID
            ' The chosen language is applied to the running app and to the saved configuration
            ' before the labels are refreshed.
            Main.gApp.Language.TwoLetterIsoLanguageName = sprache
            Main.gApp.Environment.Config.Sprache = sprache
            Main.gApp.Environment.SaveConfiguration()
            SetTranslations()
            ' Notifies other parts of the application that the language changed.
            Application.RaiseSpracheGeändert(Me, sprache)
        End If
    End Sub

    Private Sub SchließenButton_Click(sender As Object, e As System.EventArgs) Handles SchließenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Close()
        Dispose()
    End Sub

    Private Sub RegistrierenButton_Click(sender As Object, e As System.EventArgs) Handles RegistrierenButton.Click
        Cursor.Current = Cursors.WaitCursor
        RegistrierenButton.Enabled = False
        RegistrierungsWorker.RunWorkerAsync()
    End Sub

    Private Sub OfflineAktivierungButton_Click(sender As Object, e As System.EventArgs) Handles OfflineAktivierungButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Offline activation runs on the UI thread, unlike the web registration.
        SignupOffline()
    End Sub

#End Region 'Buttons

#Region "TextBoxes"

    Private Sub EMailTextBox_TextChanged(sender As Object, e As System.EventArgs) Handles EMailTextBox.TextChanged
        Dim license As New NORROVIO.Activation.License
        ' If the typed address equals the EMail of a newly created License, the repeat box is
        ' filled to match. Otherwise the repeat box is cleared, so the user must type the address
        ' again.
        If EMailTextBox.Text = license.EMail Then
            EMailWiederholenTextBox.Text = license.EMail
        Else
            EMailWiederholenTextBox.Text = Nothing
        End If
    End Sub

#End Region 'TextBoxes

    Private Sub DetailsLabel_Click(sender As Object, e As System.EventArgs) Handles DetailsLabel.Click
        If _verbindungsfehler IsNot Nothing Then
            Cursor.Current = Cursors.WaitCursor

            ' HTTP status 407 means Proxy Authentication Required. If the error text contains
            ' "407", the details dialog is told so, and confirming it reloads the proxy
            ' credentials and retries the status query.
            Dim hostingError407AsString = 407.ToString()
            Using formMeldungsdetails = New Meldungsdetails(_verbindungsfehler.Message, _verbindungsfehler.Message.Contains(hostingError407AsString))
                If formMeldungsdetails.ShowDialog(Me) = DialogResult.OK Then
                    _proxyCredentials = Tools.GetProxyCredentials
                    StatusWorker.RunWorkerAsync()
                End If
            End Using
        End If
    End Sub

#End Region 'Events

#Region "Methoden"


    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("Ribbon_Lizenzierung")
        SpracheTitelLabel.Text = Main.gApp.Language.Text("Ribbon_Sprache")
        StatusTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblStatus")
        DetailsLabel.Text = Main.gApp.Language.Text("norrovio_Details")
        SetTranslationsStatus()
        SetTranslationsPflichtfelder()
        ' The dropdown data sources are rebuilt on every translation so their item texts follow
        ' the selected language.
        SetPersönlicheDatenDropDownsDataSource()
        SetStaatenUndAreacodes()
        PersönlicheDatenTitelLabel.Text = Main.gApp.Language.Text("norrovio_fraPersDaten")
        AnredeTitelLabel.Text = Main.gApp.Language.Text("norrovio_Anrede")
        TitelTitelLabel.Text = Main.gApp.Language.Text("Projekt_Titel")
        VornameTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblVorname")
        NachnameTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblNachname")
        FirmaTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblFirma")
        StraßeTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblStrasse")
        PLZTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblPLZ")
        OrtTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblOrt")
        LandTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblLand")
        TelefonTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblTelefon")
        FaxTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblFax")
        EMailTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblEMail")
        EMailWiederholenTitelLabel.Text = Main.gApp.Language.Text("Aktivierung_EMailWiederholen")
        FunktionTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblFunktion")
        BrancheTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblBranche")
        KommunikationsspracheTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblKommSprache")
        OfflineAktivierungButton.Text = Main.gApp.Language.Text("Aktivierung_Offline")
        ' The Register button's text code is switched by SetStatus and StatusWorker, for example
        ' to the "change data" code once registered.
        RegistrierenButton.Text = Main.gApp.Language.Text(_registrierenButtonSprachcode)
        SchließenButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")
    End Sub

    Private Sub SetTranslationsStatus()
        Dim statusSprache = Main.gApp.Language.Text(_statusSprachcode)
        If _status = LicenseState.Licensed Then
            Dim cultureInfo = Tools.GetCurrentCultureInfo
            ' For Licensed, the {date} placeholder is replaced by GueltigBis in the culture's
            ' short date format ("d").
            statusSprache = statusSprache.Replace("{date}", Main.ActivationManager.GueltigBis.ToString("d", cultureInfo))

        End If
        StatusLabel.Text = statusSprache
        ErneutButton.Text = Main.gApp.Language.Text(_erneutButtonSprachcode)

        ' The status text length varies by state and language, so the details link is moved to sit
        ' directly right of the status label.
        DetailsLabel.Location = New Point(StatusLabel.Location.X + StatusLabel.Width, DetailsLabel.Location.Y)
    End Sub

    Private Sub SetTranslationsPflichtfelder()
        ' NullText shows the "required field" hint inside each empty mandatory box.
        Dim pflichtfeldSprache As String = Main.gApp.Language.Text("NORROVIO_Pflichtfeld")
        VornameTextBox.NullText = pflichtfeldSprache
        NachnameTextBox.NullText = pflichtfeldSprache
        FirmaTextBox.NullText = pflichtfeldSprache
        StraßeTextBox.NullText = pflichtfeldSprache
        PLZTextBox.NullText = pflichtfeldSprache
        OrtTextBox.NullText = pflichtfeldSprache
        EMailTextBox.NullText = pflichtfeldSprache
        EMailWiederholenTextBox.NullText = pflichtfeldSprache
    End Sub

    Private Sub RegistrierungsWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles RegistrierungsWorker.DoWork
        ' This runs on the worker thread, so Registrieren must marshal every control access
        ' through Invoke.
        Registrieren()
    End Sub

    Private Sub Registrieren()
        Try
            If CheckData(True) Then
                ' WriteData reads controls, so it is invoked on the UI thread before the spinner
                ' starts.
                Invoke(Sub() WriteData())
                Invoke(Sub() Ladekringel.Visible = True)
                Invoke(Sub() Ladekringel.StartWaiting())


                ' The comparison is lifted to Boolean?, so a Nothing status yields Nothing and
                ' GetValueOrDefault gives False. Example: NotRegistered with NoTime calls
                ' SignupWeb(True). Registered, or an unknown status, calls SignupWeb(False).
                Dim webAktualisierung As Boolean? = _status <> LicenseState.Registered
                If webAktualisierung.GetValueOrDefault() AndAlso Main.ActivationManager.AktivierungsStatus = ActivationState.NoTime Then
                    SignupWeb(True)
                Else
                    SignupWeb(False)
                End If
            End If
        Catch ex As Exception
            ' A failure is rethrown on the UI thread through Invoke instead of staying inside the
            ' worker.
            Invoke(Sub() Throw ex)
        End Try
    End Sub

    Private Sub SignupWeb(Optional ohneVerifikationsEmail As Boolean = False)
        ' The license file's raw bytes form the request body.
        Dim fileBytes = File.ReadAllBytes(NORROVIO.Activation.License.GetLizenzdateiPfad())

        Dim method = "POST"
        ' POSTs the license file as text/plain. The query carries the previous product ID and
        ' whether to skip the verification mail.
        Dim response = NORROVIO.Lib.Lizenzierung.ExecuteWebRequest(GetKommunikationssprachenabhängigeUrl(), $"signupClient?oldProductId={Main.ActivationManager.ProductIDAlt}&withoutVerificationMail={ohneVerifikationsEmail}", method, fileBytes, "text/plain", _proxyCredentials)
        Using reader = New StreamReader(response.GetResponseStream, System.Text.Encoding.UTF8)
            ' The response is read as UTF-8 JSON into a Signup result.
            Dim signup = JsonConvert.DeserializeObject(Of NORROVIO.Lib.ServiceResults.Activation.Signup)(reader.ReadToEnd)
            If Not signup.Success Then
                ' Each known rejection reason maps to its own message, and any other value falls
                ' through to a generic error. The messages are shown through Invoke because this
                ' runs on the worker thread.
                Select Case signup.FileState
                    Case ActivationResult.AlreadyActivated
                        Invoke(Sub() MsgBox.Show(Main.gApp.Language.Text("norrovio_msg_AlreadyActivated"), MsgBoxStyle.Exclamation, "NORROVIO"))
                    Case ActivationResult.DifferentDrive
                        Invoke(Sub() MsgBox.Show(Main.gApp.Language.Text("norrovio_msg_DifferentKey"), MsgBoxStyle.Exclamation, "NORROVIO"))
                    Case ActivationResult.UpdateLicense
                        Invoke(Sub() MsgBox.Show(Main.gApp.Language.Text("norrovio_msg_SoftwareAktualisieren"), MsgBoxStyle.Exclamation, "NORROVIO"))
                    Case ActivationResult.LicenseExpired
                        Invoke(Sub() MsgBox.Show(Main.gApp.Language.Text("norrovio_msg_LizenzAbgelaufen"), MsgBoxStyle.Exclamation, "NORROVIO"))
                    Case ActivationResult.DifferentEmail
                        Invoke(Sub() MsgBox.Show("E-Mail address has to be the same to reactivate.", MsgBoxStyle.Exclamation, "NORROVIO"))
                    Case Else
                        Invoke(Sub() MsgBox.Show("Unexpected Error", MsgBoxStyle.Exclamation, "NORROVIO"))
                End Select
            Else
                ' Only the activation status is set here. The displayed LicenseState changes when
                ' the completion handler re-runs StatusWorker.
                Main.ActivationManager.AktivierungsStatus = ActivationState.OK
            End If
        End Using
    End Sub

    Private Sub SignupOffline()
        ' Offline activation applies the same validation and data writing as the web path before
        ' the offline dialog opens.
        If CheckData(True) Then
            WriteData()

            Using formOfflineAktivierung = New OfflineAktivierung(GetKommunikationssprachenabhängigeUrl())
                If formOfflineAktivierung.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    ' Marks the form Licensed so the Status property reports success after the
                    ' dialog closes.
                    _status = LicenseState.Licensed
                    Close()
                End If
            End Using
        End If
    End Sub

    Private Sub StatusWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles StatusWorker.DoWork
        Invoke(Sub() RegistrierenButton.Enabled = False)
        Invoke(Sub() Ladekringel.Visible = True)
        Invoke(Sub() Ladekringel.StartWaiting())
        Invoke(Sub() StatusPictureBox.Image = My.Resources.waitingClock_32x32)
        ' This field is set on the worker thread before SetTranslationsStatus reads it through
        ' Invoke on the UI thread.
        _statusSprachcode = "Aktivierung_Status_DatenAbrufen"
        Invoke(Sub() SetTranslationsStatus())
        ' Without any network interface the service is not called at all, and the form switches to
        ' the offline texts.
        If Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            Dim status As LicenseState? = Nothing
            Dim erfolgreich As Boolean
            Try
                ' A thrown exception is kept in _verbindungsfehler, which makes the details link
                ' visible through SetControls.
                status = NORROVIO.Lib.Lizenzierung.GetAktivierungsStatus(Main.gApp.Environment.Config.ServiceUrlWithLng, Main.ActivationManager.ProductID, _proxyCredentials)
                erfolgreich = True
                _verbindungsfehler = Nothing
            Catch ex As Exception
                _verbindungsfehler = ex
                _statusButtonAction = StatusButtonAction.StatusAktualisieren
                _statusSprachcode = "Aktivierung_Verbindungsfehler"
                _erneutButtonSprachcode = "Aktivierung_ErneutVersuchen"
                _status = Nothing
                Invoke(Sub() SetTranslations())
                Invoke(Sub() StatusPictureBox.SvgImage = My.Resources.WarningErrorSvg)
            End Try

            ' status.Value is read only after a successful call. On failure, status stays Nothing.
            If erfolgreich Then
                Invoke(Sub() SetStatus(status.Value))
            End If
            ' SetStatus has already called SetControls(True) on success, so this repeats it. On
            ' failure it shows the retry button and disables registration.
            Invoke(Sub() SetControls(erfolgreich))
        Else
            _verbindungsfehler = Nothing
            ' The error was cleared just before, so this hides the details link, disables
            ' registration and shows the retry button.
            Invoke(Sub() SetControls(False))
            If Main.ActivationManager.AktivierungsStatus = ActivationState.NoTime Then
                _statusButtonAction = StatusButtonAction.StatusAktualisieren
                _statusSprachcode = AKTIVIERUNG_STATUS_CODEABGELAUFEN
                _registrierenButtonSprachcode = AKTIVIERUNG_NEUAKTIVIEREN
                ' When the activation period has run out, no retry is offered, and only the
                ' re-activation text remains on the Register button.
                Invoke(Sub() ErneutButton.Visible = False)
            Else
                _statusButtonAction = StatusButtonAction.StatusAktualisieren
                _statusSprachcode = "norrovio_OU_Internet"
                _registrierenButtonSprachcode = "Aktivierung_Offline"
                _erneutButtonSprachcode = "Aktivierung_ErneutVersuchen"
            End If
            _status = Nothing
            Invoke(Sub() SetTranslations())
            Invoke(Sub() StatusPictureBox.SvgImage = My.Resources.WarningErrorSvg)
        End If
    End Sub

    Private Sub SetStatus(status As LicenseState)
        _status = status
        Select Case status

            Case LicenseState.NotRegistered
                If Main.ActivationManager.AktivierungsStatus = ActivationState.NoTime Then
                    _statusSprachcode = AKTIVIERUNG_STATUS_CODEABGELAUFEN
                    _registrierenButtonSprachcode = AKTIVIERUNG_NEUAKTIVIEREN
                Else
                    _statusSprachcode = "Aktivierung_Status_Unregistered"
                    _registrierenButtonSprachcode = "Aktivierung_Registrieren"
                End If
                StatusPictureBox.SvgImage = My.Resources.WarningSvg
            Case LicenseState.Registered
                _statusSprachcode = "Aktivierung_Status_Registered"
                _registrierenButtonSprachcode = "Aktivierung_DatenAendern"
                _erneutButtonSprachcode = "Aktivierung_EmailErneutSenden"
                _statusButtonAction = StatusButtonAction.EmailErneutSenden
                ' A Registered product that is not yet licensed has its activation key cleared.
                Main.ActivationManager.ActivationKey = Nothing
                StatusPictureBox.SvgImage = My.Resources.WarningSvg

            Case LicenseState.Licensed
                ' A Licensed answer while the activation period has run out is shown as expired,
                ' and none of the activation data is updated.
                If Main.ActivationManager.AktivierungsStatus <> ActivationState.NoTime Then
                    _statusSprachcode = "Aktivierung_Status_Licensed"
                    _registrierenButtonSprachcode = "Aktivierung_DatenAendern"
                    Timer.Stop()
                    ' Only when the form opened without a valid activation does it fetch the
                    ' activation key and set Genesis and Apollo to today's date in dd.MM.yyyy
                    ' format before refreshing the activation period.
                    If Not _licensed Then
                        Main.ActivationManager.ActivationKey = NORROVIO.Lib.Lizenzierung.GetAktivierungsSchlüssel(Main.gApp.Environment.Config.ServiceUrlWithLng, Main.ActivationManager.ProductID, _proxyCredentials)
                        Main.ActivationManager.Genesis = Date.Today.ToString("dd.MM.yyyy")
                        Main.ActivationManager.Apollo = Date.Today.ToString("dd.MM.yyyy")
                        Main.ActivationManager.AktivierungszeitraumAktualisieren()
                    End If
                    ' Pluto is set to the activation drive's serial number on every Licensed
                    ' result, not only on first activation.
                    Main.ActivationManager.Pluto = Main.ActivationManager.ActivationDriveSerialNo
                    StatusPictureBox.SvgImage = My.Resources.ValidSvg
                Else
                    _statusSprachcode = AKTIVIERUNG_STATUS_CODEABGELAUFEN
                    _registrierenButtonSprachcode = AKTIVIERUNG_NEUAKTIVIEREN
                End If
            Case Else
                ' Any LicenseState outside the three handled values raises
                ' InvalidEnumArgumentException on the UI thread.
                Invoke(Sub() Throw New InvalidEnumArgumentException($"Unbekannter Status: {status}"))

        End Select

        ' The controls are refreshed before the texts, and the texts are rendered from the codes
        ' chosen above.
        SetControls(True)
        SetTranslations()

    End Sub

    Private Sub SetControls(connectionSuccessful As Boolean)
        ' The retry or resend button shows for Registered, where it resends the mail, and after a
        ' failed connection, where it retries the query.
        ErneutButton.Visible = _status = LicenseState.Registered OrElse Not connectionSuccessful
        RegistrierenButton.Enabled = connectionSuccessful
        DetailsLabel.Visible = _verbindungsfehler IsNot Nothing
    End Sub

#End Region 'Methoden

End Class
End Namespace
