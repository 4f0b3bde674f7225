' Settings dialog where the user picks a display unit for each physical quantity and saves that
' choice to the application configuration. Choosing the metric or US option fills every unit
' drop-down in EinheitenGroupBox with that system's standard units through LadeEinheiten. Changing
' a single drop-down by hand can switch the form to the custom option. The _changeIntern flag
' keeps LadeEinheiten's bulk assignments from being treated as user edits. Accepting the dialog
' collects all drop-downs into one dictionary, stores it together with the unit system and the
' conversion flag, saves the configuration, and then notifies the application.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Controls
Imports System.Windows.Forms
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Extensions
Imports Telerik.WinControls.UI

Namespace UI.Einstellungen
Public Class Einheiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    ' Wird bei Auslösen des ChangeEvents auf true gesetzt, so dass keine unnötigen Events ausgelöst werden
    Dim _changeIntern As Boolean

    ' Zeigt an, ob das Formular initialisiert ist, so dass das ToggleStateChanged Event erst reagiert, wenn Formular fertig ist
    Dim _formInitialized As Boolean

    Public Sub New()

        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' The same method is attached to every drop-down that is a direct child of the group box
        ' when the form is built. Me_Closed detaches it again.
        Dim eventhandler As EventHandler(Of NORROVIO.Lib.EventArgs.EinheitChangedEventArgs)
        'Verknüpfe Controls mit Ereignissen
        For Each EinheitenDropDown In GetEinheitenDropDowns()
            eventhandler = AddressOf DropDowns_EinheitChanged
            AddHandler EinheitenDropDown.EinheitChanged, eventhandler
        Next

        'we use global help program
        gApp.AddHelpMenuStrip(Me)
        ' This is set only after InitializeComponent, so radio-button states set by the designer
        ' cannot trigger LadeEinheiten before the form is complete.
        _formInitialized = True
    End Sub

    ''' <summary>
    ''' F1 opens the help page chosen for whichever control is active at that moment.
    ''' </summary>
    Private Sub Einheiten_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            gApp.OeffneNORROVIOHilfe(gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
        End If
    End Sub

    Private Sub DropDowns_EinheitChanged(sender As Object, e As EinheitChangedEventArgs)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Assignments made by LadeEinheiten are ignored here. Only user edits can change which
        ' radio button is selected.
        If Not _changeIntern Then
            Dim radioButton = False
            For Each EinheitenDropDown In GetEinheitenDropDowns()
                ' Select Case True runs the first case whose radio button is checked. Example:
                ' metric is checked and the user changes one drop-down away from its
                ' StandardEinheitMetrisch. The IDs differ, radioButton becomes True and the loop
                ' stops.
                Select Case True
                    Case MetrischRadioButton.IsChecked
                        If Not EinheitenDropDown.StandardEinheitMetrisch.EinheitenID = EinheitenDropDown.Einheit.EinheitenID Then radioButton = True : Exit For
                    Case USRadioButton.IsChecked
                        If Not EinheitenDropDown.StandardEinheitAmerikanisch.EinheitenID = EinheitenDropDown.Einheit.EinheitenID Then radioButton = True : Exit For
                    ' If the custom option is already checked, the first drop-down sets True, so
                    ' the custom option stays checked. The form never switches back to metric or
                    ' US by itself, even when every unit matches a standard system again.
                    Case BenutzerdefiniertRadioButton.IsChecked
                        radioButton = True
                End Select
            Next
            ' This is written even when the result is False, in which case it only sets the custom
            ' button to unchecked.
            BenutzerdefiniertRadioButton.IsChecked = radioButton
        End If
    End Sub

    Private Sub RadioButtons_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles MetrischRadioButton.ToggleStateChanged, USRadioButton.ToggleStateChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Only the button turning On reloads the units. The button being switched Off, for example
        ' when the custom option takes over, leaves the user's edits in place. The custom button
        ' has no handler here.
        If Not _changeIntern AndAlso _formInitialized AndAlso args.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then LadeEinheiten()
    End Sub

    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim EinheitenDropDowns = GetEinheitenDropDowns()
        Dim benutzereinheitenStruktur = New Dictionary(Of NORROVIO.DriveControl.Einheiten.Maß, Short)
        For Each EinheitenDropDown In EinheitenDropDowns
            ' Add throws if two drop-downs share a MassID. It also throws if a drop-down uses
            ' Maß.Energie, because that key is added separately below.
            benutzereinheitenStruktur.Add(EinheitenDropDown.MassID, EinheitenDropDown.Einheit.EinheitenID)
        Next
        ' Leistung
        benutzereinheitenStruktur.Add(NORROVIO.DriveControl.Einheiten.Maß.Energie, 1)
        ' The Energie entry is always stored with unit ID 1, whatever the drop-downs show.
        gApp.Environment.Config.Benutzereinheiten = benutzereinheitenStruktur
        gApp.Environment.Config.Einheitensystem = GetEinheitensystemNachRadioButton()
        gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung = UmrechnenInNeueEinheitRadRadioButton.IsChecked
        ' Saving happens before the event is raised, so listeners see values that are already
        ' persisted.
        gApp.Environment.SaveConfiguration()
        Application.RaiseBenutzereinheitenGeändert(Me)
        ' Setting DialogResult closes the form when it is shown as a modal dialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        SetTranslations()
        ' The form is already initialized at this point. For metric or US, checking the button can
        ' already reload the units through RadioButtons_ToggleStateChanged. The explicit
        ' LadeEinheiten below also covers the custom option, and a button that was already checked
        ' and so raised no change.
        GetRadioButtonNachEinheitensystem.IsChecked = True
        If gApp.Environment.Config.EingabeWerteUmrechnenBeiEinheitenAenderung Then
            UmrechnenInNeueEinheitRadRadioButton.IsChecked = True
        Else
            NichtUmrechnenInNeueEinheitRadRadioButton.IsChecked = True
        End If
        LadeEinheiten()
    End Sub

    Private Sub Me_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        For Each EinheitenDropDown In GetEinheitenDropDowns()
            ' Removing by AddressOf of the same method on the same instance matches the delegates
            ' added in the constructor.
            RemoveHandler EinheitenDropDown.EinheitChanged, AddressOf DropDowns_EinheitChanged
        Next
    End Sub

    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("Ribbon_Einheiten")
        EinheitensystemLabel.Text = gApp.Language.Text("Einstellungen_Einheitensystem")
        AnzeigeeinheitenLabel.Text = gApp.Language.Text("Einstellungen_Anzeigeeinheiten")
        MetrischRadioButton.Text = gApp.Language.Text("Einstellungen_Metrisch")
        USRadioButton.Text = gApp.Language.Text("Einstellungen_US")
        BenutzerdefiniertRadioButton.Text = gApp.Language.Text("Einstellungen_BenutzerdefinierteEinheiten")
        UmrechnenDerWerteLabel.Text = gApp.Language.Text("Einstellungen_UmrechnenDerWerteLabel")
        UmrechnenInNeueEinheitRadRadioButton.Text = gApp.Language.Text("Einstellungen_UmrechnenInNeueEinheit")
        NichtUmrechnenInNeueEinheitRadRadioButton.Text = gApp.Language.Text("Einstellungen_NichtUmrechnenInNeueEinheit")
        StreckeLabel.Text = gApp.Language.Text("Maß_Strecke")
        GeschwindigkeitLabel.Text = gApp.Language.Text("Maß_Geschwindigkeit")
        BeschleunigungLabel.Text = gApp.Language.Text("Maß_Beschleunigung")
        RuckLabel.Text = gApp.Language.Text("Maß_Ruck")
        WinkelLabel.Text = gApp.Language.Text("Maß_Winkel")
        DrehzahlLabel.Text = gApp.Language.Text("Maß_Drehzahl")
        WinkelbeschleunigungLabel.Text = gApp.Language.Text("Maß_Winkelbeschleunigung")
        WinkelruckLabel.Text = gApp.Language.Text("Maß_Winkelruck")
        ZeitLabel.Text = gApp.Language.Text("Maß_Zeit")
        DichteLabel.Text = gApp.Language.Text("Maß_Dichte")
        TrägheitLabel.Text = gApp.Language.Text("Maß_Traegheit")
        DrehmomentLabel.Text = gApp.Language.Text("Maß_Drehmoment")
        KraftLabel.Text = gApp.Language.Text("Maß_Kraft")
        SpannungLabel.Text = gApp.Language.Text("Maß_Spannung")
        MasseLabel.Text = gApp.Language.Text("Maß_Masse")
        DrehsteifigkeitLabel.Text = gApp.Language.Text("Maß_Drehsteifigkeit")
        LineareSteifigkeitLabel.Text = gApp.Language.Text("Maß_LineareSteifigkeit")
        VerdrehspielLabel.Text = gApp.Language.Text("Maß_Verdrehspiel")
        LeistungLabel.Text = gApp.Language.Text("Maß_Leistung")
        WirkungsgradLabel.Text = gApp.Language.Text("Maß_Wirkungsgrad")
        TemperaturLabel.Text = gApp.Language.Text("Maß_Temperatur")
        ÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Function GetEinheitenDropDowns() As List(Of EinheitenDropDown)
        ' Only direct children of EinheitenGroupBox are found; drop-downs nested inside further
        ' containers are not included. A new list is built on every call.
        Return Me.EinheitenGroupBox.Controls.OfType(Of EinheitenDropDown)().ToList()
    End Function

    ''' <summary>
    ''' Exactly one of the three buttons is expected to be checked. If none is, saving fails with an
    ''' InvalidOperationException.
    ''' </summary>
    Private Function GetEinheitensystemNachRadioButton() As DriveControl.Entities.Einheitensystem
        Select Case True
            Case MetrischRadioButton.IsChecked : Return DriveControl.Entities.Einheitensystem.Metrisch
            Case USRadioButton.IsChecked : Return DriveControl.Entities.Einheitensystem.US
            Case BenutzerdefiniertRadioButton.IsChecked : Return DriveControl.Entities.Einheitensystem.Benutzerdefiniert
            Case Else
                Throw New System.InvalidOperationException("Nicht implementierte Auswahl des Einheitensystems. Verfügbar sind nur metrisch oder US!")
        End Select
    End Function

    ''' <summary>
    ''' Maps the stored configuration value back to a button. A value outside the three known
    ''' systems throws instead of falling back to a default.
    ''' </summary>
    Private Function GetRadioButtonNachEinheitensystem() As RadRadioButton
        Select Case gApp.Environment.Config.Einheitensystem
            Case DriveControl.Entities.Einheitensystem.Metrisch : Return MetrischRadioButton
            Case DriveControl.Entities.Einheitensystem.US : Return USRadioButton
            Case DriveControl.Entities.Einheitensystem.Benutzerdefiniert : Return BenutzerdefiniertRadioButton
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(gApp.Environment.Config.Einheitensystem)
        End Select
    End Function

    Private Sub LadeEinheiten()
        ' Each assignment below raises EinheitChanged. While this flag is set,
        ' DropDowns_EinheitChanged skips those events and leaves the radio buttons untouched.
        _changeIntern = True
        'Lade die Einheiten nach Einheitensystem
        Dim einheitenDropDowns = GetEinheitenDropDowns()
        For Each EinheitenDropDown In einheitenDropDowns
            Select Case True
                Case MetrischRadioButton.IsChecked
                    EinheitenDropDown.Einheit = EinheitenDropDown.StandardEinheitMetrisch
                Case USRadioButton.IsChecked
                    EinheitenDropDown.Einheit = EinheitenDropDown.StandardEinheitAmerikanisch
                Case BenutzerdefiniertRadioButton.IsChecked
                    ' The custom option takes each quantity's unit from the saved configuration
                    ' rather than from a standard system.
                    EinheitenDropDown.Einheit = Tools.GetKonfigurationseinheit(EinheitenDropDown.MassID)
                Case Else
                    Throw New System.InvalidOperationException("Nicht implementierte Auswahl des Einheitensystems. Verfügbar sind nur metrisch, US oder benutzerdefiniert!")
            End Select
        Next
        _changeIntern = False
    End Sub

End Class
End Namespace
