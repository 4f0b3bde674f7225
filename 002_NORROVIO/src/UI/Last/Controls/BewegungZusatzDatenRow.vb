' Edits eight values of a BewegungZusatzDatenItem, a start and an end value for each of its
' segments 1 to 4, and writes them back into that item whenever ZusatzDatenItem is read. A
' constructor places the row, then InitControl stores the defaults and the item, sets up the
' calculator button, and loads the fields. Each time an editable field gets focus, it records its
' segment in _activPhase and its time point in CurSelValueType. RechnerButton_Click and SetWert
' use these two values to decide which field gets a calculator result. In constant mode only A1
' takes input, and SetConstData copies it to the other seven fields.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Controls
Imports PELNOVAN.Tools

Namespace UI.Last.Controls
    Public Class BewegungZusatzDatenRow
        Inherits NORROVIO.UI.Common.NorrovioControl
        Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl

        ''' <summary>
        ''' Set only by the field Enter handlers, to Start or Ende. Together with _activPhase it
        ''' selects the field that receives a calculator result when the row is not constant.
        ''' </summary>
        Public CurSelValueType As Zeitpunkt
        ''' <summary>
        ''' Segment number (1 to 4) of the last editable field that got focus. It starts at 1 and
        ''' goes back to 1 when the row loses focus.
        ''' </summary>
        Dim _activPhase As Integer = 1

        ''' <summary>
        ''' Holds the calculator flags, MassID, sign setting, caption and tooltip data. InitControl
        ''' reads it without a null check, so a row built with the parameterised constructors needs
        ''' a non-null value.
        ''' </summary>
        Private _zusatzdatenDefaults As DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults
        ''' <summary>
        ''' Kept by reference: reading ZusatzDatenItem writes the field values into this same
        ''' instance.
        ''' </summary>
        Private _zusatzdatenItem As Load.Zeitverlauf.BewegungZusatzDatenItem
        ''' <summary>
        ''' Passed into the mass-inertia dialog, and replaced by that dialog's result or by SetWert.
        ''' </summary>
        Private _massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem
        ''' <summary>
        ''' A single instance is created in InitControl and reused for every request. Values filled
        ''' in by earlier handlers stay in it unless a later handler overwrites them.
        ''' </summary>
        Private _zentripetalkraftDaten As ZentripetalkraftDatenEventArgs

        ''' <summary>
        ''' Raised after every constant toggle, with the checkbox's own sender and args passed on.
        ''' </summary>
        Public Event ConstValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' TextboxTechnischerWertChangeMonitorControl looks this event up by the string "Changed",
        ''' so renaming it breaks change tracking without any compile error.
        ''' </summary>
        Public Event Changed As EventHandler(Of EventArgs)
        ''' <summary>
        ''' Raised synchronously just before the Zentripetalkraft dialog is constructed. Handlers
        ''' must fill MasseLast, MasseFahrzeug and Geschwindigkeit before returning, because the
        ''' dialog reads them right away.
        ''' </summary>
        Public Event ZentripetalkraftDatenBenoetigt As EventHandler(Of ZentripetalkraftDatenEventArgs)
        ''' <summary>
        ''' Raised after the dialog returns OK but before the target field is written, so
        ''' subscribers get the new Gesamtsystem while the field still shows the old value.
        ''' </summary>
        Public Event MassenTraegheitRechnerGeaendert(ByVal sender As Object, ByVal e As [Lib].Rechner.Mtr.Gesamtsystem)

#Region "Konstruktoren"

        ''' <summary>
        ''' Skips InitControl, so the caption, button and field values stay as the designer left
        ''' them.
        ''' </summary>
        Public Sub New()

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        End Sub

        Public Sub New(ByVal tableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel,
                       ByVal zusatzDatenDefaults As DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults,
                       ByVal zusatzDatenItem As Load.Zeitverlauf.BewegungZusatzDatenItem,
                       ByVal massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem,
                       ByVal column As Integer, ByVal row As Integer,
                       Optional ByVal columnSpan As Integer = 7)

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            ' Appends one AutoSize style per row created. Because a style index corresponds to a
            ' row index, the styles match the rows only if rows are created in ascending row
            ' order.
            tableLayoutPanel.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            tableLayoutPanel.Controls.Add(Me, column, row)
            tableLayoutPanel.SetColumnSpan(Me, columnSpan)

            InitControl(zusatzDatenDefaults, zusatzDatenItem, massenTraegheitGesamtsystem)
        End Sub

        ''' <summary>
        ''' Assigning Parent adds the row to that parent's Controls before InitControl fills the
        ''' fields.
        ''' </summary>
        Public Sub New(parent As Control, zusatzDatenDefaults As DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults, zusatzDatenItem As Load.Zeitverlauf.BewegungZusatzDatenItem, massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem)

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            Me.Parent = parent
            InitControl(zusatzDatenDefaults, zusatzDatenItem, massenTraegheitGesamtsystem)
        End Sub

