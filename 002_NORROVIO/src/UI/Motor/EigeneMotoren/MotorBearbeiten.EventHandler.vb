' Event handling for the form that edits a motor, including the load, save and close flow and the
' chart bitmaps. The constructor stores the motor, its type and the copy flag, works out the
' read-only mode and the unit, and creates the error lists. On Load, translations are set and
' ReadData fills every category while _changeIntern is held True. Value-change handlers revalidate
' with CheckData(False) and redraw the matching chart. The change monitor sets _changed, and both
' saving and confirming on close run CheckData(True) before WriteData.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Controls
Imports PELNOVAN.Tools

Namespace UI.Motor.EigeneMotoren

    Partial Public Class MotorBearbeiten
        Inherits NORROVIO.UI.Common.NorrovioForm

#Region "Declarations"

        Private ReadOnly _pflichtfeldNichtAngegebenBorderColor As Color = Color.Red
        ''' <summary>
        ''' Stays False until the constructor has run InitializeComponent, so radio-button toggles
        ''' raised while the designer sets initial states are ignored.
        ''' </summary>
        Private ReadOnly _controlsInitialized As Boolean = False

#End Region 'Declarations

#Region "MyForm"

        ''' <summary>
        ''' If motor is Nothing, readOnlyModus must be given or motorKopie must be True, because
        ''' otherwise Motor.Benutzer is read on a null reference.
        ''' </summary>
        Public Sub New(motorKopie As Boolean, motorTyp As Motortyp, motor As NORROVIO.DriveControl.Entities.Motor, Optional readOnlyModus As Boolean? = Nothing)
            MyBase.New()
            InitializeComponent()
            ' Set only after InitializeComponent, so designer-time events see False.
            _controlsInitialized = True


            Me.SetDefaultIcon()

            _motorKopie = motorKopie
            _motorTyp = motorTyp
            GewindeMotorMontageInfoRadButton.SvgImage = My.Resources.InformationSvg
            Me.Motor = motor
            ' An explicit readOnlyModus always wins. A copy is always editable. Otherwise the form
            ' is read-only exactly when the motor is not marked Benutzer, for example a motor with
            ' Benutzer = False opens read-only.
            If readOnlyModus.HasValue Then
                _readOnlyModus = readOnlyModus.Value
            Else
                If _motorKopie Then
                    _readOnlyModus = False
                Else
                    _readOnlyModus = Not Me.Motor.Benutzer
                End If
            End If

            ' Beim Einheitensystem Ixbeza werden amerikanische Standardeinheiten verwendet
            If Main.gApp.Environment.Config.Einheitensystem = Einheitensystem.US Then
                Me.EinheitenDropDown.Einheit = EinheitenDropDown.StandardEinheitAmerikanisch
            Else
                Me.EinheitenDropDown.Einheit = EinheitenDropDown.StandardEinheitMetrisch
            End If

            ' Listen zur Verwaltung der TechnischenWerte initialisieren, die
            ' fehlerhafte Eingaben enthalten: In jeder List sammeln wir die Controls gleichen Typs
            _fehlerhafteEingabenCont = New List(Of TechnischerWert)
            ' All these lists are created here, before Load, because ReadData ends with CheckData,
            ' which runs during Load.
            _fehlerhafteEingabenMax = New List(Of TechnischerWert)

            _fehlerhafteEingabenSchrittzahl = New List(Of TechnischerWert)
            _fehlerhafteEingabenTemperatur = New List(Of TechnischerWert)
            _fehlerhafteEingabenAufstellhoehe = New List(Of TechnischerWert)
            Me.MotorenTabControl.ImageList = Me.TabPagesImageList
            ' A MaximumSize height of 0 leaves the height unlimited, so only the width of the
            ' listed geometry inputs is capped at 100 pixels.
            Dim max100 = New Size(100, 0)
            DLochkreis_TechnischerWert.MaximumSize = max100
            Zentrierbundansatz_TechnischerWert.MaximumSize = max100
            NutzbareMotorwellenlaenge_TechnischerWert.MaximumSize = max100
            DMotorwelle_TechnischerWert.MaximumSize = max100
            DZentrierbund_TechnischerWert.MaximumSize = max100
            DurchmesserVierkantmass_TechnischerWert.MaximumSize = max100
            Zentrierbundlaenge_TechnischerWert.MaximumSize = max100
            Motorwellenlaenge_TechnischerWert.MaximumSize = max100
            DurchmesserVierkantmass_TechnischerWert.MaximumSize = max100

        End Sub

        ''' <summary>
        ''' SetTranslations runs before ReadData, so the texts are in place when the values are
        ''' filled in and first validated.
        ''' </summary>
        Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
            Cursor.Current = Cursors.WaitCursor

            SetTranslations()

            ReadData()
        End Sub

