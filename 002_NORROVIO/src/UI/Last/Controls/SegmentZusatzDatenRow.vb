' Provides one editable row of a load segment's additional data: a caption, a start value field,
' an end value field, a "const" checkbox and an optional calculator button. InitControl or the
' ZusatzDatenItem setter load the item's start value, end value and const flag into the two
' fields, and the ZusatzDatenItem getter writes them back. Entering a field records it in
' CurSelValueType, and the calculator button later writes its result into that field, or into the
' start field when const is checked. Const mode makes the end field read-only and copies the start
' field into it. Edits reach the shared change-monitor object through the Changed event.
#If TargetTermSim = 0 Then
Imports NORROVIO.UI.Rechner
#End If
Imports Nova.UI.Extender.ChangeMonitor
Imports NORROVIO.UI.Controls
Imports NORROVIO.Load.Zeitverlauf

Namespace UI.Last.Controls
Public Class SegmentZusatzDatenRow
    Inherits NORROVIO.UI.Common.NorrovioControl

    Implements IChangeMonitorControl

    ''' <summary>
    ''' Raised at the end of the const checkbox toggle handler, passing on the checkbox's own sender
    ''' and arguments.
    ''' </summary>
    Public Event ConstValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Raised when ChangeMonitorExtender reports a change; the nested change-monitor class listens
    ''' to this event by its name.
    ''' </summary>
    Public Event Changed As EventHandler(Of System.EventArgs)

    ''' <summary>
    ''' Raised just before the centripetal force calculator opens. Handlers fill in the shared
    ''' arguments object, whose mass, vehicle mass and speed are then passed to the calculator.
    ''' </summary>
    Public Event ZentripetalkraftDatenBenoetigt As EventHandler(Of ZentripetalkraftDatenEventArgs)

    ''' <summary>
    ''' Raised after the inertia calculator dialog is accepted, carrying the system it returned.
    ''' </summary>
    Public Event MassenTraegheitRechnerGeaendert(sender As Object, e As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem)

    '---------------------------------------------------------------
    ' Sektion für private Membervariablen
    '---------------------------------------------------------------
    Public CurSelValueType As Zeitpunkt

    Private _zusatzdatenDefaults As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults
    Private _zusatzdatenItem As NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem
    Private _allowMinusSign As Boolean = False
    Private _massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem

    ''' <summary>
    ''' Created once in InitControl and reused for every centripetal request, so values set by
    ''' handlers on one click are still there on the next.
    ''' </summary>
    Private _zentripetalkraftDaten As ZentripetalkraftDatenEventArgs

    ''' <summary>
    ''' Parameterless constructor for the designer. It does not call InitControl, so the defaults
    ''' and item stay unset until InitControl runs, and the calculator button and the
    ''' ZusatzDatenItem getter depend on them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Adds an auto-sized row style to the panel, places this row at the given cell spanning
    ''' columnSpan columns (5 if omitted), then loads the data.
    ''' </summary>
    Public Sub New(TableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel, ZusatzDatenDefaults As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults,
                   ZusatzDatenItem As NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem, massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem, column As Integer, row As Integer, Optional ByVal columnSpan As Integer = 5)
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TableLayoutPanel.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        TableLayoutPanel.Controls.Add(Me, column, row)
        TableLayoutPanel.SetColumnSpan(Me, columnSpan)
        InitControl(ZusatzDatenDefaults, ZusatzDatenItem, massenTraegheitGesamtsystem)
    End Sub

    ''' <summary>
    ''' Attaches the row to the given parent control and then loads the data through InitControl.
    ''' </summary>
    Public Sub New(parent As System.Windows.Forms.Control, zusatzDatenDefaults As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults, zusatzDatenItem As SegmentZusatzDatenItem, massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem)
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Parent anpassen
        Me.Parent = parent
        InitControl(zusatzDatenDefaults, zusatzDatenItem, massenTraegheitGesamtsystem)
    End Sub

    Public Property ZusatzDatenDefaults As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults
        Get
            Return _zusatzdatenDefaults
        End Get
        Set(value As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults)
            _zusatzdatenDefaults = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this property is not side-effect free: it first copies both fields' current KalkWert
    ''' and the checkbox state into the stored item, then returns that same item.
    ''' </summary>
    Public Property ZusatzDatenItem As NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem
        Get
            ' Startwert
            _zusatzdatenItem.StartWert = TWC_Start.KalkWert

            ' Endwert
            _zusatzdatenItem.EndWert = TWC_Ende.KalkWert

            ' Flag wird erst mit Verlassen des Fensters gesetzt
            _zusatzdatenItem.ConstInput = chkConst.Checked

            Return _zusatzdatenItem
        End Get
        Set(value As NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem)
            ' The setter replaces the stored item and reloads both fields and the checkbox from
            ' it. Unlike InitControl, it leaves the caption, units and button untouched.
            _zusatzdatenItem = value

            ' KalkWert 
            TWC_Start.KalkWert = _zusatzdatenItem.StartWert

            TWC_Ende.KalkWert = _zusatzdatenItem.EndWert

            chkConst.Checked = _zusatzdatenItem.ConstInput
        End Set
    End Property

    Public ReadOnly Property StartDataTechnischerWertControl As NORROVIO.UI.Controls.TechnischerWert
        Get
            Return TWC_Start
        End Get
    End Property

    Public Property StartDataValue As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return TWC_Start.TechnischerWert
        End Get
        Set(value As NORROVIO.DriveControl.Einheiten.TechnischerWert)
            TWC_Start.TechnischerWert = value
        End Set
    End Property

    Public Property EndDataValue As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return TWC_Ende.TechnischerWert
        End Get
        Set(value As NORROVIO.DriveControl.Einheiten.TechnischerWert)
            TWC_Ende.TechnischerWert = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt an, ob bei der Offset-Eingabe ein Minus möglich ist.
    ''' Sind negative Werte erlaubt, kann das Minuszeichen von der Parametrierung von "MinusByMirror" abhängig gemacht werden
    ''' 
    ''' </summary>
    ''' <value>True, wenn negative Werte erlaubt sein sollen</value>
    <ComponentModel.Browsable(True), ComponentModel.DefaultValue(False)> Public Property AllowMinusSign As Boolean
        Get
            Return _allowMinusSign
        End Get
        Set(value As Boolean)
            _allowMinusSign = value
        End Set
    End Property

