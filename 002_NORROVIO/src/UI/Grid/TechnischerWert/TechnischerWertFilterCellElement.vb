' Filter cell for TechnischerWertColumn that shows an Einheit dropdown and converts the column's
' values when another Einheit is chosen. Setting MassID fills and preselects the dropdown, so
' CreateChildElements must have run before. A user choice converts every row value from the
' previous Einheit to the new one through Einheitensystem. It then writes the choice to
' Column.EinheitenID, which raises the column's EinheitGeändert event.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data

Namespace UI.Grid.TechnischerWert
    Public Class TechnischerWertFilterCellElement
        Inherits GridFilterCellElement

#Region "Fields"

        ''' <summary>
        ''' True while code rebuilds the dropdown, so DropDown_SelectedValueChanged ignores those
        ''' changes.
        ''' </summary>
        Private _changeIntern As Boolean

        Private _dropDown As RadDropDownListElement

        Private _massID As DriveControl.Einheiten.Maß

        ''' <summary>
        ''' The Einheit that current values are expressed in. The next selection uses it as the
        ''' conversion source.
        ''' </summary>
        Private _Einheit As Einheit

#End Region

#Region "Constructor"

        Public Sub New(column As GridViewDataColumn, row As GridRowElement)
            MyBase.New(column, row)
        End Sub

#End Region

#Region "Properties"

        Public Property Einheit() As Einheit
            Get
                Return _Einheit
            End Get
            Set(value As Einheit)
                _Einheit = value
            End Set
        End Property

        Public Property MassID() As DriveControl.Einheiten.Maß
            Get
                Return _massID
            End Get
            Set(value As DriveControl.Einheiten.Maß)

                _massID = value

                _changeIntern = True

                If Column.MitLeererEinheit Then
                    _dropDown.DataSource = Repositories.Current.EinheitRepository.GetEinheitenMitLeererEinheit(_massID)
                    ' While Einheit is Nothing, a selection change converts nothing and reloads
                    ' the list through GetEinheiten without the empty entry.
                    Einheit = Nothing
                Else
                    _dropDown.DataSource = Repositories.Current.EinheitRepository.GetEinheiten(_massID)
                    Einheit = Repositories.Current.EinheitRepository.GetKalkEinheit(_massID)
                End If

                _dropDown.SelectedIndex = -1
                ' The flag is cleared before the preselection below, so that selection goes
                ' through DropDown_SelectedValueChanged like a user choice and sets
                ' Column.EinheitenID.
                _changeIntern = False

                If Column.MitLeererEinheit Then
                    _dropDown.SelectedValue = EinheitRepository.LeereEinheitenID
                Else
                    _dropDown.SelectedValue = Tools.GetKonfigurationseinheit(_massID).EinheitenID
                End If

                ' Follows the column width at this moment, minus 6 pixels. For example, a
                ' 120-pixel column gives a minimum size of 114 by 20.
                _dropDown.MinSize = New Size(Column.Width - 6, 20)

            End Set
        End Property

        ''' <summary>
        ''' The cast throws if the cell belongs to a column of any other type.
        ''' </summary>
        Public Shadows ReadOnly Property Column() As TechnischerWertColumn
            Get
                Return DirectCast(ColumnInfo, TechnischerWertColumn)
            End Get
        End Property

#End Region

#Region "Overrides"

        Protected Overrides ReadOnly Property ThemeEffectiveType() As System.Type
            Get
                Return GetType(GridFilterCellElement)
            End Get
        End Property

#End Region

        Private Sub Me_Disposed() Handles Me.Disposed
            RemoveHandler _dropDown.SelectedValueChanged, AddressOf DropDown_SelectedValueChanged
            If _dropDown IsNot Nothing Then
                _dropDown.Dispose()
            End If
        End Sub

        Private Sub DropDown_SelectedValueChanged(sender As System.Object, e As System.EventArgs)
            If _changeIntern Then Return

            Dim aktEinheit As Einheit = Einheit

            Dim selEinheit As Einheit = GetSelektierteEinheit()

            Einheit = selEinheit

            ' Nur umrechnen, wenn sich die Einheit geändert hat
            If Column.EinheitenID.GetValueOrDefault() <> Einheit.EinheitenID Then
                For Each row As GridViewRowInfo In Me.GridViewElement.GridControl.Rows
                    Dim value As Object = row.Cells(Column.FieldName).Value
                    ' DBNull nicht umrechnen auch nicht Nothing!
                    If value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso aktEinheit IsNot Nothing Then
                        ' When the column has no EinheitenID yet, the source and target are the
                        ' same Einheit. Otherwise values go from the previous Einheit to the new
                        ' one.
                        Dim quellEinheit As Einheit = If(Column.EinheitenID.HasValue, aktEinheit, Einheit)
                        Dim wert As New DriveControl.Einheiten.TechnischerWert(CDbl(value), quellEinheit, Column.MassID)
                        wert = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(wert, Einheit, Column.MassID)
                        row.Cells(Column.FieldName).Value = wert.Wert
                    End If
                Next
            End If

            If aktEinheit Is Nothing Then
                _changeIntern = True
                _dropDown.DataSource = Repositories.Current.EinheitRepository.GetEinheiten(_massID)
                _dropDown.SelectedValue = selEinheit.EinheitenID
                _changeIntern = False
            End If

            ' Set after the conversion, so EinheitGeändert handlers see converted values, and the
            ' next comparison above uses this Einheit.
            Column.EinheitenID = selEinheit.EinheitenID

        End Sub

        Private Function GetSelektierteEinheit() As Einheit
            If _dropDown.SelectedItem Is Nothing OrElse _dropDown.SelectedItem.DataBoundItem Is Nothing Then Return Nothing
            Return DirectCast(_dropDown.SelectedItem.DataBoundItem, Einheit)
        End Function

        Protected Overrides Sub CreateChildElements()
            MyBase.CreateChildElements()

            _dropDown = New RadDropDownListElement

            _dropDown.Margin = New Padding(2, 2, 0, 0)
            _dropDown.DropDownStyle = RadDropDownStyle.DropDownList

            _dropDown.DisplayMember = "Einheit"
            _dropDown.ValueMember = "EinheitenID"
            ' A separate BindingContext gives this dropdown its own currency manager, so its
            ' position is not shared with other bindings of the same list.
            _dropDown.BindingContext = New BindingContext

            Me.Children.Add(_dropDown)
            AddHandler _dropDown.SelectedValueChanged, AddressOf DropDown_SelectedValueChanged

        End Sub

    End Class
End Namespace
