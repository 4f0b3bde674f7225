' Reacts to notifications from the Regelstrecke manager, the ribbon and the gauge chart by
' updating this main form's controls, mostly after switching to the wait cursor. The handlers
' share the _changeIntern flag: the status and expected-results handlers return at once while it
' is set, and the application-switch handler changes the trace toggle inside a BooleanTempValue
' scope over that flag. GetRegelstreckenFileWriter lists the file writers, adding the test loader
' only in admin mode.
Imports System.Windows.Forms
Imports NORROVIO.Calc.Ergebnisse
Imports NORROVIO.ClientDrive1.Notifications
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.ProdStd
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.UI.Manager
Imports Nova.Tools
Imports PELNOVAN.Tools
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports ListDictionary = System.Collections.Specialized.ListDictionary

Namespace UI
Partial Public Class MainForm
    Inherits Common.NorrovioForm

#Region "Felder"


#End Region

#Region "Manager Event Handler"

    Private Sub RegelstreckenManager_ApplikationGewechselt(sender As Object, e As ApplikationGewechseltEventArgs) Handles _regelstreckenManager.ApplikationGewechselt
        Cursor.Current = Cursors.WaitCursor

        ' Prüfen ob wir ggf. den MotorTraceBtn auszuschalten haben
        If MotorTraceImportToggleButton.IsChecked AndAlso Not e.NeueApplikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein Then
            Using New BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c, Nothing)
                MotorTraceImportToggleButton.IsChecked = False
                ' Passes the toggle's new state (False) to the current Regelstrecke so its trace
                ' mode matches the button.
                _regelstreckenManager.AktuelleRegelstrecke.SetMotorTraceModus(MotorTraceImportToggleButton.IsChecked)
            End Using
        End If

        SetApplikation(e.NeueApplikation)
        SetErgebnisseMotorLabel(e.NeueRegelstrecke)

        ' Chart presets are chosen by the app type of the new Regelstrecke's last result, then the
        ' gauge is redrawn from that result and its Calc.
        MessuhrenGrafik.MessuhrenChartSettings.LoadVoreinstellungen(Main.gApp.DataFactory, e.NeueRegelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps.AppType)
        MessuhrenGrafik.RefreshMessuhr(e.NeueRegelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps, e.NeueRegelstrecke.Calc, Nothing)
    End Sub

    Private Sub RegelstreckenManager_MeldungenAktualisiert(sender As Object, e As MeldungenAktualisiertEventArgs) Handles _regelstreckenManager.MeldungenAktualisiert
        Cursor.Current = Cursors.WaitCursor
        ' ToList binds the grid to a materialised list of the messages rather than to the sequence
        ' itself.
        MeldungenGridView.DataSource = e.Meldungen.ToList
        ' Only set here, and only for NORROVIO45; nothing in this form resets it.
        If Main.gApp.IstNORROVIO45 Then _messuhrAnzeigen = True
    End Sub

    Private Sub RegelstreckenManager_GetriebeGeaendert(sender As Object, e As NORROVIO.UI.Controls.GetriebeAuswahlGeaendertEventArgs) Handles _regelstreckenManager.GetriebeGeandert
        AktualisiereGetriebeLifecycleAbhaengigeControls()
    End Sub


#End Region

#Region "Ribbon Event Handler"

    Private Sub Ribbon_ItemStyleChanging(sender As Object, e As ItemStyleChangingEventArgs)
        ' Any style change of an Image-typed property is cancelled, so ribbon items keep their
        ' images.
        If e.Property.PropertyType Is GetType(Image) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Ribbon_CommandTabSelected(sender As Object, args As CommandTabEventArgs) Handles Ribbon.CommandTabSelected
        ' Gear series are loaded only when the Fensania tab is selected, on each such selection.
        If args.CommandTab Is FensaniaRibbonTab Then
            Cursor.Current = Cursors.WaitCursor
            LadeGetriebeserienImFensaniaMenü()
        End If
    End Sub

#End Region

#Region "Grafiken"

    Private Sub MessuhrenGrafik_KomplexeLastGeaendert(sender As Object, e As KomplexeLastGeaendertEventArgs) Handles MessuhrenGrafik.KomplexeLastGeaendert
        Cursor.Current = Cursors.WaitCursor
        ' Forwards the changed complex load case to the application event, tagged with the current
        ' Regelstrecke's Guid.
        Application.RaiseKomplexeLastExternGeändert(sender, e.KomplexeLastFall, _regelstreckenManager.AktuelleRegelstrecke.Guid)
    End Sub

#End Region


#Region "Manager Event Handler"

    Private Sub _regelstreckenManager_RegelstreckenAenderungsStatusAktualisiert(sender As Object, e As RegelstreckeAenderungsStatusAktualisiertEventArgs) Handles _regelstreckenManager.RegelstreckenAenderungsStatusAktualisiert
        If _changeIntern Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        For Each statusAenderung In e.StatusAktualisierungen
            ' Each entry maps a Regelstrecke to its unsaved flag: with True the title gets
            ' NichtGespeicherteÄnderungZeichen appended; Regelstrecken without a dock window are
            ' skipped, and the change controls are updated once after the loop.
            Dim dockWindowText = GetDocumentWindowTitle(statusAenderung.Key.Titel)
            If statusAenderung.Value Then dockWindowText += NichtGespeicherteÄnderungZeichen
            If GetDockWindowByRegelstrecke(statusAenderung.Key) Is Nothing Then Continue For
            GetDockWindowByRegelstrecke(statusAenderung.Key).Text = dockWindowText
        Next
        SetAenderungsControls()
    End Sub

    Private Sub _regelstreckenManager_ErwarteteErgebnisseAktualisiert(sender As Object, e As ErwarteteErgebnisseAktualisiertEventArgs) Handles _regelstreckenManager.ErwarteteErgebnisseAktualisiert
        If _changeIntern Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        Ergebnisse.Expected = e.Ergebnisse
        ExpertenErgebnisse.Expected = e.Ergebnisse
    End Sub


#End Region


    Private Iterator Function GetRegelstreckenFileWriter() As IEnumerable(Of INCPFileWriter)
        ' Always yields RegelstreckenLoader first; in admin mode a second writer follows, so
        ' callers see one or two writers.
        Yield RegelstreckenLoader.Instance
        If CommandLine.Adminmodus Then Yield RegelstreckenTestLoader.Instance
    End Function

End Class
End Namespace
