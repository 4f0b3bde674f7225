' Part of the Regelstrecke control that builds the gauge tooltips, keeps the motor and gearbox
' favourite filters and their button colours in step, moves the control's state to and from a V5
' Regelstrecke entity, and opens the CAD, print preview and connection element dialogs. The fields
' _verbindungselemente and _umgebungsbedingungen are shared: serialization fills them, and the
' pictures and the UmgebungsbedingungenChanged event are driven from them. _changeIntern is raised
' while values are set in code, either saved and restored by hand or inside a BooleanTempValue
' scope. Filter changes follow a fixed order: new FilterArgs, then the matching
' RefreshXAfterFilter, then ValueChanged.
Imports System.ComponentModel
Imports C1.C1Preview
Imports C1.Util.Win
Imports Nova.Collections
Imports Nova.Expressions.Evaluator
Imports Nova.Types
Imports Nova.UI
Imports Nova.UI.Printing
Imports NORROVIO.Company
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Common
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Filter.Getriebefilter
Imports NORROVIO.Lib.Filter.Motorenfilter
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.dialog
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.UI.Termine
Imports NORROVIO.UI.Verbindungselemente
Imports NORROVIO.UI.Videos
Imports NORROVIO.UI.Zubehoer
Imports Nova.tools
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions
Imports PELNOVAN.Tools.Extensions.CollectionExtensions
Imports NV.Translate
Imports Telerik.WinControls.RadItemEventBubbling
Imports Telerik.WinControls.UI
Imports NORROVIO.UI.Themes
Imports NORROVIO.UI.Controls.getriebe
Imports NORROVIO.UI.Controls.motor
Imports M = NORROVIO.UI.Controls.motor
Imports G = NORROVIO.UI.Controls.getriebe
Imports NORROVIO.UI.Extensions

Namespace UI.Controls

Partial Public Class Regelstrecke
    Inherits NorrovioControl
    Implements IReagiereAufMeldungenControl, IRegelstrecke

