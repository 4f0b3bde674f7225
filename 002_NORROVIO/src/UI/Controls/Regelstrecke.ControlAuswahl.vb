' Handles the motor and gearbox selection of the Regelstrecke control. It builds the filter and
' color managers, fills and colors the cascading dropdowns, and applies a motor or gearbox taken
' either from a loaded Regelstrecke record or from an entity object. InitManager has to run first,
' because the other methods use the filter managers, the two factories and the color managers it
' creates. A chosen entity goes into the key filters, then into the option filter, and from there
' into the dropdowns and the technical-data fields. Code that writes dropdowns itself sets the
' shared _changeIntern flag to True and then puts back the value it found.
Imports MessageBox = NORROVIO.Helpers.MessageBoxHelper
Imports NORROVIO.Lib

Imports NORROVIO.Load.Load
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.CalcObject
Imports DC = NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Common
Imports NORROVIO.Lib.Schritte
Imports NORROVIO.Load
Imports NORROVIO.UI.Interface


Namespace UI.Controls
Partial Public Class Regelstrecke
    Inherits NorrovioControl
    Implements IReagiereAufMeldungenControl, IRegelstrecke

#Region "Messuhr"

    ''' <summary>
    ''' Shows or hides all six dial gauges together and stores the state in _messuhrenAnzeigen.
    ''' </summary>
    Private Sub SetMessuhrAnzeige(value As Boolean)
        Messuhr0.Visible = value
        Messuhr1.Visible = value
        Messuhr2.Visible = value
        Messuhr3.Visible = value
        Messuhr4.Visible = value
        Messuhr5.Visible = value
        _messuhrenAnzeigen = value
    End Sub

#End Region

#Region "UpdateControl: Manager, Dropdowns, Filter"
    ''' <summary>
    ''' Instanziierung von Manager-Klassen, die für das Updaten vom Control relevant sind
    ''' </summary>
    Private Sub InitManager()
        ' Each call creates new gearbox and motor filter managers from the configured
        ' LambdaWertGelb value. Only the gearbox manager also gets the IstNORROVIO45 flag.
        GetriebefilterManager = New [Lib].Filter.Getriebefilter.GetriebefilterManager(Main.gApp.Environment.Config.LambdaWertGelb, Main.gApp.IstNORROVIO45)
        MotorenfilterManager = New [Lib].Filter.Motorenfilter.MotorenfilterManager(Main.gApp.Environment.Config.LambdaWertGelb)
        ' The two factories are created only while they are still Nothing, so an existing factory
        ' is kept across repeated calls.
        If _getriebeSchluesselFilterManagerFactory Is Nothing Then
            _getriebeSchluesselFilterManagerFactory = New [Lib].Filter.Auswahl.GetriebeSchluesselFilterManagerFactory([Lib].Filter.NoFeldFilterFactory(Of [Lib].Filter.Auswahl.GetriebeFeld, DC.Getriebe).Instance)
        End If
        If _getriebeOptionenFilterManagerFactory Is Nothing Then
            _getriebeOptionenFilterManagerFactory = New [Lib].Filter.Auswahl.GetriebeOptionenFilterManagerFactory([Lib].Filter.NoFeldFilterFactory(Of [Lib].Filter.Auswahl.GetriebeFeld, DC.Getriebe).Instance)
        End If
        ' The key filters start without a preselection. The option filter starts from the gearbox
        ' key filter's gearboxes and selected Baureihe, with no user values and the current
        ' _motor.
        _motorenSchluesselFilter = New [Lib].Filter.Auswahl.MotorenSchluesselFilterManager(MotorenfilterManager.VerfügbareMotoren)
        _getriebeSchluesselFilter = _getriebeSchluesselFilterManagerFactory.Create(GetriebefilterManager.VerfügbareGetriebe)
        _getriebeOptionenFilter = _getriebeOptionenFilterManagerFactory.Create(GetriebeSchluesselFilter.VerfügbareGetriebe, GetriebeSchluesselFilter.AusgewählteBaureihe, Nothing, _motor)
        ' The color managers get the full lists of available gearboxes and motors. Later code asks
        ' them which values are marked Rot.
        GetriebeColorManager = New [Lib].Filter.Auswahl.GetriebefeldColorManager(GetriebefilterManager.VerfügbareGetriebe)
        MotorColorManager = New [Lib].Filter.Auswahl.MotorfeldColorManager(MotorenfilterManager.VerfügbareMotoren)
    End Sub

    ''' <summary>
    ''' Befüllt die Daten der Dropdowns.
    ''' </summary>
    Private Sub InitDropDowns()
        ' The gearbox dropdowns are filled before the motor dropdowns.
        InitDropDownsGetriebe()
        InitDropDownsMotor()
    End Sub

    Private Sub InitDropDownsGetriebe()
        ' The first time, the key filter is created from all available gearboxes. After that, the
        ' key and option filters are rebuilt and keep the current selection. In both cases the
        ' Baureihe dropdown is refilled, and SetDropDownDataSource clears its selected value.
        If _getriebeSchluesselFilter Is Nothing Then
            _getriebeSchluesselFilter = _getriebeSchluesselFilterManagerFactory.Create(GetriebefilterManager.VerfügbareGetriebe)
        Else
            InitGetriebeAuswahlManager()
        End If
        SetDropDownDataSource(GetriebeBaureiheDropDown, GetriebeSchluesselFilter.VerfügbareBaureihen)
    End Sub

    Private Sub InitDropDownsMotor()
        ' Follows the same pattern as InitDropDownsGetriebe: a new motor key filter the first
        ' time, otherwise a rebuild that keeps the current selection. The Hersteller dropdown is
        ' then refilled and cleared.
        If _motorenSchluesselFilter Is Nothing Then
            _motorenSchluesselFilter = New [Lib].Filter.Auswahl.MotorenSchluesselFilterManager(MotorenfilterManager.VerfügbareMotoren)
        Else
            AktualisiereMotorAuswahlManager()
        End If
        SetDropDownDataSource(MotorHerstellerDropDown, MotorenSchluesselFilter.VerfügbareHersteller)
    End Sub

    ''' <summary>
    ''' The key filter has to be rebuilt before the option filter, because
    ''' InitGetriebeOptionenFilter reads the remaining gearboxes and the selected Baureihe from the
    ''' key filter.
    ''' </summary>
    Private Sub InitGetriebeAuswahlManager()
        'Optionen bzw. Hierarchiefilter initialisieren
        InitGetriebeSchlüsselFilter()
        InitGetriebeOptionenFilter()
    End Sub

    Private Sub AktualisiereMotorAuswahlManager()
        InitMotorenSchlüsselFilter()
    End Sub

    ''' <summary>
    ''' Initialisiert den Baureihen-, Baugrößen- und Übersetzungs-Filter in Abstimmung mit
    ''' dem Ausgewählten Getriebe
    ''' </summary>
    Private Sub InitGetriebeSchlüsselFilter()
        ' Each key level keeps the filter's own selection only if that level is marked Rot and a
        ' gearbox is set; otherwise the dropdown's SelectedValue is used. Example: Baureihe is Rot
        ' and a gearbox is chosen, so AusgewählteBaureihe is kept, even if the dropdown shows
        ' nothing.
        Dim neueBaureihe As String = Nova.Tools.N2Str(If(GetriebeSchluesselFilter.BaureiheRot AndAlso Getriebe IsNot Nothing, GetriebeSchluesselFilter.AusgewählteBaureihe, GetriebeBaureiheDropDown.SelectedValue))
        ' An empty dropdown gives a Nothing Integer?, so that level is passed on as not chosen.
        Dim neueBaugroesse? As Integer = If(GetriebeSchluesselFilter.BaugrößeRot AndAlso Getriebe IsNot Nothing, GetriebeSchluesselFilter.AusgewählteBaugröße, GetriebeBaugrößeDropDown.SelectedValue)
        Dim neueUebersetzung? As Double = If(GetriebeSchluesselFilter.ÜbersetzungRot AndAlso Getriebe IsNot Nothing, GetriebeSchluesselFilter.AusgewählteÜbersetzung, GetriebeÜbersetzungDropDown.SelectedValue)
        ' A new key filter replaces the old one. It is created from all available gearboxes and
        ' the three values gathered above.
        _getriebeSchluesselFilter = _getriebeSchluesselFilterManagerFactory.Create(GetriebefilterManager.VerfügbareGetriebe, neueBaureihe, neueBaugroesse, neueUebersetzung)
    End Sub

    ''' <summary>
    ''' Initialisiert den Hesteller-, Baureihe-, Baugrößen-, Grundtyp und Spannung-Filter
    ''' </summary>
    Private Sub InitMotorenSchlüsselFilter()
        ' Uses the same rule as the gearbox key filter. A level marked Rot with a motor set keeps
        ' the filter's selection; otherwise the dropdown value is taken and converted to a string
        ' by N2Str.
        Dim neueHersteller As String = Nova.Tools.N2Str(If(MotorenSchluesselFilter.HerstellerRot AndAlso _motor IsNot Nothing, MotorenSchluesselFilter.AusgewählterHersteller, MotorHerstellerDropDown.SelectedValue))
        Dim neueBaureihe As String = Nova.Tools.N2Str(If(MotorenSchluesselFilter.BaureiheRot AndAlso _motor IsNot Nothing, MotorenSchluesselFilter.AusgewählteBaureihe, MotorBaureiheDropDown.SelectedValue))
        Dim neueGrundtyp As String = Nova.Tools.N2Str(If(MotorenSchluesselFilter.GrundtypRot AndAlso _motor IsNot Nothing, MotorenSchluesselFilter.AusgewählterGrundtyp, MotorGrundtypDropDown.SelectedValue))
        Dim neueSpezialtyp As String = Nova.Tools.N2Str(If(MotorenSchluesselFilter.SpezialtypRot AndAlso _motor IsNot Nothing, MotorenSchluesselFilter.AusgewählterSpezialtyp, MotorSpezialtypDropDown.SelectedValue))
        ' The voltage is a pair of value and voltage type. A selection checked as Rot through
        ' GetSpannungRot keeps the filter's pair; otherwise the dropdown's pair is taken.
        Dim spannungPair = If(MotorenSchluesselFilter.GetSpannungRot() AndAlso _motor IsNot Nothing, MotorenSchluesselFilter.AusgewaehlteSpannung, MotorSpannungUpDownDropDown.SelectedValue)
        ' When spannungPair is Nothing, spannung becomes the default pair (0.0 and Nothing),
        ' because KeyValuePair is a structure and cannot hold Nothing itself.
        Dim spannung As KeyValuePair(Of Double, String) = If(spannungPair Is Nothing, Nothing, DirectCast(spannungPair, KeyValuePair(Of Double, String)))
        _motorenSchluesselFilter = New [Lib].Filter.Auswahl.MotorenSchluesselFilterManager(MotorenfilterManager.VerfügbareMotoren, neueHersteller, neueBaureihe, neueGrundtyp, neueSpezialtyp, spannung)
    End Sub

    ''' <summary>
    ''' Initialisiert den restlichen Optionen-Filter
    ''' </summary>
    Private Sub InitGetriebeOptionenFilter()
        ' The first build passes no user values. Later rebuilds pass on Benutzerwerte from the
        ' previous option filter, so earlier user choices survive the rebuild.
        If _getriebeOptionenFilter Is Nothing Then
            'wird nicht benötigt, da figl und Flanschtyp ausschließlich als Hierarchiefilter genutzt werden.
            _getriebeOptionenFilter = _getriebeOptionenFilterManagerFactory.Create(GetriebeSchluesselFilter.VerfügbareGetriebe, GetriebeSchluesselFilter.AusgewählteBaureihe, Nothing, _motor)
        Else
            _getriebeOptionenFilter = _getriebeOptionenFilterManagerFactory.Create(GetriebeSchluesselFilter.VerfügbareGetriebe, GetriebeSchluesselFilter.AusgewählteBaureihe, _getriebeOptionenFilter.Benutzerwerte, _motor)
        End If
        ' Each gearbox property dropdown gives its value to the option filter. An option marked
        ' Rot with a gearbox set gives its shown DropDownText; otherwise it gives SelectedValue.
        For Each entry In _getriebeEigenschaften.Value
            Dim neuerWert As String
            If GetriebeColorManager.GetriebeOptionRot(entry.Key) AndAlso Getriebe IsNot Nothing Then
                neuerWert = entry.Value.DropDownText
            Else
                neuerWert = entry.Value.SelectedValue
            End If
            _getriebeOptionenFilter.AusgewaehlterWert(entry.Key) = neuerWert
        Next
        ' The flag is True only if a ratio is selected and is still among the available ratios.
        ' For example, a selected ratio that the current key filter no longer offers gives False.
        Dim übersetzung? As Double = GetriebeSchluesselFilter.AusgewählteÜbersetzung
        _getriebeOptionenFilter.SchlüsselfilterÜbersetzungGewählt = übersetzung IsNot Nothing AndAlso GetriebeSchluesselFilter.VerfügbareÜbersetzungen.Contains(übersetzung)
    End Sub

    ''' <summary>
    ''' Setzt das last file motor
    ''' </summary>
    ''' <value>Der zu ladende Motor. Wenn denn Ladefile Motor Nothing ist, wird null zurückgegeben. </value>
    Private Sub SetMotor(regelstrecke As Serialization.V5.Regelstrecke.Regelstrecke, changeIntern As Boolean, berechnungDurchführen As Boolean)
        ' Without a customer motor, the motor is looked up by MotorID. A missing ID gives Nothing.
        ' An ID that is not in the database shows an error message and also gives Nothing.
        Dim motor As DC.Motor = Nothing
        If regelstrecke.CustomerMotor Is Nothing Then
            If regelstrecke.MotorID.HasValue Then
                motor = DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotor(regelstrecke.MotorID.Value)
                If motor Is Nothing Then
                    Helpers.MessageBoxHelper.Show(Main.gApp.Language.Text("NORROVIO_MsgMotorNichtInDB").Replace("{MotorID}", regelstrecke.MotorID.Value.ToString), MessageBoxButtons.OK, MessageBoxIcon.Error, "NORROVIO")
                End If
            End If
        Else
            ' A customer motor from the file is converted, marked as available and not
            ' discontinued, and then matched against the database by its key.
            motor = regelstrecke.CustomerMotor.ToDriveControl()
            motor.Abgekündigt = False
            motor.Verfügbar = True
            Dim key = motor.GetKey()
            Dim motorFromDb = DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotor(key)
            ' A motor that is not yet stored is inserted. RefreshMotoren then reloads the motor
            ' list so the filters include it.
            If motorFromDb Is Nothing Then
                DriveControl.Repositories.Repositories.Current.MotorRepository.InsertMotor(motor)
                MotorenfilterManager.RefreshMotoren()
            Else
                ' Before the comparison, the loaded motor takes over the stored MotorenNr and the
                ' repository's standard values. BenutzerMotorComparer then compares the stored
                ' motor with this completed version.
                motor.MotorenNr = motorFromDb.MotorenNr
                DriveControl.Repositories.Repositories.Current.MotorRepository.SetStandardValues(motor)

                If Not DriveControl.Comparer.BenutzerMotorComparer.Instance.Equals(motorFromDb, motor) Then
                    ' If the two differ, the user decides. Yes overwrites the stored motor and
                    ' reloads the list. No keeps the stored motor and drops the file's version.
                    If Helpers.MessageBoxHelper.Show(Main.gApp.Language.Text("NORROVIO_MsgBenutzerMotorBereitsVorhandenUeberschreiben").Replace("{MotorKey}", key.ToString), MessageBoxButtons.YesNo, MessageBoxIcon.Information, "NORROVIO") = DialogResult.Yes Then
                        DriveControl.Repositories.Repositories.Current.MotorRepository.UpdateMotor(motor)
                        MotorenfilterManager.RefreshMotoren()
                    Else
                        motor = motorFromDb
                    End If
                End If
            End If
        End If
        ' Every branch, including the ones that end with Nothing, continues in the overload that
        ' takes an object.
        SetMotor(motor, changeIntern, berechnungDurchführen)
    End Sub

    ''' <summary>
    ''' Sets _changeIntern to the caller's value while it runs. The outer Finally puts back the
    ''' value found on entry, even after an exception. ValueChanged is raised only after that and
    ''' only when berechnungDurchführen is True.
    ''' </summary>
    Private Sub SetMotor(neuerMotor As DC.Motor, changeIntern As Boolean, berechnungDurchführen As Boolean)
        Dim changeInternAlt = _changeIntern
        _changeIntern = changeIntern
        Me.Motor = neuerMotor
        Try
            ' The motor dropdowns are refreshed first. Then the color manager and the gearbox
            ' geometry comparison get the new motor. If that geometry filter is active, the list
            ' of available gearboxes depends on the motor, so the gearbox dropdowns and colors are
            ' rebuilt.
            InitDropDownsMotor()
            MotorColorManager.AusgeweahlterMotor = neuerMotor
            GetriebefilterManager.Geometrieabgleich.Motor = neuerMotor
            If GetriebefilterManager.Geometrieabgleich.FilterAktiv Then
                GetriebeColorManager.VerfügbareGetriebe = GetriebefilterManager.VerfügbareGetriebe
                InitDropDownsGetriebe()
                SetDropDownFarbenGetriebe()
            End If
            ' Nothing shows the undefined-motor picture and clears all motor dropdowns through
            ' ResetMotorAuswahl.
            If neuerMotor Is Nothing Then
                MotorPictureBox.Image = My.Resources.Res_Regelstrecke.MotorUndefiniert
                ResetMotorAuswahl()
            Else
                MotorPictureBox.Image = My.Resources.Res_Regelstrecke.Motor
                ' A motor that is in the filtered list is shown by setting the five dropdowns
                ' directly, with black text. A motor that is not in the list is not selected in
                ' the dropdowns. Instead the key filter is rebuilt from its values and only the
                ' colors are recomputed.
                If MotorenfilterManager.VerfügbareMotoren.Contains(neuerMotor) Then
                    MotorHerstellerDropDown.SelectedValue = neuerMotor.Hersteller
                    MotorHerstellerDropDown.ForeColor = System.Drawing.Color.Black
                    MotorBaureiheDropDown.SelectedValue = neuerMotor.Baureihe
                    MotorBaureiheDropDown.ForeColor = System.Drawing.Color.Black
                    MotorGrundtypDropDown.SelectedValue = neuerMotor.GrundTyp
                    MotorGrundtypDropDown.ForeColor = System.Drawing.Color.Black
                    MotorSpezialtypDropDown.SelectedValue = neuerMotor.SpezialTyp
                    MotorSpezialtypDropDown.ForeColor = System.Drawing.Color.Black
                    Try
                        ' The voltage dropdown is always written with _changeIntern True, and
                        ' Motor is assigned again after it. The inner Finally restores the
                        ' caller's value, not the one found on entry; the outer Finally restores
                        ' that one later.
                        _changeIntern = True
                        MotorSpannungUpDownDropDown.SelectedValue = New KeyValuePair(Of Double, String)(neuerMotor.Spannung, neuerMotor.Spannungstyp)
                        MotorSpannungUpDownDropDown.ForeColor = System.Drawing.Color.Black
                        Me.Motor = neuerMotor
                    Finally
                        _changeIntern = changeIntern
                    End Try
                Else
                    _motorenSchluesselFilter = New [Lib].Filter.Auswahl.MotorenSchluesselFilterManager(MotorenfilterManager.VerfügbareMotoren, neuerMotor.Hersteller, neuerMotor.Baureihe, neuerMotor.GrundTyp, neuerMotor.SpezialTyp, New KeyValuePair(Of Double, String)(neuerMotor.Spannung, neuerMotor.Spannungstyp))
                    SetDropDownFarbenMotor()
                End If
            End If
            ' The technical data are read last, from Motor, after all the dropdown changes above.
            ReadTechnischeDatenMotor()
        Finally
            _changeIntern = changeInternAlt
        End Try
        If berechnungDurchführen Then
            RaiseEvent ValueChanged(Me, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Without a motor, every data field, both text boxes and the step-count selection are cleared.
    ''' With a motor, each field gets a KalkWert from GetMotorKalkWert, built from the motor value
    ''' and its property name given by NameOf.
    ''' </summary>
    Private Sub ReadTechnischeDatenMotor()
        If Motor Is Nothing Then
            TechnischeDatenMotor_TN.ResetValue()
            TechnischeDatenMotor_Tmax.ResetValue()
            TechnischeDatenMotor_nN.ResetValue()
            TechnischeDatenMotor_nmax.ResetValue()
            TechnischeDatenMotor_J.ResetValue()
            TechnischeDatenMotor_P.ResetValue()
            TechnischeDatenMotor_dT.ResetValue()
            GeometriedatenD60.ResetValue()
            GeometriedatenL60.ResetValue()
            GeometriedatenD61.ResetValue()
            GeometriedatenL61.ResetValue()
            GeometriedatenD65.ResetValue()
            GeometriedatenFlanschLabelTextBoxControl.Text = Nothing
            GeometriedatenGewindeLabelTextBoxControl.Text = Nothing
            SchrittzahlUpDownComboBox.SelectedValue = Nothing
        Else
            TechnischeDatenMotor_TN.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Nenndrehmoment, NameOf(Motor.Nenndrehmoment))
            TechnischeDatenMotor_Tmax.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Max_Drehmoment, NameOf(Motor.Max_Drehmoment))
            TechnischeDatenMotor_nN.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Nenndrehzahl, NameOf(Motor.Nenndrehzahl))
            TechnischeDatenMotor_nmax.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Max_Drehzahl, NameOf(Motor.Max_Drehzahl))
            TechnischeDatenMotor_J.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Massenträgheitsmoment, NameOf(Motor.Massenträgheitsmoment))
            TechnischeDatenMotor_P.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Leistung, NameOf(Motor.Leistung))
            TechnischeDatenMotor_dT.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Max_Wicklungstemperaturdifferenz, NameOf(Motor.Max_Wicklungstemperaturdifferenz))
            GeometriedatenD60.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.DMotorwelle, NameOf(Motor.DMotorwelle))
            GeometriedatenL60.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Motorwellenlänge, NameOf(Motor.Motorwellenlänge))
            GeometriedatenD61.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.DZentrierbund, NameOf(Motor.DZentrierbund))
            GeometriedatenL61.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.Zentrierbundlänge, NameOf(Motor.Zentrierbundlänge))
            GeometriedatenD65.KalkWert = DC.Tabellenspalte.GetMotorKalkWert(Motor.DLochkreis, NameOf(Motor.DLochkreis))
            GeometriedatenFlanschLabelTextBoxControl.Text = Motor.Flanschtyp
            GeometriedatenGewindeLabelTextBoxControl.Text = Motor.GewindeMotormontageText

            ' The stepper-motor panel is shown only for Schrittmotor. For any other type it is
            ' hidden and the step-count selection is cleared.
            Select Case Motor.Motortyp
                Case NORROVIO.DriveControl.Motortyp.Schrittmotor   '2:Schrittmotor
                    SchrittmotorRadCollapsiblePanel.Visible = True
                    SetSchrittzahlDataSource()
                Case Else
                    SchrittmotorRadCollapsiblePanel.Visible = False
                    SchrittzahlUpDownComboBox.SelectedValue = Nothing
            End Select
        End If
        ' The visibility of the dT field is recomputed in both branches, including when there is
        ' no motor.
        TechnischeDatenMotor_dT.Visible = TechnischeDatenMotorDTWertAnzeigen()
    End Sub

    Private Sub SetSchrittzahlDataSource()
        ' The HashSet removes duplicates among the ten As_ values, and zero is then removed.
        ' Example: 200, 400, 400, 0 and six more zeros become the set {200, 400}.
        Dim Schrittzahl As New HashSet(Of Double) From {Motor.As_1, Motor.As_2, Motor.As_3, Motor.As_4, Motor.As_5, Motor.As_6, Motor.As_7, Motor.As_8, Motor.As_9, Motor.As_10}

        'Remove 0.00 value from dataSource
        If Schrittzahl.Contains(0) Then
            Schrittzahl.Remove(0)
        End If

        SchrittzahlUpDownComboBox.DataSource = Schrittzahl
    End Sub

    ''' <summary>
    ''' Setzt das last file getriebe
    ''' </summary>
    ''' <value>Das zu ladende Getriebe. Wenn ein unbekanntes Getriebeobjekt geladen wird 
    ''' wird eine Warnung angezeigt aber im Benutzerinterface nur der Wert übernommen.</value>
    Private Sub SetGetriebe(regelstreckeEntity As Serialization.V5.Regelstrecke.Regelstrecke)
        ' An empty product key gives Nothing without a message. A key that is not in the database
        ' shows an information message and also gives Nothing.
        Dim getriebe As DC.Getriebe = Nothing
        If Not String.IsNullOrEmpty(regelstreckeEntity.GetriebeProduktschlüssel) Then
            getriebe = DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe(regelstreckeEntity.GetriebeProduktschlüssel)

            If Not String.IsNullOrEmpty(regelstreckeEntity.GetriebeProduktschlüssel) AndAlso getriebe Is Nothing Then
                Helpers.MessageBoxHelper.Show(Main.gApp.Language.Text("NORROVIO_MsgGetriebeNichtInDB").Replace("{GetriebeProduktschlüssel}", regelstreckeEntity.GetriebeProduktschlüssel), MessageBoxButtons.OK, MessageBoxIcon.Information, "NORROVIO")
            End If
        End If

        ' Runs in a fixed order: first the gearbox is applied, then the option dropdowns' values
        ' are copied into Benutzerwerte, and last the special output shaft is set.
        SetGetriebe(getriebe)
        'Initialisierung der Feldreihenfolge aufgrund müßiger Trigger-Anzahl beim Multi-Filtern
        SetGetriebeOptionenFilterBenutzerwerte()

        ' A saved special output shaft is converted against this gearbox's FensaniaGetriebe. If
        ' none was saved, or no gearbox was found, the default shaft is set.
        If getriebe IsNot Nothing AndAlso getriebe.FensaniaGetriebe IsNot Nothing Then 'damit keine Exception auf null geworfen wird.
            ' With no saved shaft, the ?. operator gives Nothing, and the default shaft is set
            ' instead.
            Dim neueSonderAbtriebswelle = regelstreckeEntity.SonderAbtriebswelle?.ToDriveControl(getriebe.FensaniaGetriebe)
            If neueSonderAbtriebswelle Is Nothing Then
                SetAktuelleSonderAbtriebswelle()
            Else
                Me.SonderAbtriebswelle = neueSonderAbtriebswelle
            End If
        Else 'Fehler vorher schon abgefangen.
            SetAktuelleSonderAbtriebswelle()
        End If
    End Sub

    ''' <summary>
    ''' Copies each gearbox property dropdown's SelectedValue into Benutzerwerte, keyed by field.
    ''' The option filter must already exist when this runs.
    ''' </summary>
    Private Sub SetGetriebeOptionenFilterBenutzerwerte()
        For Each entry In _getriebeEigenschaften.Value
            _getriebeOptionenFilter.Benutzerwerte(entry.Key) = entry.Value.SelectedValue
        Next
    End Sub

    ''' <summary>
    ''' Without a gearbox, the data fields are cleared and the undefined picture is shown. With a
    ''' gearbox, the values J1, Verdrehspiel and AnzStufen come from the gearbox, and the picture is
    ''' looked up by its Grafikname.
    ''' </summary>
    Private Sub ReadTechnischeDatenGetriebe(getriebe As DC.Getriebe)
        If getriebe Is Nothing Then
            ResetTechnischeDatenGetriebe()
            GetriebePictureBox.Image = My.Resources.Res_Regelstrecke.GetriebeUndefiniert
        Else
            ' The torque and speed values come from Calc's DrehmomentRechner. It is switched to
            ' the gearbox's FensaniaGetriebe and GetriebeDatenEinlesen runs only when that gearbox
            ' differs. Without Calc, these five fields keep their earlier values.
            If Calc IsNot Nothing Then
                If Not Equals(Calc.DrehmomentRechner.Getriebe, getriebe.FensaniaGetriebe) Then
                    Calc.DrehmomentRechner.Getriebe = getriebe.FensaniaGetriebe
                    Calc.DrehmomentRechner.GetriebeDatenEinlesen()
                End If
                TechnischeDatenGetriebe_T2max.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(Calc.DrehmomentRechner.DrehmomentGetriebe.T2Max, NameOf(Calc.DrehmomentRechner.DrehmomentGetriebe.T2Max))
                TechnischeDatenGetriebe_T2Z.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(Calc.DrehmomentRechner.DrehmomentGetriebe.T2Z, NameOf(Calc.DrehmomentRechner.DrehmomentGetriebe.T2Z))
                TechnischeDatenGetriebe_T2D.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(Calc.DrehmomentRechner.DrehmomentGetriebe.T2D, NameOf(Calc.DrehmomentRechner.DrehmomentGetriebe.T2D))
                TechnischeDatenGetriebe_n1D.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(Calc.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1D, NameOf(Calc.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1D))
                TechnischeDatenGetriebe_n1max.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(Calc.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1Max, NameOf(Calc.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1Max))
            End If


            TechnischeDatenGetriebe_J1.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(getriebe.J1, NameOf(getriebe.J1))
            TechnischerDatenGetriebe_Verdrehspiel.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(getriebe.Verdrehspiel, NameOf(getriebe.Verdrehspiel))
            TechnischeDatenGetriebe_P.KalkWert = DC.Tabellenspalte.GetGetriebeKalkWert(getriebe.AnzStufen, NameOf(getriebe.AnzStufen))
            ' ResourceManager.GetObject returns Nothing for an unknown name, and then the picture
            ' box gets no image.
            GetriebePictureBox.Image = DirectCast(My.Resources.Res_Getriebe.ResourceManager.GetObject(getriebe.Grafikname), Bitmap)
        End If
    End Sub

    ''' <summary>
    ''' neuesGetriebe is True when there was no gearbox before or when it differs. For example, a
    ''' previous Nothing makes Getriebe?.Equals give Nothing, If turns that into False, and Not
    ''' makes it True. Only a new gearbox resets the special shaft, so choosing the same gearbox
    ''' again keeps a custom shaft.
    ''' </summary>
    Private Sub AktualisiereSelektiertesGetriebe(gewaehltesGetriebe As DC.Getriebe)
        Dim neuesGetriebe = Not If(Getriebe?.Equals(gewaehltesGetriebe), False)
        Getriebe = gewaehltesGetriebe
        ReadTechnischeDatenGetriebe(gewaehltesGetriebe)
        If neuesGetriebe Then
            SetAktuelleSonderAbtriebswelle()
        End If
        GetriebeColorManager.AusgewähltesGetriebe = gewaehltesGetriebe
        ' Mirrors the motor side: the motor geometry filter gets the gearbox, just as the gearbox
        ' filter gets the motor in SetMotor.
        MotorenfilterManager.Geometrieabgleich.Getriebe = gewaehltesGetriebe
    End Sub

    ''' <summary>
    ''' Setzt das last file getriebe
    ''' </summary>
    ''' <param name="getriebe">Das zu ladende Getriebe. Wenn ein unbekanntes Getriebeobjekt geladen wird 
    ''' wird eine Warnung angezeigt aber im Benutzerinterface nur der Wert übernommen.</param>
    Private Sub SetGetriebe(getriebe As DC.Getriebe)
        ' Keeps _changeIntern True throughout and restores it in Finally. There are three paths.
        ' Nothing clears the selection. A gearbox outside the filtered list rebuilds the filters
        ' and only recolors. An available gearbox is selected level by level in the dropdowns.
        Dim changeIntern = _changeIntern
        Try
            _changeIntern = True
            InitDropDownsGetriebe()
            AktualisiereSelektiertesGetriebe(getriebe)
            'Eventuell noch beim vorherigen Getriebe aber nicht geladenen zu verdrängende Infos entfernen
            If getriebe Is Nothing Then
                ResetGetriebeAuswahl()
                _changeIntern = changeIntern
                Exit Sub
            End If
            ' The gearbox is not among the currently filtered ones, so it is not selected in the
            ' dropdowns. Its Serie, Baugroesse and Uebersetzung go into new key and option filters
            ' instead.
            If Not GetriebefilterManager.VerfügbareGetriebe.Contains(getriebe) Then
                _getriebeSchluesselFilter = _getriebeSchluesselFilterManagerFactory.Create(GetriebefilterManager.VerfügbareGetriebe, getriebe.Serie, getriebe.Baugroesse, getriebe.Uebersetzung)
                _getriebeOptionenFilter = _getriebeOptionenFilterManagerFactory.Create(GetriebeSchluesselFilter.VerfügbareGetriebe, getriebe.Serie, GetriebeOptionenFilter.Benutzerwerte, _motor)
                For Each feld In _getriebeEigenschaften.Value.Keys
                    ' Each option field's value is read from the gearbox through that field's
                    ' OptionSelector from GetriebeFeldEinstellungen.
                    _getriebeOptionenFilter.AusgewaehlterWert(feld) = CType([Lib].Filter.Auswahl.GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(feld), [Lib].Filter.FeldEinstellung(Of DC.Getriebe)).OptionSelector.Invoke(getriebe)
                Next
                SetDropDownFarbenGetriebe()
                Exit Sub
            End If
            'Schlüsselfilter, holt sich seine Werte intern im Manager
            GetriebeBaureiheDropDown.SelectedValue = getriebe.Serie
            GetriebeSchluesselFilter.AusgewählteBaureihe = getriebe.Serie
            GetriebeOptionenFilter.Baureihe = getriebe.Serie
            GetriebeBaugrößeDropDown.DataSource = GetriebeSchluesselFilter.VerfügbareBaugrößen
            GetriebeBaugrößeDropDown.SelectedValue = getriebe.Baugroesse
            GetriebeSchluesselFilter.AusgewählteBaugröße = getriebe.Baugroesse
            GetriebeÜbersetzungDropDown.DataSource = GetriebeSchluesselFilter.VerfügbareÜbersetzungen
            GetriebeÜbersetzungDropDown.SelectedValue = getriebe.Uebersetzung
            GetriebeSchluesselFilter.AusgewählteÜbersetzung = getriebe.Uebersetzung
            ' The option filter gets the narrowed gearbox list and the same ratio flag as in
            ' InitGetriebeOptionenFilter, before the option dropdowns are refreshed.
            GetriebeOptionenFilter.AlleGetriebe = GetriebeSchluesselFilter.VerfügbareGetriebe
            Dim übersetzung? As Double = GetriebeSchluesselFilter.AusgewählteÜbersetzung
            GetriebeOptionenFilter.SchlüsselfilterÜbersetzungGewählt = übersetzung IsNot Nothing AndAlso GetriebeSchluesselFilter.VerfügbareÜbersetzungen.Contains(übersetzung)
            GetriebeOptionenAktualisieren()
        Finally
            _changeIntern = changeIntern
        End Try
    End Sub

    ''' <summary>
    ''' Löscht die Auswahlfelder für den Motor und setzt den Motor auf Nothing
    ''' </summary>
    Private Sub ResetMotorAuswahl()
        ' Clears Motor and the selected value and text of all five motor dropdowns with
        ' _changeIntern True, then restores the previous flag.
        Dim changeIntern = _changeIntern
        _changeIntern = True
        Me.Motor = Nothing
        Dim dropDowns As UpDownComboBox() = {MotorHerstellerDropDown, MotorBaureiheDropDown, MotorGrundtypDropDown, MotorSpezialtypDropDown, MotorSpannungUpDownDropDown}
        For Each dropDown In dropDowns
            dropDown.SelectedValue = Nothing
            dropDown.DropDownElement.Text = Nothing
        Next
        _changeIntern = changeIntern
    End Sub

    ''' <summary>
    ''' Löscht die Auswahlfelder für das Getriebe und setzt das Getriebe auf Nothing
    ''' </summary>
    Private Sub ResetGetriebeAuswahl()
        ' Besides the selections, the Baugröße and Übersetzung data sources are dropped, because
        ' their lists only come from the key filter once a Baureihe is set. Each option dropdown
        ' and its filter value are cleared too.
        Dim changeIntern = _changeIntern
        _changeIntern = True
        Me.Getriebe = Nothing
        GetriebeBaureiheDropDown.SelectedValue = Nothing
        GetriebeBaureiheDropDown.DropDownElement.Text = Nothing
        GetriebeSchluesselFilter.AusgewählteBaureihe = Nothing
        GetriebeBaugrößeDropDown.DataSource = Nothing
        GetriebeBaugrößeDropDown.DropDownElement.Text = Nothing
        GetriebeSchluesselFilter.AusgewählteBaugröße = Nothing
        GetriebeÜbersetzungDropDown.DataSource = Nothing
        GetriebeÜbersetzungDropDown.DropDownElement.Text = Nothing
        GetriebeSchluesselFilter.AusgewählteÜbersetzung = Nothing
        For Each entry In _getriebeEigenschaften.Value
            entry.Value.DataSource = Nothing
            entry.Value.DropDownText = Nothing
            GetriebeOptionenFilter.AusgewaehlterWert(entry.Key) = Nothing
        Next
        _changeIntern = changeIntern
    End Sub

    ''' <summary>
    ''' Clears all eight gearbox data fields. This is used when no gearbox is selected.
    ''' </summary>
    Private Sub ResetTechnischeDatenGetriebe()
        TechnischeDatenGetriebe_T2max.ResetValue()
        TechnischeDatenGetriebe_T2Z.ResetValue()
        TechnischeDatenGetriebe_T2D.ResetValue()
        TechnischeDatenGetriebe_n1D.ResetValue()
        TechnischeDatenGetriebe_n1max.ResetValue()
        TechnischeDatenGetriebe_J1.ResetValue()
        TechnischerDatenGetriebe_Verdrehspiel.ResetValue()
        TechnischeDatenGetriebe_P.ResetValue()
    End Sub

    ''' <summary>
    ''' Without a FensaniaGetriebe no special output shaft can be built, so it is set to Nothing.
    ''' </summary>
    Private Sub SetAktuelleSonderAbtriebswelle()
        ' Replaces any earlier shaft. It runs for a new gearbox, and when no shaft was saved or no
        ' gearbox was found while loading.
        If Getriebe Is Nothing OrElse Getriebe.FensaniaGetriebe Is Nothing Then
            SonderAbtriebswelle = Nothing
        Else
            ' Der Konstruktor von SonderAbtriebswelle füllt bereits die drehmoment- und Kraftwerte
            Me.SonderAbtriebswelle = New DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle(Getriebe.FensaniaGetriebe)
        End If
    End Sub

    ''' <summary>
    ''' Sets the new data source and clears the selection with _changeIntern True, so a refilled
    ''' dropdown never keeps a preselected item. The caller's flag is then restored.
    ''' </summary>
    Private Sub SetDropDownDataSource(dropDownControl As UpDownComboBox, dataSource As Object)
        Dim changeIntern = _changeIntern
        _changeIntern = True
        dropDownControl.DataSource = dataSource
        dropDownControl.SelectedValue = Nothing
        _changeIntern = changeIntern
    End Sub

#End Region

End Class
End Namespace
