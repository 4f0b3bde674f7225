' Keeps the product filter form's track bars and check boxes in step with the filter manager.
' Track bar bounds come from all gearboxes, the selected range from the filter arguments, and the
' min/max labels are then read back from that range. Series check boxes take their checked state
' from the filter arguments. They stay enabled while the option is available or differs from its
' default, and are hidden when the repository holds no gearbox of that series. FormatTrackBar
' colours ticks to show which values lie outside the available range.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Lib.Filter.Getriebefilter
Imports NORROVIO.UI.Controls
Imports Telerik.WinControls.UI

Namespace UI.Getriebe.Filter
Partial Public Class Produktfilter
    Inherits NORROVIO.UI.Common.NorrovioForm

    Private Sub SetControlsVerdrehspiel()
        ' Bounds span every gearbox in AlleGetriebe, not only those left after filtering.
        VerdrehspielTrackBar.Minimum = CSng(FilterManager.Produktfilter.AlleGetriebe.Min(Function(g) g.Verdrehspiel))
        VerdrehspielTrackBar.Maximum = CSng(FilterManager.Produktfilter.AlleGetriebe.Max(Function(g) g.Verdrehspiel))

        ' Start is raised to Minimum if the stored filter minimum is lower, e.g. Minimum 3 and
        ' VerdrehspielMin 0 give a start of 3.
        VerdrehspielTrackBar.Ranges _
            .First().Start = Math.Max(VerdrehspielTrackBar.Minimum, CSng(FilterManager.Produktfilter.FilterArgs.VerdrehspielMin))
        VerdrehspielTrackBar.Ranges _
            .First().End = CSng(FilterManager.Produktfilter.FilterArgs.VerdrehspielMax)

        ' The labels read the range back, so they must be set after Start and End.
        SetVerdrehspielTrackBarLabels()

        ' After the two assignments the property holds its old value again; only the act of
        ' changing it has an effect.
        Dim largeTickFreq As Integer = VerdrehspielTrackBar.LargeTickFrequency
        VerdrehspielTrackBar.LargeTickFrequency = 10
        VerdrehspielTrackBar.LargeTickFrequency = largeTickFreq
    End Sub

    ''' <summary>
    ''' Same steps as SetControlsVerdrehspiel, applied to the ratio values.
    ''' </summary>
    Private Sub SetControlsÜbersetzung()
        ÜbersetzungTrackBar.Minimum = CSng(FilterManager.Produktfilter.AlleGetriebe.Min(Function(g) g.Uebersetzung))
        ÜbersetzungTrackBar.Maximum = CSng(FilterManager.Produktfilter.AlleGetriebe.Max(Function(g) g.Uebersetzung))

        ÜbersetzungTrackBar.Ranges.First().Start = Math.Max(ÜbersetzungTrackBar.Minimum, CSng(FilterManager.Produktfilter.FilterArgs.ÜbersetzungMin))
        ÜbersetzungTrackBar.Ranges.First().End = CSng(FilterManager.Produktfilter.FilterArgs.ÜbersetzungMax)

        SetÜbersetzungTrackBarLabels()

        Dim largeTickFreq As Integer = ÜbersetzungTrackBar.LargeTickFrequency
        ÜbersetzungTrackBar.LargeTickFrequency = 10
        ÜbersetzungTrackBar.LargeTickFrequency = largeTickFreq
    End Sub

    Private Sub SetVerdrehspielTrackBarLabels()
        ' CInt rounds to the nearest even integer on a tie, so a start of 2.5 shows as 2 and 3.5
        ' shows as 4.
        VerdrehspielMinLabel.Text = CInt(VerdrehspielTrackBar.Ranges.First().Start).ToString()
        VerdrehspielMaxLabel.Text = CInt(VerdrehspielTrackBar.Ranges.First().End).ToString()
    End Sub

    Private Sub SetÜbersetzungTrackBarLabels()
        ÜbersetzungMinLabel.Text = CInt(ÜbersetzungTrackBar.Ranges.First().Start).ToString()
        ÜbersetzungMaxLabel.Text = CInt(ÜbersetzungTrackBar.Ranges.First().End).ToString()
    End Sub

    Private Sub SetControlsBaureihe()
        ' Each box's Baureihe serves as the key into both the filter arguments and the defaults.
        For Each getriebeCheckBox In _getriebeserienCheckBoxen
            getriebeCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.Baureihe(getriebeCheckBox.Baureihe)

            ' Availability comes from the filter's current options, the default from Defaults.
            SetCheckBoxEnabled(getriebeCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.Baureihe(getriebeCheckBox.Baureihe),
                               Defaults.VerfügbareOptionen.Baureihe(getriebeCheckBox.Baureihe))
            SetControlsVisibleWennGetriebeInListe({getriebeCheckBox}, getriebeCheckBox.Baureihe)
            ' Runs once per check box inside the loop.
            SetFavoritenButtonHintergrundFarbe()
        Next
    End Sub

    Private Sub SetControlsVisibleWennGetriebeInListe(controls As Control(), serie As String)
        ' Loads all gearboxes from the repository on every call, so once per check box here.
        Dim getriebeserien = Repositories.Current.GetriebeRepository.GetGetriebe() _
            .Select(Function(g) g.Serie)
        Dim visible = getriebeserien.Contains(serie)

        For Each control In controls
            control.Visible = visible
        Next
    End Sub

    Private Sub AddToListIfChecked(Of T)(list As List(Of T), checkBox As RadCheckBox, valueToAdd As T)
        If checkBox.Checked Then list.Add(valueToAdd)
    End Sub

    Private Sub SetCheckBoxEnabled(checkBox As RadCheckBox, optionVerfügbar As Boolean, standardEinstellung As Boolean)
        ' A box stays usable when it is off its default even if the option is unavailable: with a
        ' default of unchecked and the box checked, it remains enabled so it can be cleared.
        checkBox.Enabled = optionVerfügbar OrElse checkBox.Checked <> standardEinstellung
    End Sub

    Private Sub SetCheckBoxEnabled(checkBox As GetriebeserieImageCheckBox, optionVerfügbar As Boolean, standardEinstellung As Boolean)
        checkBox.Enabled = optionVerfügbar OrElse checkBox.Checked <> standardEinstellung
    End Sub

    Private Sub FormatTrackBar(e As TickFormattingEventArgs,
                               verfügbarerWertMin As Double,
                               verfügbarerWertMax As Double,
                               trackBar As RadTrackBar)

        ' The tick number is compared directly with the value bounds, so ticks are treated as
        ' values on the same scale.
        Dim i = e.TickNumber
        Dim rangeStart = trackBar.Ranges(0).Start
        Dim rangeEnd = trackBar.Ranges(0).End

        If i > trackBar.Minimum _
           AndAlso verfügbarerWertMin > rangeStart _
           AndAlso i < verfügbarerWertMin Then
            ' Ticks above Minimum but below the available minimum are greyed when that minimum
            ' lies past the range start.
            CType(e.TickElement, SeparatorElement).Line1.BackColor = _trackBarFarbeNichtVerfügar
            CType(e.TickElement, SeparatorElement).Line2.BackColor = _trackBarFarbeNichtVerfügar
        ElseIf i < verfügbarerWertMin AndAlso verfügbarerWertMin > trackBar.Minimum Then
            CType(e.TickElement, SeparatorElement).Line1.BackColor = _trackBarFarbeNichtVerfügar
            CType(e.TickElement, SeparatorElement).Line2.BackColor = _trackBarFarbeNichtVerfügar

        ElseIf i < trackBar.Maximum _
           AndAlso verfügbarerWertMax <= rangeEnd _
           AndAlso i >= verfügbarerWertMax Then
            ' Ticks at or beyond the available maximum, short of Maximum, are greyed when that
            ' maximum does not exceed the range end.
            CType(e.TickElement, SeparatorElement).Line1.BackColor = _trackBarFarbeNichtVerfügar
            CType(e.TickElement, SeparatorElement).Line2.BackColor = _trackBarFarbeNichtVerfügar
        Else
            ' Any tick matching none of the greyed cases gets the available colour.
            CType(e.TickElement, SeparatorElement).Line1.BackColor = _trackBarFarbeVerfügbar
            CType(e.TickElement, SeparatorElement).Line2.BackColor = _trackBarFarbeVerfügbar
        End If
    End Sub
End Class
End Namespace
