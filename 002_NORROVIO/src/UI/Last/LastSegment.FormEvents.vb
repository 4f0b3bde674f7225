' Event handlers and setup helpers for the load segment/motion dialog. The handlers keep the units
' of paired value fields in step and rescale the motion chart, switch jerk and acceleration inputs
' between enabled and read-only, ask whether to save on close, and keep the chart toolbar buttons
' exclusive. Me_Load sets the visible tab, fills the dropdowns, builds the additional-data rows,
' reads the data and sets _formInitialized last. Until that flag is set, the radio-button handlers
' do nothing. The row lists in the fields are used twice: once to subscribe the row events and
' again to unsubscribe them before rows are rebuilt.
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Last
Imports NORROVIO.Lib.Moment
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Moment
Imports NORROVIO.Load.Material
Imports NORROVIO.Load.Controls
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.Extensions
Imports Nova.UI
Imports PELNOVAN.Tools
Imports NORROVIO.Load
Imports Telerik.WinControls.UI
Imports XYChartNet

Namespace UI.Last
    Partial Public Class LastSegment
        Inherits NORROVIO.UI.Common.NorrovioForm

        ''' <summary>
        ''' Changing the max-speed unit copies it to both the start and the end speed fields, so all
        ''' three speed fields show one unit before the chart is rescaled.
        ''' </summary>
        Private Sub GeschwindigkeitMaxBewegung_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeschwindigkeitMaxBewegung_TechnischerWert.EinheitChanged
            Cursor.Current = Cursors.WaitCursor
            GeschwindkeitStartBewegung_TechnischerWert.Einheit = GeschwindigkeitMaxBewegung_TechnischerWert.Einheit
            GeschwindigkeitEndeBewegung_TechnischerWert.Einheit = GeschwindigkeitMaxBewegung_TechnischerWert.Einheit
            ReScaleBewegungXyChart()
        End Sub

        ''' <summary>
        ''' Same three-way sync as the max handler, started from the end speed field. No handler
        ''' here reacts to a unit change on the start speed field.
        ''' </summary>
        Private Sub GeschwindigkeitEndeBewegung_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeschwindigkeitEndeBewegung_TechnischerWert.EinheitChanged
            Cursor.Current = Cursors.WaitCursor
            GeschwindkeitStartBewegung_TechnischerWert.Einheit = GeschwindigkeitEndeBewegung_TechnischerWert.Einheit
            GeschwindigkeitMaxBewegung_TechnischerWert.Einheit = GeschwindigkeitEndeBewegung_TechnischerWert.Einheit
            ReScaleBewegungXyChart()
        End Sub

        ''' <summary>
        ''' Acceleration and braking fields form pairs. Each side's unit change is copied to its
        ''' partner and rescales the chart through UebernehmeEinheit.
        ''' </summary>
        Private Sub BeschleunigungBewegungAbsolut_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeschleunigungBewegungAbsolut_TechnischerWert.EinheitChanged
            UebernehmeEinheit(BeschleunigungBewegungAbsolut_TechnischerWert, BremsenBewegungAbsolut_TechnischerWert)
        End Sub

        Private Sub BremsenBewegungAbsolut_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BremsenBewegungAbsolut_TechnischerWert.EinheitChanged
            UebernehmeEinheit(BremsenBewegungAbsolut_TechnischerWert, BeschleunigungBewegungAbsolut_TechnischerWert)
        End Sub

        ''' <summary>
        ''' The typed event args are not read; only the sender pair matters.
        ''' </summary>
        Private Sub BeschleunigungBewegungUeberZeit_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As [Lib].EventArgs.TechnischerWertEinheitChangedEventArgs) Handles BeschleunigungBewegungUeberZeit_TechnischerWert.EinheitChanged
            UebernehmeEinheit(BeschleunigungBewegungUeberZeit_TechnischerWert, BremsenBewegungUeberZeit_TechnischerWert)
        End Sub

        Private Sub BremsenBewegungUeberZeit_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As [Lib].EventArgs.TechnischerWertEinheitChangedEventArgs) Handles BremsenBewegungUeberZeit_TechnischerWert.EinheitChanged
            UebernehmeEinheit(BremsenBewegungUeberZeit_TechnischerWert, BeschleunigungBewegungUeberZeit_TechnischerWert)
        End Sub

        ''' <summary>
        ''' Only the end jerk fields push their unit to the start fields. A unit change made on a
        ''' start field is not mirrored back here.
        ''' </summary>
        Private Sub RuckEndeProzentual_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As [Lib].EventArgs.TechnischerWertEinheitChangedEventArgs) Handles RuckEndeProzentual_TechnischerWert.EinheitChanged
            UebernehmeEinheit(RuckEndeProzentual_TechnischerWert, RuckStartProzentual_TechnischerWert)
        End Sub

        Private Sub RuckEndeAbsolut_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As [Lib].EventArgs.TechnischerWertEinheitChangedEventArgs) Handles RuckEndeAbsolut_TechnischerWert.EinheitChanged
            UebernehmeEinheit(RuckEndeAbsolut_TechnischerWert, RuckStartAbsolut_TechnischerWert)
        End Sub

        ''' <summary>
        ''' Shared by both acceleration radio buttons. CheckedChanged fires for the button losing
        ''' its check as well as the one gaining it, so the Checked test makes the update run once
        ''' per switch. Changes made before Me_Load finishes are ignored.
        ''' </summary>
        Private Sub BeschleunigungRadioButtons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeschleunigungBewegungUeberZeitRadioButton.CheckedChanged, BeschleunigungBewegungAbsolutRadioButton.CheckedChanged
            If Not _formInitialized Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked Then
                SetBewegungBeschleunigungControlsEnabled()
            End If
        End Sub

        ''' <summary>
        ''' Bound to CheckStateChanged and not guarded by _formInitialized, so it also runs while
        ''' the form loads. The check box only controls Enabled. Which jerk pair is editable is
        ''' decided afterwards by the read-only logic.
        ''' </summary>
        Private Sub RuckBewegungCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RuckBewegungCheckBox.CheckStateChanged
            RuckProzentualBewegungRadioButton.Enabled = RuckBewegungCheckBox.Checked
            RuckAbsolutBewegungRadioButton.Enabled = RuckBewegungCheckBox.Checked
            RuckStartProzentual_TechnischerWert.Enabled = RuckBewegungCheckBox.Checked
            RuckEndeProzentual_TechnischerWert.Enabled = RuckBewegungCheckBox.Checked
            RuckStartAbsolut_TechnischerWert.Enabled = RuckBewegungCheckBox.Checked
            RuckEndeAbsolut_TechnischerWert.Enabled = RuckBewegungCheckBox.Checked
            SetTechnischeWertControlAktivierungRuck()
        End Sub

        ''' <summary>
        ''' Same once-per-switch pattern as the acceleration radio buttons, for choosing between
        ''' percentage and absolute jerk input.
        ''' </summary>
        Private Sub RuckRadioButtons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RuckAbsolutBewegungRadioButton.CheckedChanged, RuckProzentualBewegungRadioButton.CheckedChanged
            If Not _formInitialized Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked Then
                SetTechnischeWertControlAktivierungRuck()
            End If
        End Sub

        ''' <summary>
        ''' The call order matters. Tab visibility and the dropdown sources depend on
        ''' ZeitintervallTyp and are set before ReadData. _formInitialized is set last, so
        ''' radio-button events raised during loading skip their handlers.
        ''' </summary>
        Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            XYChart.Toolbar.Visible = False
            Me.SetDefaultIcon()

            SetSegmentBewegungTabPage()
            InitTechnischeWertControls()

            SetSchubkurbelPosInfosPanelVisible()
            SetProfiltypDropDownsDataSource()
            LadeZusatzdatenSteuerelemente()
            SetTranslations()
            ReadData(False)
            ' Both fetch-start-speed buttons share one visibility switch, VUebernahme.
            SegmentStartGeschwindkeitHolenButton.Visible = VUebernahme
            BewegungStartGeschwindigkeitHolenButton.Visible = VUebernahme
            CheckStatus()
            SetStatusInfoLabel()
            gApp.AddHelpMenuStrip(Me)
            _formInitialized = True
        End Sub

        ''' <summary>
        ''' EndEdit commits any pending edit first, so Changed reflects it. The prompt appears only
        ''' when there are changes and the dialog is closing without an OK result. Yes writes the
        ''' data and closes with OK only if _status is "OK"; otherwise the close is cancelled. No
        ''' discards by clearing Changed. Cancel keeps the form open.
        ''' </summary>
        Private Sub LastSegment_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            Me.EndEdit()
            If Changed AndAlso Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
                Select Case Nova.UI.Tools.MsgBoxQuestion(gApp.Language.Text("norrovio_FrageDateiSpeichern"), Nova.UI.Tools.MsgBoxQuestionID.YesNoCancel)
                    Case MsgBoxResult.Yes
                        Cursor.Current = Cursors.WaitCursor
                        WriteData()
                        If _status = "OK" Then
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            e.Cancel = True
                        End If
                    Case MsgBoxResult.No
                        Changed = False
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End Sub

        ''' <summary>
        ''' F1 opens the help page chosen for the control that has focus.
        ''' </summary>
        Private Sub LastSegment_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
            If e.KeyCode = Keys.F1 Then
                gApp.OeffneNORROVIOHilfe(gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
            End If
        End Sub

        ''' <summary>
        ''' Turning on the delta crosshair unchecks the move, zoom and crosshair buttons. Only the
        ''' chart's delta-crosshair mode is then switched, following the toggled button state.
        ''' </summary>
        Private Sub tsbDeltaCross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeltaCross.Click
            Cursor.Current = Cursors.WaitCursor
            tsbMove.Checked = False
            tsbZoomIn.Checked = False
            tsbCrosshair.Checked = False
            tsbDeltaCross.Checked = Not tsbDeltaCross.Checked
            XYChart.SetDeltaCrosshairsMode(tsbDeltaCross.Checked)
        End Sub

        ''' <summary>
        ''' Mirror of the delta handler: it clears the other buttons and toggles only the plain
        ''' crosshair mode.
        ''' </summary>
        Private Sub tsbCrosshair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCrosshair.Click
            Cursor.Current = Cursors.WaitCursor
            tsbMove.Checked = False
            tsbZoomIn.Checked = False
            tsbDeltaCross.Checked = False
            tsbCrosshair.Checked = Not tsbCrosshair.Checked
            XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
        End Sub

        ''' <summary>
        ''' Zoom is always set to checked rather than toggled. It leaves the delta-crosshair button
        ''' as it is.
        ''' </summary>
        Private Sub tsbZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbZoomIn.Click
            tsbMove.Checked = False
            tsbCrosshair.Checked = False
            tsbZoomIn.Checked = True
            XYChart.SetZoomMode(tsbZoomIn.Checked)
        End Sub

        ''' <summary>
        ''' After zooming out fully, the crosshair mode is applied again from the current state of
        ''' its button.
        ''' </summary>
        Private Sub tsbZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbZoomOut.Click
            tsbZoomIn.Checked = False
            XYChart.SetZoomOutAll()
            XYChart.SetCrosshairsMode(tsbCrosshair.Checked)
        End Sub

        ''' <summary>
        ''' After toggling pan mode, the button's Enabled state is taken from _chartMoveAllowed.
        ''' Once a full zoom-out has cleared that flag, the button is disabled right after the
        ''' click.
        ''' </summary>
        Private Sub tsbMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMove.Click
            tsbZoomIn.Checked = False
            tsbCrosshair.Checked = False
            tsbMove.Checked = Not tsbMove.Checked
            XYChart.SetPanMode(tsbMove.Checked)
            tsbMove.Enabled = _chartMoveAllowed
        End Sub

