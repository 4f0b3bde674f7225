' A unit converter form: the user picks a physical-quantity group, enters a value with a source
' unit, and the target control receives the computed value. The group dropdown filters the source
' unit dropdown and resets its unit. Changes to the value or the unit push the resolved measure to
' the target and recompute. When "all" is selected, the measure falls back to the one belonging to
' the source unit's physical quantity.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports EinheitenSystem = NORROVIO.DriveControl.Einheiten.Einheitensystem
Imports Tools = NORROVIO.DriveControl.Einheiten.Tools
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Extensions

Namespace UI.Rechner
Public Class EinheitenRechner
    Inherits NorrovioForm

#Region "Initialisiere Form"

    Public Sub New()

        ' Dieser Aufruf ist erforderlich für den Designer.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        SetTranslations()
        ' Must run after InitializeComponent, because it binds the designer-created dropdown.
        InitialisiereMassComboBox()
    End Sub

#End Region

#Region "Methoden"

    ''' <summary>
    ''' When no measure can be resolved, the target keeps its previous value.
    ''' </summary>
    Private Sub BerechneZielgroesseKalkWert()
        Dim massID As Maß = GetMassIdMitFallbackAufEinheit()
        If Not massID = Maß.Undefiniert Then
            ' The value is combined with the source unit and the resolved measure, and the
            ' resulting KalkWert is handed to the target control.
            Dim tw As New NORROVIO.DriveControl.Einheiten.TechnischerWert(AusgangsgroesseTechnischerWertTextBox.Wert(), AusgangsgroesseEinheitenDropDown.Einheit, massID)
            ZielgroesseTechnischerWert.KalkWert = tw.GetKalkWert()
        End If
    End Sub

#End Region

#Region "Initialisiere Steuerelemente"

#Region "Übersetzungen"

    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("Ribbon_Einheitenrechner")
        MassRadLabel.Text = Main.gApp.Language.Text("norrovio_UnitGroups")
        AusgangsgroesseRadLabel.Text = Main.gApp.Language.Text("norrovio_UnitInput")
        ZielgroesseRadLabel.Text = Main.gApp.Language.Text("norrovio_UnitOutput")
        SchliessenRadButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")
    End Sub

#End Region

#Region "ComboBoxen"

    Private Sub InitialisiereMassComboBox()
        Dim phgList As List(Of Entities.PhysikalischeGroesse) = EinheitenSystem.Instance.GetRelevantePhysikalischeGroessen()
        MassRadDropDownList.DisplayMember = "LanguageCode"
        MassRadDropDownList.ValueMember = "PhysikalischeGroessenID"
        ' Display texts are translated before sorting, so the order follows the current language.
        Dim dataSource = phgList.Select(Function(phg As Entities.PhysikalischeGroesse) New With {.PhysikalischeGroessenID = phg.PhysikalischeGroessenID, .LanguageCode = Main.gApp.Language.Text(phg.LanguageCode)}).OrderBy(Function(anonym) anonym.LanguageCode).ToList()
        ' The "all" entry is inserted after sorting so it stays on top. CShort keeps the ID
        ' property a Short, which makes this the same anonymous type as the list elements.
        dataSource.Insert(0, New With {.PhysikalischeGroessenID = CShort(-1), .LanguageCode = Main.gApp.Language.Text("Auswahl_Alle")})
        MassRadDropDownList.DataSource = dataSource
        ' Starts with no group filter, so every unit is offered.
        MassRadDropDownList.SelectedIndex = 0
    End Sub

#End Region

#End Region

#Region "Hilfsmethoden: Welche Einheiten sind wo sichtbar?"

    Private Function GetMassIdFromMassCombo() As Maß
        ' ValueMember is PhysikalischeGroessenID, so SelectedValue is the Short ID, and -1 marks
        ' the "all" entry.
        Dim phgID As Short = CShort(MassRadDropDownList.SelectedValue)
        If phgID = -1 Then
            'Alle Einheiten (auch die mit der TechnischenEinheit 0/Keine)
            Return Maß.Undefiniert
        Else
            ' The first measure of the chosen quantity stands for the whole group.
            Return EinheitenSystem.Instance.GetErstbestesMassZuPhysikalischerGroesse(phgID).MassID
        End If
    End Function

    ''' <summary>Liefert das Maß aus der MassRadDropDownList; ist dort keines gewählt, das Maß zur Einheit der Ausgangsgröße.</summary>
    Private Function GetMassIdMitFallbackAufEinheit() As Maß
        Dim massID As Maß = GetMassIdFromMassCombo()
        If Not massID = Maß.Undefiniert Then
            Return massID
        Else
            Dim einheit As Entities.Einheit = AusgangsgroesseEinheitenDropDown.Einheit
            If einheit IsNot Nothing Then
                ' For example, with "all" selected and a source unit of quantity 5, this returns
                ' the first measure of quantity 5. Without a unit it returns Undefiniert.
                massID = EinheitenSystem.Instance.GetErstbestesMassZuPhysikalischerGroesse(einheit.PhysikalischeGroessenID).MassID
            End If
            Return massID
        End If
    End Function

#End Region

#Region "Event-Handler"

    Private Sub AusgangsgroesseGeaendert(sender As Object, e As System.EventArgs) Handles AusgangsgroesseTechnischerWertTextBox.ValueChanged, AusgangsgroesseEinheitenDropDown.EinheitChanged
        ' In WinForms, Cursor.Current reverts once the message loop resumes, so no reset is
        ' needed.
        Cursor.Current = Cursors.WaitCursor
        'Stellt sicher, dass die Einheit der Zielgröße auch von der Masseange der Ausgangsgröße abhängig ist.
        Dim massID As Maß = GetMassIdMitFallbackAufEinheit()
        If Not massID = Maß.Undefiniert Then
            ' The target's measure changes only when one resolves; otherwise it keeps its last
            ' measure.
            ZielgroesseTechnischerWert.MassID = massID
        End If
        BerechneZielgroesseKalkWert()
    End Sub

    Private Sub SchliessenRadButton_Click(sender As System.Object, e As System.EventArgs) Handles SchliessenRadButton.Click
        Me.Close()
    End Sub

    Private Sub MassRadDropDownList_SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs) Handles MassRadDropDownList.SelectedIndexChanged
        ' Skipped while no entry is selected.
        If Not MassRadDropDownList.SelectedIndex = -1 Then
            Cursor.Current = Cursors.WaitCursor
            Dim massID As Maß = GetMassIdFromMassCombo()
            ' The current unit is saved before the filter changes, since changing MassID may
            ' replace it.
            Dim aktuelleEinheit As Entities.Einheit = AusgangsgroesseEinheitenDropDown.Einheit
            AusgangsgroesseEinheitenDropDown.MassID = massID
            If massID = Maß.Undefiniert Then
                ' Switching to "all" keeps the user's unit. A concrete group switches to that
                ' measure's configured unit.
                AusgangsgroesseEinheitenDropDown.Einheit = aktuelleEinheit
            Else
                AusgangsgroesseEinheitenDropDown.Einheit = Tools.GetKonfigurationseinheit(massID)
            End If

            ' Recalculates with the new unit and measure.
            BerechneZielgroesseKalkWert()
        End If
    End Sub

    Private Sub EinheitenRechner_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
    End Sub

#End Region

End Class
End Namespace