#Region "Messuhren"
    ''' <summary>
    ''' Setzt die Messuhren (Tooltips)
    ''' </summary>
    Private Sub SetMessuhren()
        ' Nothing is built before the control is initialized; a call made earlier leaves every
        ' tooltip as it was.
        If Not _controlInitialized Then Return

        ' The null-conditional chain also covers a missing Calc or Ergebnisse; in every such case
        ' no tooltip of any of the six gauges is touched.
        If Calc?.Ergebnisse?.Messuhr0 IsNot Nothing Then

            Dim msg As String


            'Messuhr 0
            Dim m0 As DriveControl.Regelstrecke.Messuhren.Messuhr0 = Calc.Ergebnisse.Messuhr0
            Dim i0 As Integer = m0.MessuhrIndex
            ' The heading key is built from the gauge index; for example index 0 reads
            ' "NORROVIO_Grafik_Messuhr0". The two CrLf put a blank line between the heading and the
            ' values.
            msg = Main.gApp.Language.Text($"NORROVIO_Grafik_Messuhr{i0}") & ControlChars.CrLf + ControlChars.CrLf
            ' Each MessuhrItem line ends in CrLf, so the tooltip shows one value per line; the
            ' trailing spaces in the labels pad the short names.
            msg &= MessuhrItem("t_cyc  ", m0.Tcyc)
            msg &= MessuhrItem("ED      ", m0.Ed)
            msg &= MessuhrItem("NZ      ", m0.Nz)

            Dim vmaxString As String
            ' The label depends only on the motion type of the current app defaults: Linear gives
            ' v_max, every other type n_max. The same test picks a_max or α_max below.
            If NORROVIOApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Linear Then
                vmaxString = "v_max"
            Else
                vmaxString = "n_max"
            End If
            msg &= MessuhrItem(vmaxString, m0.Vmax)

            Dim amaxString As String
            If NORROVIOApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Linear Then
                amaxString = "a_max"
            Else
                amaxString = "α_max"
            End If
            msg &= MessuhrItem(amaxString, m0.Amax)

            'Zusätzliche Kraftmessuhr für Ritzel-Zahnstanger
            If NORROVIOApps.AppType = Applikation.RitzelZahnstange Then
                ' Fv_max is twice T_max of the element at position 1 of Messuhren divided by the
                ' pinion diameter d0; for example Tmax.Wert 10 and d0 0.05 give 2 * 10 / 0.05 =
                ' 400. Messuhren must hold at least two elements here, and because this is Double
                ' division a d0 of 0 gives Infinity rather than an exception.
                Dim fvmaxVmax As Double = 2 * Calc.Ergebnisse.Messuhren(1).Tmax.Wert _
                                            / Calc.Regelstrecke.AppLast.RitzelZahnstanged0
                ' The raw value is wrapped by GetRitzelMessuhr0d0 so that it passes through the
                ' same unit conversion and formatting in MessuhrItem as the other rows.
                msg &= MessuhrItem("Fv_max", DriveControl.Regelstrecke.Messuhren.Messuhr0.GetRitzelMessuhr0d0(fvmaxVmax))
            End If

            _tooltip.SetToolTip(Messuhr0, msg)

            ' Each gauge's tooltip is assigned by its MessuhrIndex, not by its position in the
            ' collection; a gauge with an index outside 1 to 5 gets its text built but never
            ' shown.
            For Each messuhr In Calc.Ergebnisse.Messuhren
                Dim i As Integer = messuhr.MessuhrIndex
                msg = Main.gApp.Language.Text($"NORROVIO_Grafik_Messuhr{i}") & ControlChars.CrLf + ControlChars.CrLf
                msg &= MessuhrItem("J_max ", messuhr.J)
                ' The rows i, T_m1 and λ_max appear only for indices below 5, so gauge 5 lists
                ' J_max, n_max, n_m, T_max, T_m2, P_max and P_m1 only.
                If i < 5 Then msg &= MessuhrItem("i          ", messuhr.I)
                msg &= MessuhrItem("n_max", messuhr.Nmax)

                msg &= MessuhrItem("n_m    ", messuhr.Nm)
                msg &= MessuhrItem("T_max", messuhr.Tmax)
                If i < 5 Then msg &= MessuhrItem("T_m1  ", messuhr.Tm1)
                msg &= MessuhrItem("T_m2  ", messuhr.Tm2)
                msg &= MessuhrItem("P_max", messuhr.Pmax)
                msg &= MessuhrItem("P_m1  ", messuhr.Pm1)
                If i < 5 Then msg &= MessuhrItem("λ_max", messuhr.Lambda)

                Select Case i
                    Case 1
                        _tooltip.SetToolTip(Messuhr1, msg)
                    Case 2
                        _tooltip.SetToolTip(Messuhr2, msg)
                    Case 3
                        _tooltip.SetToolTip(Messuhr3, msg)
                    Case 4
                        _tooltip.SetToolTip(Messuhr4, msg)
                    Case 5
                        _tooltip.SetToolTip(Messuhr5, msg)
                End Select
            Next

        End If

    End Sub

    ''' <summary>
    ''' Converts the stored value through its MassID into a TechnischerWert and then into its
    ''' display form, so both the number and a dynamic unit follow the display units. The unit
    ''' marker "-dyn-" means the unit comes from that display value and is shown in brackets; any
    ''' other string is shown as stored. The result has the form "label = number unit" plus CrLf.
    ''' </summary>
    Private Function MessuhrItem(kurzzeichen As String, messung As NORROVIO.DriveControl.Regelstrecke.Messuhren.Messung) As String
        Dim einheit As String
        Dim tw As DriveControl.Einheiten.TechnischerWert = messung.Wert.ToTechnischerWert(messung.MassID).ToAnzeigeWert
        If messung.Einheit = "-dyn-" Then
            einheit = "[" & tw.Einheit.Einheit & "]"
        Else
            einheit = messung.Einheit
        End If
        Return kurzzeichen & " = " & ZahlenformatManager.Instance.GetZahlFormatiert(tw.Wert) & " " & einheit & ControlChars.CrLf
    End Function

#End Region

    ''' <summary>
    ''' With the favourite button active the configured manufacturer selection is used, otherwise
    ''' the filter's default manufacturers. All other criteria are copied from the current
    ''' FilterArgs, so only the manufacturers change. The product filter is switched on, and the new
    ''' FilterArgs are set before RefreshMotorenAfterFilter reads the available motors.
    ''' </summary>
    Private Sub FavoritMotorenAktualisieren()

        Dim motorHersteller As String() = If(_motorFavoritButtonAktiv,
                          Main.gApp.Environment.Config.MotorenHerstellerAuswahl.ToArray, MotorenfilterManager.Produktfilter.GetDefaultHersteller)
        Dim motorProduktfilterArgs = MotorenfilterManager.Produktfilter.FilterArgs
        Dim newMotorProduktfilterArgs = New MotorenProduktfilterArgs(motorHersteller,
         motorProduktfilterArgs.Abgekuendigt,
         motorProduktfilterArgs.Montagearten,
         motorProduktfilterArgs.Herkunft,
         motorProduktfilterArgs.Motortypen,
         motorProduktfilterArgs.Motorauslegungen)
        MotorenfilterManager.Produktfilter.FilterAktiv =True
        MotorenfilterManager.Produktfilter.FilterArgs = newMotorProduktfilterArgs
        RefreshMotorenAfterFilter()
        RaiseEvent ValueChanged(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same steps as for the motors, but on the gearbox series: the favourite button picks the
    ''' configured series or the default series.
    ''' </summary>
    Private Sub RefreshFavoritGetriebeAuswahl()

        Dim getriebeBaureihen As String() = If(_getriebeFavoritButtonAktiv,
                            Main.gApp.Environment.Config.GetriebeserieAuswahl,
                            GetriebefilterManager.Produktfilter.GetDefaultGetriebeBaureihen)


        Dim getriebeProduktfilterArgs = GetriebefilterManager.Produktfilter.FilterArgs

        ' Only the series list is replaced; the shaft designs, gearbox types, backlash and ratio
        ' ranges, protection classes and the lifecycle filter are carried over from the current
        ' FilterArgs.
        Dim newGetriebeProduktfilterArgs = New GetriebeProduktfilterArgs(New DriveControl.Repositories.GetriebeRepository.GetriebeDetails(getriebeBaureihen, getriebeProduktfilterArgs.AbtriebswellenAusführungen,
                                                                            getriebeProduktfilterArgs.Getriebetypen,
                                                                            getriebeProduktfilterArgs.VerdrehspielMin,
                                                                            getriebeProduktfilterArgs.VerdrehspielMax,
                                                                            getriebeProduktfilterArgs.ÜbersetzungMin,
                                                                            getriebeProduktfilterArgs.ÜbersetzungMax,
                                                                            getriebeProduktfilterArgs.Schutzarten), getriebeProduktfilterArgs.LifecycleFilter)
        GetriebefilterManager.Produktfilter.FilterAktiv = True
        GetriebefilterManager.Produktfilter.FilterArgs = newGetriebeProduktfilterArgs
        RefreshGetriebeAfterFilter()

        RaiseEvent ValueChanged(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' All six gauges are first reset to the inactive image, then the one for AktuelleMessuhr is
    ''' highlighted; if GetMessuhrPictureBox returns Nothing, all six stay inactive.
    ''' </summary>
    Public Sub RefreshMessuhrPictureBoxSelection() Implements IRegelstrecke.RefreshMessuhrPictureBoxSelection
        ResetMessuhrSelection()

        Dim ampelPictureBox = GetMessuhrPictureBox(AktuelleMessuhr)
        If ampelPictureBox IsNot Nothing Then _
            ampelPictureBox.Image = My.Resources.Res_Regelstrecke.MessuhrAktiv.Scale(Me, ampelPictureBox.Size)
    End Sub

    ''' <summary>
    ''' Each image is scaled to the size of its own picture box.
    ''' </summary>
    Private Sub ResetMessuhrSelection()
        Messuhr0.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv.Scale(Me, Messuhr0.Size)
        Messuhr1.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv.Scale(Me, Messuhr1.Size)
        Messuhr2.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv.Scale(Me, Messuhr2.Size)
        Messuhr3.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv.Scale(Me, Messuhr3.Size)
        Messuhr4.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv.Scale(Me, Messuhr4.Size)
        Messuhr5.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv.Scale(Me, Messuhr5.Size)
    End Sub

    ''' <summary>
    ''' Copies the control's state into the entity. MotorID is Nothing when no motor is set. The
    ''' step count is written only for a stepper motor; for every other motor type, or no motor, it
    ''' is set to Nothing.
    ''' </summary>
    Public Sub FillSerializationObject(entity As V5.Regelstrecke.Regelstrecke) Implements IRegelstrecke.FillSerializationObject

        entity.Applikation = Applikation
        entity.Lastfall = Lastfall
        entity.Titel = Titel
        entity.Kommentar = Kommentar

        entity.GetriebeProduktschlüssel = Getriebe?.Produktschluessel

        entity.SonderAbtriebswelle = Serialization.V5.Regelstrecke.SonderAbtriebswelle.FromDriveControl(SonderAbtriebswelle)

        entity.MotorID = _motor?.MotorenNr
        If Motor?.Motortyp = Motortyp.Schrittmotor Then
            entity.SchrittmotorSchrittzahl = SchrittmotorSchrittzahl
        Else
            entity.SchrittmotorSchrittzahl = Nothing
        End If
        entity.CustomerMotor = V5.Regelstrecke.EigeneMotoren.CustomerMotor.FromDriveControl(_motor)

        ' The order matters: the first argument is the motor-to-gearbox element and the second the
        ' gearbox-to-load element.
        Dim verbindungselement0 = CreateSerializationVerbindungselement(_verbindungselemente.MotorGetriebe)
        Dim verbindungselement1 = CreateSerializationVerbindungselement(_verbindungselemente.GetriebeLast)
        entity.Verbindungselemente = New V5.Regelstrecke.Verbindungselemente(verbindungselement0, verbindungselement1)

        entity.Umgebungsbedingungen = New V5.Regelstrecke.Umgebungsbedingungen(_umgebungsbedingungen)

    End Sub

    ''' <summary>
    ''' No gearbox means nothing happens, and no motor opens the link page. With both set, a gearbox
    ''' with CAD status first checks whether a request is possible and shows its Comment as an error
    ''' if not; otherwise the CAD form is shown modally with motor, gearbox, full product key, a
    ''' license object and the accessory controls. A gearbox without CAD status also opens the link
    ''' page.
    ''' </summary>
    Public Sub OpenCadDaten() Implements IRegelstrecke.OpenCadDaten

        If Getriebe Is Nothing Then Return

        If Motor Is Nothing Then
            OpenLinkPage()
            Exit Sub
        End If

        If Getriebe.Status_CAD Then
            Dim anfrageMoeglich = CadAnfrageMoeglich()
            If Not anfrageMoeglich.Value Then
                MessageBoxHelper.Show(anfrageMoeglich.Comment, MessageBoxButtons.OK, MessageBoxIcon.Error, "NORROVIO")
            Else
                Using f = New CadDatenForm
                    f.Motor = Motor
                    f.Getriebe = Getriebe
                    f.Produktschluessel = VollständigerProduktschlüssel
                    f.LicUserdata = New Activation.License
                    f.Zubehoer = _zubehoerControls.Select(Function(z) z.Control)
                    f.ShowDialog(Me)
                End Using
            End If
        Else
            OpenLinkPage()
        End If
    End Sub

    ''' <summary>
    ''' The preview form is reused while it is alive and is created anew only when it is missing or
    ''' disposed; each call replaces its document and titles and shows it modally and maximized.
    ''' </summary>
    Private Sub ÖffneDruckvorschau(dokument As C1.C1Preview.C1PrintDocument, dokumentTitel As String, fensterTitel As String)
        'Preview/PrintSetup
        If _printPreview Is Nothing OrElse _printPreview.IsDisposed Then
            _printPreview = New frmPreView
            _printPreview.KeyPreview = True
        End If

        _printPreview.Document = dokument
        _printPreview.Document.DocumentInfo.Title = dokumentTitel
        _printPreview.Text = fensterTitel
        _printPreview.WindowState = FormWindowState.Maximized
        _printPreview.ShowDialog(Me)

    End Sub

