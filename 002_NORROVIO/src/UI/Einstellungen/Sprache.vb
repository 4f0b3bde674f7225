' Settings dialog for choosing the application's interface language from seven radio buttons. On
' load it remembers the configured language code, labels each button with a language name from the
' languages repository, and checks the button matching the stored code. On apply it maps the
' checked button back to a code and, if that code differs from the remembered one, updates the
' language service, saves the configuration and raises the language-changed notification before
' closing with OK.
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports Telerik.WinControls.Enumerations

Namespace UI.Einstellungen
Public Class Sprache

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ' This snapshot is the baseline the apply handler compares against.
        _ausgewählteSprache = gApp.Environment.Config.Sprache

        Me.SetDefaultIcon()
        SetTranslations()
        ' Runs after the captions are set; a stored code other than the seven handled ones throws
        ' here, so the dialog fails to load.
        SetAusgewählteSprache()
    End Sub

    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor

        Dim neueSprache As String = GetAusgewählteSprache()

        ' Picking the current language again skips saving and the notification but still closes
        ' with OK.
        If Not neueSprache.Equals(_ausgewählteSprache) Then
            gApp.Language.TwoLetterIsoLanguageName = neueSprache
            gApp.Environment.Config.Sprache = neueSprache
            gApp.Environment.SaveConfiguration()

            ' Raised last, so listeners see the updated language service and the already saved
            ' configuration.
            Application.RaiseSpracheGeändert(Me, neueSprache)
        End If


        DialogResult = DialogResult.OK
    End Sub

    Private Sub SetTranslations()
        Text = gApp.Language.Text("Einstellungen")
        Dim allLanguages As List(Of DriveControl.Entities.Language) = DriveControl.Repositories.Repositories.Current.DropDownsRepository.GetLanguagesSprachabhängig()

        ' Single throws if the repository returns no entry, or more than one, for a code, so one
        ' missing language aborts loading.
        DeutschRadioButton.Text = allLanguages.Single(Function(lng) lng.LngID = "DE").SprachabhängigeBezeichnung
        EnglischRadioButton.Text = allLanguages.Single(Function(lng) lng.LngID = "EN").SprachabhängigeBezeichnung
        ItalienischRadioButton.Text = allLanguages.Single(Function(lng) lng.LngID = "IT").SprachabhängigeBezeichnung
        FranzösischRadioButton.Text = allLanguages.Single(Function(lng) lng.LngID = "FR").SprachabhängigeBezeichnung
        SpanischRadioButton.Text = allLanguages.Single(Function(lng) lng.LngID = "ES").SprachabhängigeBezeichnung
        ChinesischRadioButton.Text = allLanguages.Single(Function(lng) lng.LngID = "CN").SprachabhängigeBezeichnung
        TürkischRadioButton.Text = allLanguages.Single(Function(lng) lng.LngID = "TR").SprachabhängigeBezeichnung

        ÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Function GetAusgewählteSprache() As String
        ' The first checked button in this order wins; its code must match the codes in
        ' SetAusgewählteSprache and the repository IDs.
        Select Case True
            Case DeutschRadioButton.IsChecked
                Return "DE"
            Case EnglischRadioButton.IsChecked
                Return "EN"
            Case ItalienischRadioButton.IsChecked
                Return "IT"
            Case FranzösischRadioButton.IsChecked
                Return "FR"
            Case SpanischRadioButton.IsChecked
                Return "ES"
            Case ChinesischRadioButton.IsChecked
                Return "CN"
            Case TürkischRadioButton.IsChecked
                Return "TR"
            Case Else
                ' Reached only when no radio button is checked.
                Throw New NotImplementedException("Es wurde keine unterstützte Sprache ausgewählt!")
        End Select
    End Function

    Private Sub SetAusgewählteSprache()
        Select Case gApp.Environment.Config.Sprache
            Case "DE"
                DeutschRadioButton.IsChecked = True
            Case "EN"
                EnglischRadioButton.IsChecked = True
            Case "IT"
                ItalienischRadioButton.IsChecked = True
            Case "FR"
                FranzösischRadioButton.IsChecked = True
            Case "ES"
                SpanischRadioButton.IsChecked = True
            Case "CN"
                ChinesischRadioButton.IsChecked = True
            Case "TR"
                TürkischRadioButton.IsChecked = True
            Case Else
                Throw New NotImplementedException($"Die Sprache '{gApp.Environment.Config.Sprache}' (TwoLetterISOLanguageName) wird derzeit nicht unterstützt.")
        End Select
    End Sub

    ''' <summary>
    ''' Code read from the configuration at load, compared on apply to detect a real change.
    ''' </summary>
    Private _ausgewählteSprache As String
End Class
End Namespace