#End Region 'MyForm

#Region "Properties"

        ''' <summary>
        ''' ReadData may swap this reference: a Nothing motor becomes a new empty entity, and for a
        ''' copy it becomes a new entity with Benutzer = True.
        ''' </summary>
        Public Property Motor As NORROVIO.DriveControl.Entities.Motor

        Public Property MotorGespeichert As Boolean

#End Region

#Region "Forms-Ereignisse"

        ''' <summary>
        ''' The user is only asked when _changed is set. Otherwise the form closes with whatever
        ''' DialogResult it already has.
        ''' </summary>
        Private Sub MotorBearbeiten_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            If _changed Then

                Dim result As MsgBoxResult = MessageBoxManager.Show(Main.gApp.Language.Text("norrovio_FrageDateiSpeichern"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "NORROVIO")
                Cursor.Current = Cursors.WaitCursor
                Select Case result
                    Case MsgBoxResult.Yes
                        ' Yes saves only if the full check passes. A failed check cancels the
                        ' close, so the user stays in the form to correct the input.
                        If CheckData(True) Then
                            WriteData()
                            DialogResult = DialogResult.OK
                        Else
                            e.Cancel = True
                        End If
                    Case MsgBoxResult.No
                        ' No discards the edits and closes with Cancel.
                        DialogResult = DialogResult.Cancel
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                    Case Else
                        ' MessageBoxManager was asked for Yes/No/Cancel, so any other result is
                        ' treated as an error rather than ignored.
                        Throw New UnhandledEnumValueException(result)
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Changes made while the form fills itself (_changeIntern True) do not count as user
        ''' edits.
        ''' </summary>
        Private Sub changeMonitorExtender_Changed(sender As Object, e As Nova.UI.Extender.ChangeMonitor.ChangedEventArgs) Handles changeMonitorExtender.Changed
            If Not _changeIntern Then
                _changed = True
                SpeichernButton.Enabled = True
                ' The button reads "Abbrechen" while there are unsaved edits and "Schliessen"
                ' after a successful save.
                AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
            End If
        End Sub

#End Region

#Region "Kategorie Motorart"

        ''' <summary>
        ''' Both radio buttons share this handler. Switching the design method rebuilds the visible
        ''' tab pages and then revalidates.
        ''' </summary>
        Private Sub KennlinienauslegungRadioButton_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) _
            Handles KennlinienauslegungRadioButton.ToggleStateChanged, NenndatenauslegungRadRadioButton.ToggleStateChanged

            If _controlsInitialized AndAlso Not _changeIntern Then
                SetAuslegungTabPages()
                CheckData(False)
            End If
        End Sub

#End Region