#Region "Filter"

    Private Sub RefreshMotorenFilterButtons(setFilterStatus As Boolean)
        SetMotorentabelleButtonHintergrund()
        SubSetMotorenFavoritenButtonHintergrund(setFilterStatus)
    End Sub

    Private Sub SetMotorentabelleButtonHintergrund()
        ' The table button is coloured whenever the motor filter as a whole is active, whether or
        ' not the favourite button is active.
        If MotorenfilterManager.FilterAktiv Then
            MotorentabelleÖffnenButton.BackColor = _motorGetriebeDatenbankFilterAktivFarbe
        Else
            MotorentabelleÖffnenButton.BackColor = System.Drawing.Color.Empty
        End If
    End Sub

    Private Sub SubSetMotorenFavoritenButtonHintergrund(setFilterStatus As Boolean)

        If setFilterStatus Then
            ' Despite its name, this is True when the configured selection and the filter's
            ' manufacturers contain the same elements, checked both ways with Except, so order and
            ' duplicates are ignored: {A,B} against {B,A} gives True, {A} against {A,B} gives
            ' False.
            Dim favoritenHerstellerAuswahlUngleich = Main.gApp.Environment.Config.MotorenHerstellerAuswahl.Except(MotorenfilterManager.Produktfilter.FilterArgs.Hersteller).Count = 0 AndAlso
                                                   MotorenfilterManager.Produktfilter.FilterArgs.Hersteller.Except(Main.gApp.Environment.Config.MotorenHerstellerAuswahl).Count = 0

            ' Compared by count only: favourites and defaults of equal size count as equal even
            ' when their elements differ.
            Dim defaultHerstellerUngleichFavoriten = MotorenfilterManager.Produktfilter.GetDefaultHersteller.Count <> Main.gApp.Environment.Config.MotorenHerstellerAuswahl.Count

            ' The favourite button counts as active only when all four conditions hold. With
            ' setFilterStatus False the stored flag is kept and only the button is repainted.
            _motorFavoritButtonAktiv = favoritenHerstellerAuswahlUngleich AndAlso defaultHerstellerUngleichFavoriten _
                                      AndAlso MotorenfilterManager.FilterAktiv AndAlso MotorenfilterManager.Produktfilter.FilterAktiv
        End If
        SetButtonHintergrund(MotorFavoritRadButton, _motorFavoritButtonAktiv)
    End Sub

    Private Sub RefreshGetriebeFilterButtons(setFilterStatus As Boolean)
        SetGetriebetabelleButtonHintergrund()
        SetGetriebeFavoritenButtonHintergrund(setFilterStatus)
    End Sub

    Private Sub SetGetriebetabelleButtonHintergrund()
        If GetriebefilterManager.FilterAktiv(True) Then
            GetriebetabelleÖffnenButton.BackColor = _motorGetriebeDatenbankFilterAktivFarbe
        Else
            GetriebetabelleÖffnenButton.BackColor = System.Drawing.Color.Empty
        End If
    End Sub

    Private Sub SetGetriebeFavoritenButtonHintergrund(setFilterStatus As Boolean)
        If setFilterStatus Then
            ' Set equality as for the motors, written with Not ... Any: True when neither list has
            ' an element missing from the other, so, despite the name, it means the series match
            ' the favourites.
            Dim favoritenBaureihenAuswahlUngleichDefault = Not Main.gApp.Environment.Config.GetriebeserieAuswahl.Except(
            GetriebefilterManager.Produktfilter.FilterArgs.Baureihen).Any AndAlso
                         Not GetriebefilterManager.Produktfilter.FilterArgs.Baureihen.Except(
                    Main.gApp.Environment.Config.GetriebeserieAuswahl).Any

            Dim defaultBaureihenAuswahlUngleichFavoriten = GetriebefilterManager.Produktfilter.GetDefaultGetriebeBaureihen.Count _
                                                            <>
                                                            Main.gApp.Environment.Config.GetriebeserieAuswahl.Count

            _getriebeFavoritButtonAktiv = favoritenBaureihenAuswahlUngleichDefault AndAlso defaultBaureihenAuswahlUngleichFavoriten AndAlso
                                         GetriebefilterManager.FilterAktiv(True) AndAlso GetriebefilterManager.Produktfilter.FilterAktiv
        End If
        SetButtonHintergrund(GetriebeFavoritRadButton, _getriebeFavoritButtonAktiv)
    End Sub

    ''' <summary>
    ''' Shared by both favourite buttons: active uses the filter colour, inactive resets to
    ''' Color.Empty.
    ''' </summary>
    Private Sub SetButtonHintergrund(button As RadButton, aktiv As Boolean)
        button.BackColor = If(aktiv, _motorGetriebeDatenbankFilterAktivFarbe, System.Drawing.Color.Empty)
    End Sub

