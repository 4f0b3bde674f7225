' Fills the motor editing form with texts from the current language and with values from the
' loaded motor record. SetTranslations writes the captions and builds captions that carry a unit
' from the unit system. It also sizes the nine geometry fields around their captions and picks the
' header label and icon from _motorTyp. The Read methods copy the record into the header boxes,
' the design radio buttons and the technical-value fields, or reset those fields when Motor is
' Nothing. All of them rely on the shared form state Motor and _motorTyp, so both must be set
' before these methods run. SetTranslations throws on a _motorTyp that is neither servo nor
' stepper, and so does ReadNennDaten when a motor is loaded.
Imports Nova.UI
Imports Nova.Tools
Imports Nova.WinForms.TelerikExt
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Common.Controls.TechnischeWerte
Imports Telerik.WinControls.Primitives
Imports NORROVIO.Lib
Imports Telerik.WinControls.UI
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports PELNOVAN.Tools

Namespace UI.Motor.EigeneMotoren
Partial Public Class MotorBearbeiten
    Inherits NorrovioForm

    ''' <summary>
    ''' Captions are assigned in a fixed order, and where a control is assigned twice the last
    ''' assignment wins, so reordering lines can change what the user sees. Each caption is a
    ''' snapshot of the language and unit texts at call time, so this method has to run again to
    ''' refresh them after either changes.
    ''' </summary>
    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("NORROVIO_MotorBearbeiten_Titel")
        HerstellerTitelLabel.Text = Main.gApp.Language.Text("Regelstrecke_MotorHersteller") ' "Hersteller"
        BaureiheTitelLabel.Text = Main.gApp.Language.Text("Regelstrecke_Baureihe") ' "Baureihe"
        GrundtypTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblGrundtyp") ' "Grundtyp"
        SpezialtypTitelLabel.Text = Main.gApp.Language.Text("Regelstrecke_MotorSpezialtyp") '"Spezialtyp"

        SpeichernButton.Text = Main.gApp.Language.Text("norrovio_cmdSpeichern")
        AbbrechenButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")

        MotorauslegungLabel.Text = Main.gApp.Language.Text("norrovio_Motorauslegung")
        MotorauslegungHinweisLabel.Text = Main.gApp.Language.Text("norrovio_MotorauslegungHinweis")
        MotorauslegungKennlinienHinweis1Label.Text = Main.gApp.Language.Text("norrovio_MotorauslegungKennlinienHinweis1")
        MotorauslegungKennlinienHinweis2Label.Text = Main.gApp.Language.Text("norrovio_MotorauslegungKennlinienHinweis2")
        MotorauslegungKennlinienHinweis3Label.Text = Main.gApp.Language.Text("norrovio_MotorauslegungKennlinienHinweis3")
        MotorauslegungKennlinienHinweis4Label.Text = Main.gApp.Language.Text("norrovio_MotorauslegungKennlinienHinweis4")
        MotorauslegungNenndatenauslegungHinweis1Label.Text = Main.gApp.Language.Text("norrovio_NenndatenauslegungHinweis1")
        MotorauslegungNenndatenauslegungHinweis2Label.Text = Main.gApp.Language.Text("norrovio_NenndatenauslegungHinweis2")
        MotorauslegungNenndatenauslegungHinweis3Label.Text = Main.gApp.Language.Text("norrovio_NenndatenauslegungHinweis3")

        KennlinienauslegungRadioButton.Text = Main.gApp.Language.Text("norrovio_Kennlinienauslegung")
        NenndatenauslegungRadRadioButton.Text = Main.gApp.Language.Text("norrovio_Nenndatenauslegung")

        ServomotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
        SchrittmotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")

        ' This label gets its caption again further down from "norrovio_Nenndaten". The later
        ' assignment is the one shown, so keep that order when moving lines.
        NenndatenSchrittmotorNenndatenLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")
        ' NenndatenServomotorLabel is also set again further down from "norrovio_Nenndaten", which
        ' replaces this caption.
        NenndatenServomotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
        ' The column headers of the map, temperature and altitude pages reuse the mot_Motortyp_*
        ' captions, so a change to those two keys shows up on all of these labels.
        MaximalkennfeldSchrittmotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")
        MaximalkennfeldServomotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
        TemperaturServomotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
        TemperaturHinweisLabel.Text = Main.gApp.Language.Text("MotorBearbeiten_TemperaturHinweis")
        AufstellhoeheServomotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
        AufstellhoeheHinweisLabel.Text = Main.gApp.Language.Text("MotorBearbeiten_AufstellhoeheHinweis")

        NennkennfeldSchrittmotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")
        NennkennfeldServomotorServomotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
        NenndatenServomotorAngebenLabel.Text = Main.gApp.Language.Text("norrovio_NenndatenAngeben")
        NenndatenServomotorLabel.Text = Main.gApp.Language.Text("norrovio_Nenndaten")
        ElektrischeKennwerteServomotorLabel.Text = Main.gApp.Language.Text("norrovio_ElektrischeKennwerte")
        OptionaleAngabenLabel.Text = Main.gApp.Language.Text("norrovio_OptionaleAngaben")
        NenndatenSchrittmotorAngebenLabel.Text = Main.gApp.Language.Text("norrovio_NenndatenAngeben")
        NenndatenSchrittmotorNenndatenLabel.Text = Main.gApp.Language.Text("norrovio_Nenndaten")
        ElektrischeKennwerteSchrittmotorLabel.Text = Main.gApp.Language.Text("norrovio_ElektrischeKennwerte")

        NennkennfeldServomotorHinweisLabel.Text = Main.gApp.Language.Text("norrovio_Nennkennfeld_Servomotor_Hinweis")
        NennkennfeldServomotorNennkennfeldLabel.Text = Main.gApp.Language.Text("norrovio_Nennkennfeld")
        ' The bracketed unit is read from the unit system singleton's DrehzahlUproMin.Einheit when
        ' this runs. The text is the translated word, a space, then the unit in square brackets.
        ' The Maximalkennfeld servo labels below build the same strings, so both tables show
        ' matching headers.
        NennkennfeldServomotorDrehzahlLabel.Text = $"{Main.gApp.Language.Text("Maß_Drehzahl")} [{Einheiten.Einheitensystem.Instance.DrehzahlUproMin.Einheit}]"
        NennkennfeldServomotorDrehmomentLabel.Text = $"{Main.gApp.Language.Text("Maß_Drehmoment")} [{Einheiten.Einheitensystem.Instance.DrehmomentNm.Einheit}]"
        WicklungstemperaturdifferenzLabel.Text = Main.gApp.Language.Text("norrovio_Wicklungstemperaturdifferenz_K")
        NennkennfeldSchrittmotorHinweisLabel.Text = Main.gApp.Language.Text("norrovio_Nennkennfeld_Schrittmotor_Hinweis")
        NennkennfeldSchrittmotorNenneigenschaftenLabel.Text = Main.gApp.Language.Text("norrovio_Nenneigenschaften")
        NennkennfeldSchrittmotorSchrittzahlLabel.Text = Main.gApp.Language.Text("norrovio_Schrittzahl")

        MaximalkennfeldServomotorHinweisLabel.Text = Main.gApp.Language.Text("norrovio_Maximalkennfeld_Servomotor_Hinweis")
        MaximalkennfeldServomotorMaximalkennfeldLabel.Text = Main.gApp.Language.Text("norrovio_Maximalkennfeld")
        MaximalkennfeldServomotorDrehzahlLabel.Text = $"{Main.gApp.Language.Text("Maß_Drehzahl")} [{Einheiten.Einheitensystem.Instance.DrehzahlUproMin.Einheit}]"
        MaximalkennfeldServomotorDrehmomentLabel.Text = $"{Main.gApp.Language.Text("Maß_Drehmoment")} [{Einheiten.Einheitensystem.Instance.DrehmomentNm.Einheit}]"
        MaximalkennfeldSchrittmotorHinweisLabel.Text = Main.gApp.Language.Text("norrovio_Maximalkennfeld_Schrittmotor_Hinweis")
        MaximalkennfeldSchrittmotorMaximalkennfeldLabel.Text = Main.gApp.Language.Text("norrovio_Maximalkennfeld")
        MaximalkennfeldSchrittmotorDrehmomentLabel.Text = $"{Main.gApp.Language.Text("Maß_Drehmoment")} [{Einheiten.Einheitensystem.Instance.DrehmomentNm.Einheit}]"
        ' The stepper frequency column takes its unit from DrehzahlHertz, while the servo speed
        ' columns above use DrehzahlUproMin.
        MaximalkennfeldSchrittmotorFrequenzLabel.Text = $"{Main.gApp.Language.Text("norrovio_Frequenz")} [{Einheiten.Einheitensystem.Instance.DrehzahlHertz.Einheit}]"

        TemperaturKorrekturUmgebungstempererturLabel.Text = Main.gApp.Language.Text("norrovio_KorrekturUmgebungstemperatur")
        TemperaturUTempLabel.Text = $"{Main.gApp.Language.Text("norrovio_UTemp")} [{Einheiten.Einheitensystem.Instance.TemperaturC.Einheit}]"
        ' The load factor unit comes from Tools.GetKonfigurationseinheit for the Wirkungsgrad
        ' measure rather than from a fixed entry of the unit system, so it follows that
        ' configuration. The altitude page's load factor label below uses the same source.
        TemperaturLastfaktorLabel.Text = $"{Main.gApp.Language.Text("norrovio_Lastfaktor")} [{Tools.GetKonfigurationseinheit(Einheiten.Maß.Wirkungsgrad).Einheit}]"
        AufstellhoeheKorrekturAufstellhoeheLabel.Text = Main.gApp.Language.Text("norrovio_KorrekturAufstellhoehe")
        AufstellhoeheLabel.Text = $"{Main.gApp.Language.Text("norrovio_lblAufstellhoehe")} [{Einheiten.Einheitensystem.Instance.LaengeM.Einheit}]"
        AufstellhoeheLastfaktorLabel.Text = $"{Main.gApp.Language.Text("norrovio_Lastfaktor")} [{Tools.GetKonfigurationseinheit(Einheiten.Maß.Wirkungsgrad).Einheit}]"

        AbmessungenLabel.Text = Main.gApp.Language.Text("norrovio_Abmessungen")
        GeometrieHinweisLabel.Text = Main.gApp.Language.Text("norrovio_GeometrieHinweis")
        FlanschtypB5RadRadioButton.Text = Main.gApp.Language.Text("norrovio_MotorflanschB5")
        FlanschtypB14RadRadioButton.Text = Main.gApp.Language.Text("norrovio_MotorflanschB14")
        GeometrieEinheitLabel.Text = Main.gApp.Language.Text("NORROVIO_Druck_Einheit")
        FlanschtypLabel.Text = Main.gApp.Language.Text("NORROVIO_Motor_Flansch")
        ' The geometry fields' wrapper hides its inner label, so each shows its motor column's caption here.
        For Each geometrie In {(DLochkreis_TechnischerWert, "DLochkreis"), (Zentrierbundansatz_TechnischerWert, "Zentrierbundansatz"), (NutzbareMotorwellenlaenge_TechnischerWert, "NutzbareMotorwellenlänge"), (DurchmesserVierkantmass_TechnischerWert, "DurchmesserVierkantmaß"), (DMotorwelle_TechnischerWert, "DMotorwelle"), (DZentrierbund_TechnischerWert, "DZentrierbund"), (Zentrierbundlaenge_TechnischerWert, "Zentrierbundlänge"), (Motorwellenlaenge_TechnischerWert, "Motorwellenlänge"), (Motorgehaeuselaenge_TechnischerWert, "Motorgehäuselänge")}
            ' The language key is built by GetSpaltenSprachcode from the motor table name and the
            ' tuple's column string. The strings in the array must therefore match the column
            ' names exactly, umlauts included, for the intended key to be produced.
            geometrie.Item1.TechnischerWertControl.Bezeichnung = Main.gApp.Language.Text(GetSpaltenSprachcode(MotorenTabellenName, geometrie.Item2))
            geometrie.Item1.TechnischerWertControl.BezeichnungAnzeigen = True
            ' Beside its caption the field keeps the 100 pixels it is capped at in New (a wider minimum lifts the cap).
            Dim bezeichnung = geometrie.Item1.TechnischerWertControl.BezeichnungLabel
            ' The caption is assigned first so that PreferredSize measures the translated text.
            ' For example, a label 120 pixels wide with a margin of 3 on each side gives 120 + 6 +
            ' 100 = 226 as minimum width. A height of 0 sets no minimum height.
            geometrie.Item1.MinimumSize = New Size(bezeichnung.PreferredSize.Width + bezeichnung.Margin.Horizontal + 100, 0)
        Next

        ' The servo and stepper variants of the Nenndaten and Maximalkennfeld pages share one key
        ' each, so both variants show the same caption.
        MotorartTabPage.Text = Main.gApp.Language.Text("norrovio_Motorart")
        NenndatenSchrittmotorTabPage.Text = Main.gApp.Language.Text("norrovio_Nenndaten")
        NenndatenServomotorTabPage.Text = Main.gApp.Language.Text("norrovio_Nenndaten")
        StartStoppKennfeldSchrittmotorTabPage.Text = Main.gApp.Language.Text("norrovio_StartStoppKennfeld")
        NennkennfeldServomotorTabPage.Text = Main.gApp.Language.Text("norrovio_Nennkennfeld")
        MaximalkennfeldSchrittmotorTabPage.Text = Main.gApp.Language.Text("norrovio_Maximalkennfeld")
        MaximalkennfeldServomotorTabPage.Text = Main.gApp.Language.Text("norrovio_Maximalkennfeld")
        TemperaturTabPage.Text = Main.gApp.Language.Text("Maß_Temperatur")
        AufstellhoeheTabPage.Text = Main.gApp.Language.Text("norrovio_lblAufstellhoehe")
        GeometrieTabPage.Text = Main.gApp.Language.Text("norrovio_Geometrie")

        ' _motorTyp has to be set before this method runs, because it picks the header caption and
        ' the icon on the Motorart page.
        Select Case _motorTyp
            Case Motortyp.Servomotor
                ServoOderSchrittmotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
                MotorartMotorTypPictureBox.Image = My.Resources.Res_Motor.Motoreingabe_Servo_Motor_Icon
            Case Motortyp.Schrittmotor
                ServoOderSchrittmotorLabel.Text = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")
                MotorartMotorTypPictureBox.Image = My.Resources.Res_Motor.Motoreingabe_Stepper_Motor_Icon
            Case Else
                ' A value other than these two ends here with an exception, so a new Motortyp
                ' member needs a case here and in ReadNennDaten.
                Throw New UnhandledEnumValueException(_motorTyp)
        End Select
    End Sub

    ''' <summary>
    ''' With no motor, the null-conditional yields Nothing for each box instead of raising an
    ''' exception, so this method can run before a record exists.
    ''' </summary>
    Private Sub ReadKopfdaten()
        HerstellerTextBox.Text = Motor?.Hersteller
        BaureiheTextBox.Text = Motor?.Baureihe
        GrundtypTextBox.Text = Motor?.GrundTyp
        SpezialtypTextbox.Text = Motor?.SpezialTyp
    End Sub

    Private Sub ReadMotorart()
        ' Motor?.Motorauslegung is Nothing when no motor is loaded, and a comparison with Nothing
        ' never matches a Case. That path therefore lands in Case Else, together with any design
        ' value other than the two listed, which makes Kennlinienauslegung the default.
        Select Case Motor?.Motorauslegung
            Case NORROVIO.DriveControl.Motorauslegung.Nenndatenauslegung
                NenndatenauslegungRadRadioButton.IsChecked = True
            Case NORROVIO.DriveControl.Motorauslegung.Kennlinienauslegung
                KennlinienauslegungRadioButton.IsChecked = True
            Case Else
                KennlinienauslegungRadioButton.IsChecked = True 'HACK: Permanente Motorauswahl auf Kennfeldauslegung stellen.
        End Select
    End Sub

    ''' <summary>
    ''' Binds both voltage-type lists, then either fills the rated-data fields of the current motor
    ''' type from the record or, without a record, clears both groups. The binding runs on every
    ''' call, so the selection returns to the first entry before the record's value is applied.
    ''' </summary>
    Private Sub ReadNennDaten()
        ' The lists hold the enum's member names as plain strings, and the same array instance is
        ' the DataSource of both lists.
        Dim spannungsListe = [Enum].GetNames(GetType(NORROVIO.Lib.Enums.Spannungstyp))
        SpannungstypSchrittmotorRadDropDownList.DataSource = spannungsListe
        SpannungstypServomotorRadDropDownList.DataSource = spannungsListe
        ' Index 0, the first name returned by GetNames, stays selected when there is no motor or
        ' its Spannungstyp is Nothing. These lines must follow the DataSource assignments, which
        ' fill the items.
        SpannungstypSchrittmotorRadDropDownList.SelectedIndex = 0
        SpannungstypServomotorRadDropDownList.SelectedIndex = 0
        ' Without a motor, both the servo group (14 fields) and the stepper group (8 fields) are
        ' reset, whatever _motorTyp holds, so this branch never throws.
        If Motor Is Nothing Then
            Servomotor_TNenn_TechnischerWert.ResetValue()
            Servomotor_nNenn_TechnischerWert.ResetValue()
            Servomotor_TMax_TechnischerWert.ResetValue()
            Servomotor_nMax_TechnischerWert.ResetValue()
            Servomotor_T0_TechnischerWert.ResetValue()
            Servomotor_J_TechnischerWert.ResetValue()
            Servomotor_m_TechnischerWert.ResetValue()
            Servomotor_P_TechnischerWert.ResetValue()
            Servomotor_U_TechnischerWert.ResetValue()
            Servomotor_LN_TechnischerWert.ResetValue()
            Servomotor_kT_TechnischerWert.ResetValue()
            Servomotor_LMax_TechnischerWert.ResetValue()
            Servomotor_tM_TechnischerWert.ResetValue()
            Servomotor_L0_TechnischerWert.ResetValue()

            Schrittmotor_U_TechnischerWert.ResetValue()
            Schrittmotor_P_TechnischerWert.ResetValue()
            Schrittmotor_TMax_TechnischerWert.ResetValue()
            Schrittmotor_T0_TechnischerWert.ResetValue()
            Schrittmotor_nMax_TechnischerWert.ResetValue()
            Schrittmotor_J_TechnischerWert.ResetValue()
            Schrittmotor_m_TechnischerWert.ResetValue()
            Schrittmotor_LN_TechnischerWert.ResetValue()
        Else
            ' With a motor, only the current type's group is written. The other group's fields
            ' keep whatever they showed before this call.
            Select Case _motorTyp
                Case Motortyp.Servomotor
                    ' The record's Spannungstyp is applied only when present; Nothing keeps the
                    ' first entry chosen above.
                    If Motor.Spannungstyp IsNot Nothing Then SpannungstypServomotorRadDropDownList.SelectedValue = Motor.Spannungstyp
                    ' Each KalkWert comes from Tabellenspalte.GetMotorKalkWert, which receives the
                    ' raw record value together with the motor table column name of that property.
                    ' The two arguments are kept in step by hand, so a renamed property needs its
                    ' string changed too.
                    Servomotor_TNenn_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Nenndrehmoment, "Nenndrehmoment")
                    Servomotor_nNenn_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Nenndrehzahl, "Nenndrehzahl")
                    Servomotor_TMax_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Drehmoment, "Max_Drehmoment")
                    Servomotor_nMax_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Drehzahl, "Max_Drehzahl")
                    Servomotor_T0_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Stillstandsdrehmoment, "Stillstandsdrehmoment")
                    Servomotor_J_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Massenträgheitsmoment, "Massenträgheitsmoment")
                    Servomotor_m_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Masse, "Masse")
                    Servomotor_P_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Leistung, "Leistung")
                    Servomotor_U_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Spannung, "Spannung")
                    ' The current fields read Nennstrom, Max_Strom and Stillstandsstrom; the
                    ' control names say L where the columns say Strom, so trace a value by its
                    ' column string.
                    Servomotor_LN_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Nennstrom, "Nennstrom")
                    Servomotor_kT_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Drehmomentkonstante, "Drehmomentkonstante")
                    Servomotor_LMax_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Strom, "Max_Strom")
                    Servomotor_tM_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Zeitkonstante, "Zeitkonstante")
                    Servomotor_L0_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Stillstandsstrom, "Stillstandsstrom")

                Case Motortyp.Schrittmotor
                    If Motor.Spannungstyp IsNot Nothing Then SpannungstypSchrittmotorRadDropDownList.SelectedValue = Motor.Spannungstyp
                    Schrittmotor_U_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Spannung, "Spannung")
                    Schrittmotor_P_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Leistung, "Leistung")
                    Schrittmotor_TMax_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Drehmoment, "Max_Drehmoment")
                    ' The stepper T0 field is filled from Haltemoment, whereas the servo T0 field
                    ' reads Stillstandsdrehmoment. The other seven stepper fields read columns the
                    ' servo branch reads as well.
                    Schrittmotor_T0_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Haltemoment, "Haltemoment")
                    Schrittmotor_nMax_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Drehzahl, "Max_Drehzahl")
                    Schrittmotor_J_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Massenträgheitsmoment, "Massenträgheitsmoment")
                    Schrittmotor_m_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Masse, "Masse")
                    Schrittmotor_LN_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Nennstrom, "Nennstrom")
                ' Unlike the reset branch above, a loaded motor with an unknown type raises here.
                Case Else
                    Throw New UnhandledEnumValueException(_motorTyp)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fills the Cont point fields, the start fields, the As fields and the winding temperature
    ''' field from the record, or resets all 34 of them without a motor. There is no branch on
    ''' _motorTyp here, so the map fields of both motor types are loaded from whatever the record
    ''' holds.
    ''' </summary>
    Private Sub ReadNennkennfeld()
        If Motor Is Nothing Then
            Cont0n_TechnischerWert.ResetValue()
            Cont1n_TechnischerWert.ResetValue()
            Cont2n_TechnischerWert.ResetValue()
            Cont3n_TechnischerWert.ResetValue()
            Cont4n_TechnischerWert.ResetValue()
            Cont5n_TechnischerWert.ResetValue()
            Cont6n_TechnischerWert.ResetValue()
            Cont7n_TechnischerWert.ResetValue()
            Cont8n_TechnischerWert.ResetValue()
            Cont9n_TechnischerWert.ResetValue()
            Cont0T_TechnischerWert.ResetValue()
            Cont1T_TechnischerWert.ResetValue()
            Cont2T_TechnischerWert.ResetValue()
            Cont3T_TechnischerWert.ResetValue()
            Cont4T_TechnischerWert.ResetValue()
            Cont5T_TechnischerWert.ResetValue()
            Cont6T_TechnischerWert.ResetValue()
            Cont7T_TechnischerWert.ResetValue()
            Cont8T_TechnischerWert.ResetValue()
            Cont9T_TechnischerWert.ResetValue()
            FS_TechnischerWert.ResetValue()
            FMS_TechnischerWert.ResetValue()
            MS_TechnischerWert.ResetValue()
            As1_TechnischerWert.ResetValue()
            As2_TechnischerWert.ResetValue()
            As3_TechnischerWert.ResetValue()
            As4_TechnischerWert.ResetValue()
            As5_TechnischerWert.ResetValue()
            As6_TechnischerWert.ResetValue()
            As7_TechnischerWert.ResetValue()
            As8_TechnischerWert.ResetValue()
            As9_TechnischerWert.ResetValue()
            As10_TechnischerWert.ResetValue()
            Wicklungstemperaturdifferenz_TechnischerWert.ResetValue()
        Else
            ' The map arrives as ten numbered points: Cont_kn goes to ContKn and Cont_kT goes to
            ' ContKT for k from 0 to 9. The n/T suffixes follow the same speed/torque naming as
            ' the servo fields in ReadNennDaten.
            Cont0n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_0n, "Cont_0n")
            Cont1n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_1n, "Cont_1n")
            Cont2n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_2n, "Cont_2n")
            Cont3n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_3n, "Cont_3n")
            Cont4n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_4n, "Cont_4n")
            Cont5n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_5n, "Cont_5n")
            Cont6n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_6n, "Cont_6n")
            Cont7n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_7n, "Cont_7n")
            Cont8n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_8n, "Cont_8n")
            Cont9n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_9n, "Cont_9n")
            Cont0T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_0T, "Cont_0T")
            Cont1T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_1T, "Cont_1T")
            Cont2T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_2T, "Cont_2T")
            Cont3T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_3T, "Cont_3T")
            Cont4T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_4T, "Cont_4T")
            Cont5T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_5T, "Cont_5T")
            Cont6T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_6T, "Cont_6T")
            Cont7T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_7T, "Cont_7T")
            Cont8T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_8T, "Cont_8T")
            Cont9T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Cont_9T, "Cont_9T")
            ' FS, FMS and MS read Max_Startfrequenz, Frequenz_Ms and Max_Startmoment. The control
            ' abbreviations differ from the column names, so the column string is the link to
            ' follow when tracing a value.
            FS_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Startfrequenz, "Max_Startfrequenz")
            FMS_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Frequenz_Ms, "Frequenz_Ms")
            MS_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Startmoment, "Max_Startmoment")
            ' As1 to As10 read As_1 to As_10, so this numbering starts at one, unlike the Cont
            ' points, which start at zero.
            As1_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_1, "As_1")
            As2_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_2, "As_2")
            As3_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_3, "As_3")
            As4_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_4, "As_4")
            As5_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_5, "As_5")
            As6_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_6, "As_6")
            As7_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_7, "As_7")
            As8_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_8, "As_8")
            As9_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_9, "As_9")
            As10_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.As_10, "As_10")
            ' The field is filled from the Max_Wicklungstemperaturdifferenz column; its caption
            ' comes from norrovio_Wicklungstemperaturdifferenz_K in SetTranslations.
            Wicklungstemperaturdifferenz_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Motor.Max_Wicklungstemperaturdifferenz, "Max_Wicklungstemperaturdifferenz")
        End If
    End Sub

End Class
End Namespace