#Region "Schubkurbel Bewegung"

        ''' <summary>
        ''' Each direction button reacts only when it becomes checked, so BerechneMaximalenWeg runs
        ''' once per switch with the new direction.
        ''' </summary>
        Private Sub SchubkurbelBewegungsrichtungPositivRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SchubkurbelBewegungsrichtungPositivRadioButton.CheckedChanged
            If Not SchubkurbelBewegungsrichtungPositivRadioButton.Checked Then Return
            BerechneMaximalenWeg(LastProfiler.eWEGRichtung.ePositiv)
        End Sub

        Private Sub SchubkurbelBewegungsrichtungNegativRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SchubkurbelBewegungsrichtungNegativRadioButton.CheckedChanged
            If Not SchubkurbelBewegungsrichtungNegativRadioButton.Checked Then Return
            BerechneMaximalenWeg(LastProfiler.eWEGRichtung.eNegativ)
        End Sub

        ''' <summary>
        ''' One-way sync: the min position follows the max position's unit, but not the other way
        ''' round.
        ''' </summary>
        Private Sub SchubkurbelPosMax_TechnischerWert_EinheitChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SchubkurbelPosMax_TechnischerWert.EinheitChanged
            SchubkurbelPosMin_TechnischerWert.Einheit = SchubkurbelPosMax_TechnischerWert.Einheit
        End Sub

