' Event handlers for the drive-train control that turn user actions into updates of the motor and
' gearbox selection filters, the dropdown contents and the calculation, and then pass them on as
' control events such as ValueChanged, MessuhrOeffnen and LastfallGeaendert. Motor selection runs
' as a chain: each motor dropdown handler stores its value in MotorenSchluesselFilter, refills the
' next dropdown and sets its value, down to the voltage, which picks the motor. Gearbox selection
' runs through GetriebeAuswahlÄndern instead, which raises the shared _changeIntern flag and walks
' series, size and ratio in code, so the dropdown handlers stay inactive during programmatic
' updates. Dialog buttons open the gearbox table, motor table, environment and print dialogs and
' apply their results only after the user confirms.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.Load
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Helpers
Imports NORROVIO.Lib.Logging
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Getriebe
Imports NORROVIO.UI.Motor
Imports PELNOVAN.Tools

Namespace UI.Controls
    Partial Public Class Regelstrecke
        Inherits NorrovioControl
        Implements IReagiereAufMeldungenControl, IRegelstrecke

#Region "Events"

#End Region

#Region "Member"

#End Region

#Region "Methoden"

        ''' <summary>
        ''' Returns the complex load case only when the last calculation ran in KomplexeLast mode,
        ''' and Nothing in every other mode. Callers read Nothing as zero time segments.
        ''' </summary>
        Public Function GetKomplexeLastWennAktiv() As KomplexeLastFall Implements IRegelstrecke.GetKomplexeLastWennAktiv
            If LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps.BetriebsTyp = Lastfall.KomplexeLast Then
                Return LetzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.CalcLastFall
            Else
                Return Nothing
            End If
        End Function


#End Region

