' Event handlers for the inertia calculator form. They save the whole system as XML through
' GesamtsystemLoader, and they pass edits to shape, distribution, material, count and start point
' on to the form's synchronisation and recalculation methods. They also format the overview grid
' and turn off its filtering, and they close the form with OK or Cancel. The input handlers share
' the `_changeIntern` flag and return at once while it is set. The grid selection and the start
' point edit read from or write to `GesamtSystem.Entity` and its recalculation.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports Telerik.WinControls.Data
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Rechner.Mtr
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Common
Imports NORROVIO.Extensions
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Lib.Rechner.Mtr.Entitaeten
Imports System.IO
Imports NORROVIO.Extensions.SystemStringExtensions
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner
Imports Telerik.WinControls.Primitives

Namespace UI.Rechner
Partial Public Class MassentraegheitsRechner
    Inherits NorrovioForm

    #Region "Eigene Internal Variable"

    #End Region 

    #Region "Eigene Properties"


    #End Region

    #Region "Button Systemspeichern"

    Private Sub TraegheitssystemSpeichernButtonItem_Click(sender As Object, e As EventArgs) _
        Handles SystemSpeichernRadButton.Click

        Cursor.Current = Cursors.WaitCursor

        Dim sprache = GetCurrentCultureInfo()

        Using sfd As New SaveFileDialog()
            ' The default file name is the current date in the culture's short date pattern, its
            ' slashes turned into dashes, followed by the translated type name.
            sfd.FileName = $"{DateTime.Now.ToString(sprache.DateTimeFormat.ShortDatePattern).Replace("/", "-")}_{Main.gApp.Language.Text(GesamtsystemLoader.Instance.TypeLanguageCodeName)}"
            sfd.Filter = GesamtsystemLoader.Instance.GetDateiSpeichernDialogFilter()
            ' The last writable extension is appended when the user types a file name without one.
            sfd.DefaultExt = GesamtsystemLoader.Instance.WritableFileExtensions.Last

            If sfd.ShowDialog(Me) = DialogResult.OK Then

                ' The cursor is set again after the modal dialog closes, because the dialog shows
                ' its own cursor while it is open.
                Cursor.Current = Cursors.WaitCursor

                ' The live entity is first converted to the V5 serialization type and wrapped in
                ' `NORROVIOData`, then the loader turns that into an XML string.
                Dim gsEntity = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(GesamtSystem.Entity)
                Dim dataXML = GesamtsystemLoader.Instance.ToXML(New NORROVIOData(gsEntity))

                ' `File.WriteAllText` replaces any existing file of that name. Nothing is written
                ' if the user cancels the dialog.
                File.WriteAllText(sfd.FileName, dataXML)
            End If
        End Using

    End Sub
    #End Region

    #Region "Dropdown: Koerperformen"

    Private Sub KoerperFormenDropDown_SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs) _
        Handles KoerperFormenDropDown.SelectedIndexChanged

        ' Returning here keeps control updates made by the form itself (flag set) from triggering
        ' a second synchronisation and recalculation.
        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        ' Visibility must follow the new shape before the body is synchronised, so that the values
        ' are read from the controls that belong to that shape.
        SynchronisiereKoerperFormControlsSichtbarkeitZuKoerperFormComboBox()
        EinzelkoerperSynchronisierenUndNeuBerechnen()
    End Sub

    #End Region

    #Region "Rechteckigekoerper, Zylinderkoerper: Änderung an Verteilungsart: Radiobuttons"

    Private Sub VerteilungsRadioButtons_CheckStateChanged(sender As Object, e As EventArgs) _
        Handles VerteilungGleichmaessigUeber360RadioButton.CheckStateChanged, VerteilungAufEinenPunktRadioButton.CheckStateChanged, VerteilungWinkelverteilungRadioButton.CheckStateChanged

        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        ' `SetVerteilungswinkel` handles all three radio buttons alike; which one is checked is
        ' read from the controls, not from `sender`.
        SetVerteilungswinkel()
    End Sub

    #End Region

    #Region "Material"

    Private Sub MaterialDropDown_SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs) _
        Handles MaterialDropDown.SelectedIndexChanged

        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        ' For the value 99 only the density field becomes editable, and no recalculation starts
        ' until the density is changed. Any other value takes its density from `MaterialProvider`,
        ' locks the field and recalculates.
        If CInt(MaterialDropDown.SelectedValue) = 99 Then
            DichteTechnischerWert.ReadOnly = False
        Else
            ' `SelectedValue` is cast to the `Material` enum, so each list value must match a
            ' member that `MaterialProvider.Finde` knows.
            DichteTechnischerWert.KalkWert = MaterialProvider.Finde(CType(MaterialDropDown.SelectedValue, NORROVIO.DriveControl.Rechner.Mtr.Enums.Material)).Dichte
            DichteTechnischerWert.ReadOnly = True
            EinzelkoerperSynchronisierenUndNeuBerechnen()
        End If
    End Sub

    #End Region

    #Region "Verteilungsart: Anzahl"

    Private Sub AnzahlRadSpinEditor_ValueChanged(sender As Object, e As EventArgs) Handles _
        AnzahlRadSpinEditor.ValueChanged

        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        ' A new count changes the angle distribution controls, so they are rebuilt before the
        ' recalculation.
        SetWinkelverteilungsControlsUndBerechneNeu()


    End Sub

    #End Region


    #Region "GesamtSystemRadGridView"

    ''' <summary>
    ''' Formatiert die Zellen in der Tabelle der Gesamtübersicht (Gridview)
    ''' </summary>
    Private Sub GesamtSystemRadGridView_CellFormatting(sender As Object, e As CellFormattingEventArgs) _
        Handles GesamtSystemGrid.CellFormatting

        e.SetCellFormatting()

        'umbenennen der KoerperFormenItems
        If e.Column.Name = "KoerperForm" AndAlso e.Row.DataBoundItem IsNot Nothing Then
            ' A bound row holds an `Einzelkoerper`; its entity's shape is turned into a language
            ' code and then into translated text. Rows without a bound item keep their text.
            e.CellElement.Text =
                Main.gApp.Language.Text(
                    Entitaeten.KoerperForm.GetSprachCode(CType(e.Row.DataBoundItem, [Lib].Rechner.Mtr.Einzelkoerper).Entity.Koerperform))
        End If

        'Färbe Spalte "VorzeichenAlsSymbol" bei Werten "+", "=" und "-" (Gesamtübersicht)
        If e.Column.Name = "VorzeichenAlsSymbol" Then
            If CStr(e.CellElement.Value) = "+" OrElse CStr(e.CellElement.Value) = "=" Then
                e.CellElement.BackColor = Color.MediumAquamarine
                ' The Telerik element paints `BackColor` only when `DrawFill` is on, and with a
                ' solid gradient style the colour shows as one flat fill.
                CType(e.CellElement, LightVisualElement).DrawFill = True
                CType(e.CellElement, LightVisualElement).GradientStyle = Telerik.WinControls.GradientStyles.Solid
            ElseIf CStr(e.CellElement.Value) = "-" Then
                e.CellElement.BackColor = Color.IndianRed
                CType(e.CellElement, LightVisualElement).DrawFill = True
                CType(e.CellElement, LightVisualElement).GradientStyle = Telerik.WinControls.GradientStyles.Solid

            End If
        End If

        'Zahlenformatierte Ausgabe formatieren
        If Not (TypeOf e.Column Is GridViewDecimalColumn) Then Return

        Dim technischerZellWert As Einheiten.TechnischerWert
        Dim maß As Einheiten.Maß

        ' Decimal columns whose names are not in this list keep their default text. Radius and
        ' centre of gravity share the length measure.
        Select Case e.Column.Name
            Case "Masse"
                maß = Einheiten.Maß.Masse
            Case "Traegheit"
                maß = Einheiten.Maß.Trägheit
            Case "ErsatzRadius"
                maß = Einheiten.Maß.Länge
            Case "ErsatzWinkel"
                maß = Einheiten.Maß.Winkel
            Case "Schwerpunkt"
                maß = Einheiten.Maß.Länge
            Case Else
                Return
        End Select

        ' The stored value is a calculation value; wrapping it with its measure lets
        ' `ToAnzeigeWert` convert it to the display unit before the number format is applied.
        Dim wert As Double = CDbl(e.CellElement.Value)

        technischerZellWert = wert.ToTechnischerWert(maß)

        e.CellElement.Text = ZahlenformatManager.Instance.GetZahlFormatiert(technischerZellWert.
            ToAnzeigeWert.Wert)

    End Sub

    Private Sub GesamtSystemRadGridView_CurrentRowChanged(sender As Object, e As CurrentRowChangedEventArgs) _
        Handles GesamtSystemGrid.CurrentRowChanged

        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        ' Loads the newly selected body from the grid into the single-body controls.
        EinzelkoerperAusGridEinlesen()

    End Sub

    #End Region

    #Region "Abweichenden Startpunkt für Verschiebung Gesamtsystemschwerpunkt"

    Private Sub AngegebenerSchwerpunktTechnischerWert_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles _
        AbweichenderStartpunktGesamtTechnischerWert.ValueChanged

        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The order matters: the entity gets the new start point, the system is recalculated, and
        ' only then is the grid rebound. Rebinding first would show the old results.
        GesamtSystem.Entity.AbweichenderStartpunkt = AbweichenderStartpunktGesamtTechnischerWert.KalkWert
        GesamtSystem.Berechne()
        InitialisiereGesamtsystemGridDataSource()
    End Sub

    #End Region


    #Region "Butons: Abbrechen, Übernehmen"

    Private Sub AbbrechenButton_Click(sender As Object, e As EventArgs) Handles AbbrechenButton.Click

        ' Setting `DialogResult` lets the caller of `ShowDialog` tell cancel apart from accept.
        DialogResult = DialogResult.Cancel

        Me.Close()
    End Sub


    Private Sub UebernehmenButton_Click(sender As Object, e As EventArgs) Handles UebernehmenButton.Click

        DialogResult = DialogResult.OK

        Me.Close()
    End Sub

    #End Region

    Private Sub GesamtSystemGrid_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) _
        Handles GesamtSystemGrid.ViewCellFormatting

        ' Filter cells lose their filter buttons and summary cells are right-aligned so the totals
        ' line up with the number columns.
        If TypeOf e.CellElement Is GridFilterCellElement Then
            CType(e.CellElement, GridFilterCellElement).FilterButton.Visibility = ElementVisibility.Hidden
        ElseIf TypeOf e.CellElement Is GridSummaryCellElement Then

            CType(e.CellElement, GridSummaryCellElement).TextAlignment = ContentAlignment.MiddleRight
        End If

    End Sub

    Private Sub GesamtSystemGrid_EditorRequired(sender As Object, e As EditorRequiredEventArgs) _
        Handles GesamtSystemGrid.EditorRequired

        If TypeOf GesamtSystemGrid.CurrentRow Is GridViewFilteringRowInfo Then
            ' No editor is created in the filter row. Together with the hidden filter buttons and
            ' the cancelled filter changes below, this leaves the filter row without any effect.
            e.EditorType = Nothing
        End If

    End Sub

    Private Sub GesamtSystemGrid_FilterChanging(sender As Object, e As GridViewCollectionChangingEventArgs) _
        Handles GesamtSystemGrid.FilterChanging
        ' Every filter change is cancelled, so the grid always shows all bodies.
        e.Cancel = True
    End Sub


    Private Sub GesamtSystemGrid_CreateCell(sender As Object, e As GridViewCreateCellEventArgs) _
        Handles GesamtSystemGrid.CreateCell

        ' Filter cells for `TechnischerWertColumn` are replaced by a cell that carries the
        ' column's measure ID. All other columns keep the default filter cell.
        If e.CellType = GetType(GridFilterCellElement) Then

            If TypeOf e.Column Is UI.Grid.TechnischerWert.TechnischerWertColumn Then

                Dim column As UI.Grid.TechnischerWert.TechnischerWertColumn = CType(e.Column, UI.Grid.TechnischerWert.TechnischerWertColumn)
                Dim filterCell As New UI.Grid.TechnischerWert.TechnischerWertFilterCellElement(column, e.Row)
                filterCell.MassID = column.MassID
                e.CellElement = filterCell
            End If
        End If

    End Sub

End Class
End Namespace