#End Region

    Public Function GetPrintableControls() As List(Of IDruckSteuerelement) Implements IRegelstrecke.GetPrintableControls

        ' Only LastItemsTableLayoutPanel is searched; Cast throws at ToList if any control found
        ' does not implement IDruckSteuerelement.
        Dim printableControls = LastItemsTableLayoutPanel.FindAllPrintableControls.Cast(Of IDruckSteuerelement)

        Return printableControls.ToList

    End Function


#Region "Getriebe"

    ''' <summary>
    ''' The dropdown for the field passed in is skipped, so the one the user is working in keeps its
    ''' list; every other dropdown gets the options still available for its field, in the current
    ''' language.
    ''' </summary>
    Private Sub SetGetriebeEigenschaftenDropDownsDataSource(Optional feld As GetriebeFeld = Nothing)

        If Not _controlInitialized Then Return

        For Each kvp In _getriebeEigenschaften.Value
            If kvp.Key = feld Then Continue For
            kvp.Value.DataSource = GetriebeOptionenFilter.VerfuegbareGetriebeOptionen(kvp.Key, Main.gApp.Language)
        Next

    End Sub

    Private Sub SetGetriebeEigenschaftenDropDownsValue(getriebe As DriveControl.Entities.Getriebe)

        ' The values are set inside a BooleanTempValue scope over _changeIntern, whose setter
        ' lambda writes that field.
        Using New PELNOVAN.Tools.BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c, Nothing)

            For Each kvp In _getriebeEigenschaften.Value
                ' The value to select comes from the field setting's OptionSelector applied to the
                ' gearbox; DirectCast throws if a setting is not a FeldEinstellung(Of Getriebe).
                ' The fore colour is reset to black each time.
                kvp.Value.SelectedValue = DirectCast(GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(kvp.Key), FeldEinstellung(Of Entities.Getriebe)).OptionSelector(getriebe)
                kvp.Value.DropDownForeColor = System.Drawing.Color.Black
            Next
        End Using

    End Sub

#End Region

#Region "Serialization"

    ''' <summary>
    ''' Title is taken only when non-empty, so a blank stored title keeps the current one; comment
    ''' and step count are always taken. _changeIntern is saved, set True and restored in Finally,
    ''' even if loading throws. The motor is set before the gearbox.
    ''' </summary>
    Public Sub FromSerializationObject(regelstreckeEntity As V5.Regelstrecke.Regelstrecke) Implements IRegelstrecke.FromSerializationObject

        regelstreckeEntity.Check4ArgumentNull(NameOf(regelstreckeEntity), Nothing)

        If Not String.IsNullOrEmpty(regelstreckeEntity.Titel) Then
            Me.Titel = regelstreckeEntity.Titel
        End If

        Me.Kommentar = regelstreckeEntity.Kommentar
        Me.SchrittmotorSchrittzahl = regelstreckeEntity.SchrittmotorSchrittzahl

        Dim changeInternTemp = _changeIntern
        Try
            _changeIntern = True

            SetMotor(regelstreckeEntity, False, False)

            ' The step count combo box is updated only when the loaded motor is a stepper motor.
            If Motor?.Motortyp = Motortyp.Schrittmotor Then
                SchrittzahlUpDownComboBox.SelectedValue = regelstreckeEntity.SchrittmotorSchrittzahl
            End If

            SetGetriebe(regelstreckeEntity)

            LastdefinitionToggleButtons.LasteingabeModus = regelstreckeEntity.Lastfall
            ' The connection elements must be replaced before AktualisiereVerbindungselemente
            ' redraws their pictures.
            SetSerializationVerbindungselement(regelstreckeEntity.Verbindungselemente)
            AktualisiereVerbindungselemente()
            SetSerializationUmgebungsbedingungen(regelstreckeEntity.Umgebungsbedingungen)
        Finally
            _changeIntern = changeInternTemp
        End Try

    End Sub

    ''' <summary>
    ''' A new RegelstreckeVerbindungselemente is always made first, so when the entity or one of its
    ''' entries is missing, that part keeps the new object's values, not the previous ones.
    ''' </summary>
    Private Sub SetSerializationVerbindungselement(verbindungselemente As V5.Regelstrecke.Verbindungselemente)

        _verbindungselemente = New RegelstreckeVerbindungselemente

        If verbindungselemente Is Nothing Then Return

        If verbindungselemente.MotorGetriebe IsNot Nothing Then _
             _verbindungselemente.MotorGetriebe = verbindungselemente.MotorGetriebe.ToDriveControl()

        If verbindungselemente.GetriebeLast IsNot Nothing Then _
            _verbindungselemente.GetriebeLast = verbindungselemente.GetriebeLast.ToDriveControl()

    End Sub

    Private Sub SetSerializationUmgebungsbedingungen(umgebungsbedingungen As V5.Regelstrecke.Umgebungsbedingungen)

        ' A missing entry gives default ambient conditions; in both cases the event is raised so
        ' listeners take the new object.
        If umgebungsbedingungen Is Nothing Then
            _umgebungsbedingungen = New DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen()
        Else
            _umgebungsbedingungen = umgebungsbedingungen.ToDriveControl()
        End If

        RaiseEvent UmgebungsbedingungenChanged(Me, New UmgebungsbedingungenChangedEventArgs(_umgebungsbedingungen))

    End Sub

