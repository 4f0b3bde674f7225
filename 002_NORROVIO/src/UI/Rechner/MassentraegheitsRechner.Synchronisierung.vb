' Keeps the working single body of a mass moment of inertia calculator in step with the form's
' input controls, in both directions, and maintains the list of bodies that make up the overall
' system. User edits go from the controls into the model: general properties, a matching shape
' instance, shape dimensions, calculation, then mass and inertia back into the result fields.
' Picking a grid row goes the other way, filling the controls from a copy of that row's body.
' Every synchronising method saves, sets and restores the shared _changeIntern flag, and the
' common change handler ignores events while it is set. The add, overwrite, delete, reset and load
' actions change the list, recalculate the totals and rebuild the grid, in that order.
Imports NORROVIO.Calc
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Lib.Rechner.Mtr.Entitaeten
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Editoren
Imports Nova.UI
Imports PELNOVAN.Tools
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports DriveControlMtrEkEnums = NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace UI.Rechner
    Partial Public Class MassentraegheitsRechner
        Inherits NorrovioForm

#Region "Methoden"
        ''' <summary>
        ''' Initialisiert die technischen Werte leer aber mit Standardeinheit
        ''' </summary>
        Private Sub InitialisiereTechnischeWerte()
            ' Saves the caller's flag value instead of assuming False, so that when this runs
            ' inside another synchronising method the Finally block hands back True and the outer
            ' method's suppression does not end early.
            Dim changeIntern = _changeIntern

            Try
                _changeIntern = True

                ' Each field gets an empty value with the default unit of its quantity: first the
                ' main body fields, then the inputs of every shape panel, so all panels start in a
                ' defined state although only one is shown at a time.
                AbweichenderStartpunktEKTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                AchsenAbstandTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                DichteTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Dichte)
                MasseTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Masse)
                TraegheitTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Trägheit)
                StartWinkelTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Winkel)
                VerteilungsWinkelTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Winkel)
                AbweichenderStartpunktGesamtTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)

                'Allgemeine Trägheits-Form
                AllgemeineTraegheitControl.MasseTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Masse)
                AllgemeineTraegheitControl.TraegheitTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Trägheit)

                'Kegelstumpf Eingabe 
                KegelstumpfControl.HoeheTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                KegelstumpfControl.DurchmesserObenTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                KegelstumpfControl.DurchmesserUntenTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)

                'Kugel Eingabe
                KugelControl.DurchmesserTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)

                'Quader Eingabe
                QuaderControl.LaengeTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                QuaderControl.HoeheTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                QuaderControl.BreiteTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)

                'Zylinder Eingabe
                ZylinderControl.LaengeTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                ZylinderControl.AussendurchmesserTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
                ZylinderControl.InnendurchmesserTechnischerWert.InitialisiereLeerUndMitStandardEinheit(Maß.Länge)
            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        ''' <summary>
        ''' Synchronisiert die allgemeinen Einzelkoerper-Eigenschaften zum aktuellen Einzelkoerper.
        ''' </summary>
        Private Sub SynchronisiereEinzelkoerper()
            ' The flag stays True for the whole write-back, so change events raised while the
            ' controls are read do not get through the shared recalculation handler.
            Dim changeIntern = _changeIntern

            Try
                _changeIntern = True

                ' The drop-down's selected value is cast to the material enum and resolved through
                ' MaterialProvider.Finde; count, axis distance, description and density follow
                ' directly from their controls.
                Einzelkoerper.Entity.Material = MaterialProvider.Finde(CType(MaterialDropDown.SelectedValue, DriveControlMtrEkEnums.Material))
                Einzelkoerper.Entity.Anzahl = Convert.ToInt32(AnzahlRadSpinEditor.Value)
                Einzelkoerper.Entity.AchsenAbstand = AchsenAbstandTechnischerWert.KalkWert
                Einzelkoerper.Entity.Beschreibung = BeschreibungTextBox.Text
                Einzelkoerper.Dichte = DichteTechnischerWert.KalkWert
                ' The shape enum is stored before the instance check below, because that check
                ' compares the stored value with the form type of the current body instance.
                Einzelkoerper.Entity.Koerperform = CType(KoerperFormenDropDown.SelectedValue, DriveControlMtrEkEnums.Koerperform)

                ' When no instance exists or its form type differs from the chosen shape, a new
                ' instance of the chosen shape replaces it. This has to happen before
                ' SynchronisiereKoerperForm, whose casts expect the instance to match
                ' Entity.Koerperform and would fail on a mismatch.
                If Einzelkoerper.Koerper Is Nothing OrElse Einzelkoerper.Entity.Koerperform <> Einzelkoerper.Koerper.BaseEntity.FormTyp Then
                    Einzelkoerper.NeueKoerperInstanz(CType(KoerperFormenDropDown.SelectedValue, DriveControlMtrEkEnums.Koerperform))
                End If

                SynchronisiereKoerperForm()

                Einzelkoerper.Entity.StartWinkelAlpha = StartWinkelTechnischerWert.KalkWert
                Einzelkoerper.Entity.VerteilungsWinkelDelta = VerteilungsWinkelTechnischerWert.KalkWert

                ' If neither sign button is checked, the previous sign stays in the entity.
                If KoerperAddierenRadioButton.IsChecked Then
                    Einzelkoerper.Entity.Vorzeichen = DriveControlMtrEkEnums.Vorzeichen.Positiv

                ElseIf KoerperSubtrahierenRadioButton.IsChecked Then
                    Einzelkoerper.Entity.Vorzeichen = DriveControlMtrEkEnums.Vorzeichen.Negativ
                End If

                ' Same rule for the three distribution buttons: with none checked the stored
                ' distribution is kept.
                If VerteilungAufEinenPunktRadioButton.IsChecked Then
                    Einzelkoerper.Entity.RaeumlicheVerteilung = DriveControlMtrEkEnums.RaeumlicheVerteilung.AufEinemPunkt

                ElseIf VerteilungGleichmaessigUeber360RadioButton.IsChecked Then
                    Einzelkoerper.Entity.RaeumlicheVerteilung = DriveControlMtrEkEnums.RaeumlicheVerteilung.GleichverteilungAufKreis

                ElseIf VerteilungWinkelverteilungRadioButton.IsChecked Then
                    Einzelkoerper.Entity.RaeumlicheVerteilung = DriveControlMtrEkEnums.RaeumlicheVerteilung.WinkelverteilungSpeziell
                End If

                Einzelkoerper.Entity.AbweichenderStartpunkt = AbweichenderStartpunktEKTechnischerWert.KalkWert

                ' Only the model is calculated here; the mass and inertia result fields are
                ' written by BerechneMasseUndTraegheit.
                Einzelkoerper.Berechne()
            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        ''' <summary>
        ''' Synchronisiert die Werte vom aktuellen Einzelkoerper mit den Controls.
        ''' </summary>
        Private Sub SynchronisiereControlsZuEinzelkoerper()
            ' Runs after a grid row has been read; the flag keeps every control write below from
            ' starting a synchronisation back into the model.
            Dim changeIntern = _changeIntern

            Try
                _changeIntern = True

                ' Shape fields are filled first, driven by Entity.Koerperform and not by the
                ' drop-down, so they are correct even before the drop-down is switched below.
                SynchronisiereControlsZuKoerperForm()

                MaterialDropDown.SelectedValue = Einzelkoerper.Entity.Material.MaterialID
                AnzahlRadSpinEditor.Value = Einzelkoerper.Entity.Anzahl
                AchsenAbstandTechnischerWert.KalkWert = Einzelkoerper.Entity.AchsenAbstand
                BeschreibungTextBox.Text = Einzelkoerper.Entity.Beschreibung
                DichteTechnischerWert.KalkWert = Einzelkoerper.Dichte
                ' The drop-down must be set before the visibility method is called, since that
                ' method reads the shape from the drop-down's selected value and not from the
                ' entity.
                KoerperFormenDropDown.SelectedValue = Einzelkoerper.Entity.Koerperform
                SynchronisiereKoerperFormControlsSichtbarkeitZuKoerperFormComboBox()
                StartWinkelTechnischerWert.KalkWert = Einzelkoerper.Entity.StartWinkelAlpha
                VerteilungsWinkelTechnischerWert.KalkWert = Einzelkoerper.Entity.VerteilungsWinkelDelta

                ' An unknown sign or distribution value throws UnhandledEnumValueException; the
                ' Finally block still restores the flag.
                Select Case Einzelkoerper.Entity.Vorzeichen
                    Case DriveControlMtrEkEnums.Vorzeichen.Positiv
                        KoerperAddierenRadioButton.IsChecked = True

                    Case DriveControlMtrEkEnums.Vorzeichen.Negativ
                        KoerperSubtrahierenRadioButton.IsChecked = True

                    Case Else
                        Throw New UnhandledEnumValueException(Einzelkoerper.Entity.Vorzeichen)
                End Select

                Select Case Einzelkoerper.Entity.RaeumlicheVerteilung
                    Case DriveControlMtrEkEnums.RaeumlicheVerteilung.AufEinemPunkt
                        VerteilungAufEinenPunktRadioButton.IsChecked = True

                    Case DriveControlMtrEkEnums.RaeumlicheVerteilung.GleichverteilungAufKreis
                        VerteilungGleichmaessigUeber360RadioButton.IsChecked = True

                    Case DriveControlMtrEkEnums.RaeumlicheVerteilung.WinkelverteilungSpeziell
                        VerteilungWinkelverteilungRadioButton.IsChecked = True

                    Case Else
                        Throw New UnhandledEnumValueException(Einzelkoerper.Entity.RaeumlicheVerteilung)
                End Select

                AbweichenderStartpunktEKTechnischerWert.KalkWert = Einzelkoerper.Entity.AbweichenderStartpunkt

            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        ''' <summary>
        ''' Calculates the working body and then copies its mass and inertia into the two result
        ''' fields, writing them under the flag so they count as internal changes.
        ''' </summary>
        Private Sub BerechneMasseUndTraegheit()
            Einzelkoerper.Berechne()                'Trägheit und Masse berechnen

            Dim changeIntern = _changeIntern

            Try
                _changeIntern = True

                MasseTechnischerWert.KalkWert = Einzelkoerper.Entity.Masse
                TraegheitTechnischerWert.KalkWert = Einzelkoerper.Entity.Traegheit
            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        ''' <summary>
        ''' Synchronisiert die Traegheits-Form mit der UI
        ''' </summary>
        Private Sub SynchronisiereKoerperForm()
            Dim changeIntern = _changeIntern

            Try
                _changeIntern = True

                ' Horizontal and vertical cylinders both read ZylinderControl, so after switching
                ' between them the same entered dimensions go into the new instance; only the cast
                ' target differs.
                Select Case Einzelkoerper.Entity.Koerperform
                    Case DriveControlMtrEkEnums.Koerperform.HorizontalerZylinder
                        CType(Einzelkoerper.Koerper, Entitaeten.HorizontalerZylinder).Entity.Laenge = ZylinderControl.LaengeTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.HorizontalerZylinder).Entity.AussenDurchmesser = ZylinderControl.AussendurchmesserTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.HorizontalerZylinder).Entity.InnenDurchmesser = ZylinderControl.InnendurchmesserTechnischerWert.KalkWert

                    Case DriveControlMtrEkEnums.Koerperform.Kegelstumpf
                        CType(Einzelkoerper.Koerper, Entitaeten.Kegelstumpf).Entity.Hoehe = KegelstumpfControl.HoeheTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.Kegelstumpf).Entity.DurchmesserOben = KegelstumpfControl.DurchmesserObenTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.Kegelstumpf).Entity.DurchmesserUnten = KegelstumpfControl.DurchmesserUntenTechnischerWert.KalkWert

                    Case DriveControlMtrEkEnums.Koerperform.Kugel
                        CType(Einzelkoerper.Koerper, Entitaeten.Kugel).Entity.Durchmesser = KugelControl.DurchmesserTechnischerWert.KalkWert

                    Case DriveControlMtrEkEnums.Koerperform.Quader
                        CType(Einzelkoerper.Koerper, Entitaeten.Quader).Entity.Laenge = QuaderControl.LaengeTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.Quader).Entity.Hoehe = QuaderControl.HoeheTechnischerWert.KalkWert
                        ' The cuboid's Tiefe comes from the control field named
                        ' BreiteTechnischerWert.
                        CType(Einzelkoerper.Koerper, Entitaeten.Quader).Entity.Tiefe = QuaderControl.BreiteTechnischerWert.KalkWert

                    Case DriveControlMtrEkEnums.Koerperform.VertikalerZylinder
                        CType(Einzelkoerper.Koerper, Entitaeten.VertikalerZylinder).Entity.Laenge = ZylinderControl.LaengeTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.VertikalerZylinder).Entity.AussenDurchmesser = ZylinderControl.AussendurchmesserTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.VertikalerZylinder).Entity.InnenDurchmesser = ZylinderControl.InnendurchmesserTechnischerWert.KalkWert

                    Case DriveControlMtrEkEnums.Koerperform.AllgemeineTraegheit
                        CType(Einzelkoerper.Koerper, Entitaeten.AllgemeineKoerperForm).Entity.Traegheit = AllgemeineTraegheitControl.TraegheitTechnischerWert.KalkWert
                        CType(Einzelkoerper.Koerper, Entitaeten.AllgemeineKoerperForm).Entity.Masse = AllgemeineTraegheitControl.MasseTechnischerWert.KalkWert

                    Case Else
                        ' A shape without a branch throws; a new shape needs a case here, in
                        ' SynchronisiereControlsZuKoerperForm and in the visibility method.
                        Throw New UnhandledEnumValueException(Einzelkoerper.Entity.Koerperform)
                End Select

            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        ''' <summary>
        ''' Synchronisiert die UI mit dem Traegheits-Form ohne neuBerechnung
        ''' </summary>
        Private Sub SynchronisiereControlsZuKoerperForm()
            Dim changeIntern = _changeIntern

            Try
                _changeIntern = True

                ' Mirror of SynchronisiereKoerperForm with the same branches and field pairs read
                ' in the opposite direction; both must be changed together so that a value written
                ' out is read back into the same control.
                Select Case Einzelkoerper.Entity.Koerperform
                    Case DriveControlMtrEkEnums.Koerperform.HorizontalerZylinder
                        ZylinderControl.LaengeTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.HorizontalerZylinder).Entity.Laenge
                        ZylinderControl.AussendurchmesserTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.HorizontalerZylinder).Entity.AussenDurchmesser
                        ZylinderControl.InnendurchmesserTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.HorizontalerZylinder).Entity.InnenDurchmesser

                    Case DriveControlMtrEkEnums.Koerperform.Kegelstumpf
                        KegelstumpfControl.HoeheTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.Kegelstumpf).Entity.Hoehe
                        KegelstumpfControl.DurchmesserObenTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.Kegelstumpf).Entity.DurchmesserOben
                        KegelstumpfControl.DurchmesserUntenTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.Kegelstumpf).Entity.DurchmesserUnten


                    Case DriveControlMtrEkEnums.Koerperform.Kugel
                        KugelControl.DurchmesserTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.Kugel).Entity.Durchmesser

                    Case DriveControlMtrEkEnums.Koerperform.Quader
                        QuaderControl.LaengeTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.Quader).Entity.Laenge
                        QuaderControl.HoeheTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.Quader).Entity.Hoehe
                        QuaderControl.BreiteTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.Quader).Entity.Tiefe

                    Case DriveControlMtrEkEnums.Koerperform.VertikalerZylinder
                        ZylinderControl.LaengeTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.VertikalerZylinder).Entity.Laenge
                        ZylinderControl.AussendurchmesserTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.VertikalerZylinder).Entity.AussenDurchmesser
                        ZylinderControl.InnendurchmesserTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.VertikalerZylinder).Entity.InnenDurchmesser

                    Case DriveControlMtrEkEnums.Koerperform.AllgemeineTraegheit
                        AllgemeineTraegheitControl.TraegheitTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.AllgemeineKoerperForm).Entity.Traegheit
                        AllgemeineTraegheitControl.MasseTechnischerWert.KalkWert = CType(Einzelkoerper.Koerper, Entitaeten.AllgemeineKoerperForm).Entity.Masse

                    Case Else
                        Throw New UnhandledEnumValueException(Einzelkoerper.Entity.Koerperform)
                End Select

            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        Private Sub SynchronisiereKoerperFormControlsSichtbarkeitZuKoerperFormComboBox()
            Dim changeIntern = _changeIntern

            Try
                _changeIntern = True

                ' The shape comes from the drop-down, so the panel for the user's choice is shown
                ' even before the model has been synchronised.
                Dim AktuelleKoerperform As NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform = CType(KoerperFormenDropDown.SelectedValue, DriveControlMtrEkEnums.Koerperform)

                'Form auf unsichtbar setzen
                AllgemeineTraegheitControl.Visible = False
                ZylinderControl.Visible = False
                KegelstumpfControl.Visible = False
                KugelControl.Visible = False
                QuaderControl.Visible = False

                ' All five panels were hidden just above, so exactly one is visible afterwards;
                ' for an unknown shape the exception is thrown with every panel hidden.
                Select Case AktuelleKoerperform
                    Case DriveControlMtrEkEnums.Koerperform.AllgemeineTraegheit
                        AllgemeineTraegheitControl.Visible = True
                        KoerperFormPictureBox.Image = My.Resources.Res_Rechner.MTR_Allgemeine_Traegheit

                    ' Both cylinder kinds share one panel and differ only in the picture shown.
                    Case DriveControlMtrEkEnums.Koerperform.HorizontalerZylinder, DriveControlMtrEkEnums.Koerperform.VertikalerZylinder
                        ZylinderControl.Visible = True
                        If AktuelleKoerperform = DriveControlMtrEkEnums.Koerperform.HorizontalerZylinder Then
                            KoerperFormPictureBox.Image = My.Resources.Res_Rechner.MTR_Zylinder_horizontal
                        ElseIf AktuelleKoerperform = DriveControlMtrEkEnums.Koerperform.VertikalerZylinder Then
                            KoerperFormPictureBox.Image = My.Resources.Res_Rechner.MTR_Zylinder_vertikal
                        End If

                    Case DriveControlMtrEkEnums.Koerperform.Kegelstumpf
                        KegelstumpfControl.Visible = True
                        KoerperFormPictureBox.Image = My.Resources.Res_Rechner.MTR_Kegel

                    Case DriveControlMtrEkEnums.Koerperform.Kugel
                        KugelControl.Visible = True
                        KoerperFormPictureBox.Image = My.Resources.Res_Rechner.MTR_Kugel

                    Case DriveControlMtrEkEnums.Koerperform.Quader
                        QuaderControl.Visible = True
                        KoerperFormPictureBox.Image = My.Resources.Res_Rechner.MTR_Quader

                    Case Else
                        Throw New UnhandledEnumValueException(AktuelleKoerperform)
                End Select
            Finally
                _changeIntern = changeIntern
            End Try
        End Sub

        ''' <summary>
        ''' The standard path for a user change: controls into the model first, then the calculated
        ''' results back into the output fields.
        ''' </summary>
        Private Sub EinzelkoerperSynchronisierenUndNeuBerechnen()
            SynchronisiereEinzelkoerper()
            BerechneMasseUndTraegheit()
        End Sub

        Private Sub SetVerteilungswinkel()
            ' The angle field is editable only for the special distribution; the other two modes
            ' derive the angle themselves.
            VerteilungsWinkelTechnischerWert.ReadOnly = Not VerteilungWinkelverteilungRadioButton.IsChecked

            ' RadioButton 1: Einen kompakten ebenen Summenkörper um sich drehen lassen ->> Daten des Gesamtkörpers eingeben
            If VerteilungAufEinenPunktRadioButton.IsChecked Then
                ' A single point means all bodies sit at the same position, so the spacing angle
                ' is zero.
                VerteilungsWinkelTechnischerWert.KalkWert = 0.0R

                ' RadioButton 2: Gleichmäßig über 360° verteilt -> Winkel automatisch errechnen.
            ElseIf VerteilungGleichmaessigUeber360RadioButton.IsChecked Then
                ' Example: with a count of 4 the angle becomes 360 / 4 = 90.0; 360D is a Decimal
                ' literal and the quotient is converted to Double for KalkWert.
                VerteilungsWinkelTechnischerWert.KalkWert = Convert.ToDouble(360D / AnzahlRadSpinEditor.Value)

                ' RadioButton 3: Eine beliebige Winkelverteilung wir vorgegeben.
            ElseIf VerteilungWinkelverteilungRadioButton.IsChecked Then
                ' Der Winkel muss nicht angepasst werden.
            Else
                ' Reached only when none of the three distribution buttons is checked.
                Throw New UnknownControlStateException("Unbekannte Winkelverteilungs-RadioButtons")
            End If
        End Sub

        ''' <summary>
        ''' With a count of 1 the point distribution is forced and the other two buttons are
        ''' disabled, since one body cannot be spread; any other count re-enables them.
        ''' </summary>
        Private Sub SetWinkelverteilungsControlsUndBerechneNeu()
            ' Zwangsweise checken des Punktes, wenn Anzahl 1.

            If Convert.ToInt32(AnzahlRadSpinEditor.Value) = 1 Then
                VerteilungAufEinenPunktRadioButton.IsChecked = True
                VerteilungGleichmaessigUeber360RadioButton.Enabled = False
                VerteilungWinkelverteilungRadioButton.Enabled = False
            Else
                VerteilungGleichmaessigUeber360RadioButton.Enabled = True
                VerteilungWinkelverteilungRadioButton.Enabled = True

                ' Only the uniform mode depends on the count, e.g. a count of 3 gives 360 / 3 =
                ' 120.0; the point angle stays 0 and the special angle stays as entered.
                If VerteilungGleichmaessigUeber360RadioButton.IsChecked Then
                    ' Der Winkel muss angepasst werden, nur weil die Anzahl geändert wurde. 
                    VerteilungsWinkelTechnischerWert.KalkWert = Convert.ToDouble(360D / AnzahlRadSpinEditor.Value)
                End If
            End If

            ' Runs in both branches, so every count change ends with the model and the result
            ' fields updated.
            EinzelkoerperSynchronisierenUndNeuBerechnen()
        End Sub

        ''' <summary>
        ''' Einen Einzelkörper aus dem Grid auslesen und anzeigen
        ''' </summary>
        Private Sub EinzelkoerperAusGridEinlesen()
            ' Without a current row, or with a row that has no bound item, the working body and
            ' the controls stay as they are.
            If GesamtSystemGrid.CurrentRow Is Nothing OrElse GesamtSystemGrid.CurrentRow.DataBoundItem Is Nothing Then
                Exit Sub
            End If

            ' The form then edits the object returned by Klonen instead of the row's item; the
            ' overwrite button is the path that puts it back into the list by index.
            Einzelkoerper = CType(GesamtSystemGrid.CurrentRow.DataBoundItem, [Lib].Rechner.Mtr.Einzelkoerper).Klonen()
            ' The body is calculated before the controls are filled from it.
            Einzelkoerper.Berechne()
            SynchronisiereControlsZuEinzelkoerper()
        End Sub