#Region "Private und Protected Funktionen"
    Private Sub SegmentZusatzDatenRow_BackColorChanged(sender As Object, e As EventArgs) Handles Me.BackColorChanged
        lblCaption.BackColor = Me.BackColor
    End Sub

    ''' <summary>
    ''' Only the first enabled calculator in this order runs: inertia, then centripetal force, then
    ''' slope. A cancelled dialog leaves the values unchanged.
    ''' </summary>
    Private Sub RechnerButton_Click(sender As Object, e As EventArgs) Handles RechnerButton.Click
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        If _zusatzdatenDefaults.MassentraegheitsRechnerButtonAnzeigen Then
            'für das MTR

            Using MTRRechner As New Rechner.MassentraegheitsRechner(_zusatzdatenDefaults.MtrModeWithA, True)

                ' Für den Rechner vorbereiten
                MTRRechner.GesamtSystem = _massenTraegheitGesamtsystem

                If MTRRechner.ShowDialog(Me) = DialogResult.OK Then
                    ' Bitte warten
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    _massenTraegheitGesamtsystem = MTRRechner.GesamtSystem
                    ' Taken from the accepted system according to the start field's MassID, before
                    ' listeners are told about the new system.
                    Dim fixedKalkWert = GetMassenTraegheitsWert(_massenTraegheitGesamtsystem)

                    RaiseEvent MassenTraegheitRechnerGeaendert(Me, _massenTraegheitGesamtsystem)

                    GetBetroffenenTechnischenWert().KalkWert = fixedKalkWert
                End If
            End Using

        ElseIf _zusatzdatenDefaults.ZentripetalkraftRechnerButtonAnzeigen Then
            'für die Zentripetalkraft

            'Zentripetalkraft-Daten holen
            OnZentripetalkraftDatenBenoetigt()

            Using r = New Rechner.ZentripetalkraftRechner(_zentripetalkraftDaten.MasseLast, _zentripetalkraftDaten.MasseFahrzeug, _zentripetalkraftDaten.Geschwindigkeit)
                If r.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    GetBetroffenenTechnischenWert().KalkWert = r.Zentripetalkraft
                End If
            End Using

        ElseIf _zusatzdatenDefaults.SteigungsRechnerButtonAnzeigen Then

            Using r = New Rechner.SteigungsRechner
                ' Dialog anzeigen und auf OK überprüfen
                If r.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' Bitte warten
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    GetBetroffenenTechnischenWert().KalkWert = r.WinkelTechnischerWert.KalkWert
                End If
            End Using

        End If

        ' Runs after every branch, including a cancelled dialog, so in const mode the end field
        ' always matches the start field.
        If chkConst.Checked Then
            TWC_Ende.KalkWert = TWC_Start.KalkWert
        End If
    End Sub

    Private Sub twcDataA_Enter(sender As Object, e As EventArgs) Handles TWC_Start.Enter
        CurSelValueType = Zeitpunkt.Start
    End Sub

    Private Sub twcDataE_Enter(sender As Object, e As EventArgs) Handles TWC_Ende.Enter
        ' A read-only end field (const mode) does not become the target, so CurSelValueType keeps
        ' its previous value.
        If TWC_Ende.ReadOnly Then Exit Sub
        CurSelValueType = Zeitpunkt.ENDE
    End Sub

    ''' <summary>
    ''' Whatever the handler's name suggests, it handles the end field's unit change and copies that
    ''' unit onto the start field.
    ''' </summary>
    Private Sub twcDataA_EinheitChanged(sender As Object, e As EventArgs) Handles TWC_Ende.EinheitChanged
        TWC_Start.Einheit = TWC_Ende.Einheit
    End Sub

    Private Sub chkConst_CheckedChanged(sender As Object, e As EventArgs) Handles chkConst.ToggleStateChanged
        Dim isConst As Boolean = chkConst.Checked

        ' Const mode locks the end field and copies the start value into it. Unchecking only
        ' unlocks the field and keeps the copied value.
        TWC_Ende.ReadOnly = isConst

        If isConst Then
            SetConstData()
        End If

        RaiseEvent ConstValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Wired to the start field's ValueChanged, so in const mode every start change is mirrored
    ''' into the end field right away.
    ''' </summary>
    Private Sub twcDataA_EnterPressed(sender As Object, e As System.EventArgs) Handles TWC_Start.ValueChanged
        If chkConst.Checked Then
            SetConstData()
        End If
    End Sub

    ''' <summary>
    ''' Copies again when the start field loses focus, so the end field also matches after editing
    ''' ends.
    ''' </summary>
    Private Sub twcdataA_LostFocus(sender As Object, e As EventArgs) Handles TWC_Start.LostFocus

        If chkConst.Checked Then
            SetConstData()
        End If
    End Sub
    Private Sub ChangeMonitorExtender_Changed(sender As Object, e As ChangedEventArgs) Handles ChangeMonitorExtender.Changed
        RaiseEvent Changed(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Handler für Ereignis ZentripetalkraftDatenBenoetigt. Vervollstaendigt die angefragten Zentripetalkraft-Daten.
    ''' </summary>
    ''' <param name="sender">Aufrufer.</param>
    ''' <param name="e">Zentripetalkraft-Daten</param>
    ''' <remarks></remarks>
    Public Sub ZentripetalkraftDatenVervollstaendigen(sender As Object, e As ZentripetalkraftDatenEventArgs)
        If Not e.Zeitpunkt.HasValue Then Throw New InvalidOperationException("Ein Zeitpunkt muss für die Zentripetalkraft angegeben werden.")

        Select Case e.Zeitpunkt.Value
            Case Zeitpunkt.Start
                e.MasseLast = TWC_Start.KalkWert
            Case Zeitpunkt.ENDE
                e.MasseLast = TWC_Ende.KalkWert
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(e.Zeitpunkt.Value)
        End Select

    End Sub

    ''' <summary>
    ''' The slope button counts only when Main.gApp.IstNORROVIO45 is also true.
    ''' </summary>
    Private Function ButtonAnzeigen() As Boolean
        ' The result sets the calculator button's height in InitControl.
        Return _zusatzdatenDefaults.MassentraegheitsRechnerButtonAnzeigen _
            OrElse _zusatzdatenDefaults.ZentripetalkraftRechnerButtonAnzeigen _
            OrElse (_zusatzdatenDefaults.SteigungsRechnerButtonAnzeigen AndAlso Main.gApp.IstNORROVIO45)
    End Function

    ''' <summary>
    ''' Must run before the button, the ZusatzDatenItem getter or SetWert are used, because they
    ''' read the stored defaults and item.
    ''' </summary>
    Public Sub InitControl(zusatzDatenDefaults As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults, zusatzDatenItem As NORROVIO.Load.Zeitverlauf.SegmentZusatzDatenItem, massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem)
        ' Einstellungen anpassen
        _zusatzdatenDefaults = zusatzDatenDefaults
        _zusatzdatenItem = zusatzDatenItem
        _zentripetalkraftDaten = New ZentripetalkraftDatenEventArgs()
        _massenTraegheitGesamtsystem = massenTraegheitGesamtsystem

        lblCaption.Text = _zusatzdatenDefaults.Formelzeichen

        'Start
        TWC_Start.MassID = _zusatzdatenDefaults.MassID
        ' Both fields get the same MassID and sign setting, which is why GetMassenTraegheitsWert
        ' can look only at the start field's MassID.
        TWC_Start.AllowNegativeValues = _zusatzdatenDefaults.MinusByMirror
        TWC_Start.KalkWert = _zusatzdatenItem.StartWert
        'Ende
        TWC_Ende.MassID = _zusatzdatenDefaults.MassID
        TWC_Ende.AllowNegativeValues = _zusatzdatenDefaults.MinusByMirror
        TWC_Ende.KalkWert = _zusatzdatenItem.EndWert

        ' Sichtbarkeit abhängig machen
        If ButtonAnzeigen() Then
            ' A height of 0 hides the button while it keeps its place in the layout.
            RechnerButton.Height = 20
        Else
            RechnerButton.Height = 0
        End If

        If _zusatzdatenDefaults.ZentripetalkraftRechnerButtonAnzeigen Then
            'für die Zentripetalkraft
            RechnerButton.Image = Nothing
            RechnerButton.Text = "Fz"

            ScreenTipExtender.SetScreenTipTextCode(RechnerButton, "NORROVIO_ZentripetalkraftRechner")
        End If

        ' If both the centripetal and slope flags are set, this later block overwrites the text
        ' and screen tip, while the click handler still runs the centripetal calculator.
        If _zusatzdatenDefaults.SteigungsRechnerButtonAnzeigen Then
            'für die Steigung
            RechnerButton.Image = Nothing
            RechnerButton.Text = "%"

            ScreenTipExtender.SetScreenTipTextCode(RechnerButton, "NORROVIO_Steigungsrechner")
        End If

        ScreenTipExtender.SetScreenTipTextCode(lblCaption, zusatzDatenDefaults.ToolTipSprachcode)
        ScreenTipExtender.SetScreenTipImage(lblCaption, zusatzDatenDefaults.ScreenTipImage)

        ' Const einsetzen
        chkConst.Checked = _zusatzdatenItem.ConstInput
    End Sub

    ''' <summary>
    ''' Applies an externally supplied inertia system, but only when this row shows the inertia
    ''' calculator. It writes the matching value into the target field and keeps the system for the
    ''' next dialog.
    ''' </summary>
    Public Sub SetWert(gesamtSystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem)
        If _zusatzdatenDefaults.MassentraegheitsRechnerButtonAnzeigen Then
            GetBetroffenenTechnischenWert().KalkWert = GetMassenTraegheitsWert(gesamtSystem)
            _massenTraegheitGesamtsystem = gesamtSystem
            If chkConst.Checked Then
                TWC_Ende.KalkWert = TWC_Start.KalkWert
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the property by the start field's quantity: inertia gives Traegheit, mass gives
    ''' Masse, length or distance gives ErsatzRadius, and any other quantity throws.
    ''' </summary>
    Private Function GetMassenTraegheitsWert(massenTraegheitGesamtSystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem) As Double
        Select Case TWC_Start.MassID
            Case NORROVIO.DriveControl.Einheiten.Maß.Trägheit
                Return massenTraegheitGesamtSystem.Entity.Traegheit
            Case NORROVIO.DriveControl.Einheiten.Maß.Masse
                Return massenTraegheitGesamtSystem.Entity.Masse
            Case NORROVIO.DriveControl.Einheiten.Maß.Länge, NORROVIO.DriveControl.Einheiten.Maß.Weg
                Return massenTraegheitGesamtSystem.Entity.ErsatzRadius
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(TWC_Start.MassID)
        End Select
    End Function

    Private Sub OnZentripetalkraftDatenBenoetigt()
        _zentripetalkraftDaten.Zeitpunkt = CurSelValueType
        RaiseEvent ZentripetalkraftDatenBenoetigt(Me, _zentripetalkraftDaten)
    End Sub

    ''' <summary>
    ''' Gives the start field the end field's unit first, then copies the start value and unit into
    ''' the end field, so both fields end up in the same unit with equal values.
    ''' </summary>
    Private Sub SetConstData()
        TWC_Start.Einheit = TWC_Ende.Einheit
        TWC_Ende.TechnischerWert = TWC_Start.TechnischerWert
        TWC_Ende.Einheit = TWC_Start.Einheit
    End Sub

    ''' <summary>
    ''' In const mode this always returns the start field, because the later copy carries the value
    ''' to the end field. Otherwise it follows CurSelValueType. For example, with const off and the
    ''' end field entered last, it returns TWC_Ende. A value other than Start or ENDE throws.
    ''' </summary>
    Private Function GetBetroffenenTechnischenWert() As NORROVIO.UI.Controls.TechnischerWert
        Dim wert As NORROVIO.UI.Controls.TechnischerWert

        If chkConst.Checked Then
            'bei const reagiert beides
            wert = TWC_Start
        ElseIf CurSelValueType = Zeitpunkt.Start Then
            wert = TWC_Start
        ElseIf CurSelValueType = Zeitpunkt.ENDE Then
            wert = TWC_Ende
        Else
            Throw New PELNOVAN.Tools.UnhandledEnumValueException(CurSelValueType)
        End If

        Return wert
    End Function

#End Region

#Region "IChangeMonitorControl Member"

    Public ReadOnly Property ChangeMonitorControl As Nova.UI.Extender.ChangeMonitor.Control Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl.ChangeMonitorControl
        Get
            Return ChangeMonitorControlInstance
        End Get
    End Property

    ''' <summary>
    ''' A single change-monitor object is created lazily on first access and shared by every row of
    ''' this type.
    ''' </summary>
    Private Shared _changeMonitorControlInstance As TextboxTechnischerWertChangeMonitorControl
    Private Shared ReadOnly Property ChangeMonitorControlInstance() As TextboxTechnischerWertChangeMonitorControl
        Get
            If _changeMonitorControlInstance Is Nothing Then
                _changeMonitorControlInstance = New TextboxTechnischerWertChangeMonitorControl
            End If
            Return _changeMonitorControlInstance
        End Get
    End Property

    Private Class TextboxTechnischerWertChangeMonitorControl
        Inherits Nova.UI.Extender.ChangeMonitor.Control

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Links the row type's Changed event to ValueChanged, so each Changed raised by a row
        ''' marks that row as changed in the monitor.
        ''' </summary>
        Public Overrides Sub Init()
            mType = GetType(SegmentZusatzDatenRow)
            mEventMapping.Add(mType.GetEvent("Changed"), New EventHandler(Of System.EventArgs)(AddressOf ValueChanged))
        End Sub

        Private Sub ValueChanged(sender As Object, e As System.EventArgs)
            MyBase.ChangeMonitor.SetChangeState(CType(sender, System.Windows.Forms.Control))
        End Sub
    End Class

#End Region

End Class
End Namespace