#End Region

#Region "Verbindungselemente"

    ''' <summary>
    ''' Each picture is looked up by name in the resource manager; an unknown name makes GetObject
    ''' return Nothing and clears the picture box. Both connection elements must be set before this
    ''' is called.
    ''' </summary>
    Private Sub AktualisiereVerbindungselemente()

        'MotorGetriebe
        Dim dateinameVerbindungselementMotorGetriebe As String = _verbindungselemente.MotorGetriebe.RessourcenBildnameAnzeige

        VerbindungselementMotorGetriebePictureBox.Image =
            CType(My.Resources.Res_Regelstrecke.ResourceManager.GetObject(dateinameVerbindungselementMotorGetriebe), Drawing.Bitmap)

        'GetriebeLast
        Dim dateinameVerbindungselementGetriebeLast As String = _verbindungselemente.GetriebeLast.RessourcenBildnameAnzeige
        VerbindungselementGetriebeLastPictureBox.Image =
            CType(My.Resources.Res_Regelstrecke.ResourceManager.GetObject(dateinameVerbindungselementGetriebeLast), Drawing.Bitmap)

    End Sub

#End Region

#Region "Aktualisierung nach Filter"

    Private Sub RefreshGetriebeAfterFilter()
        ' The colour manager gets the newly available gearboxes before the dropdowns are rebuilt
        ' and coloured; then the key filter is refreshed and the option filter takes its result.
        GetriebeColorManager.VerfügbareGetriebe = GetriebefilterManager.VerfügbareGetriebe
        InitDropDownsGetriebe()
        SetDropDownFarbenGetriebe()

        'Update Filter
        GetriebeSchluesselFilter.AktualisiereVerfügbareGetriebe()
        GetriebeOptionenFilter.AlleGetriebe = GetriebeSchluesselFilter.VerfügbareGetriebe

    End Sub

    Private Sub RefreshMotorenAfterFilter()
        ' Same order as for the gearboxes: available motors first, then dropdown rebuild, then
        ' colours.
        MotorColorManager.VerfügbareMotoren = MotorenfilterManager.VerfügbareMotoren
        InitDropDownsMotor()
        SetDropDownFarbenMotor()

    End Sub


#End Region

#Region "Sprache"

    ''' <summary>
    ''' Sets every label, dropdown and panel text from the current language, refreshes the gearbox
    ''' option lists inside a _changeIntern scope, and ends with SetMessuhren so the gauge tooltips
    ''' also change language.
    ''' </summary>
    Private Sub SetTranslations()

        ''Regelstrecke
        MotorLabel.Text = Main.gApp.Language.Text("Regelstrecke_Motor")
        MotorHerstellerDropDown.Text = Main.gApp.Language.Text("Regelstrecke_MotorHersteller")
        MotorBaureiheDropDown.Text = Main.gApp.Language.Text("Regelstrecke_Baureihe")
        MotorGrundtypDropDown.Text = Main.gApp.Language.Text("norrovio_lblGrundtyp")
        MotorSpezialtypDropDown.Text = Main.gApp.Language.Text("Regelstrecke_MotorSpezialtyp")
        MotorSpannungUpDownDropDown.Text = Main.gApp.Language.Text("Regelstrecke_MotorSpannung")

        TechnischeDatenMotorPanel.Text = Main.gApp.Language.Text("Regelstrecke_TechnischeDaten")
        GeometriedatenPanel.Text = Main.gApp.Language.Text("Regelstrecke_Geometriedaten")

        GeometriedatenFlanschLabelTextBoxControl.Bezeichnung = Main.gApp.Language.Text("Motoreigenschaften_Flansch")
        GeometriedatenGewindeLabelTextBoxControl.Bezeichnung = Main.gApp.Language.Text("Motoreigenschaften_Gewinde")

        SchrittmotorRadCollapsiblePanel.Text = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")
        SchrittzahlUpDownComboBox.Text = Main.gApp.Language.Text("norrovio_Schrittzahl")

        GetriebeLabel.Text = Main.gApp.Language.Text("Regelstrecke_Getriebe")
        GetriebeBaureiheDropDown.Text = Main.gApp.Language.Text("Regelstrecke_Baureihe")
        GetriebeBaugrößeDropDown.Text = Main.gApp.Language.Text("Regelstrecke_GetriebeBaugröße")
        GetriebeÜbersetzungDropDown.Text = Main.gApp.Language.Text("Regelstrecke_GetriebeÜbersetzung")

        GetriebeEigenschaftenPanel.Text = Main.gApp.Language.Text("Regelstrecke_GetriebeEigenschaften")
        TechnischeDatenGetriebePanel.Text = Main.gApp.Language.Text("Regelstrecke_TechnischeDaten")

        ''''''GetriebeEigenschaften
        GetriebeEigenschaftenVerdrehspiel.Text = Main.gApp.Language.Text("Maß_Verdrehspiel")
        GetriebeEigenschaftenSchmierung.Text = Main.gApp.Language.Text("Regelstrecke_Schmierung")
        GetriebeEigenschaftenOberfläche.Text = Main.gApp.Language.Text("Regelstrecke_Oberfläche")

        GetriebeEigenschaftenAusführungAbtriebswelle.Text = Main.gApp.Language.Text("Regelstrecke_AusführungAbtriebswelle")
        GetriebeEigenschaftenAusführungAbtriebsflansch.Text = Main.gApp.Language.Text("Regelstrecke_AusführungAbtriebsflansch")
        GetriebeEigenschaftenAntriebssystem.Text = Main.gApp.Language.Text("Regelstrecke_Antriebssystem")
        GetriebeEigenschaftenDurchmesserSpannsystem.Text = Main.gApp.Language.Text("Regelstrecke_DurchmesserSpannsystem")
        GetriebeEigenschaftenAusführungAntrieb.Text = Main.gApp.Language.Text("Regelstrecke_AusführungAntrieb")


        Using New PELNOVAN.Tools.BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c, Nothing)
            SetGetriebeEigenschaftenDropDownsDataSource()
        End Using

        ''''''Bewegungstyp
        Dim applikationsdatenText = Main.gApp.Language.Text("Regelstrecke_Applikationsdaten")
        Dim lastText = Main.gApp.Language.Text("Regelstrecke_Last")
        Dim lastausgleichText = Main.gApp.Language.Text("Regelstrecke_Lastausgleich")
        LastLabel.Text = lastText

        ''''''Verbindungselemente
        _tooltip.SetToolTip(VerbindungselementMotorGetriebePictureBox, Main.gApp.Language.Text("NORROVIO_VerbindungselementAendern"))
        _tooltip.SetToolTip(VerbindungselementGetriebeLastPictureBox, Main.gApp.Language.Text("NORROVIO_VerbindungselementAendern"))

        ''''''Messuhren
        SetMessuhren()
    End Sub

#End Region

#Region "Images"
    Private Sub SetImages()
        PDFGetriebeButton.SvgImage = My.Resources.Resources.PdfSvg
        PDFMotorButton.SvgImage = My.Resources.Resources.PdfSvg
        PDFLastButton.SvgImage = My.Resources.Resources.PdfSvg
    End Sub

#End Region

#Region "Helper"

    ''' <summary>
    ''' Getter and setter delegates let one routine edit either connection element. The dialog is
    ''' given the current gearbox; only on OK is the result written back, the pictures redrawn and
    ''' ValueChanged raised, so cancelling changes nothing.
    ''' </summary>
    Private Sub SetVerbindungselement(getVerbindungsElement As Func(Of DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement), setVerbindungsElement As Action(Of DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement))

        Cursor.Current = Cursors.WaitCursor

        Using f As New VerbindungselementFenster(Getriebe)
            f.Verbindungselement = getVerbindungsElement.Invoke()
            If f.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                setVerbindungsElement.Invoke(f.Verbindungselement)
                AktualisiereVerbindungselemente()
                RaiseEvent ValueChanged(Me, System.EventArgs.Empty)
            End If
        End Using

    End Sub

#End Region

End Class
End Namespace