#Region "Kategorie Nenndaten"

        ' Pflichtfelder
        Private Sub PflichtTechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
            Handles Servomotor_TNenn_TechnischerWert.ValueChanged,
                Servomotor_TMax_TechnischerWert.ValueChanged,
                Servomotor_T0_TechnischerWert.ValueChanged,
                Servomotor_J_TechnischerWert.ValueChanged,
                Servomotor_nNenn_TechnischerWert.ValueChanged,
                Servomotor_nMax_TechnischerWert.ValueChanged,
                Servomotor_m_TechnischerWert.ValueChanged,
                Servomotor_U_TechnischerWert.ValueChanged,
                Schrittmotor_TMax_TechnischerWert.ValueChanged,
                Schrittmotor_T0_TechnischerWert.ValueChanged,
                Schrittmotor_J_TechnischerWert.ValueChanged,
                Schrittmotor_nMax_TechnischerWert.ValueChanged,
                Schrittmotor_m_TechnischerWert.ValueChanged,
                Schrittmotor_U_TechnischerWert.ValueChanged,
                Schrittmotor_LN_TechnischerWert.ValueChanged,
                Cont1n_TechnischerWert.ValueChanged,
                Cont2n_TechnischerWert.ValueChanged,
                Wicklungstemperaturdifferenz_TechnischerWert.ValueChanged,
                Cont0T_TechnischerWert.ValueChanged,
                Cont1T_TechnischerWert.ValueChanged,
                Cont2T_TechnischerWert.ValueChanged,
                FS_TechnischerWert.ValueChanged,
                FMS_TechnischerWert.ValueChanged,
                MS_TechnischerWert.ValueChanged,
                As1_TechnischerWert.ValueChanged,
                Servomotor_Max0T_TechnischerWert.ValueChanged,
                Servomotor_Max1n_TechnischerWert.ValueChanged,
                Servomotor_Max1T_TechnischerWert.ValueChanged,
                Servomotor_Max2n_TechnischerWert.ValueChanged,
                Servomotor_Max2T_TechnischerWert.ValueChanged,
                Schrittmotor_Max1f_TechnischerWert.ValueChanged,
                Schrittmotor_Max2f_TechnischerWert.ValueChanged,
                Schrittmotor_Max0T_TechnischerWert.ValueChanged,
                Schrittmotor_Max1T_TechnischerWert.ValueChanged,
                Schrittmotor_Max2T_TechnischerWert.ValueChanged,
                DLochkreis_TechnischerWert.ValueChanged,
                NutzbareMotorwellenlaenge_TechnischerWert.ValueChanged,
                DMotorwelle_TechnischerWert.ValueChanged,
                DZentrierbund_TechnischerWert.ValueChanged,
                Zentrierbundlaenge_TechnischerWert.ValueChanged,
                Motorwellenlaenge_TechnischerWert.ValueChanged,
                Motorgehaeuselaenge_TechnischerWert.ValueChanged,
                DurchmesserVierkantmass_TechnischerWert.ValueChanged

            ' During ReadData, _changeIntern suppresses this live validation, and ReadData runs
            ' one CheckData at its end instead.
            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                CheckData(False)
            End If
        End Sub

        Private Sub PflichtDropDowns_SelectedValueChanged(sender As Object, eventArgs As EventArgs) _
            Handles SpannungstypServomotorRadDropDownList.SelectedValueChanged,
            SpannungstypSchrittmotorRadDropDownList.SelectedValueChanged

            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                CheckData(False)
            End If
        End Sub

        Private Sub GewindeMotorMontageRadDropDownList_TextChanged(sender As Object, e As EventArgs) Handles GewindeMotorMontageRadDropDownList.TextChanged
            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                ' Marks the drop-down as changed in the change monitor directly, which raises
                ' _changed through the Changed handler.
                changeMonitorExtender.SetChangeState(GewindeMotorMontageRadDropDownList)
                CheckData(False)

            End If

        End Sub

#End Region