#End Region

#Region "Public Properties"
        Public ReadOnly Property LabelAnfang As Telerik.WinControls.UI.RadLabel
            Get
                Return Me.lblA
            End Get
        End Property

        Public ReadOnly Property LabelEnde As Telerik.WinControls.UI.RadLabel
            Get
                Return Me.lblE
            End Get
        End Property

        ''' <summary>
        ''' The setter only swaps the field. The caption, button and MassID settings applied in
        ''' InitControl stay as they were.
        ''' </summary>
        Public Property ZusatzDatenDefaults() As DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults
            Get
                Return _zusatzdatenDefaults
            End Get
            Set(value As DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults)
                _zusatzdatenDefaults = value
            End Set
        End Property

        Public Property ZusatzDatenItem As Load.Zeitverlauf.BewegungZusatzDatenItem
            Get
                ' The getter copies all eight KalkWert values and the constant flag into the held
                ' item, then returns that same instance. Simply reading the property therefore
                ' changes the item.
                _zusatzdatenItem.SegmenteZusatzDaten(1).StartWert = twcDataA1.KalkWert
                _zusatzdatenItem.SegmenteZusatzDaten(2).StartWert = twcDataA2.KalkWert
                _zusatzdatenItem.SegmenteZusatzDaten(3).StartWert = twcDataA3.KalkWert
                _zusatzdatenItem.SegmenteZusatzDaten(4).StartWert = twcDataA4.KalkWert

                _zusatzdatenItem.SegmenteZusatzDaten(1).EndWert = twcDataE1.KalkWert
                _zusatzdatenItem.SegmenteZusatzDaten(2).EndWert = twcDataE2.KalkWert
                _zusatzdatenItem.SegmenteZusatzDaten(3).EndWert = twcDataE3.KalkWert
                _zusatzdatenItem.SegmenteZusatzDaten(4).EndWert = twcDataE4.KalkWert

                _zusatzdatenItem.IsConst = Me.chkConst.Checked

                Return _zusatzdatenItem
            End Get

            Set(value As Load.Zeitverlauf.BewegungZusatzDatenItem)
                ' Only segment indexes 1 to 4 are loaded into the fields; any other segments the
                ' item may hold are not shown.
                _zusatzdatenItem = value

                twcDataA1.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(1).StartWert
                twcDataA2.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(2).StartWert
                twcDataA3.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(3).StartWert
                twcDataA4.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(4).StartWert

                twcDataE1.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(1).EndWert
                twcDataE2.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(2).EndWert
                twcDataE3.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(3).EndWert
                twcDataE4.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(4).EndWert

                ' If this changes the checked state, chkConst_CheckedChanged runs. When the box
                ' becomes checked, the values just loaded for the other seven fields are
                ' overwritten by A1.
                Me.chkConst.Checked = _zusatzdatenItem.IsConst
            End Set
        End Property

        ''' <summary>
        ''' E4's unit is the one the other seven follow, so it stands for the whole row.
        ''' </summary>
        Public ReadOnly Property SelektierteEinheit As DriveControl.Entities.Einheit
            Get
                Return twcDataE4.Einheit
            End Get
        End Property
#End Region

#Region "Private Methods"
        ''' <summary>
        ''' Only E4's unit change is handled. Changing E4 to another unit makes all eight fields
        ''' show that unit, while a unit change on any other field stays local to that field.
        ''' </summary>
        Private Sub twcDataE4_EinheitChanged(ByVal sender As Object, ByVal e As EventArgs) Handles twcDataE4.EinheitChanged
            twcDataA1.Einheit = twcDataE4.Einheit
            twcDataA2.Einheit = twcDataE4.Einheit
            twcDataA3.Einheit = twcDataE4.Einheit
            twcDataA4.Einheit = twcDataE4.Einheit

            twcDataE1.Einheit = twcDataE4.Einheit
            twcDataE2.Einheit = twcDataE4.Einheit
            twcDataE3.Einheit = twcDataE4.Einheit

        End Sub

        Private Sub chkConst_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkConst.ToggleStateChanged
            ' A1 is never locked, because it is the single input in constant mode.
            Dim isConst = Me.chkConst.Checked

            twcDataA2.ReadOnly = isConst
            twcDataA3.ReadOnly = isConst
            twcDataA4.ReadOnly = isConst

            twcDataE1.ReadOnly = isConst
            twcDataE2.ReadOnly = isConst
            twcDataE3.ReadOnly = isConst
            twcDataE4.ReadOnly = isConst

            ' This compares with =, it does not assign, so TabStop is the opposite of isConst:
            ' checked removes the seven locked fields from tab order, and unchecked puts them
            ' back.
            twcDataA2.TabStop = isConst = False
            twcDataA3.TabStop = isConst = False
            twcDataA4.TabStop = isConst = False

            twcDataE1.TabStop = isConst = False
            twcDataE2.TabStop = isConst = False
            twcDataE3.TabStop = isConst = False
            twcDataE4.TabStop = isConst = False

            ' Entering constant mode overwrites the seven fields with A1's value. Unchecking later
            ' keeps those copied values; the earlier ones are not restored.
            If isConst Then SetConstData()

            RaiseEvent ConstValueChanged(sender, e)
        End Sub

        ''' <summary>
        ''' Despite its name, this runs on every ValueChanged of A1, so in constant mode each edit
        ''' of A1 reaches the other seven fields at once.
        ''' </summary>
        Private Sub twcData1_EnterPressed(ByVal sender As Object, ByVal e As EventArgs) Handles twcDataA1.ValueChanged
            If Me.chkConst.Checked Then SetConstData()
        End Sub

        ''' <summary>
        ''' Copies again when focus leaves A1, whether or not ValueChanged fired.
        ''' </summary>
        Private Sub twcdata1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles twcDataA1.Leave
            If Me.chkConst.Checked Then SetConstData()
        End Sub

        Private Sub RechnerButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RechnerButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The target field is picked before any dialog opens: A1 while the row is constant,
            ' otherwise the last field entered. CurSelValueType must be Anfang or Ende and
            ' _activPhase must be 1 to 4, otherwise GetTechnischenWert throws.
            Dim cWert As UI.Controls.TechnischerWert = If(chkConst.Checked, twcDataA1, GetTechnischenWert(CurSelValueType, _activPhase))

            'mtr => Massenträgheitsmoment
            '09.02.2018 Vorerst wird nur Masse und Trägheit unterstützt Radius Start/Ende ist zu viel des guten
            If _zusatzdatenDefaults.MassentraegheitsRechnerButtonAnzeigen Then

                ' The branches are exclusive and checked in this order. If the defaults enable
                ' both the mass-inertia and the slope flags, only the mass-inertia dialog ever
                ' opens.
                Using massenTraegheitsRechner As New Rechner.MassentraegheitsRechner(_zusatzdatenDefaults.MtrModeWithA, True)

                    massenTraegheitsRechner.GesamtSystem = _massenTraegheitGesamtsystem

                    Dim res As DialogResult = massenTraegheitsRechner.ShowDialog(Me)

                    If res = DialogResult.OK Then
                        Cursor.Current = Cursors.WaitCursor
                        ' The row keeps the dialog's Gesamtsystem, so the next time the dialog
                        ' opens it receives this one.
                        _massenTraegheitGesamtsystem = massenTraegheitsRechner.GesamtSystem
                        Dim wert = GetMassenTraegheitsWert(_massenTraegheitGesamtsystem)
                        RaiseEvent MassenTraegheitRechnerGeaendert(Me, _massenTraegheitGesamtsystem)
                        cWert.KalkWert = wert
                    End If
                End Using

                'Fz => Zentripetalkraft
            ElseIf _zusatzdatenDefaults.ZentripetalkraftRechnerButtonAnzeigen Then

                ' Lets subscribers fill the shared args before the dialog's constructor reads
                ' them. With no subscriber, the dialog gets whatever the reused args still hold.
                OnZentripetalkraftDatenBenoetigt()

                Using zentripetalkraftRechner As New Rechner.ZentripetalkraftRechner(_zentripetalkraftDaten.MasseLast, _zentripetalkraftDaten.MasseFahrzeug, _zentripetalkraftDaten.Geschwindigkeit)

                    Dim res As DialogResult = zentripetalkraftRechner.ShowDialog(Me)

                    If res = DialogResult.OK Then
                        cWert.KalkWert = zentripetalkraftRechner.Zentripetalkraft
                    End If
                End Using

            ElseIf _zusatzdatenDefaults.SteigungsRechnerButtonAnzeigen Then

                ' The field receives the KalkWert of the dialog's WinkelTechnischerWert. On Cancel
                ' the field is left unchanged.
                Using steigungsRechner As New Rechner.SteigungsRechner

                    Dim res As DialogResult = steigungsRechner.ShowDialog(Me)

                    If res = DialogResult.OK Then
                        Cursor.Current = Cursors.WaitCursor
                        cWert.KalkWert = steigungsRechner.WinkelTechnischerWert.KalkWert
                    End If
                End Using
            End If

            ' Runs after every branch, including Cancel and the case where no flag is set, so in
            ' constant mode A1 is copied again even when nothing changed.
            If chkConst.Checked Then
                SetConstData()
            End If
        End Sub

        ''' <summary>
        ''' Keeps the caption label's background the same as the row's background.
        ''' </summary>
        Private Sub BewegungZusatzDatenRow_BackColorChanged(sender As Object, e As EventArgs) Handles Me.BackColorChanged
            lblCaption.BackColor = Me.BackColor
        End Sub

        ''' <summary>
        ''' Only the phase is reset. CurSelValueType keeps its last value, so outside constant mode
        ''' the next calculator result goes to phase 1 at that time point.
        ''' </summary>
        Private Sub BewegungZusatzDatenRow_Leave(sender As Object, e As EventArgs) Handles Me.Leave
            _activPhase = 1
        End Sub

        ''' <summary>
        ''' There is no ReadOnly check here because the constant toggle never locks A1.
        ''' </summary>
        Private Sub twcDataA1_Enter(sender As Object, e As EventArgs) Handles twcDataA1.Enter
            _activPhase = 1
            CurSelValueType = Zeitpunkt.Start
        End Sub

        Private Sub twcDataA2_Enter(sender As Object, e As EventArgs) Handles twcDataA2.Enter
            ' Read-only fields don't move the calculator target. In constant mode only A1 is
            ' editable, and the calculators write to A1.
            If Not twcDataA2.ReadOnly Then
                _activPhase = 2
                CurSelValueType = Zeitpunkt.Start
            End If
        End Sub

        Private Sub twcDataA3_Enter(sender As Object, e As EventArgs) Handles twcDataA3.Enter
            If Not twcDataA3.ReadOnly Then
                _activPhase = 3
                CurSelValueType = Zeitpunkt.Start
            End If
        End Sub

        Private Sub twcDataA4_Enter(sender As Object, e As EventArgs) Handles twcDataA4.Enter
            If Not twcDataA4.ReadOnly Then
                _activPhase = 4
                CurSelValueType = Zeitpunkt.Start
            End If
        End Sub

        ''' <summary>
        ''' The E fields follow the same rule with Ende. For example, entering E3 while the row is
        ''' not constant sets phase 3 and Ende, so the next calculator result lands in E3.
        ''' </summary>
        Private Sub twcDataE1_Enter(sender As Object, e As EventArgs) Handles twcDataE1.Enter
            If Not twcDataE1.ReadOnly Then
                _activPhase = 1
                CurSelValueType = Zeitpunkt.Ende
            End If
        End Sub

        Private Sub twcDataE2_Enter(sender As Object, e As EventArgs) Handles twcDataE2.Enter
            If Not twcDataE2.ReadOnly Then
                _activPhase = 2
                CurSelValueType = Zeitpunkt.Ende
            End If
        End Sub

        Private Sub twcDataE3_Enter(sender As Object, e As EventArgs) Handles twcDataE3.Enter
            If Not twcDataE3.ReadOnly Then
                _activPhase = 3
                CurSelValueType = Zeitpunkt.Ende
            End If
        End Sub

        Private Sub twcDataE4_Enter(sender As Object, e As EventArgs) Handles twcDataE4.Enter
            If Not twcDataE4.ReadOnly Then
                _activPhase = 4
                CurSelValueType = Zeitpunkt.Ende
            End If
        End Sub

        ''' <summary>
        ''' Re-raises the change with the row as sender. The nested monitor's ValueChanged casts
        ''' that sender to Control, so the change is recorded for the row as a whole.
        ''' </summary>
        Private Sub ChangeMonitorExtender_Changed(sender As Object, e As Nova.UI.Extender.ChangeMonitor.ChangedEventArgs) Handles ChangeMonitorExtender.Changed
            RaiseEvent Changed(Me, New EventArgs)
        End Sub

        ''' <summary>
        ''' Has the same signature as ZentripetalkraftDatenBenoetigt and fills only MasseLast, from
        ''' the field named by e.Zeitpunkt and e.Phase; for example, Ende with phase 2 reads E2. It
        ''' throws when Zeitpunkt is empty, the phase is outside 1 to 4, or the enum value is
        ''' unknown.
        ''' </summary>
        Public Sub ZentripetalkraftDatenVervollstaendigen(ByVal sender As Object, ByVal e As ZentripetalkraftDatenEventArgs)

            If Not e.Zeitpunkt.HasValue Then
                Throw New InvalidOperationException("Ein Zeitpunkt muss für die Zentripetalkraft angegeben werden.")
            End If

            Select Case e.Zeitpunkt.Value

                Case Zeitpunkt.Start
                    Select Case e.Phase
                        Case 1
                            e.MasseLast = twcDataA1.KalkWert
                        Case 2
                            e.MasseLast = twcDataA2.KalkWert
                        Case 3
                            e.MasseLast = twcDataA3.KalkWert
                        Case 4
                            e.MasseLast = twcDataA4.KalkWert
                        Case Else
                            Throw New NotImplementedException($"Der Wert {e.Phase} für {NameOf(e.Phase)} ist nicht konfiguriert!")
                    End Select
                Case Zeitpunkt.Ende
                    Select Case e.Phase
                        Case 1
                            e.MasseLast = twcDataE1.KalkWert
                        Case 2
                            e.MasseLast = twcDataE2.KalkWert
                        Case 3
                            e.MasseLast = twcDataE3.KalkWert
                        Case 4
                            e.MasseLast = twcDataE4.KalkWert
                        Case Else
                            Throw New NotImplementedException($"Der Wert {e.Phase} für {NameOf(e.Phase)} ist nicht konfiguriert!")
                    End Select
                Case Else
                    Throw New UnhandledEnumValueException(e.Zeitpunkt.Value)

            End Select
        End Sub

        Private Function ButtonAnzeigen() As Boolean
            ' AndAlso binds tighter than OrElse, so Main.gApp.IstNORROVIO45 only gates the slope
            ' calculator flag. Either of the other two flags alone is enough to show the button.
            Return _zusatzdatenDefaults.MassentraegheitsRechnerButtonAnzeigen OrElse
                   _zusatzdatenDefaults.ZentripetalkraftRechnerButtonAnzeigen OrElse
                   _zusatzdatenDefaults.SteigungsRechnerButtonAnzeigen AndAlso Main.gApp.IstNORROVIO45
        End Function

        ''' <summary>
        ''' Stores all four fields before anything reads them, because ButtonAnzeigen and the blocks
        ''' below depend on _zusatzdatenDefaults.
        ''' </summary>
        Private Sub InitControl(ByVal zusatzDatenDefaults As DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults,
                                ByVal zusatzDatenItem As Load.Zeitverlauf.BewegungZusatzDatenItem, ByVal massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem)

            _zusatzdatenDefaults = zusatzDatenDefaults
            _zusatzdatenItem = zusatzDatenItem
            _zentripetalkraftDaten = New ZentripetalkraftDatenEventArgs
            _massenTraegheitGesamtsystem = massenTraegheitGesamtsystem

            lblCaption.Text = _zusatzdatenDefaults.Formelzeichen

            If ButtonAnzeigen() Then
                ' A height of 0 hides the button while it stays in the layout.
                Me.RechnerButton.Height = 20
            Else
                Me.RechnerButton.Height = 0
            End If

            ' The mass-inertia button keeps its designer image and tip, because only the other two
            ' flags replace them.
            If _zusatzdatenDefaults.ZentripetalkraftRechnerButtonAnzeigen Then
                RechnerButton.Image = Nothing
                RechnerButton.Text = "Fz"
                ScreenTipExtender.SetScreenTipTextCode(RechnerButton, "NORROVIO_ZentripetalkraftRechner")
            End If

            ' This runs after the Zentripetalkraft block, so with both flags set the button shows
            ' "%" and the slope tip.
            If _zusatzdatenDefaults.SteigungsRechnerButtonAnzeigen Then
                RechnerButton.Image = Nothing
                RechnerButton.Text = "%"
                ScreenTipExtender.SetScreenTipTextCode(RechnerButton, "NORROVIO_Steigungsrechner")
            End If

            ' All eight fields get the same MassID, which is why GetMassenTraegheitsWert can read
            ' it from A1 alone.
            For Each twc As UI.Controls.TechnischerWert In {twcDataA1, twcDataA2, twcDataA3, twcDataA4, twcDataE1, twcDataE2, twcDataE3, twcDataE4}
                twc.MassID = zusatzDatenDefaults.MassID
                twc.AllowNegativeValues = _zusatzdatenDefaults.MinusByMirror
            Next

            ' idx starts at 1, so segments 1 to 4 map to field pairs 1 to 4. Segment idx + 2 = 3,
            ' for example, fills A3 and E3.
            Dim idx As Integer = 1
            'Anfänge
            twcDataA1.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx).StartWert
            twcDataE1.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx).EndWert

            twcDataA2.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx + 1).StartWert
            twcDataE2.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx + 1).EndWert

            twcDataA3.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx + 2).StartWert
            twcDataE3.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx + 2).EndWert

            twcDataA4.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx + 3).StartWert
            twcDataE4.KalkWert = _zusatzdatenItem.SegmenteZusatzDaten(idx + 3).EndWert

            Me.ScreenTipExtender.SetScreenTipTextCode(lblCaption, zusatzDatenDefaults.ToolTipSprachcode)
            Me.ScreenTipExtender.SetScreenTipImage(lblCaption, zusatzDatenDefaults.ScreenTipImage)
            ' Set last, so that if the item is constant, the toggle handler copies A1 over the
            ' values just loaded and locks the other seven fields.
            Me.chkConst.Checked = _zusatzdatenItem.IsConst
        End Sub

        ''' <summary>
        ''' Applies a Gesamtsystem from outside without opening the dialog and without raising
        ''' MassenTraegheitRechnerGeaendert. It does nothing unless the mass-inertia flag is set,
        ''' and it picks the target field the same way RechnerButton_Click does.
        ''' </summary>
        Public Sub SetWert(gesamtSystem As [Lib].Rechner.Mtr.Gesamtsystem)
            If _zusatzdatenDefaults.MassentraegheitsRechnerButtonAnzeigen Then

                _massenTraegheitGesamtsystem = gesamtSystem
                Dim wert = GetMassenTraegheitsWert(Me._massenTraegheitGesamtsystem)
                Dim cWert As UI.Controls.TechnischerWert = If(chkConst.Checked, twcDataA1, GetTechnischenWert(CurSelValueType, _activPhase))
                cWert.KalkWert = wert
                If chkConst.Checked Then
                    SetConstData()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Picks the Entity value that matches A1's MassID: Trägheit gives Traegheit, Masse gives
        ''' Masse, and both Länge and Weg give ErsatzRadius. Any other MassID throws instead of
        ''' writing a value.
        ''' </summary>
        Private Function GetMassenTraegheitsWert(ByVal massenTraegheitGesamtSystem As [Lib].Rechner.Mtr.Gesamtsystem) As Double

            Dim wert As Double

            Select Case twcDataA1.MassID

                Case Maß.Trägheit
                    wert = massenTraegheitGesamtSystem.Entity.Traegheit

                Case Maß.Masse
                    wert = massenTraegheitGesamtSystem.Entity.Masse

                Case Maß.Länge, Maß.Weg
                    wert = massenTraegheitGesamtSystem.Entity.ErsatzRadius

                Case Else
                    Throw New UnhandledEnumValueException(twcDataA1.MassID)
            End Select

            Return wert
        End Function

        Private Sub OnZentripetalkraftDatenBenoetigt()

            ' Passes the current selection even in constant mode, where the result still goes to
            ' A1. A handler may therefore read a field other than the one that gets the result.
            _zentripetalkraftDaten.Phase = _activPhase
            _zentripetalkraftDaten.Zeitpunkt = CurSelValueType

            RaiseEvent ZentripetalkraftDatenBenoetigt(Me, _zentripetalkraftDaten)
        End Sub

        ''' <summary>
        ''' Maps a time point and a segment to one of the eight fields; for example, Start with 3
        ''' returns A3. A phase outside 1 to 4 or an unknown time point throws, so no field is
        ''' written.
        ''' </summary>
        Private Function GetTechnischenWert(zeitpunkt As Zeitpunkt, phase As Integer) As UI.Controls.TechnischerWert

            Dim cWert As UI.Controls.TechnischerWert

            Select Case zeitpunkt
                Case Zeitpunkt.Start

                    Select Case phase
                        Case 1
                            cWert = twcDataA1
                        Case 2
                            cWert = twcDataA2
                        Case 3
                            cWert = twcDataA3
                        Case 4
                            cWert = twcDataA4
                        Case Else
                            Throw New NotImplementedException($"Der Wert {phase} für {NameOf(phase)} ist nicht konfiguriert!")
                    End Select

                Case Zeitpunkt.Ende

                    Select Case phase
                        Case 1
                            cWert = twcDataE1
                        Case 2
                            cWert = twcDataE2
                        Case 3
                            cWert = twcDataE3
                        Case 4
                            cWert = twcDataE4
                        Case Else
                            Throw New NotImplementedException($"Der Wert {phase} für {NameOf(phase)} ist nicht konfiguriert!")
                    End Select
                Case Else
                    Throw New UnhandledEnumValueException(zeitpunkt)
            End Select

            Return cWert
        End Function

        ''' <summary>
        ''' E4's unit is read once up front and applied to all fields, matching
        ''' twcDataE4_EinheitChanged. The TechnischerWert of A1 is copied to the other seven.
        ''' </summary>
        Private Sub SetConstData()
            Dim einheit As DriveControl.Entities.Einheit = twcDataE4.Einheit
            twcDataA2.TechnischerWert = twcDataA1.TechnischerWert
            twcDataA2.Einheit = einheit
            twcDataA3.TechnischerWert = twcDataA1.TechnischerWert
            twcDataA3.Einheit = einheit
            twcDataA4.TechnischerWert = twcDataA1.TechnischerWert
            twcDataA4.Einheit = einheit

            twcDataE1.TechnischerWert = twcDataA1.TechnischerWert
            twcDataE1.Einheit = einheit
            twcDataE2.TechnischerWert = twcDataA1.TechnischerWert
            twcDataE2.Einheit = einheit
            twcDataE3.TechnischerWert = twcDataA1.TechnischerWert
            twcDataE3.Einheit = einheit
            twcDataE4.TechnischerWert = twcDataA1.TechnischerWert
            twcDataE4.Einheit = einheit
        End Sub
#End Region

#Region "Implementation of Interface"

        ''' <summary>
        ''' Created lazily and shared by every row. There is no locking, so it relies on being first
        ''' used from a single thread.
        ''' </summary>
        Private Shared ReadOnly Property ChangeMonitorControlInstance As TextboxTechnischerWertChangeMonitorControl
            Get
                If _changeMonitorControlInstance Is Nothing Then
                    _changeMonitorControlInstance = New TextboxTechnischerWertChangeMonitorControl
                End If
                Return _changeMonitorControlInstance
            End Get
        End Property

        Private Shared _changeMonitorControlInstance As TextboxTechnischerWertChangeMonitorControl

        ''' <summary>
        ''' Every row instance returns the same shared monitor control.
        ''' </summary>
        ReadOnly Property ChangeMonitorControl As Nova.UI.Extender.ChangeMonitor.Control Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl.ChangeMonitorControl
            Get
                Return ChangeMonitorControlInstance
            End Get
        End Property

        Private Class TextboxTechnischerWertChangeMonitorControl : Inherits Nova.UI.Extender.ChangeMonitor.Control

            Public Overrides Sub Init()
                ' Registers ValueChanged for the row's Changed event, found through reflection. If
                ' the lookup fails, GetEvent returns Nothing and that is used as the mapping key.
                Dim handler As New EventHandler(Of EventArgs)(AddressOf ValueChanged)
                mType = GetType(BewegungZusatzDatenRow)
                mEventMapping.Add(mType.GetEvent("Changed"), handler)
            End Sub

            Private Sub ValueChanged(sender As Object, e As EventArgs)
                ' The sender is the row itself, because ChangeMonitorExtender_Changed raises
                ' Changed with Me.
                Me.ChangeMonitor.SetChangeState(CType(sender, System.Windows.Forms.Control))
            End Sub
        End Class

#End Region

    End Class
End Namespace