#End Region

#Region "Ereignisse"

#Region "Control-Events"

        ''' <summary>
        ''' Load order: form setup under the flag, which is then reset to False rather than restored
        ''' because the load is the outermost call; then the angle rules, the current grid row and
        ''' finally the count rules with a full synchronisation and calculation.
        ''' </summary>
        Private Sub MasssentraegheitsRechner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Cursor.Current = Cursors.WaitCursor

            Try
                _changeIntern = True
                InitialisiereForm()
            Finally
                _changeIntern = False
            End Try
            SetVerteilungswinkel()

            EinzelkoerperAusGridEinlesen()
            SetWinkelverteilungsControlsUndBerechneNeu()
        End Sub

        Private Sub AenderungFuehrtNurZuNeuberechnungHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles _
            AchsenAbstandTechnischerWert.ValueChanged,
            DichteTechnischerWert.ValueChanged,
            AnzahlRadSpinEditor.ValueChanged,
            VerteilungGleichmaessigUeber360RadioButton.CheckStateChanged,
            VerteilungAufEinenPunktRadioButton.CheckStateChanged,
            VerteilungWinkelverteilungRadioButton.CheckStateChanged,
            StartWinkelTechnischerWert.ValueChanged,
            VerteilungsWinkelTechnischerWert.ValueChanged,
            AbweichenderStartpunktEKTechnischerWert.ValueChanged,
            KegelstumpfControl.KoerperFormChanged,
            QuaderControl.KoerperFormChanged,
            ZylinderControl.KoerperFormChanged,
            AllgemeineTraegheitControl.KoerperFormChanged
            ' Every event in the list is ignored while a synchronising method holds the flag;
            ' without this check each programmatic control write would start another
            ' synchronisation into the model.
            If _changeIntern Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            ' A user edit to any of the listed inputs takes the full path into the model and
            ' refreshes mass and inertia.
            EinzelkoerperSynchronisierenUndNeuBerechnen()
        End Sub

#End Region

#Region "Form-Events"

        Private Sub KoerperHinzufuegenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KoerperHinzufuegenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Only the model sync runs here, but it ends with the body calculation, so Masse
            ' reflects the current inputs before the check below.
            SynchronisiereEinzelkoerper()

            ' A body whose calculated mass is zero is not added, and no message is shown.
            If Einzelkoerper.Entity.Masse <> 0 Then
                ' The object returned by Klonen is what goes into the system and what is marked in
                ' the grid, while the form keeps editing Einzelkoerper.
                Dim hinzuzufuegenderEinzelkoerper As [Lib].Rechner.Mtr.Einzelkoerper = Einzelkoerper.Klonen()


                GesamtSystem.EinzelkoerperHinzufuegen(hinzuzufuegenderEinzelkoerper)
                ' Totals are recalculated before the grid is rebound, and marking happens last
                ' because it needs the rebuilt rows.
                GesamtSystem.Berechne()

                InitialisiereGesamtsystemGridDataSource()

                MarkiereEinzelkoerperImGesamtsystemGrid(hinzuzufuegenderEinzelkoerper)
            End If
        End Sub

        Private Sub KoerperUeberschreibenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KoerperUeberschreibenButton.Click
            Cursor.Current = Cursors.WaitCursor

            EinzelkoerperSynchronisierenUndNeuBerechnen()

            ' Requires a nonzero mass and a current row that is not pinned; otherwise nothing in
            ' the list changes, although the working body was still synchronised and calculated.
            If Einzelkoerper.Entity.Masse <> 0 AndAlso GesamtSystemGrid.CurrentRow IsNot Nothing AndAlso Not GesamtSystemGrid.CurrentRow.IsPinned Then

                Dim hinzuzufuegenderEinzelkoerper As [Lib].Rechner.Mtr.Einzelkoerper
                ' The position of the current row's item in the list is looked up first, and the
                ' new object from Klonen replaces the entry at that position.
                Dim index As Int32 = GesamtSystem.EinzelkoerperListe.IndexOf(CType(GesamtSystemGrid.CurrentRow.DataBoundItem, [Lib].Rechner.Mtr.Einzelkoerper))

                hinzuzufuegenderEinzelkoerper = Einzelkoerper.Klonen
                GesamtSystem.EinzelkoerperUeberschreiben(hinzuzufuegenderEinzelkoerper, index)
                GesamtSystem.Berechne()
                InitialisiereGesamtsystemGridDataSource()
                MarkiereEinzelkoerperImGesamtsystemGrid(hinzuzufuegenderEinzelkoerper)
            End If

        End Sub

        Private Sub KoerperLoeschenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KoerperLoeschenButton.Click
            If GesamtSystemGrid.CurrentRow IsNot Nothing AndAlso _
               Not GesamtSystemGrid.CurrentRow.IsPinned Then
                Cursor.Current = Cursors.WaitCursor
                ' Removes the current row's bound item, skipping pinned rows, then recalculates
                ' the totals and rebuilds the grid.
                GesamtSystem.EinzelkoerperEntfernen(CType(GesamtSystemGrid.CurrentRow.DataBoundItem, [Lib].Rechner.Mtr.Einzelkoerper))
                GesamtSystem.Berechne()
                InitialisiereGesamtsystemGridDataSource()
            End If
        End Sub

        Private Sub AlleLoeschenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlleLoeschenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Asks for confirmation with a localized text; answering No returns before anything is
            ' cleared.
            If MessageBoxManager.Show(Main.gApp.Language.Text("norrovio_MTRDelAllTTT"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "NORROVIO") = MsgBoxResult.No Then Return
            GesamtSystem.ResetEinzelkoerper()
            GesamtSystem.Berechne()
            InitialisiereGesamtsystemGridDataSource()
        End Sub

#End Region

#Region "Tabcontrol"

        Private Sub NeuesTraegheitssystemButtonItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NeuesSystemRadButton.Click
            Cursor.Current = Cursors.WaitCursor
            GesamtSystem = Nothing
            Einzelkoerper = Nothing
            GesamtSystem.Berechne()
            InitialisiereGesamtsystemGridDataSource()
        End Sub

        Private Sub TraegheitssystemLadenButtonItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SystemOeffnenRadButton.Click
            Cursor.Current = Cursors.WaitCursor

            Using openFileDialog As New OpenFileDialog
                ' The filter is taken from the loader, so the dialog offers the file types that
                ' loader reads.
                openFileDialog.Filter = GesamtsystemLoader.Instance.GetDateiOeffnenDialogFilter()

                If openFileDialog.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The whole file is read as text and handed to FromXml together with its path.
                    Dim xmlString As String = System.IO.File.ReadAllText(openFileDialog.FileName)
                    Dim geladenesGesamtSystem = GesamtsystemLoader.Instance.FromXml(openFileDialog.FileName, xmlString)
                    ' The ?. operator passes Nothing to the constructor when the loaded object
                    ' holds no system.
                    GesamtSystem = New [Lib].Rechner.Mtr.Gesamtsystem(geladenesGesamtSystem.GesamtSystem?.InEntitaetLaden)
                End If
            End Using

            ' These two calls run whether or not a file was chosen, so cancelling the dialog also
            ' rebuilds the grid and reloads the working body from the current row.
            InitialisiereGesamtsystemGridDataSource()
            EinzelkoerperAusGridEinlesen()
        End Sub

#End Region
#End Region

    End Class
End Namespace