#Region "Speichern"

        ''' <summary>
        ''' The wait cursor is set before validation and writing, which may take noticeable time.
        ''' </summary>
        Private Sub SpeichernButton_Click(sender As Object, e As EventArgs) Handles SpeichernButton.Click

            Cursor.Current = Cursors.WaitCursor
            If CheckData(True) Then
                WriteData()
                ' Clearing _changed stops FormClosing from asking again for edits that are already
                ' saved. Save stays disabled until the next user change.
                _changed = False
                Me.SpeichernButton.Enabled = False
                AbbrechenButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")
            End If
        End Sub

#End Region

#Region "TabControl"

        ''' <summary>
        ''' Only the inputs found on the geometry tab switch to the newly chosen unit. Values on
        ''' other tabs keep their own units.
        ''' </summary>
        Private Sub EinheitenDropDown_EinheitChanged(sender As Object, e As NORROVIO.Lib.EventArgs.EinheitChangedEventArgs) Handles EinheitenDropDown.EinheitChanged
            Cursor.Current = Cursors.WaitCursor

            For Each tw As TechnischerWert In GeometrieTabPage.FindAllControls(Of TechnischerWert)(True)
                tw.Einheit = EinheitenDropDown.Einheit
            Next
        End Sub

#End Region

#Region "Temperatur"

        Private Sub Temperatur_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
            Handles TemperaturLastfaktor3_TechnischerWert.ValueChanged, TemperaturLastfaktor2_TechnischerWert.ValueChanged, TemperaturLastfaktor1_TechnischerWert.ValueChanged,
                TemperaturLastfaktor4_TechnischerWert.ValueChanged,
                TemperaturLastfaktor0_TechnischerWert.ValueChanged,
                Umgebungstemperatur0_TechnischerWert.ValueChanged, Umgebungstemperatur1_TechnischerWert.ValueChanged,
                Umgebungstemperatur2_TechnischerWert.ValueChanged, Umgebungstemperatur3_TechnischerWert.ValueChanged,
                Umgebungstemperatur4_TechnischerWert.ValueChanged


            ' Validates first and then redraws the temperature chart from the current inputs.
            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                CheckData(False)
                RefreshTemperaturXyChart()

            End If
        End Sub

#End Region

#Region "Aufstellhoehe"

        Private Sub Aufstellhoehe_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
            Handles Aufstellhoehe_0_TechnischerWert.ValueChanged, Aufstellhoehe_1_TechnischerWert.ValueChanged,
                Aufstellhoehe_2_TechnischerWert.ValueChanged, Aufstellhoehe_3_TechnischerWert.ValueChanged, Aufstellhoehe_4_TechnischerWert.ValueChanged,
                AufstellhoeheLastfaktor_0_TechnischerWert.ValueChanged, AufstellhoeheLastfaktor_1_TechnischerWert.ValueChanged,
                AufstellhoeheLastfaktor_2_TechnischerWert.ValueChanged, AufstellhoeheLastfaktor_3_TechnischerWert.ValueChanged,
                AufstellhoeheLastfaktor_4_TechnischerWert.ValueChanged

            ' Same flow as the temperature handler: validate, then redraw the
            ' installation-altitude chart.
            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                CheckData(False)
                RefreshAufstellhoeheXyChart()
            End If
        End Sub

#End Region

#Region "As"

        Private Sub As_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
            Handles As1_TechnischerWert.ValueChanged,
            As2_TechnischerWert.ValueChanged, As3_TechnischerWert.ValueChanged, As4_TechnischerWert.ValueChanged, As5_TechnischerWert.ValueChanged,
                As6_TechnischerWert.ValueChanged, As7_TechnischerWert.ValueChanged, As8_TechnischerWert.ValueChanged, As9_TechnischerWert.ValueChanged,
                As10_TechnischerWert.ValueChanged

            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                CheckData(False)
            End If
        End Sub

#End Region

#Region "Berechnung Nennkennfelder"

        ''' <summary>
        ''' Cont1n, Cont2n, Cont0T, Cont1T, Cont2T and Wicklungstemperaturdifferenz are also wired
        ''' to PflichtTechnischeWerte_ValueChanged, so one edit there runs CheckData twice and
        ''' refreshes this chart once.
        ''' </summary>
        Private Sub Nennkennfeld_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
            Handles Cont0n_TechnischerWert.ValueChanged, Cont1n_TechnischerWert.ValueChanged, Cont2n_TechnischerWert.ValueChanged,
            Cont3n_TechnischerWert.ValueChanged, Cont4n_TechnischerWert.ValueChanged, Cont5n_TechnischerWert.ValueChanged,
            Cont6n_TechnischerWert.ValueChanged, Cont7n_TechnischerWert.ValueChanged, Cont8n_TechnischerWert.ValueChanged,
            Cont9n_TechnischerWert.ValueChanged, Cont0T_TechnischerWert.ValueChanged, Cont1T_TechnischerWert.ValueChanged,
            Cont2T_TechnischerWert.ValueChanged, Cont3T_TechnischerWert.ValueChanged, Cont4T_TechnischerWert.ValueChanged,
            Cont5T_TechnischerWert.ValueChanged, Cont6T_TechnischerWert.ValueChanged, Cont7T_TechnischerWert.ValueChanged,
            Cont8T_TechnischerWert.ValueChanged, Cont9T_TechnischerWert.ValueChanged, Wicklungstemperaturdifferenz_TechnischerWert.ValueChanged

            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                CheckData(False)
                RefreshNennkennfeldXyChart()
            End If
        End Sub