#End Region

        ''' <summary>
        ''' A completed full zoom-out disallows panning and resets the move button to disabled and
        ''' unchecked.
        ''' </summary>
        Private Sub XyChart_ZoomOutAllComplete() Handles XYChart.ZoomOutAllComplete
            _chartMoveAllowed = False
            tsbMove.Enabled = _chartMoveAllowed
            tsbMove.Checked = False
        End Sub

        ''' <summary>
        ''' Copies the unit from quelle to ziel and rescales the chart. The paired unit handlers use
        ''' it so both sides of a pair always end in the same unit.
        ''' </summary>
        Private Sub UebernehmeEinheit(ByVal quelle As TechnischerWert, ByVal ziel As TechnischerWert)
            Cursor.Current = Cursors.WaitCursor
            ziel.Einheit = quelle.Einheit
            ReScaleBewegungXyChart()
        End Sub

        ''' <summary>
        ''' The flag is sticky. SetChangeFlag(True) followed by SetChangeFlag(False) leaves Changed
        ''' True. Only direct assignment, as in the No branch on closing, clears it.
        ''' </summary>
        Private Sub SetChangeFlag(ByVal changedFlag As Boolean)
            If Not Changed Then
                Changed = changedFlag
            End If
        End Sub

        ''' <summary>
        ''' _changeIntern is True while DataSource is assigned. The previous value is restored in
        ''' Finally, so it is reset even when the enum check throws. Restoring the old value,
        ''' instead of writing False, keeps an outer caller's True intact.
        ''' </summary>
        Private Sub SetProfiltypDropDownsDataSource()
            Dim saveChangeIntern = _changeIntern
            Try
                _changeIntern = True
                ' Only the dropdown for the current interval type is filled. The other one keeps
                ' no data source.
                Select Case ZeitintervallTyp
                    Case ZeitintervallTyp.Segment
                        ProfiltypSegmentDropDown.DataSource = GetProfiltypenÜbersetzt()
                    Case ZeitintervallTyp.Bewegung
                        BeschleunigungsregelBewegungDropDown.DataSource = GetBeschleunigungsRegelÜbersetzt()
                    Case Else
                        Throw New UnhandledEnumValueException(ZeitintervallTyp)
                End Select
            Finally
                _changeIntern = saveChangeIntern
            End Try
        End Sub

        ''' <summary>
        ''' Exactly one profile page is shown, and the other type's tab is collapsed, along with the
        ''' additional-data page that does not belong to it. In additional-data edit mode, the
        ''' profile page is selected first and the additional-data page last, so the latter ends up
        ''' selected.
        ''' </summary>
        Private Sub SetSegmentBewegungTabPage()
            Select Case ZeitintervallTyp
                Case ZeitintervallTyp.Segment
                    SegmentprofilRadPageViewPage.Visible = True
                    BewegungsprofilRadPageViewPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    fraBewZD.Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    If _editModus = EditModus.Zusatzdaten Then
                        LastSegmentRadPageView.SelectedPage = SegmentprofilRadPageViewPage
                        LastSegmentRadPageView.SelectedPage = ZusätzlicheDatenSegmentRadPageViewPage
                    Else
                        LastSegmentRadPageView.SelectedPage = SegmentprofilRadPageViewPage
                    End If
                Case ZeitintervallTyp.Bewegung
                    BewegungsprofilRadPageViewPage.Visible = True
                    SegmentprofilRadPageViewPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    ZusätzlicheDatenSegmentRadPageViewPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    If _editModus = EditModus.Zusatzdaten Then
                        LastSegmentRadPageView.SelectedPage = BewegungsprofilRadPageViewPage
                        LastSegmentRadPageView.SelectedPage = fraBewZD
                    Else
                        LastSegmentRadPageView.SelectedPage = BewegungsprofilRadPageViewPage
                    End If
                Case Else
                    Throw New UnhandledEnumValueException(ZeitintervallTyp)
            End Select
        End Sub

        ''' <summary>
        ''' Builds new Profiltyp items that copy Typ and carry the translated Name. The items
        ''' returned by GetProfiltypen are read but not changed.
        ''' </summary>
        Private Function GetProfiltypenÜbersetzt() As List(Of NORROVIO.Load.Zeitverlauf.Profiltyp)
            Dim profiltypen = NORROVIO.Load.Zeitverlauf.ZeitProfile.GetProfiltypen(ZeitintervallTyp, NorrovioApps.CurrentAppDefaults)
            Dim übersetzt = New List(Of Profiltyp)()
            For Each p In profiltypen
                Dim pÜ = New NORROVIO.Load.Zeitverlauf.Profiltyp With {.Typ = p.Typ, .Name = gApp.Language.Text(p.Name)}
                übersetzt.Add(pÜ)
            Next
            Return übersetzt
        End Function

        ''' <summary>
        ''' Same translation pattern for the acceleration rules. Unlike the profile types, this list
        ''' is not filtered by interval type or app defaults.
        ''' </summary>
        Private Function GetBeschleunigungsRegelÜbersetzt() As List(Of NORROVIO.Load.Zeitverlauf.BeschlRegel)
            Dim beschlRegeln = NORROVIO.Load.Zeitverlauf.ZeitProfile.GetBeschleunigungsRegeln()
            Dim übersetzt = New List(Of BeschlRegel)()
            For Each p In beschlRegeln
                Dim pÜ = New NORROVIO.Load.Zeitverlauf.BeschlRegel With {.Typ = p.Typ, .Name = gApp.Language.Text(p.Name)}
                übersetzt.Add(pÜ)
            Next
            Return übersetzt
        End Function


        ''' <summary>
        ''' Creates one row per entry in the app's ZusatzDatenDefaults, using the same index into
        ''' the segment's or motion's data list. That list must therefore hold at least as many
        ''' entries as there are defaults. Old handlers are removed first, while the lists still
        ''' reference the previous rows.
        ''' </summary>
        Private Sub LadeZusatzdatenSteuerelemente()
            Dim currentAppDefaults = NorrovioApps.CurrentAppDefaults
            RemoveZusatzDatenRowEventHandlers()
            If ZeitintervallTyp = ZeitintervallTyp.Segment Then
                ' The sender and receiver lists are replaced only after the old subscriptions have
                ' been removed. Swapping this order would leave the old rows wired.
                _zentripetalkraftEventSenderSegment = New List(Of SegmentZusatzDatenRow)
                _zentripetalkraftEventEmpfaengerSegment = New List(Of SegmentZusatzDatenRow)
                For i As Integer = 0 To currentAppDefaults.ZusatzDatenDefaults.Count - 1
                    Dim dataDefault = currentAppDefaults.ZusatzDatenDefaults(i)
                    ' The row is built from the panel, its default, the data entry at the same
                    ' index, and a Gesamtsystem around the segment's Massentraegheitsrechner.
                    Dim segmentZusatzDatenRow = New SegmentZusatzDatenRow(ZusaetzlicheDaten1TableLayoutPanel, dataDefault, EinzelSegment.ZusatzDatenList(i), New Gesamtsystem(EinzelSegment.Massentraegheitsrechner), 0, i + 1, 5)
                    segmentZusatzDatenRow.Name = "SZDR" & i
                    segmentZusatzDatenRow.Dock = DockStyle.Top
                    AddHandler segmentZusatzDatenRow.MassenTraegheitRechnerGeaendert, AddressOf MassenTraegheitsRechnerGeaendertSegment
                    _massenTraegheitGeaendertEventSegment.Add(segmentZusatzDatenRow)
                    ChangeMonitorExtender.SetObserve(segmentZusatzDatenRow, True)

                    ' A row may land in both lists. It then handles its own
                    ' ZentripetalkraftDatenBenoetigt event as well.
                    If dataDefault.ZentripetalkraftRechnerButtonAnzeigen Then
                        _zentripetalkraftEventSenderSegment.Add(segmentZusatzDatenRow)
                    End If
                    If dataDefault.ZentripetalkraftRechnerDatenBereitstellen Then
                        _zentripetalkraftEventEmpfaengerSegment.Add(segmentZusatzDatenRow)
                    End If
                Next

                ' Every sender is wired to every receiver plus the form's own handler. Example:
                ' senders rows 0 and 2 with receiver row 1 give 2 × (1 + 1) = 4 subscriptions.
                For Each senderRow In _zentripetalkraftEventSenderSegment
                    For Each empfaengerRow In _zentripetalkraftEventEmpfaengerSegment
                        AddHandler senderRow.ZentripetalkraftDatenBenoetigt, AddressOf empfaengerRow.ZentripetalkraftDatenVervollstaendigen
                    Next
                    AddHandler senderRow.ZentripetalkraftDatenBenoetigt, AddressOf ZentripetalkraftDatenVervollstaendigen
                Next
                ' One AutoSize row style is appended after the rows are created.
                ZusaetzlicheDaten1TableLayoutPanel.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            Else
                ' Motion branch: same structure as the segment branch, but rows go into the second
                ' panel, are named BZDR plus the index, and get translated start and end labels.
                _zentripetalkraftEventSenderBewegung = New List(Of BewegungZusatzDatenRow)
                _zentripetalkraftEventEmpfaengerBewegung = New List(Of BewegungZusatzDatenRow)
                For i As Integer = 0 To NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count - 1
                    Dim dataDefault = currentAppDefaults.ZusatzDatenDefaults(i)
                    Dim zusatzdatenRow = New BewegungZusatzDatenRow(ZusaetzlicheDaten2TableLayoutPanel, dataDefault, Bewegung.ZusatzDatenItem(i), New Gesamtsystem(Bewegung.Massentraegheitsrechner), 0, i + 1, 7)
                    zusatzdatenRow.Name = "BZDR" & i
                    zusatzdatenRow.Dock = DockStyle.Top
                    zusatzdatenRow.LabelAnfang.Text = gApp.Language.Text("norrovio_lblZDataAnfang", False)
                    zusatzdatenRow.LabelEnde.Text = gApp.Language.Text("norrovio_lblZDataEnde", False)

                    ChangeMonitorExtender.SetObserve(zusatzdatenRow, True)
                    AddHandler zusatzdatenRow.MassenTraegheitRechnerGeaendert, AddressOf MassenTraegheitsRechnerGeaendertBewegung
                    _massenTraegheitGeaendertEventBewegung.Add(zusatzdatenRow)

                    If dataDefault.ZentripetalkraftRechnerButtonAnzeigen Then
                        _zentripetalkraftEventSenderBewegung.Add(zusatzdatenRow)
                    End If
                    If dataDefault.ZentripetalkraftRechnerDatenBereitstellen Then
                        _zentripetalkraftEventEmpfaengerBewegung.Add(zusatzdatenRow)
                    End If
                Next

                For Each senderRow In _zentripetalkraftEventSenderBewegung
                    For Each empfaengerRow In _zentripetalkraftEventEmpfaengerBewegung
                        AddHandler senderRow.ZentripetalkraftDatenBenoetigt, AddressOf empfaengerRow.ZentripetalkraftDatenVervollstaendigen
                    Next
                    AddHandler senderRow.ZentripetalkraftDatenBenoetigt, AddressOf ZentripetalkraftDatenVervollstaendigen
                Next
                ZusaetzlicheDaten2TableLayoutPanel.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            End If
        End Sub

        ''' <summary>
        ''' Unsubscribes exactly the pairs that LadeZusatzdatenSteuerelemente subscribed. Each
        ''' RemoveHandler builds a delegate with the same target and method, which matches the one
        ''' added. It walks the lists of both interval types, so all six lists must be non-Nothing
        ''' when it runs.
        ''' </summary>
        Private Sub RemoveZusatzDatenRowEventHandlers()
            For Each row In _massenTraegheitGeaendertEventSegment
                RemoveHandler row.MassenTraegheitRechnerGeaendert, AddressOf MassenTraegheitsRechnerGeaendertSegment
            Next

            For Each row In _massenTraegheitGeaendertEventBewegung
                RemoveHandler row.MassenTraegheitRechnerGeaendert, AddressOf MassenTraegheitsRechnerGeaendertBewegung
            Next
            For Each sender In _zentripetalkraftEventSenderSegment
                For Each empfaenger In _zentripetalkraftEventEmpfaengerSegment
                    RemoveHandler sender.ZentripetalkraftDatenBenoetigt, AddressOf empfaenger.ZentripetalkraftDatenVervollstaendigen
                Next
                RemoveHandler sender.ZentripetalkraftDatenBenoetigt, AddressOf ZentripetalkraftDatenVervollstaendigen
            Next
            For Each sender In _zentripetalkraftEventSenderBewegung
                For Each empfaenger In _zentripetalkraftEventEmpfaengerBewegung
                    RemoveHandler sender.ZentripetalkraftDatenBenoetigt, AddressOf empfaenger.ZentripetalkraftDatenVervollstaendigen
                Next
                RemoveHandler sender.ZentripetalkraftDatenBenoetigt, AddressOf ZentripetalkraftDatenVervollstaendigen
            Next
        End Sub

        ''' <summary>
        ''' Only the pair chosen by the checked radio button is editable; the other pair is
        ''' read-only. Enabled is set separately by the jerk check box. Example: with the absolute
        ''' button checked, both percentage fields become read-only and both absolute fields
        ''' editable. The motion status is then checked again.
        ''' </summary>
        Private Sub SetTechnischeWertControlAktivierungRuck()
            RuckStartProzentual_TechnischerWert.ReadOnly = Not RuckProzentualBewegungRadioButton.Checked
            RuckEndeProzentual_TechnischerWert.ReadOnly = Not RuckProzentualBewegungRadioButton.Checked
            RuckStartAbsolut_TechnischerWert.ReadOnly = Not RuckAbsolutBewegungRadioButton.Checked
            RuckEndeAbsolut_TechnischerWert.ReadOnly = Not RuckAbsolutBewegungRadioButton.Checked

            CheckBewegungStatus()
        End Sub
    End Class
End Namespace
