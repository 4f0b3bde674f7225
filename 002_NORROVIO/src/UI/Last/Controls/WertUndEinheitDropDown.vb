' A composite control that pairs a multi-column value combo box with a unit drop-down list. The
' combo box is filled from the value table that KomplexeLastTabellenManager builds for a load
' profiler. Choosing a value reloads the unit list with the units of that value's Maß, read from
' the row's Maß column. A selection change in either list raises ValueChanged, and text that
' matches no entry is shown in the "not available" color. GetEinheitUndMaß bundles column index,
' Maß, unit and value text for the caller.
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Last.Importe.CsvImport
Imports NORROVIO.Extensions
Imports Nova.UI.Extensions
Imports Nova.WinForms.TelerikExt.Extensions

Namespace UI.Last.Controls
''' <summary>
''' Stellt einen Wert zusammen mit einer Einheit dar.
''' </summary>
Partial Public Class WertUndEinheitDropDown
    Inherits Common.NorrovioControl

    ''' <summary>
    ''' Despite its description, the event is raised when the selected value or the selected unit
    ''' changes.
    ''' </summary>
    <System.ComponentModel.Description("Tritt ein, wenn sich der Toggle-Status ändert.")>
    Public Event ValueChanged As EventHandler

    ''' <summary>
    ''' Set only in the constructor and never changed afterwards.
    ''' </summary>
    Private _ColumnIndex As Integer

    Public ReadOnly Property ColumnIndex As Integer
        Get
            Return _ColumnIndex
        End Get
    End Property


    Private Shared Sub SetForeColor(ByVal dropDownList As Telerik.WinControls.UI.RadMultiColumnComboBox)
        ' The text is marked available when it is empty or equals the Wert column of any row.
        ' DataSource must be a DataTable here, or the cast fails.
        If String.IsNullOrEmpty(dropDownList.Text) OrElse CType(dropDownList.DataSource, DataTable).AsEnumerable().Any(Function(r) r.Field(Of String)("Wert") = dropDownList.Text) Then
            dropDownList.MultiColumnComboBoxElement.TextBoxElement.ForeColor = Color.NORROVIOColors.VerfuegbarForeColor
        Else
            dropDownList.MultiColumnComboBoxElement.TextBoxElement.ForeColor = Color.NORROVIOColors.NichtVerfuegbarForeColor
        End If
    End Sub

    Private Shared Sub SetForeColor(ByVal dropDownList As Telerik.WinControls.UI.RadDropDownList)
        ' SingleOrDefault throws if more than one item has the same text, so the unit list needs
        ' unique display texts.
        If String.IsNullOrEmpty(dropDownList.Text) OrElse dropDownList.Items.SingleOrDefault(Function(i) i.Text = dropDownList.Text) IsNot Nothing Then
            dropDownList.ForeColor = Color.NORROVIOColors.VerfuegbarForeColor
        Else
            dropDownList.ForeColor = Color.NORROVIOColors.NichtVerfuegbarForeColor
        End If
    End Sub

    Public ReadOnly Property Einheit As DriveControl.Entities.Einheit
        Get
            ' Looked up through the repository on every read, from the unit list's selected value.
            Dim e As String = EinheitenRadDropDownList.GetSelectedValue()
            Return DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(e)
        End Get
    End Property

    Sub New(ByVal lastProfiler As Load.KomplexeLastFall, ByVal columnIndex As Integer, ByVal mitStromstaerke As Boolean)
        ' In design mode nothing is initialized, so neither the child controls nor the column
        ' index are set.
        If Not DesignMode Then
            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()
            ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
            _ColumnIndex = columnIndex
            WerteRadMultiColumnComboBox.ValueMember = "Wert"
            WerteRadMultiColumnComboBox.DisplayMember = "Wert"
            WerteRadMultiColumnComboBox.SetNorrovioStandardCombo(KomplexeLastTabellenManager.GetWerteTabelle(lastProfiler, mitStromstaerke), 20, 500)
            WerteRadMultiColumnComboBox.Columns(0).HeaderText = Main.gApp.Language.Text("NORROVIO_Druck_Wert")
            WerteRadMultiColumnComboBox.Columns(1).HeaderText = Main.gApp.Language.Text("NORROVIO_Druck_Name")
            ' Starts without a selection, so MassID is Undefiniert and the unit list stays empty
            ' until a value is chosen.
            WerteRadMultiColumnComboBox.SetNullableValue(Nothing)
            ' This second handler, added by hand, runs alongside the Handles-wired one. One of
            ' them raises ValueChanged and the other reloads the units.
            AddHandler WerteRadMultiColumnComboBox.SelectedValueChanged, AddressOf WerteRadDropDownList_SelectedValueChanged
        End If
    End Sub

    Private Sub EinheitenRadDropDownList_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EinheitenRadDropDownList.SelectedValueChanged
        If Not Me.IsDesignTime(DesignMode) Then
            SetForeColor(DirectCast(sender, Telerik.WinControls.UI.RadDropDownList))
            RaiseEvent ValueChanged(sender, e)
        End If
    End Sub

    Private Sub EinheitenRadDropDownList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EinheitenRadDropDownList.TextChanged
        If Not Me.IsDesignTime(DesignMode) Then
            SetForeColor(DirectCast(sender, Telerik.WinControls.UI.RadDropDownList))
        End If
    End Sub

    Private Sub WerteRadMultiColumnComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WerteRadMultiColumnComboBox.TextChanged
        If Not Me.IsDesignTime(DesignMode) Then
            SetForeColor(DirectCast(sender, Telerik.WinControls.UI.RadMultiColumnComboBox))
        End If
    End Sub

    Private Sub WerteRadMultiColumnComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WerteRadMultiColumnComboBox.SelectedValueChanged
        If Not Me.IsDesignTime(DesignMode) Then
            RaiseEvent ValueChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The Maß of the chosen value (column Mass of the value table); Undefiniert without a choice.
    ''' </summary>
    Public ReadOnly Property MassID As DriveControl.Einheiten.Maß
        Get
            Dim row = WerteRadMultiColumnComboBox.SelectedItem
            If row Is Nothing Then Return DriveControl.Einheiten.Maß.Undefiniert
            ' The Maß comes from the selected row's cell in the MassName column, cast to the enum.
            Return CType(row.Cells(KomplexeLastTabellenManager.MassName).Value, DriveControl.Einheiten.Maß)
        End Get
    End Property

    ''' <summary>
    ''' Offers the units of the chosen value's Maß.
    ''' </summary>
    Private Sub WerteRadDropDownList_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The members are set before DataSource so that the new list binds display and value to
        ' the Einheit column.
        EinheitenRadDropDownList.DisplayMember = "Einheit"
        EinheitenRadDropDownList.ValueMember = "Einheit"
        EinheitenRadDropDownList.DataSource = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheiten(MassID)
    End Sub

    Public Function GetEinheitUndMaß() As EinheitUndMaß
        ' The value is taken from the combo box's Text, so typed text that matches no row is
        ' passed on unchanged.
        Return New EinheitUndMaß(ColumnIndex, MassID, Einheit, WerteRadMultiColumnComboBox.Text)
    End Function
End Class
End Namespace
