' A settings dialog that edits how up to six measuring profiles and a crosshair are drawn on a
' chart, writing each edit straight into the shared settings object and redrawing the chart.
' Assigning ChartSettings stores the object and copies it into a cancel snapshot, which Cancel
' later copies back. On Load, the combo boxes are filled, then ReadData pushes the settings into
' the controls while _readdata is True. Change handlers and colour buttons call
' SaveChangesInToClass, which reads every row back and calls RefreshDataView. ChartSettings and
' XyChartForm must both be set before the form loads.
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Namespace UI.Last
Public Class MessuhrenGrafikSettings


    Private _chartSettings As NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrenChartSettings
    ''' <summary>
    ''' Holds the cancel snapshot. It is created empty here and only gets content through CopyTo in
    ''' the ChartSettings setter.
    ''' </summary>
    Private _chartSettingsCancel As New NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrenChartSettings


    Private _xYChart As NORROVIO.UI.Last.Controls.MessuhrenGrafik

    ''' <summary>
    ''' While True, the checkbox and combo handlers skip saving. This keeps control changes made by
    ''' code, such as DataSource binding or ReadData assignments, from writing half-loaded values
    ''' back.
    ''' </summary>
    Private _readdata As Boolean

    ''' <summary>
    ''' Display the settings which are present in this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ChartSettings() As NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrenChartSettings
        Get
            Return _chartSettings
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrenChartSettings)
            _chartSettings = value
            ' The snapshot reflects the settings at the moment of assignment, so Cancel reverts to
            ' that state. A value of Nothing fails here.
            _chartSettings.CopyTo(_chartSettingsCancel)
        End Set
    End Property
    Public Property XyChartForm As NORROVIO.UI.Last.Controls.MessuhrenGrafik
        Get
            Return _xYChart
        End Get
        Set(ByVal value As NORROVIO.UI.Last.Controls.MessuhrenGrafik)
            _xYChart = value
        End Set
    End Property

    Private Sub frmLastProfSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Extensions.FormExtensions.SetDefaultIcon(Me)


        Me.Text = Main.gApp.Language.Text("norrovio_DiagrammOpt", False)
        lblProfil.Text = Main.gApp.Language.Text("norrovio_Profil", False)
        lblFarbe.Text = Main.gApp.Language.Text("norrovio_Farbe", "Farbe")
        lblStaerke.Text = Main.gApp.Language.Text("norrovio_Staerke", "Stärke")
        lblFK.Text = Main.gApp.Language.Text("norrovio_Fadenkreuz", False)
        cmdOK.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        cmdAbbrechen.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
        _readdata = True
        LoadComboBoxen()
        ReadData()


        SetFormControlsHelpUrls()
    End Sub


    Private Sub LoadComboBoxen()
        ' Each width item is padded to six characters, e.g. "1" becomes five spaces followed by 1.
        Dim maxStrLen As Integer = 6
        ' alle Comboboxen mit der TextListe der Profile füllen
        For i As Integer = 1 To 6
            'language einsetzen!!
            For Each profil As KurvenProfilType In _chartSettings.CurrentMessuhrSettings.ProfileListeClone()
                profil.Bezeichnung = profil.Bezeichnung(Main.gApp.Language.Text(profil.Sprachcode))
            Next
            ' Controls are found by name plus row number, e.g. i = 3 looks up cboProfil3 inside
            ' TableLayoutPanel3.
            DirectCast(TableLayoutPanel3.Controls("cboProfil" & i), ComboBox).DataSource = _chartSettings.CurrentMessuhrSettings.ProfileListeClone()
            DirectCast(TableLayoutPanel3.Controls("cboProfil" & i), ComboBox).DisplayMember = "Bezeichnung"
            DirectCast(TableLayoutPanel3.Controls("cboLineWidth" & i), ComboBox).Items.Clear()
            ' Index 0 to 3 holds widths 1 to 4, which is why ReadData subtracts 1 and
            ' SaveChangesInToClass adds 1. For example, width 3 maps to index 2.
            DirectCast(TableLayoutPanel3.Controls("cboLineWidth" & i), ComboBox).Items.Add("1".PadLeft(maxStrLen))
            DirectCast(TableLayoutPanel3.Controls("cboLineWidth" & i), ComboBox).Items.Add("2".PadLeft(maxStrLen))
            DirectCast(TableLayoutPanel3.Controls("cboLineWidth" & i), ComboBox).Items.Add("3".PadLeft(maxStrLen))
            DirectCast(TableLayoutPanel3.Controls("cboLineWidth" & i), ComboBox).Items.Add("4".PadLeft(maxStrLen))
        Next


        cboFKLineWidth.Items.Clear()
        cboFKLineWidth.Items.Add("1".PadLeft(maxStrLen))
        cboFKLineWidth.Items.Add("2".PadLeft(maxStrLen))
        cboFKLineWidth.Items.Add("3".PadLeft(maxStrLen))
        cboFKLineWidth.Items.Add("4".PadLeft(maxStrLen))
    End Sub

    Private Sub cmdColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdColor1.Click, cmdColor2.Click, cmdColor3.Click, cmdColor4.Click, cmdColor5.Click, cmdColor6.Click
        ColDialog.Color = DirectCast(sender, Button).BackColor
        ' The dialog result is ignored. The button takes whatever Color holds afterwards, and the
        ' save still runs.
        ColDialog.ShowDialog() ' Me ' wegen C1
        DirectCast(sender, Button).BackColor = Me.ColDialog.Color
        SaveChangesInToClass()
    End Sub


    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' No write happens on OK, because every edit has already gone into _chartSettings.
        Me.Close()
    End Sub

    Private Sub cmdAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        ' Copying back into the same object, rather than replacing it, reverts the values for
        ' every holder of that reference.
        _chartSettingsCancel.CopyTo(_chartSettings)
        Me.Close()
    End Sub

    Private Sub ReadData()
        ' Also set by Load before the combos are bound, so ReadData works the same when called on
        ' its own.
        _readdata = True
        With _chartSettings.CurrentMessuhrSettings
            For i As Integer = 1 To 6
                DirectCast(TableLayoutPanel3.Controls("chkAktiv" & i), CheckBox).Checked = .ProfilEnabled(i)
                ' Matching by ProfilID rather than by object is needed because the combo holds
                ' items from a cloned list.
                FindProfilTypeInCombo(DirectCast(TableLayoutPanel3.Controls("cboProfil" & i), ComboBox), .ProfilType(i).ProfilID)
                TableLayoutPanel3.Controls("cmdColor" & i).BackColor = .LineColor(i)
                ' A stored width of 0 gives index -1, which clears the selection. A width above 4
                ' gives an index outside the four items.
                DirectCast(TableLayoutPanel3.Controls("cboLineWidth" & i), ComboBox).SelectedIndex = .LineWidth(i) - 1
            Next
        End With
        With _chartSettings
            cmdFKColor.BackColor = .CrosshairColor
            cboFKLineWidth.SelectedIndex = .CrosshairLineWidth - 1
        End With
        ' Only after this do user changes in the controls trigger saving.
        _readdata = False
    End Sub

    Private Sub SaveChangesInToClass()
        With _chartSettings.CurrentMessuhrSettings
            For i As Integer = 1 To 6
                .ProfilEnabled(i) = DirectCast(TableLayoutPanel3.Controls("chkAktiv" & i), CheckBox).Checked
                ' The stored profile is the combo's own list item. With no selection, Nothing is
                ' stored.
                .ProfilType(i) = DirectCast(DirectCast(TableLayoutPanel3.Controls("cboProfil" & i), ComboBox).SelectedItem, KurvenProfilType)
                .LineColor(i) = CType(TableLayoutPanel3.Controls("cmdColor" & i), Button).BackColor
                ' With no selection, SelectedIndex -1 plus 1 stores a width of 0.
                .LineWidth(i) = DirectCast(TableLayoutPanel3.Controls("cboLineWidth" & i), ComboBox).SelectedIndex + 1
            Next
        End With
        With _chartSettings
            .CrosshairColor = cmdFKColor.BackColor
            .CrosshairLineWidth = cboFKLineWidth.SelectedIndex + 1
        End With

        ' The chart is redrawn after every single save, so XyChartForm must be set before any
        ' control changes.
        _xYChart.RefreshDataView()
    End Sub


    Private Sub cboLineWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLineWidth1.SelectedIndexChanged, cboLineWidth2.SelectedIndexChanged, cboLineWidth3.SelectedIndexChanged, cboLineWidth4.SelectedIndexChanged, cboLineWidth5.SelectedIndexChanged, cboLineWidth6.SelectedIndexChanged
        If Not _readdata Then SaveChangesInToClass()
    End Sub

    Private Sub chkAktiv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAktiv1.CheckedChanged, chkAktiv2.CheckedChanged, chkAktiv3.CheckedChanged, chkAktiv4.CheckedChanged, chkAktiv6.CheckedChanged, chkAktiv5.CheckedChanged
        If Not _readdata Then SaveChangesInToClass()
    End Sub
    Private Sub cmdFKColor_Click(sender As Object, e As EventArgs) Handles cmdFKColor.Click
        ColDialog.Color = DirectCast(sender, Button).BackColor
        ' Unlike the profile colour buttons, this dialog is shown with the form as its owner.
        ColDialog.ShowDialog(Me)
        DirectCast(sender, Button).BackColor = Me.ColDialog.Color
        SaveChangesInToClass()
    End Sub

    Private Sub cboFKLineWidth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFKLineWidth.SelectedIndexChanged
        If Not _readdata Then SaveChangesInToClass()
    End Sub


    ''' <summary>
    ''' Performs a linear search and stops at the first matching ID. If nothing matches, the combo
    ''' keeps its current selection.
    ''' </summary>
    Private Sub FindProfilTypeInCombo(cboBox As ComboBox, intProfielType As Integer)
        For Each item As KurvenProfilType In cboBox.Items
            If item.ProfilID = intProfielType Then
                cboBox.SelectedItem = item
                Exit Sub
            End If
        Next
    End Sub
    Private Sub cboProfil_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProfil1.SelectedIndexChanged, cboProfil2.SelectedIndexChanged, cboProfil3.SelectedIndexChanged, cboProfil4.SelectedIndexChanged, cboProfil6.SelectedIndexChanged, cboProfil5.SelectedIndexChanged
        If Not _readdata Then SaveChangesInToClass()
    End Sub


    Private Sub SetFormControlsHelpUrls()
    End Sub

    Private Sub Me_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

    End Sub
End Class
End Namespace
