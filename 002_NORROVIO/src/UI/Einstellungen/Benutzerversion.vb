' Settings dialog for choosing the user version (Kunde, Vertreter or InternerEinsatz), expert mode
' and auto tracing. On load it copies the current configuration into the controls. On confirm it
' may first run a save action passed in by the caller, then writes the controls back, saves the
' configuration, resets and reinitialises the GetriebeRepository and raises change events. Both
' constructor arguments are needed before the confirm button is used, because its handler reads
' them.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions

Namespace UI.Einstellungen
Public Class Benutzerversion

    ''' <summary>
    ''' Fixed at construction; when True, confirming first asks whether to save, with a
    ''' Yes/No/Cancel choice.
    ''' </summary>
    Private ReadOnly _ungespeicherteÄnderungenVorhanden As Boolean
    ''' <summary>
    ''' Run only on a Yes answer, and before WriteData, so the caller's save completes before the
    ''' new settings are applied and the repository is rebuilt.
    ''' </summary>
    Private ReadOnly _speichernAktion As Action

    Public Sub New(ByVal ungespeicherteÄnderungenVorhanden As Boolean, ByVal speichernAktion As Action)
        MyBase.New()
        InitializeComponent()

        _ungespeicherteÄnderungenVorhanden = ungespeicherteÄnderungenVorhanden
        _speichernAktion = speichernAktion

    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor

        Me.SetDefaultIcon()
        SetTranslations()
        ReadData()
    End Sub

    Private Sub ÜbernehmenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÜbernehmenButton.Click

        Cursor.Current = Cursors.WaitCursor

        If _ungespeicherteÄnderungenVorhanden Then

            Dim antwort = MessageBoxManager.Show(Main.gApp.Language.Text("norrovio_FrageDateiSpeichern"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "NORROVIO")
            Cursor.Current = Cursors.WaitCursor

            Select Case antwort

                ' Cancel leaves DialogResult unset, so the dialog stays open and nothing is
                ' written.
                Case MsgBoxResult.Cancel
                    Exit Sub

                Case MsgBoxResult.Yes
                    _speichernAktion.Invoke()
                    WriteData()
                    DialogResult = DialogResult.OK

                Case MsgBoxResult.No
                    WriteData()
                    DialogResult = DialogResult.OK

                ' Any result other than Yes, No or Cancel is treated as impossible and throws.
                Case Else
                    Throw New InvalidOperationException("Ungültige Antwort gewählt!")
            End Select
        Else
            WriteData()
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("Einstellungen")

        KundeRadioButton.Text = Main.gApp.Language.Text("Benutzerversion_Kunde")
        VertreterRadioButton.Text = Main.gApp.Language.Text("Benutzerversion_Vertreter")
        InternerEinsatzRadioButton.Text = Main.gApp.Language.Text("Benutzerversion_InternerEinsatz")
        ExpertenmodusCheckBox.Text = Main.gApp.Language.Text("Benutzerversion_MitExpertenmodus")

        ÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Function GetAusgewählteBenutzerversion() As NORROVIO.DriveControl.Entities.Benutzerversion
        ' The Select Case True idiom returns the first radio button whose IsChecked equals True,
        ' tested in the order Kunde, Vertreter, InternerEinsatz. If none is checked, it throws.
        Const isChecked = True

        Select Case isChecked
            Case KundeRadioButton.IsChecked
                Return NORROVIO.DriveControl.Entities.Benutzerversion.Kunde
            Case VertreterRadioButton.IsChecked
                Return NORROVIO.DriveControl.Entities.Benutzerversion.Vertreter
            Case InternerEinsatzRadioButton.IsChecked
                Return NORROVIO.DriveControl.Entities.Benutzerversion.InternerEinsatz
            Case Else
                Throw New InvalidOperationException("Es wurde eine unbekannte Benutzerversion ausgewählt!")
        End Select
    End Function

    Private Sub SetAusgewählteBenutzerversion()
        ' Mirrors GetAusgewählteBenutzerversion. An enum value outside the three known cases
        ' throws instead of leaving every button unchecked.
        Select Case Main.gApp.Environment.Config.Benutzerversion
            Case NORROVIO.DriveControl.Entities.Benutzerversion.Kunde
                KundeRadioButton.IsChecked = True
            Case NORROVIO.DriveControl.Entities.Benutzerversion.Vertreter
                VertreterRadioButton.IsChecked = True
            Case NORROVIO.DriveControl.Entities.Benutzerversion.InternerEinsatz
                InternerEinsatzRadioButton.IsChecked = True
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(Main.gApp.Environment.Config.Benutzerversion)
        End Select
    End Sub

    Private Sub ReadData()
        SetAusgewählteBenutzerversion()

        ExpertenmodusCheckBox.Checked = Main.gApp.Environment.Config.Expertenmodus

        ' Tracing can only be edited in admin mode, but its stored value is still shown.
        TracingCheckBox.Enabled = CommandLine.Adminmodus
        TracingCheckBox.Checked = Main.gApp.Environment.Config.AutoTracing
    End Sub

    Private Sub WriteData()
        Main.gApp.Environment.Config.Expertenmodus = ExpertenmodusCheckBox.Checked
        Main.gApp.Environment.Config.Benutzerversion = GetAusgewählteBenutzerversion()

        ' The event is raised only on a real change. For example, a stored False with the box now
        ' checked gives args (False, True, True). The config is updated before raising, so
        ' handlers already read the new value.
        If TracingCheckBox.Checked <> Main.gApp.Environment.Config.AutoTracing Then
            Dim oldValue = Main.gApp.Environment.Config.AutoTracing
            Dim newValue = TracingCheckBox.Checked
            Dim e As New ValueChangedEventArgs(Of Boolean)(oldValue, newValue, True)
            Main.gApp.Environment.Config.AutoTracing = newValue
            Application.RaiseAutoTraceEinstellungGeaendert(Me, e)
        End If

        ' Saved before the repository rebuild, so the persisted settings match what the rebuild
        ' uses.
        Main.gApp.Environment.SaveConfiguration()

        ' ACHTUNG !!! 
        ' Wir vergleichen immer die aktuelle 'Benutzerversion' (within gApp.Environs.Config.Version) mit gApp.Environs.Repositories.Current.UserVersion. 
        ' Stellen sie also sicher, dass sie innerhalb eines Programmschrittes immer zusammen verändert werden. 
        NORROVIO.DriveControl.Repositories.Repositories.UserVersion = Tools.CreateBenutzerversionObjekt()
        ' The repository is reset and reinitialised only after UserVersion is replaced.
        ' BenutzerversionGeändert is raised last, so its handlers run after the rebuild.
        NORROVIO.DriveControl.Repositories.Repositories.Current.ResetGetriebeRepository()
        NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetriebeInitialisieren()
        Application.RaiseBenutzerversionGeändert(Me)
    End Sub
End Class
End Namespace
