' A dialog for editing chart line settings for four load profiles and the crosshair: visibility,
' color and width. Each control change is written straight into the assigned ChartSettings object,
' and then the assigned KomplexeLastDefinition is told to redraw. The caller must set
' ChartSettings and XyChartForm before the form loads, because Load fills the controls from the
' settings and every save calls RefreshDataView. A snapshot taken when ChartSettings is assigned
' lets Cancel roll the live edits back.
Option Strict On
Option Explicit On

Imports NORROVIO.DriveControl.UI.Last
Imports System.ComponentModel
Imports NORROVIO.Extensions

Namespace UI.Last
    Public Class LastProfSettings
        Private _chartSettings As ChartSettings
        ''' <summary>
        ''' Holds the state from the moment ChartSettings was assigned; AbbrechenButton copies it
        ''' back to undo edits made while the dialog was open.
        ''' </summary>
        Private ReadOnly _chartSettingsCancel As New ChartSettings

        Public Property ChartSettings As ChartSettings
            Get
                Return _chartSettings
            End Get
            Set(ByVal value As ChartSettings)
                _chartSettings = value
                ' The snapshot is taken on assignment, so Cancel reverts to the values the caller
                ' passed in, not to later edits.
                _chartSettings.CopyTo(_chartSettingsCancel)
            End Set
        End Property

        Private _komplexeLastDefinition As KomplexeLastDefinition

        ''' <summary>
        ''' Exposes the KomplexeLastDefinition that SaveChangesInToClass refreshes after every
        ''' change.
        ''' </summary>
        Public Property XyChartForm As KomplexeLastDefinition
            Get
                Return _komplexeLastDefinition
            End Get
            Set(ByVal value As KomplexeLastDefinition)
                _komplexeLastDefinition = value
            End Set
        End Property

        ''' <summary>
        ''' True only while ReadData fills the controls, so the change handlers fired by that
        ''' filling do not write back or refresh.
        ''' </summary>
        Private _readdata As Boolean

        Private Sub frmLastProfSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Cursor.Current = Cursors.WaitCursor
            SetDefaultIcon()

            Text = gApp.Language.Text("norrovio_DiagrammOpt")
            lblProfil.Text = gApp.Language.Text("norrovio_Profil")
            lblFarbe.Text = gApp.Language.Text("norrovio_Farbe", "Farbe")
            lblStaerke.Text = gApp.Language.Text("norrovio_Staerke", "Stärke")
            lblFK.Text = gApp.Language.Text("norrovio_Fadenkreuz")
            lblP1.Text = gApp.Language.Text("norrovio_LastProfil1")
            lblP2.Text = gApp.Language.Text("norrovio_LastProfil2")
            lblP3.Text = gApp.Language.Text("norrovio_LastProfil3")
            lblP4.Text = gApp.Language.Text("norrovio_LastProfil4")
            OKButton.Text = gApp.Language.Text("norrovio_cmdOK")
            AbbrechenButton.Text = gApp.Language.Text("norrovio_Abbrechen")

            ' Must come before ReadData, which sets SelectedIndex on these combo boxes; with no
            ' items, setting index 0 or above would throw.
            LoadComboBoxen()
            ReadData()

            SetFormControlsHelpUrls()
        End Sub

        Private Sub LoadComboBoxen()
            Dim CboDrucken As Integer
            ' Each width label is padded to six characters, e.g. "1" becomes five spaces plus "1",
            ' so the digits line up on the right.
            Dim XIndex As Integer = 6

            For CboDrucken = 1 To 4
                ' Controls are looked up by name inside grbProfile, so cboLineWidth1 to
                ' cboLineWidth4 must be direct children of that group box. Clearing first keeps
                ' exactly four items, where index i means width i + 1.
                CType(grbProfile.Controls("cboLineWidth" & CboDrucken), ComboBox).Items.Clear()
                CType(grbProfile.Controls("cboLineWidth" & CboDrucken), ComboBox).Items.Add("1".PadLeft(XIndex))
                CType(grbProfile.Controls("cboLineWidth" & CboDrucken), ComboBox).Items.Add("2".PadLeft(XIndex))
                CType(grbProfile.Controls("cboLineWidth" & CboDrucken), ComboBox).Items.Add("3".PadLeft(XIndex))
                CType(grbProfile.Controls("cboLineWidth" & CboDrucken), ComboBox).Items.Add("4".PadLeft(XIndex))
            Next CboDrucken

            cboFKLineWidth.Items.Clear()
            cboFKLineWidth.Items.Add("1".PadLeft(XIndex))
            cboFKLineWidth.Items.Add("2".PadLeft(XIndex))
            cboFKLineWidth.Items.Add("3".PadLeft(XIndex))
            cboFKLineWidth.Items.Add("4".PadLeft(XIndex))

        End Sub

        Private Sub cmdColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdColor3.Click, _
        cmdColor4.Click, cmdColor2.Click, cmdColor1.Click
            ' The button's BackColor stores the profile color, so the dialog opens on the current
            ' color. The dialog result is not checked: on cancel ColDialog.Color keeps this
            ' preset, the button color stays the same, and the save still runs.
            ColDialog.Color = CType(sender, Button).BackColor
            ColDialog.ShowDialog()
            CType(sender, Button).BackColor = ColDialog.Color
            SaveChangesInToClass()
        End Sub

        ''' <summary>
        ''' Edits were already written as they were made, so OK only closes.
        ''' </summary>
        Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
            Cursor.Current = Cursors.WaitCursor
            Close()
        End Sub

        Private Sub AbbrechenButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AbbrechenButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' Copies into the existing instance rather than replacing it, so every holder of that
            ' object sees the restored values.
            _chartSettingsCancel.CopyTo(_chartSettings)
            Close()
        End Sub

        ''' <summary>
        ''' Widths are stored as 1 to 4 and shown as indexes 0 to 3, e.g. width 3 selects index 2; a
        ''' stored width outside 1 to 4 would give an invalid index.
        ''' </summary>
        Private Sub ReadData()
            _readdata = True

            With _chartSettings
                For pnr = 1 To 4
                    CType(grbProfile.Controls("chkAktiv" & pnr), CheckBox).Checked = .ProfilEnabled(pnr)
                    grbProfile.Controls("cmdColor" & pnr).BackColor = .LineColor(pnr)
                    CType(grbProfile.Controls("cboLineWidth" & pnr), ComboBox).SelectedIndex = .LineWidth(pnr) - 1
                Next pnr
                cmdFKColor.BackColor = .CrosshairColor
                cboFKLineWidth.SelectedIndex = .CrosshairLineWidth - 1
            End With

            _readdata = False
        End Sub

        ''' <summary>
        ''' Writes every control back, not only the one that changed, then redraws the chart through
        ''' XyChartForm.
        ''' </summary>
        Private Sub SaveChangesInToClass()
            With _chartSettings
                For pnr = 1 To 4
                    .ProfilEnabled(pnr) = CType(grbProfile.Controls("chkAktiv" & pnr), CheckBox).Checked
                    .LineColor(pnr) = grbProfile.Controls("cmdColor" & pnr).BackColor
                    ' Reverses the ReadData mapping, e.g. index 2 gives width 3; an empty
                    ' selection (-1) would store 0.
                    .LineWidth(pnr) = CType(grbProfile.Controls("cboLineWidth" & pnr), ComboBox).SelectedIndex + 1
                Next pnr

                .CrosshairColor = cmdFKColor.BackColor
                .CrosshairLineWidth = cboFKLineWidth.SelectedIndex + 1
            End With

            ' Throws if XyChartForm was never assigned.
            _komplexeLastDefinition.RefreshDataView()
        End Sub

        Private Sub cboLineWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLineWidth1.SelectedIndexChanged, _
            cboLineWidth2.SelectedIndexChanged, cboLineWidth3.SelectedIndexChanged, cboLineWidth4.SelectedIndexChanged
            Cursor.Current = Cursors.WaitCursor

            ' Skips writing while ReadData is filling the controls.
            If _readdata Then Exit Sub
            SaveChangesInToClass()
        End Sub

        ''' <summary>
        ''' Each checkbox handler sets its own profile's flag, then saves all controls, which writes
        ''' the same flag again.
        ''' </summary>
        Private Sub chkAktiv1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAktiv1.CheckedChanged
            If _readdata Then Exit Sub
            _chartSettings.ProfilEnabled(1) = chkAktiv1.Checked
            SaveChangesInToClass()
        End Sub

        Private Sub chkAktiv2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAktiv2.CheckedChanged
            If _readdata Then Exit Sub
            _chartSettings.ProfilEnabled(2) = chkAktiv2.Checked
            SaveChangesInToClass()
        End Sub

        Private Sub chkAktiv3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAktiv3.CheckedChanged
            If _readdata Then Exit Sub
            _chartSettings.ProfilEnabled(3) = chkAktiv3.Checked
            SaveChangesInToClass()
        End Sub

        Private Sub chkAktiv4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAktiv4.CheckedChanged
            If _readdata Then Exit Sub
            _chartSettings.ProfilEnabled(4) = chkAktiv4.Checked
            SaveChangesInToClass()
        End Sub

        ''' <summary>
        ''' Same flow as the profile color buttons, applied to the crosshair color.
        ''' </summary>
        Private Sub cmdFKColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFKColor.Click
            ColDialog.Color = CType(sender, Button).BackColor
            ColDialog.ShowDialog()
            CType(sender, Button).BackColor = ColDialog.Color
            SaveChangesInToClass()
        End Sub

        ''' <summary>
        ''' The same guard and save as the profile width handler, for the crosshair width.
        ''' </summary>
        Private Sub cboFKLineWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFKLineWidth.SelectedIndexChanged
            If _readdata Then Exit Sub
            SaveChangesInToClass()
        End Sub

        Private Sub SetFormControlsHelpUrls()
        End Sub

        Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
            Select Case e.KeyCode
                Case Is = Keys.Enter 'Enter
                Case Is = Keys.Escape 'Escape
                Case Is = Keys.F1 'F1
            End Select
        End Sub
    End Class
End Namespace