#Region "Private Methoden"
        ''' <summary>
        ''' Erstellt eine PDF-Datei mit Informationen zum aktuellen Lastfall.
        ''' </summary>
        Private Sub PDFLastButton_Click(sender As Object, e As EventArgs) Handles PDFLastButton.Click
            ' Builds and previews a load documentation. The number of complex-load segments
            ' decides one of the constructor flags, and the current drive data is passed to the
            ' document.
            Cursor.Current = Cursors.WaitCursor

            Dim printableControls As List(Of IDruckSteuerelement) = GetPrintableControls()

            Dim komplexeLast As KomplexeLastFall = GetKomplexeLastWennAktiv()
            ' Stays 0 when no complex load is active, so the segment limit check below depends
            ' only on KomplexeLastAnzahlSegmentThreshold.
            Dim anzahlSegmente As Integer = 0
            If komplexeLast IsNot Nothing Then
                anzahlSegmente = komplexeLast.ZeitIntervalle.AlleZeitSegmente.Count
            End If

            ' The flag in the tenth position is True when the segment count is within
            ' KomplexeLastAnzahlSegmentThreshold. For example, a complex load with 3 segments and
            ' a limit of at least 3 gives True. The document is always created as
            ' DruckType.DokumentationLast, and the Using block disposes it once the preview call
            ' returns.
            Using doc As New DokumentationRegelstrecke("", "", "", True, False, False, False, False,
                                                       anzahlSegmente <= DriveControl.Constants.KomplexeLastAnzahlSegmentThreshold, False, NORROVIOApps, Calc, printableControls, komplexeLast, False,
                                                           DokumentationRegelstrecke.DruckType.DokumentationLast, LetzteKalkulation.MeldungenErmitteln, Me)

                Dim titel As String
                ' Chooses the localized preview title from the document's print type. Because the
                ' document above is built as DokumentationLast, this normally yields the general
                ' load title. The other cases map the remaining print types.
                Select Case doc.DruckTyp
                    Case DokumentationRegelstrecke.DruckType.DokumentationGetriebe
                        titel = gApp.Language.Text("NORROVIO_Druck_DokuGetriebeTitel")
                    Case DokumentationRegelstrecke.DruckType.DokumentationLast
                        titel = gApp.Language.Text("NORROVIO_Druck_DokuAllgLastTitel")
                    Case DokumentationRegelstrecke.DruckType.DokumentationMotor
                        titel = gApp.Language.Text("NORROVIO_Druck_DokuMotorTitel")
                    Case DokumentationRegelstrecke.DruckType.DokumentationRegelStrecke
                        titel = gApp.Language.Text("NORROVIO_Druck_DokuRegelstreckeTitel")
                    Case Else
                        ' Any print type not listed here stops with an exception, so a new
                        ' DruckType value needs its own title case.
                        Throw New UnhandledEnumValueException(doc.DruckTyp)
                End Select

                ÖffneDruckvorschau(doc, titel, gApp.Language.Text("Ribbon_RegelstreckeDokumentieren"))
            End Using
        End Sub

        ''' <summary>
        ''' Ändert den Motorhersteller.
        ''' </summary>
        Private Sub MotorHerstellerDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles MotorHerstellerDropDown.SelectedValueChanged
            Cursor.Current = Cursors.WaitCursor
            ' _changeIntern is True while the control fills itself from code. In that case the
            ' whole handler is skipped so that no filter state is overwritten.
            If Not _changeIntern Then
                ' Only the manufacturer handler clears this flag. Choosing a new manufacturer
                ' therefore discards the mark that the current motor was changed from outside.
                _eigenerMotorGeändert = False

                ' An empty selection, or an item with no bound data, resets the whole motor
                ' selection instead of narrowing the filter.
                If MotorHerstellerDropDown.SelectedItem Is Nothing OrElse MotorHerstellerDropDown.SelectedItem.DataBoundItem Is Nothing Then
                    ResetMotorAuswahl()
                Else
                    MotorenSchluesselFilter.AusgewählterHersteller = MotorHerstellerDropDown.SelectedValue.ToString
                    ' After the filter is narrowed to the manufacturer, the series dropdown gets
                    ' its choices. Setting its SelectedValue can raise the series handler, which
                    ' continues the chain down to the motor because _changeIntern stays False
                    ' here.
                    SetDropDownDataSource(MotorBaureiheDropDown, MotorenSchluesselFilter.VerfügbareBaureihen)
                    MotorBaureiheDropDown.SelectedValue = MotorenSchluesselFilter.AusgewählteBaureihe
                End If
                ' Colours are recomputed on both the reset path and the narrowing path.
                SetDropDownFarbenMotor()
            End If
        End Sub

        ''' <summary>
        ''' Ändert die Grundtyp gemäß geänderter Baureihe.
        ''' </summary>
        Private Sub MotorBaureiheDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles MotorBaureiheDropDown.SelectedValueChanged
            Cursor.Current = Cursors.WaitCursor
            If Not _changeIntern Then
                ' Same pattern as the manufacturer handler, one level lower: store the series,
                ' refill the base types and preselect the filter's choice.
                If MotorBaureiheDropDown.SelectedItem Is Nothing OrElse MotorBaureiheDropDown.SelectedItem.DataBoundItem Is Nothing Then
                    ResetMotorAuswahl()
                Else
                    MotorenSchluesselFilter.AusgewählteBaureihe = MotorBaureiheDropDown.SelectedValue.ToString
                    SetDropDownDataSource(MotorGrundtypDropDown, MotorenSchluesselFilter.VerfügbareGrundtypen)
                    MotorGrundtypDropDown.SelectedValue = MotorenSchluesselFilter.AusgewählterGrundtyp
                End If
                SetDropDownFarbenMotor()
            End If
        End Sub

        ''' <summary>
        ''' Ändert den Spezialtyp gemäß geändertem Grundtyp.
        ''' </summary>
        Private Sub MotorGrundtypDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles MotorGrundtypDropDown.SelectedValueChanged
            Cursor.Current = Cursors.WaitCursor
            If Not _changeIntern Then
                ' Same pattern again: store the base type, refill the special types and preselect
                ' the filter's choice.
                If MotorGrundtypDropDown.SelectedItem Is Nothing OrElse MotorGrundtypDropDown.SelectedItem.DataBoundItem Is Nothing Then
                    ResetMotorAuswahl()
                Else
                    MotorenSchluesselFilter.AusgewählterGrundtyp = MotorGrundtypDropDown.SelectedValue.ToString
                    SetDropDownDataSource(MotorSpezialtypDropDown, MotorenSchluesselFilter.VerfügbareSpezialtypen)
                    MotorSpezialtypDropDown.SelectedValue = MotorenSchluesselFilter.AusgewählterSpezialtyp
                End If
                SetDropDownFarbenMotor()
            End If
        End Sub

        ''' <summary>
        ''' Ändert die Motorspannung gemäß geändertem Motor.
        ''' </summary>
        Private Sub MotorSpezialtypDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles MotorSpezialtypDropDown.SelectedValueChanged
            Cursor.Current = Cursors.WaitCursor
            If Not _changeIntern Then
                If MotorSpezialtypDropDown.SelectedItem Is Nothing OrElse MotorSpezialtypDropDown.SelectedItem.DataBoundItem Is Nothing Then
                    ResetMotorAuswahl()
                Else
                    ' A setter method is used here rather than a property. The filter then offers
                    ' the voltages of the chosen special type.
                    MotorenSchluesselFilter.SetAusgewählterSpezialtyp(MotorSpezialtypDropDown.SelectedValue.ToString)

                    Dim spannungen As KeyValuePair(Of Double, String)() = MotorenSchluesselFilter.GetVerfuegbareSpannungen
                    ' Each voltage pair is keyed by its display text from GetSpannungString.
                    ' ToDictionary throws if two pairs give the same text, so the voltage texts
                    ' must be unique.
                    Dim dict As Dictionary(Of String, KeyValuePair(Of Double, String)) = spannungen.ToDictionary(Function(m) RegelstreckenHelper.GetSpannungString(m.Key, m.Value))
                    ' DisplayMember and ValueMember are set before the data source is bound. The
                    ' list then shows the text key, and SelectedValue returns the whole
                    ' KeyValuePair(Of Double, String), which the voltage handler casts back.
                    MotorSpannungUpDownDropDown.DisplayMember = "Key"
                    MotorSpannungUpDownDropDown.ValueMember = "Value"
                    SetDropDownDataSource(MotorSpannungUpDownDropDown, dict)
                    MotorSpannungUpDownDropDown.SelectedValue = MotorenSchluesselFilter.AusgewaehlteSpannung
                End If
                SetDropDownFarbenMotor()
            End If
        End Sub

        ''' <summary>
        ''' Ändert den Motor gemäß geänderter Spannung.
        ''' </summary>
        Private Sub SpannungUpDownComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles MotorSpannungUpDownDropDown.SelectedValueChanged
            ' Unlike the other motor handlers, the wait cursor is set only inside the guard, so
            ' internal changes leave the cursor as it is.
            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                ' The null-conditional operator covers both a missing item and a missing bound
                ' item with one test, and either case resets the selection.
                If MotorSpannungUpDownDropDown.SelectedItem?.DataBoundItem Is Nothing Then
                    ResetMotorAuswahl()
                Else
                    ' This is the last step of the motor chain. The stored voltage completes the
                    ' key, and the filter's resulting motor is applied through SetMotor.
                    MotorenSchluesselFilter.AusgewaehlteSpannung = CType(MotorSpannungUpDownDropDown.SelectedValue, KeyValuePair(Of Double, String))
                    SetMotor(MotorenSchluesselFilter.GetAusgewählterMotor, True, True)
                End If
                SetDropDownFarbenMotor()
            End If
        End Sub

        ''' <summary>
        ''' Initialisiert den Getriebefilter mit ausgewählter Baureihe und lädt die verfügbaren Baugrößen.
        ''' </summary>
        Private Sub ChangeBaureihe()
            ' The dropdown value is turned into text without a Nothing check, so a series must be
            ' selected when this runs.
            GetriebeSchluesselFilter.AusgewählteBaureihe = GetriebeBaureiheDropDown.SelectedValue.ToString
            SetDropDownDataSource(GetriebeBaugrößeDropDown, GetriebeSchluesselFilter.VerfügbareBaugrößen)
            ' After narrowing by series, the options filter receives only the gearboxes that are
            ' still available, so its property dropdowns match the key filter.
            GetriebeOptionenFilter.AlleGetriebe = GetriebeSchluesselFilter.VerfügbareGetriebe
            GetriebeBaugrößeDropDown.SelectedValue = GetriebeSchluesselFilter.AusgewählteBaugröße

        End Sub

        ''' <summary>
        ''' Initialisiert den Getriebefilter mit ausgewählter Baureihe und Baugröße und lädt die verfügbaren 
        ''' Übersetzungen.
        ''' </summary>
        Private Sub ChangeBaugröße()
            ' DirectCast requires the selected value to be a boxed Integer or Nothing. Any other
            ' type throws.
            GetriebeSchluesselFilter.AusgewählteBaugröße = DirectCast(GetriebeBaugrößeDropDown.SelectedValue, Integer?)
            SetDropDownDataSource(GetriebeÜbersetzungDropDown, GetriebeSchluesselFilter.VerfügbareÜbersetzungen)
            GetriebeOptionenFilter.AlleGetriebe = GetriebeSchluesselFilter.VerfügbareGetriebe
            GetriebeÜbersetzungDropDown.SelectedValue = GetriebeSchluesselFilter.AusgewählteÜbersetzung
        End Sub

        ''' <summary>
        ''' Initialisiert den Getriebefilter mit ausgewählter Baureihe, Baugröße und Übersetzung und aktualisiert das
        ''' ausgewählte Getriebe im Fachwerk.
        ''' </summary>
        Private Sub ChangeÜbersetzung()
            ' Same as the size step, here for the ratio, which must be a boxed Double or Nothing.
            GetriebeSchluesselFilter.AusgewählteÜbersetzung = DirectCast(GetriebeÜbersetzungDropDown.SelectedValue, Double?)
            InitGetriebeOptionenFilter()

            ' Once series, size and ratio are set, the options filter picks one preferred gearbox
            ' from the remaining candidates. That gearbox becomes the current selection, and the
            ' property dropdowns are refilled and set to its values.
            Dim priorisiertesGetriebe As NORROVIO.DriveControl.Entities.Getriebe = GetriebeOptionenFilter.GetPriorisiertesGetriebe(GetriebeSchluesselFilter.VerfügbareGetriebe)
            AktualisiereSelektiertesGetriebe(priorisiertesGetriebe)
            SetGetriebeEigenschaftenDropDownsDataSource(GetriebeFeld.Keine)
            SetGetriebeEigenschaftenDropDownsValue(priorisiertesGetriebe)

            SetDropDownFarbenGetriebe()

            ' The filter's ratio and candidate list are written again after the preferred gearbox
            ' is applied, so the ratio dropdown and the options filter end in step with the key
            ' filter.
            GetriebeÜbersetzungDropDown.SelectedValue = GetriebeSchluesselFilter.AusgewählteÜbersetzung
            GetriebeOptionenFilter.AlleGetriebe = GetriebeSchluesselFilter.VerfügbareGetriebe
        End Sub

        ''' <summary>
        ''' Walks the gearbox selection from the given level downwards by recursion. For example,
        ''' Baureihe runs ChangeBaureihe, then recurses with Baugröße (ChangeBaugröße), which
        ''' recurses with Übersetzung (ChangeÜbersetzung). Back in each outer frame the later If
        ''' tests fail, so each step runs once.
        ''' </summary>
        Private Sub GetriebeAuswahlÄndern(feld As GetriebeFeld)
            ' The previous flag value is saved so that nested calls restore True, and only the
            ' outermost call restores the caller's original value. While the flag is True,
            ' dropdown handlers raised by SelectedValue assignments inside the Change methods do
            ' nothing.
            Dim changeIntern As Boolean = _changeIntern
            Try
                _changeIntern = True

                If feld = GetriebeFeld.Baureihe Then
                    ChangeBaureihe()
                    GetriebeAuswahlÄndern(GetriebeFeld.Baugröße)
                End If

                If feld = GetriebeFeld.Baugröße Then
                    ChangeBaugröße()
                    GetriebeAuswahlÄndern(GetriebeFeld.Übersetzung)
                End If

                If feld = GetriebeFeld.Übersetzung Then
                    ChangeÜbersetzung()
                End If
            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        ''' <summary>
        ''' Aktualisiert Baugröße und Übersetzung über den Getriebefilter mit ausgewählter Baureihe. 
        ''' </summary>
        Private Sub GetriebeBaureiheDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles GetriebeBaureiheDropDown.SelectedValueChanged
            Cursor.Current = Cursors.WaitCursor
            If Not _changeIntern Then
                GetriebeAuswahlÄndern(GetriebeFeld.Baureihe)
            End If
        End Sub

        ''' <summary>
        ''' Aktualisiert Baugröße und Übersetzung über den Getriebefilter mit ausgewählter Baugröße. 
        ''' </summary>
        Private Sub GetriebeBaugrößeDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles GetriebeBaugrößeDropDown.SelectedValueChanged
            Cursor.Current = Cursors.WaitCursor
            If Not _changeIntern Then
                GetriebeAuswahlÄndern(GetriebeFeld.Baugröße)
            End If
        End Sub

        ''' <summary>
        ''' Sobald die Übersetzung geändert wird, wird über den Getriebefilter mit ausgewählter Baugröße alle verfügbaren 
        ''' Getriebetypen gefiltert. Baureihe, Baugröße und Übersetzung des ausgewählten Getriebes im Fachwerk 
        ''' werden aktualisiert.
        ''' </summary>
        Private Sub GetriebeÜbersetzungDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles GetriebeÜbersetzungDropDown.SelectedValueChanged
            Cursor.Current = Cursors.WaitCursor
            If Not _changeIntern Then
                GetriebeAuswahlÄndern(GetriebeFeld.Übersetzung)
            End If
        End Sub

        ''' <summary>
        ''' Aktualisiert die Liste der Übersetzungen und wählt das priorisierte Getriebe im Fachwerk aus.
        ''' </summary>
        Private Sub GetriebeEigenschaft_SelectedValueChanged(sender As Object, e As EventArgs)
            Cursor.Current = Cursors.WaitCursor
            ' This handler is attached to the gearbox property dropdowns without a Handles clause,
            ' and it relies on the sender being a GetriebeEigenschaft.
            Dim dropDown As GetriebeEigenschaft = CType(sender, GetriebeEigenschaft)
            ' Changes made by code, or while the dropdown reports that it is still changing, only
            ' record the current value and start no new selection.
            If _changeIntern OrElse dropDown.IsChanging Then
                GetriebeOptionenFilter.AusgewaehlterWert(dropDown.GetriebeFeld) = dropDown.SelectedValue
            Else
                ' A user choice is stored both as a user value and as the selected value. The
                ' preferred gearbox is searched before the selected value is updated, using the
                ' changed field, the new value and the current gearbox.
                GetriebeOptionenFilter.Benutzerwerte(dropDown.GetriebeFeld) = dropDown.SelectedValue

                Dim priorisiertesGetriebe As NORROVIO.DriveControl.Entities.Getriebe = GetriebeOptionenFilter.GetPriorisiertesGetriebe(dropDown.GetriebeFeld, dropDown.SelectedValue, Me.Getriebe)
                GetriebeOptionenFilter.AusgewaehlterWert(dropDown.GetriebeFeld) = dropDown.SelectedValue

                AktualisiereSelektiertesGetriebe(priorisiertesGetriebe)
                ' The changed field is passed on so the data-source refresh can treat the dropdown
                ' the user just set differently from the others.
                SetGetriebeEigenschaftenDropDownsDataSource(dropDown.GetriebeFeld)
                SetGetriebeEigenschaftenDropDownsValue(priorisiertesGetriebe)
                RaiseEvent ValueChanged(Me, New EventArgs)
            End If
        End Sub

        ''' <summary>
        ''' Öffnet die dynamische Darstellung des Getriebes.
        ''' </summary>
        Private Sub GetriebePictureBox_Click(sender As Object, e As EventArgs) Handles GetriebePictureBox.Click
            Cursor.Current = Cursors.WaitCursor
            ' The control does not open the gauge itself. It raises MessuhrOeffnen with the
            ' graphic type, and a listener shows it. The handlers below do the same for the other
            ' graphic types.
            RaiseEvent MessuhrOeffnen(Me, New MessuhrOeffnenEventArgs(NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.Getriebe))
        End Sub
        Private Sub MotorPictureBox_Click(sender As Object, e As EventArgs) Handles MotorPictureBox.Click
            Cursor.Current = Cursors.WaitCursor
            RaiseEvent MessuhrOeffnen(Me, New MessuhrOeffnenEventArgs(NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.Motor))
        End Sub

        ''' <summary>
        ''' Öffnet die dynamische Stranggröße des Getriebes.
        ''' </summary>
        Private Sub GetriebeGrafikRadButton_Click(sender As Object, e As EventArgs) Handles GetriebeGrafikRadButton.Click
            Cursor.Current = Cursors.WaitCursor
            RaiseEvent MessuhrOeffnen(Me, New MessuhrOeffnenEventArgs(NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeKennfeld))
        End Sub

        Private Sub GetriebeWoehlerlinienGrafikRadButton_Click(sender As Object, e As EventArgs) Handles GetriebeWoehlerlinienGrafikRadButton.Click
            Cursor.Current = Cursors.WaitCursor
            RaiseEvent MessuhrOeffnen(Me, New MessuhrOeffnenEventArgs(NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeWoehlerlinien))
        End Sub

        Private Sub VerbindungselementMotorGetriebePictureBox_Click(sender As Object, e As EventArgs) Handles VerbindungselementMotorGetriebePictureBox.Click
            Cursor.Current = Cursors.WaitCursor
            ' Connecting elements cannot be edited while the motor trace import mode is active.
            If Not _motorTraceImportModusAktiv Then
                ' A getter and a setter lambda are passed so that SetVerbindungselement can read
                ' and replace exactly one slot of _verbindungselemente, here the motor–gearbox
                ' link.
                SetVerbindungselement(Function() _verbindungselemente.MotorGetriebe, Sub(verbindungsElement) _verbindungselemente.MotorGetriebe = verbindungsElement)
            End If
        End Sub

        Private Sub VerbindungselementGetriebeLastPictureBox_Click(sender As Object, e As EventArgs) Handles VerbindungselementGetriebeLastPictureBox.Click
            Cursor.Current = Cursors.WaitCursor
            If Not _motorTraceImportModusAktiv Then
                ' Same as above for the gearbox–load slot.
                SetVerbindungselement(Function() _verbindungselemente.GetriebeLast, Sub(verbindungsElement) _verbindungselemente.GetriebeLast = verbindungsElement)
            End If
        End Sub

        ''' <summary>
        ''' Öffnet die Liste der Getriebe.
        ''' </summary>
        Private Sub GetriebetabelleÖffnenButton_Click(sender As Object, e As EventArgs) Handles GetriebetabelleÖffnenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The segment count is found the same way as for the PDF export and handed to the
            ' gearbox table. It is 0 when no complex load is active.
            Dim anzahlSegmente As Integer = 0
            Dim komplexeLast As KomplexeLastFall = GetKomplexeLastWennAktiv()
            If komplexeLast IsNot Nothing Then
                anzahlSegmente = komplexeLast.ZeitIntervalle.AlleZeitSegmente.Count
            End If

            Using tabelle As New GetriebeTabelle(Getriebe, GetriebefilterManager, Calc, _auslastungsFilterNichtInitialisiert, anzahlSegmente)
                ' On OK the chosen gearbox is applied and ValueChanged is raised. On cancel the
                ' calculation is restored for the gearbox that is still current. Filter changes
                ' are applied in both cases.
                If tabelle.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    If tabelle.FilterChanged Then
                        RefreshGetriebeAfterFilter()
                    End If
                    ' Unbedingt aufrufen, da auch getriebe = Nothing zurückgegeben werden kann
                    SetGetriebe(tabelle.GewähltesGetriebe)
                    RaiseEvent ValueChanged(Me, New EventArgs)
                Else
                    If tabelle.FilterChanged Then
                        Cursor.Current = Cursors.WaitCursor
                        RefreshGetriebeAfterFilter()
                    End If
                    If tabelle.FavoritGetriebeChanged AndAlso _getriebeFavoritButtonAktiv Then
                        'Bei aktiviertem Getriebefav-Button aktualisieren. Hier werden sonst unnötig SChlüselfilter, Filter und Getriebepriorisierungen geändert 
                        RefreshFavoritGetriebeAuswahl()
                    End If

                    'Bei neuem Öffnen der Getriebedatenbanktabelle soll nach Nutzerverweigerung die Ursprungsberechnung durchgeführt werden
                    Calc.DrehmomentRechner.Getriebe = Getriebe?.FensaniaGetriebe
                    ' With a gearbox present, the utilisation filter is switched off and the
                    ' dynamic factor, gearbox data and utilisation are recomputed in that order,
                    ' since utilisation uses the data read just before.
                    If Getriebe IsNot Nothing Then
                        Calc.DynamikFaktorRechner.Auslastungsfilter = False
                        Calc.DynamikFaktorRechner.CalcDynamikFaktor()

                        Calc.DrehmomentRechner.Auslastungsfilter = False
                        Calc.DrehmomentRechner.GetriebeDatenEinlesen()
                        Calc.DrehmomentRechner.CalcGetriebeAuslastung()
                    End If
                End If
                ' Runs after both dialog outcomes. The favourites button is enabled only when the
                ' configuration holds at least one gearbox series choice.
                GetriebeFavoritRadButton.Enabled = gApp.Environment.Config.GetriebeserieAuswahl.Any
                RefreshGetriebeFilterButtons(True)
            End Using
        End Sub

        ''' <summary>
        ''' Setzt die Auswahl des Getriebes zurück.
        ''' </summary>
        Private Sub GetriebeZurücksetzenButton_Click(sender As Object, e As EventArgs) Handles GetriebeZurücksetzenButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' The gearbox is cleared before and after ValueChanged, so a listener that sets a
            ' gearbox during the event is overridden and the control ends with none.
            ' CType(Nothing, …) selects the SetGetriebe overload that takes a gearbox.
            SetGetriebe(CType(Nothing, DriveControl.Entities.Getriebe))
            RaiseEvent ValueChanged(Me, New EventArgs)
            SetGetriebe(CType(Nothing, DriveControl.Entities.Getriebe))
        End Sub


        ''' <summary>
        ''' Öffnet die Motortabelle mit Motorauswahlfilter.
        ''' </summary>
        Private Sub MotorentabelleÖffnenButton_Click(sender As Object, e As EventArgs) Handles MotorentabelleÖffnenButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' Same flow as the gearbox table: filter changes refresh the colour manager's motor
            ' list, the dropdowns and their colours on both outcomes, and only OK applies the
            ' chosen motor.
            Using tabelle As New MotorenTabelle(_motor, MotorenfilterManager, Calc, False)
                If tabelle.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    If tabelle.FilterChanged Then
                        MotorColorManager.VerfügbareMotoren = MotorenfilterManager.VerfügbareMotoren
                        InitDropDownsMotor()
                        SetDropDownFarbenMotor()
                    End If
                    SetMotor(tabelle.GewählterMotor, False, True)
                Else
                    If tabelle.FilterChanged Then
                        Cursor.Current = Cursors.WaitCursor
                        MotorColorManager.VerfügbareMotoren = MotorenfilterManager.VerfügbareMotoren
                        InitDropDownsMotor()
                        SetDropDownFarbenMotor()
                    End If

                    If tabelle.FavoritMotorenChanged AndAlso _motorFavoritButtonAktiv Then
                        'Bei aktiviertem Motorfav-Button aktualisieren. Hier werden sonst unnötig SChlüselfilter, Filter und Motorenpriorisierungen geändert
                        FavoritMotorenAktualisieren()
                    End If
                End If
                ' The motor favourites button is enabled only when the configuration lists at
                ' least one manufacturer choice.
                MotorFavoritRadButton.Enabled = gApp.Environment.Config.MotorenHerstellerAuswahl.Any
                RefreshMotorenFilterButtons(True)
            End Using
        End Sub

        ''' <summary>
        ''' Setzt die Auswahl des Motors zurück.
        ''' </summary>
        Private Sub MotorZurücksetzenButton_Click(sender As Object, e As EventArgs) Handles MotorZurücksetzenButton.Click
            Cursor.Current = Cursors.WaitCursor
            'Der Motorschlüsselfilter wird durch den benutzer zurückgesetzt
            SetMotor(CType(Nothing, DriveControl.Entities.Motor), True, True) 'Beim Hersteller anfangen
            SetMotor(CType(Nothing, DriveControl.Entities.Motor), True, False) 'Von unten nach oben durcharbeiten
        End Sub

        Private Sub LastZurücksetzenButton_Click(sender As Object, e As EventArgs) Handles LastZurücksetzenButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' The reset request is raised before ValueChanged, so listeners reset the load before
            ' they react to the general change.
            RaiseEvent LastZuruecksetzenErforderlich(Me, New EventArgs)
            RaiseEvent ValueChanged(Me, New EventArgs)
        End Sub

        Private Sub UmgebungsbedingungenButton_Click(sender As Object, e As EventArgs) Handles UmgebungsbedingungenButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' The dialog edits the current environment conditions against the current calculation.
            ' Only OK copies the result back and raises both events, and cancel leaves
            ' _umgebungsbedingungen unchanged.
            Using umgebungsDialog As New Umgebungsbedingungen
                umgebungsDialog.Umgebungsbedingungen = _umgebungsbedingungen
                umgebungsDialog.Kalkulation = Calc
                'zeigt als Parent die aktuelle Form
                If umgebungsDialog.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    'Benutzeränderungen übernehmen
                    _umgebungsbedingungen = umgebungsDialog.Umgebungsbedingungen
                    RaiseEvent UmgebungsbedingungenChanged(Me, New UmgebungsbedingungenChangedEventArgs(_umgebungsbedingungen))
                    'Um die legacy-Events noch zu beachten
                    RaiseEvent ValueChanged(Me, EventArgs.Empty)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' setzt die Auslastung entsprechend der eingestellten Lasten
        ''' </summary>
        Private Sub LastdefinitionToggleButtons_LasteingabeGeändert(sender As Object, e As LasteingabeGeändertEventArgs) Handles LastdefinitionToggleButtons.LasteingabeGeändert
            ' User load changes are passed on with the same event data. Changes made from code are
            ' dropped.
            If Not _changeIntern Then

                RaiseEvent LastfallGeaendert(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Ereignis, wenn die Sonderwelle berechnet wurde.
        ''' </summary>
        Private Sub SonderwelleBerechnet(sender As Object, e As SonderwelleBerechnetEventArgs)
            ' Attached without a Handles clause. It stores the computed special output shaft and
            ' reports the change.
            Cursor.Current = Cursors.WaitCursor
            SonderAbtriebswelle = e.SonderAbtriebswelle
            RaiseEvent ValueChanged(Me, New EventArgs)
        End Sub

        ''' <summary>
        ''' Übernimmt geänderte Anwendungseinstellungen für die Messuhranzeige und die Auslastungsfilter.
        ''' </summary>
        Private Sub AnwendungseinstellungenGeaendert(sender As Object, e As NORROVIO.UI.Einstellungen.EinstellungenGeaendertEventArgs)
            Cursor.Current = Cursors.WaitCursor
            ' Einstellung is a flag set, so each setting is checked on its own and both updates
            ' can run for one event.
            If e.Einstellung.HasFlag(NORROVIO.UI.Einstellungen.Einstellung.MessuhrenAnzeige) Then
                SetMessuhrAnzeige(gApp.Environment.Config.MessuhrenAnzeigen)
            End If
            If e.Einstellung.HasFlag(NORROVIO.UI.Einstellungen.Einstellung.LambdaWert) Then
                ' Both filter managers reread their utilisation filter with the same yellow lambda
                ' threshold from the configuration.
                MotorenfilterManager.ReadAuslastungsfilter(gApp.Environment.Config.LambdaWertGelb)
                GetriebefilterManager.ReadAuslastungsfilter(gApp.Environment.Config.LambdaWertGelb)
            End If
        End Sub

        ''' <summary>
        ''' Wird der Motor durch den PIO-Import angepasst, so sind die technischen Angaben des Motors zu aktualisieren
        ''' </summary>
        Private Sub MotorGeändert(sender As Object, e As MotorGetriebe.MotorGetriebeChangedEventArgs)
            Cursor.Current = Cursors.WaitCursor
            ' A reference comparison: only a change to the exact motor instance held by this
            ' control marks it as changed from outside. The technical data is reread in every
            ' case.
            If e.Motor Is _motor Then
                _eigenerMotorGeändert = True
            End If
            ReadTechnischeDatenMotor()
            'Die Verfügbarkeit eines Motors im Zuge der Auslastungsanzeige kann sich beim Changed-Event des Motors geändert haben.
            RefreshMotorenAfterFilter()
        End Sub

        ''' <summary>
        ''' Die Verfügbarkeit eines Getriebes im Zuge der Auslastungsanzeige kann sich beim Changed-Event des Getriebes geändert haben.
        ''' </summary>
        Private Sub GetriebeGeändert(sender As Object, e As MotorGetriebe.MotorGetriebeChangedEventArgs)
            Cursor.Current = Cursors.WaitCursor
            ' The displayed technical data is reread first, whichever branch follows.
            ReadTechnischeDatenGetriebe(Getriebe)
            ' When the current gearbox itself changed, and not because favourites were loaded, the
            ' key filter is rebuilt around its series, size and ratio. Setting the series dropdown
            ' can then restart the gearbox cascade. Every other change only refreshes the filtered
            ' gearbox list.
            If e.Getriebe Is Getriebe AndAlso e.Token <> NORROVIO.DriveControl.Regelstrecke.MotorGetriebeChangeToken.FavoritGetriebeLoaded Then
                _getriebeSchluesselFilter = _getriebeSchluesselFilterManagerFactory.Create(GetriebefilterManager.VerfügbareGetriebe, e.Getriebe.Serie, e.Getriebe.Baugroesse, e.Getriebe.Uebersetzung)
                SetDropDownDataSource(GetriebeBaureiheDropDown, GetriebeSchluesselFilter.VerfügbareBaureihen)
                GetriebeBaureiheDropDown.SelectedValue = e.Getriebe.Serie
            Else
                RefreshGetriebeAfterFilter()
            End If
        End Sub

        ''' <summary>
        ''' Wenn Benutzereinheiten geändert werden, so wird die Anzeige der Einheiten 
        ''' in den Messuhren auf die neue Einstellung umgestellt.
        ''' </summary>
        Private Sub BenutzereinheitenGeändert(sender As Object, e As EventArgs)
            Cursor.Current = Cursors.WaitCursor
            ' Rebuilds the gauges so that their units follow the new user unit settings.
            SetMessuhren()
        End Sub

        Private Sub SchrittzahlUpDownComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles SchrittzahlUpDownComboBox.SelectedValueChanged
            ' The step count is stored even for changes made from code. Only the ValueChanged
            ' event is held back while _changeIntern is set, and the value must be a boxed Double
            ' or Nothing.
            SchrittmotorSchrittzahl = DirectCast(SchrittzahlUpDownComboBox.SelectedValue, Double?)
            If _changeIntern Then Exit Sub

            RaiseEvent ValueChanged(Me, New EventArgs)
        End Sub

        ''' <summary>
        ''' Maps the gearbox lifecycle state to a user message. There is no message when no gearbox
        ''' is selected or the gearbox is active, and a message key is returned for the discontinued
        ''' and service-phase states.
        ''' </summary>
        Private Function GetGetriebeLifecycleStatusMeldung() As DriveControl.Regelstrecke.Meldungen.Meldung
            If Getriebe Is Nothing Then
                Return Nothing
            End If

            Select Case Getriebe.Lifecycle_Status
                Case GetriebeLifecycleStatus.Aktiv
                    Return Nothing
                Case GetriebeLifecycleStatus.Abgekuendigt
                    Return New DriveControl.Regelstrecke.Meldungen.Meldung("Produkt_Abgekuendigt")
                Case GetriebeLifecycleStatus.AbgekuendigtServicePhase
                    Return New DriveControl.Regelstrecke.Meldungen.Meldung("Produkt_ServicePhase")
                Case Else
                    ' A lifecycle state with no case here throws, so each new enum value needs its
                    ' own mapping.
                    Throw New UnhandledEnumValueException(Getriebe.Lifecycle_Status)
            End Select
        End Function

#End Region

    End Class
End Namespace