#End Region

#Region "Berechnung Maximalkennfelder"

        Private Sub Maximalkennfelder_Servomotor_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
            Handles Servomotor_Max0n_TechnischerWert.ValueChanged, Servomotor_Max0T_TechnischerWert.ValueChanged,
            Servomotor_Max1n_TechnischerWert.ValueChanged, Servomotor_Max1T_TechnischerWert.ValueChanged,
            Servomotor_Max2n_TechnischerWert.ValueChanged, Servomotor_Max2T_TechnischerWert.ValueChanged,
            Servomotor_Max3n_TechnischerWert.ValueChanged, Servomotor_Max3T_TechnischerWert.ValueChanged,
            Servomotor_Max4n_TechnischerWert.ValueChanged, Servomotor_Max4T_TechnischerWert.ValueChanged,
            Servomotor_Max5n_TechnischerWert.ValueChanged, Servomotor_Max5T_TechnischerWert.ValueChanged,
            Servomotor_Max6n_TechnischerWert.ValueChanged, Servomotor_Max6T_TechnischerWert.ValueChanged,
            Servomotor_Max7n_TechnischerWert.ValueChanged, Servomotor_Max7T_TechnischerWert.ValueChanged,
            Servomotor_Max8n_TechnischerWert.ValueChanged, Servomotor_Max8T_TechnischerWert.ValueChanged,
            Servomotor_Max9n_TechnischerWert.ValueChanged, Servomotor_Max9T_TechnischerWert.ValueChanged

            ' Unlike the other value handlers, this one has no _changeIntern check, so it also
            ' validates and redraws while ReadData is filling values.
            Cursor.Current = Cursors.WaitCursor
            CheckData(False)
            RefreshMaximalkennfeldServomotorXyChart()
        End Sub

        Private Sub Maximalkennfelder_Schrittmotor_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
            Handles Schrittmotor_Max0f_TechnischerWert.ValueChanged, Schrittmotor_Max0T_TechnischerWert.ValueChanged,
            Schrittmotor_Max1f_TechnischerWert.ValueChanged, Schrittmotor_Max1T_TechnischerWert.ValueChanged,
            Schrittmotor_Max2f_TechnischerWert.ValueChanged, Schrittmotor_Max2T_TechnischerWert.ValueChanged,
            Schrittmotor_Max3f_TechnischerWert.ValueChanged, Schrittmotor_Max3T_TechnischerWert.ValueChanged,
            Schrittmotor_Max4f_TechnischerWert.ValueChanged, Schrittmotor_Max4T_TechnischerWert.ValueChanged,
            Schrittmotor_Max5f_TechnischerWert.ValueChanged, Schrittmotor_Max5T_TechnischerWert.ValueChanged,
            Schrittmotor_Max6f_TechnischerWert.ValueChanged, Schrittmotor_Max6T_TechnischerWert.ValueChanged,
            Schrittmotor_Max7f_TechnischerWert.ValueChanged, Schrittmotor_Max7T_TechnischerWert.ValueChanged,
            Schrittmotor_Max8f_TechnischerWert.ValueChanged, Schrittmotor_Max8T_TechnischerWert.ValueChanged,
            Schrittmotor_Max9f_TechnischerWert.ValueChanged, Schrittmotor_Max9T_TechnischerWert.ValueChanged

            If Not _changeIntern Then
                Cursor.Current = Cursors.WaitCursor
                CheckData(False)
                RefreshMaximalkennfeldSchrittmotorXyChart()
            End If
        End Sub

