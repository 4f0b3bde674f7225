Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.Lib.Filter.Motorenfilter

Namespace UI.Motor.Filter
''' <summary>
''' Modal dialog that edits the motor load filter of a MotorenfilterManager: the four load limits in
''' percent (maximum and mean torque, maximum and mean speed) and the maximum Regelkennzahl lambda,
''' each with its own check box. Every change writes new args to the manager at once and refreshes
''' the count of matching motors. Cancel restores the args the dialog opened with.
''' </summary>
Public Class Auslastungsfilter
    Inherits Common.NorrovioForm

    Private ReadOnly _startFilterArgs As MotorenAuslastungsfilterArgs
    Private _changeIntern As Boolean

    Private ReadOnly MaxDrehmomentCheckBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly MaxDrehmomentUpDown As New NumericUpDown With {.Minimum = 0, .Maximum = 150}
    Private ReadOnly NenndrehmomentCheckBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly NenndrehmomentUpDown As New NumericUpDown With {.Minimum = 0, .Maximum = 150}
    Private ReadOnly MaxDrehzahlCheckBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly MaxDrehzahlUpDown As New NumericUpDown With {.Minimum = 0, .Maximum = 150}
    Private ReadOnly NenndrehzahlCheckBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly NenndrehzahlUpDown As New NumericUpDown With {.Minimum = 0, .Maximum = 150}
    Private ReadOnly RegelkennzahlLambdaCheckBox As New CheckBox With {.AutoSize = True}
    Private ReadOnly MaxRegelkennzahlUpDown As New NumericUpDown With {.Minimum = 0, .Maximum = 1000, .DecimalPlaces = 1, .Increment = 0.1D}
    Private ReadOnly AnzahlMotorenLabel As New Label With {.AutoSize = True}
    Private ReadOnly StandardButton As New Button With {.AutoSize = True}
    Private ReadOnly ÜbernehmenButton As New Button With {.AutoSize = True}
    Private ReadOnly AbbrechenButton As New Button With {.AutoSize = True}

    Public Sub New(ByVal kalkulation As KalkulationsKern, ByVal filterManager As MotorenfilterManager)
        InitializeComponent()
        ' Kept to restore on cancel. GetFilterArgs always builds a new object.
        _startFilterArgs = filterManager.Auslastungsfilter.FilterArgs
        Me.Kalkulation = kalkulation
        Me.FilterManager = filterManager
        ' Lambda is only meaningful with a motor in the controlled system.
        RegelkennzahlLambdaCheckBox.Enabled = kalkulation?.Regelstrecke?.Motor IsNot Nothing
    End Sub

    Private Property Kalkulation As KalkulationsKern

    Private Property FilterManager As MotorenfilterManager

    Private Sub InitializeComponent()
        Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoSize = True, .Padding = New Padding(8)}
        For Each zeile In {(MaxDrehmomentCheckBox, MaxDrehmomentUpDown), (NenndrehmomentCheckBox, NenndrehmomentUpDown), (MaxDrehzahlCheckBox, MaxDrehzahlUpDown), (NenndrehzahlCheckBox, NenndrehzahlUpDown), (RegelkennzahlLambdaCheckBox, MaxRegelkennzahlUpDown)}
            layout.Controls.Add(zeile.Item1)
            layout.Controls.Add(zeile.Item2)
            AddHandler zeile.Item1.CheckedChanged, AddressOf FilterChanged
            AddHandler zeile.Item2.ValueChanged, AddressOf FilterChanged
        Next
        layout.Controls.Add(AnzahlMotorenLabel)
        layout.SetColumnSpan(AnzahlMotorenLabel, 2)
        Dim buttons As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .Dock = DockStyle.Fill}
        buttons.Controls.AddRange({AbbrechenButton, ÜbernehmenButton, StandardButton})
        layout.Controls.Add(buttons)
        layout.SetColumnSpan(buttons, 2)
        Controls.Add(layout)
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        AcceptButton = ÜbernehmenButton
        CancelButton = AbbrechenButton
        AddHandler StandardButton.Click, AddressOf StandardButton_Click
        AddHandler ÜbernehmenButton.Click, AddressOf ÜbernehmenButton_Click
        AddHandler AbbrechenButton.Click, AddressOf AbbrechenButton_Click
    End Sub

    Private Sub StandardButton_Click(sender As Object, e As EventArgs)
        Cursor.Current = Cursors.WaitCursor
        ' Clearing the args makes the manager fall back to its defaults.
        FilterManager.Auslastungsfilter.FilterArgs = Nothing
        ReadData()
    End Sub

    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs)
        Cursor.Current = Cursors.WaitCursor
        FilterManager.Auslastungsfilter.FilterArgs = GetFilterArgs()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub AbbrechenButton_Click(sender As Object, e As EventArgs)
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FilterChanged(sender As Object, e As EventArgs)
        If _changeIntern Then Return
        Cursor.Current = Cursors.WaitCursor
        FilterManager.Auslastungsfilter.FilterArgs = GetFilterArgs()
        ReadData()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetTranslations()
        ReadData()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing with the title bar button counts as cancel, too.
        If DialogResult = DialogResult.Cancel Then
            FilterManager.Auslastungsfilter.FilterArgs = _startFilterArgs
        End If
    End Sub

    Private Sub SetTranslations()
        Text = gApp.Language.Text("NORROVIO_Auslastungsfilter")
        MaxDrehmomentCheckBox.Text = gApp.Language.Text("Auslastungsfilter_MaxDrehmoment")
        NenndrehmomentCheckBox.Text = gApp.Language.Text("Auslastungsfilter_Nenndrehmoment")
        MaxDrehzahlCheckBox.Text = gApp.Language.Text("Auslastungsfilter_MaxDrehzahl")
        NenndrehzahlCheckBox.Text = gApp.Language.Text("Auslastungsfilter_Nenndrehzahl")
        RegelkennzahlLambdaCheckBox.Text = gApp.Language.Text("norrovioMAF4")
        StandardButton.Text = gApp.Language.Text("Einstellungen_Standard")
        ÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Sub ReadData()
        ' Setting the controls raises their change events; the flag keeps FilterChanged out.
        _changeIntern = True
        Dim args = FilterManager.Auslastungsfilter.FilterArgs
        MaxDrehmomentCheckBox.Checked = args.AuslastungMaxDrehmomentAktiv
        MaxDrehmomentUpDown.Value = args.AuslastungMaxDrehmoment
        NenndrehmomentCheckBox.Checked = args.AuslastungNenndrehmomentAktiv
        NenndrehmomentUpDown.Value = args.AuslastungNenndrehmoment
        MaxDrehzahlCheckBox.Checked = args.AuslastungMaxDrehzahlAktiv
        MaxDrehzahlUpDown.Value = args.AuslastungMaxDrehzahl
        NenndrehzahlCheckBox.Checked = args.AuslastungNennDrehzahlAktiv
        NenndrehzahlUpDown.Value = args.AuslastungNennDrehzahl
        RegelkennzahlLambdaCheckBox.Checked = args.MaxRegelkennzahlAktiv
        MaxRegelkennzahlUpDown.Value = CDec(Math.Round(args.MaxRegelkennzahl, 1))
        AnzahlMotorenLabel.Text = $"{gApp.Language.Text("norrovio_ZutrMotoren")}: {FilterManager.VerfügbareMotoren.Count.ToString("#,##0")}"
        _changeIntern = False
    End Sub

    Private Function GetFilterArgs() As MotorenAuslastungsfilterArgs
        Return New MotorenAuslastungsfilterArgs With {.AuslastungMaxDrehmomentAktiv = MaxDrehmomentCheckBox.Checked,
                                                      .AuslastungMaxDrehmoment = CInt(MaxDrehmomentUpDown.Value),
                                                      .AuslastungNenndrehmomentAktiv = NenndrehmomentCheckBox.Checked,
                                                      .AuslastungNenndrehmoment = CInt(NenndrehmomentUpDown.Value),
                                                      .AuslastungMaxDrehzahlAktiv = MaxDrehzahlCheckBox.Checked,
                                                      .AuslastungMaxDrehzahl = CInt(MaxDrehzahlUpDown.Value),
                                                      .AuslastungNennDrehzahlAktiv = NenndrehzahlCheckBox.Checked,
                                                      .AuslastungNennDrehzahl = CInt(NenndrehzahlUpDown.Value),
                                                      .MaxRegelkennzahlAktiv = RegelkennzahlLambdaCheckBox.Checked,
                                                      .MaxRegelkennzahl = CDbl(MaxRegelkennzahlUpDown.Value)}
    End Function

End Class
End Namespace