#End Region

#Region "Functions"

        ''' <summary>
        ''' Picks the maximum-characteristic chart that matches the motor type set in the
        ''' constructor. Any Motortyp other than servo or stepper throws.
        ''' </summary>
        Public Function GetMaximalkennfeldXyChartBitmap() As Bitmap
            Dim image As Bitmap

            Select Case _motorTyp
                Case Motortyp.Servomotor
                    image = GetDrawToBitmapImage(MaximalkennfeldServomotorXyChartNETCtl)
                Case Motortyp.Schrittmotor
                    image = GetDrawToBitmapImage(MaximalkennfeldSchrittmotorXyChartNETCtl)
                Case Else
                    Throw New UnhandledEnumValueException(_motorTyp)
            End Select
            Return image
        End Function

        ''' <summary>
        ''' Always renders the servo motor chart, whatever the current motor type is.
        ''' </summary>
        Public Function GetNennkennfeldServomotorXyChartBitmap() As Bitmap
            Return GetDrawToBitmapImage(NennkennfeldServomotorXyChartNETCtl)
        End Function

        Public Sub ReadData()
            ' Saves the previous flag so that nested calls restore it correctly instead of forcing
            ' it back to False.
            Dim changeIntern = _changeIntern
            Try
                ' Stops value-change handlers from marking the form as changed or revalidating for
                ' every field while it is being filled.
                _changeIntern = True

                ' All categories are read from the motor passed in before any replacement below.
                ' For a copy, the fields therefore show the original's data while Motor already
                ' refers to the new entity.
                ReadKopfdaten()
                ReadMotorart()
                ReadNennDaten()
                ReadNennkennfeld()
                ReadMaximalkennfeld()
                ReadTemperatur()
                ReadAufstellhoehe()
                ReadGeometrie()

                If Me.Motor Is Nothing Then
                    Me.Motor = New NORROVIO.DriveControl.Entities.Motor
                Else
                    If _motorKopie Then
                        Me.Motor = New NORROVIO.DriveControl.Entities.Motor
                        Me.Motor.Benutzer = True
                    End If
                    ' SetMotorUi runs only when a motor was supplied, including copies.
                    SetMotorUi()
                End If
            Finally
                ' Restored in Finally, so an exception during reading does not leave the form
                ' ignoring later user changes.
                _changeIntern = changeIntern
            End Try
            ' Runs after the flag is restored, so the first validation sees every field filled.
            CheckData(False)
        End Sub

        ''' <summary>
        ''' Renders the chart into a new bitmap the size of the control. The returned Bitmap is a
        ''' new object owned by the caller.
        ''' </summary>
        Private Function GetDrawToBitmapImage(ByVal xyChart As XYChartNet.XYChartNETCtl) As Bitmap

            '=== Draw to Bitmap
            Dim settings = GetStandardXyBitmapSettings(xyChart)
            xyChart.DrawToBitmap(settings.bm, settings.rect)
            xyChart.DrawToBitmap(settings.bm, settings.rect)
            Return settings.bm
        End Function

        ''' <summary>
        ''' The bitmap and the target rectangle are sized from the control's Width and Height,
        ''' offset by the client rectangle origin. For example, a 400×300 chart gives a 400×300
        ''' bitmap drawn at (0,0).
        ''' </summary>
        Private Function GetStandardXyBitmapSettings(xyChart As XYChartNet.XYChartNETCtl) As (bm As Bitmap, rect As Rectangle)

            Dim draw As New Rectangle(xyChart.ClientRectangle.X, xyChart.ClientRectangle.Y, xyChart.Width, xyChart.Height)
            Dim image As New Bitmap(draw.Width, draw.Height)
            Return (image, draw)
        End Function

#End Region

    End Class

End Namespace
