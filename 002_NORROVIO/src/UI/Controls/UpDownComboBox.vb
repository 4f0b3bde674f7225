' Combines a caption label, a Telerik drop-down list and two step buttons into one control whose
' buttons move the selection through the bound data source, wrapping at either end. Most
' properties pass straight through to the label or the drop-down. Setting IstNichtVerfügbar clears
' the selection without raising the public event and shows a placeholder text in a dimmed colour.
' The buttons' tooltips are translated on load and again whenever the application's language
' changes, and the popup is widened to fit its longest item.
Imports System.ComponentModel
Imports Nova.UI.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls

Namespace UI.Controls
<DefaultEvent("SelectedValueChanged")>
Public Class UpDownComboBox
    Inherits NorrovioControl
    Implements IScreenTipSupportControl

    <Description("Tritt ein, wenn der Benutzer einen anderen Wert auswählt.")>
    Public Event SelectedValueChanged As EventHandler

    Private _istNichtVerfügbar As Boolean
    Private _nichtVerfügbarText As String
    Private _changeIntern As Boolean
    Private _ToolTipSprachcodeNächstesElement As String
    Private _ToolTipSprachcodeVorherigesElement As String

    Public Sub New()
        InitializeComponent()
        ' The previous button shows a down arrow and the next button an up arrow.
        VorherigerEintragButton.SvgImage = My.Resources.ArrowDownSvg
        NächsterEintragButton.SvgImage = My.Resources.ArrowUpSvg
        LayoutTextBox.AutoSize = False
        LayoutTextBox.Height = 0
        ' Mono keeps every text box at least at its font height, so the helper is hidden instead;
        ' its width is the drop-down's with margins, so the column keeps its width.
        LayoutTextBox.Visible = False
        ' Paired with the RemoveHandler in Me_Disposed, so language changes stop reaching this
        ' control once it is disposed.
        AddHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

    ''' <summary>
    ''' The designer treats 42 as the default, so that value is not written into the form's designer
    ''' code.
    ''' </summary>
    <DefaultValue(42)>
    Public Property LabelWidth As Integer
        Get
            Return Me.BezeichnungLabel.LabelWidth
        End Get
        Set(value As Integer)
            Me.BezeichnungLabel.LabelWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Text is the caption of the label, not the drop-down's content; use DropDownText to read the
    ''' list text.
    ''' </summary>
    <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return BezeichnungLabel.Text
        End Get
        Set(ByVal value As String)
            BezeichnungLabel.Text = value
        End Set
    End Property

    Public Property FormatString As String
        Get
            Return DropDown.FormatString
        End Get
        Set(value As String)
            DropDown.FormatString = value
        End Set
    End Property

    Public Property ValueMember As String
        Get
            Return DropDown.ValueMember
        End Get
        Set(ByVal value As String)
            DropDown.ValueMember = value
        End Set
    End Property

    Public Property DisplayMember As String
        Get
            Return DropDown.DisplayMember
        End Get
        Set(ByVal value As String)
            DropDown.DisplayMember = value
        End Set
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public Property IstNichtVerfügbar As Boolean
        Get
            Return _istNichtVerfügbar
        End Get
        Set(value As Boolean)
            _istNichtVerfügbar = value
            ' The placeholder is applied at once, so NichtVerfügbarText must be set before this
            ' flag; changing the text later does not refresh the display.
            SetDisplayStyle()
        End Set
    End Property

    Public Property NichtVerfügbarText As String
        Get
            Return _nichtVerfügbarText
        End Get
        Set(value As String)
            _nichtVerfügbarText = value
        End Set
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public Property SelectedValue As Object
        Get
            Return DropDown.SelectedValue
        End Get
        Set(ByVal value As Object)
            DropDown.SelectedValue = value
        End Set
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public Property SelectedItem As Telerik.WinControls.UI.RadListDataItem
        Get
            Return DropDown.SelectedItem
        End Get
        Set(ByVal value As Telerik.WinControls.UI.RadListDataItem)
            DropDown.SelectedItem = value
        End Set
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public Property DataSource As Object
        Get
            Return DropDown.DataSource
        End Get
        Set(ByVal value As Object)
            DropDown.DataSource = value
        End Set
    End Property

    <Description("Das zugrundeliegende DropDown-Steuerelement.")>
    Public ReadOnly Property DropDownElement() As Telerik.WinControls.UI.RadDropDownList
        Get
            Return DropDown
        End Get
    End Property

    Public Property ToolTipSprachcodeNächstesElement As String
        Get
            Return _ToolTipSprachcodeNächstesElement
        End Get
        Set(value As String)
            _ToolTipSprachcodeNächstesElement = value
        End Set
    End Property

    Public Property ToolTipSprachcodeVorherigesElement As String
        Get
            Return _ToolTipSprachcodeVorherigesElement
        End Get
        Set(value As String)
            _ToolTipSprachcodeVorherigesElement = value
        End Set
    End Property

    ''' <summary>
    ''' Only the items already in the list are changed, so items bound afterwards keep their default
    ''' alignment; set this after DataSource.
    ''' </summary>
    <Browsable(False)>
    Public WriteOnly Property TextAlign As ContentAlignment
        Set(value As ContentAlignment)
            For Each item As Telerik.WinControls.UI.RadListDataItem In DropDown.Items
                item.TextAlignment = value
            Next
        End Set
    End Property

    Public ReadOnly Property DropDownText As String
        Get
            Return DropDown.Text
        End Get
    End Property

    Public Property ShowUpDownButtons As Boolean
        Get
            ' The getter reports only the previous button's visibility, while the setter keeps
            ' both buttons in step.
            Return VorherigerEintragButton.Visible
        End Get
        Set(value As Boolean)
            VorherigerEintragButton.Visible = value
            NächsterEintragButton.Visible = value
        End Set
    End Property

    Public ReadOnly Property ScreenTipControls As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            Return New Object() {BezeichnungLabel}
        End Get
    End Property

    ''' <summary>
    ''' Forwards every selection change except the reset done inside SetDisplayStyle, which sets
    ''' _changeIntern around it.
    ''' </summary>
    Private Sub DropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles DropDown.SelectedValueChanged
        If Not _changeIntern Then
            RaiseEvent SelectedValueChanged(Me, New EventArgs())
        End If
    End Sub

    Private Sub DropDown_PopupOpening(sender As Object, e As ComponentModel.CancelEventArgs) Handles DropDown.PopupOpening
        Dim dd As Telerik.WinControls.UI.RadDropDownListElement = TryCast(sender, Telerik.WinControls.UI.RadDropDownListElement)
        ' The popup width is the widest item text, plus the scroll bar width when a scroll bar
        ' will appear, but never less than the control's width.
        Dim maxWidth As Single = 0
        For i As Integer = 0 To dd.Items.Count - 1
            maxWidth = Math.Max(maxWidth, CSng(System.Windows.Forms.TextRenderer.MeasureText(dd.Items(i).Text, dd.Font).Width))
        Next

        ' This estimates the list's total height. For example, 10 items at ItemHeight 20 give 190,
        ' which exceeds a DropDownHeight of 150, so a 120-pixel-wide item plus a 17-pixel scroll
        ' bar gives 137. On a 100-pixel control the popup is then 137 wide.
        If dd.Items.Count * (dd.ItemHeight - 1) > dd.DropDownHeight Then
            maxWidth = maxWidth + dd.ListElement.VScrollBar.Size.Width
        End If

        If maxWidth < dd.Size.Width Then
            dd.Popup.Width = dd.Size.Width
        Else
            dd.Popup.Width = CInt(maxWidth)
        End If
    End Sub

    Private Sub VorherigerEintragButton_Click(sender As Object, e As EventArgs) Handles VorherigerEintragButton.Click
        Dim itemSource As List(Of Object) = GetDropDownDataSource()
        ' Without a data source, or with an empty one, the click does nothing.
        If itemSource Is Nothing OrElse Not itemSource.Any() Then
            Return
        End If
        ' With nothing selected, stepping backwards starts at the last item.
        If DropDown.SelectedValue Is Nothing Then
            DropDown.SelectedValue = GetListValue(itemSource.Last())
        Else
            ' Values are compared with Equals, so the first value wraps round to the last.
            If DropDown.SelectedValue.Equals(GetListValue(itemSource.First())) Then
                DropDown.SelectedValue = GetListValue(itemSource.Last())
            Else
                ' Relies on SelectedIndex matching the item's position in the list returned by
                ' GetDropDownDataSource.
                Dim idx As Integer = DropDown.SelectedIndex - 1
                DropDown.SelectedValue = GetListValue(itemSource.ElementAt(idx))
            End If
        End If
    End Sub

    Private Sub NächsterEintragButton_Click(sender As Object, e As EventArgs) Handles NächsterEintragButton.Click
        Dim itemSource As List(Of Object) = GetDropDownDataSource()
        If itemSource Is Nothing OrElse Not itemSource.Any() Then
            Return
        End If
        ' This mirrors the previous button: with no selection it starts at the first item, and the
        ' last value wraps round to the first.
        If DropDown.SelectedValue Is Nothing Then
            DropDown.SelectedValue = GetListValue(itemSource.First())
        Else
            If DropDown.SelectedValue.Equals(GetListValue(itemSource.Last())) Then
                DropDown.SelectedValue = GetListValue(itemSource.First())
            Else
                Dim idx As Integer = DropDown.SelectedIndex + 1
                DropDown.SelectedValue = GetListValue(itemSource.ElementAt(idx))
            End If
        End If
    End Sub

    Private Sub SetTranslations(sender As Object, e As NORROVIO.Lib.EventArgs.SpracheGeändertEventArgs)
        SetTranslations()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Tooltips are translated only at run time; the margin is always reset to 3 on every side,
        ' overriding the designer's value.
        If Not Me.IsDesignTime(Me.DesignMode) Then
            SetTranslations()
        End If
        Margin = New Padding(3, 3, 3, 3)
    End Sub

    Private Sub Me_Disposed(sender As System.Object, e As System.EventArgs) Handles Me.Disposed
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

    Private Sub SetTranslations()
        ' A button whose language code is empty keeps whatever tooltip it already has.
        If Not String.IsNullOrEmpty(ToolTipSprachcodeVorherigesElement) Then
            ToolTip.SetToolTip(VorherigerEintragButton, gApp.Language.Text(ToolTipSprachcodeVorherigesElement))
        End If
        If Not String.IsNullOrEmpty(ToolTipSprachcodeNächstesElement) Then
            ToolTip.SetToolTip(NächsterEintragButton, gApp.Language.Text(ToolTipSprachcodeNächstesElement))
        End If
    End Sub

    ''' <summary>
    ''' Returns the value the drop-down would hold for a data-source item. With ValueMember "Id", an
    ''' item whose Id is 7 yields 7; with no ValueMember, the item itself is the value.
    ''' </summary>
    Private Function GetListValue(ByVal item As Object) As Object
        Dim retVal As Object
        If String.IsNullOrEmpty(ValueMember) Then
            retVal = item
        Else
            retVal = NORROVIO.Lib.ReflectionHelper.GetPropertyValue(item, ValueMember)
        End If
        Return retVal
    End Function

    Private Function GetDropDownDataSource() As List(Of Object)
        If DropDown.DataSource Is Nothing Then
            Return Nothing
        End If
        ' The data source must be IEnumerable, or DirectCast throws. OfType(Of Object) drops
        ' Nothing elements, so the positions count only non-null items.
        Return DirectCast(DropDown.DataSource, System.Collections.IEnumerable).OfType(Of Object)().ToList()
    End Function

    Private Sub SetDisplayStyle()
        If IstNichtVerfügbar Then
            ' Setting the index to -1 raises the drop-down's change event, which _changeIntern
            ' suppresses; the flag is cleared again before the placeholder text is written.
            _changeIntern = True
            DropDown.SelectedIndex = -1
            _changeIntern = False
            DropDown.Text = _nichtVerfügbarText
            DropDown.DropDownListElement.EditableElement.TextAlignment = ContentAlignment.MiddleLeft
            DropDown.ForeColor = NORROVIO.Lib.Color.NORROVIOColors.NichtVerfuegbarForeColor
        Else
            DropDown.ForeColor = NORROVIO.Lib.Color.NORROVIOColors.VerfuegbarForeColor
        End If
    End Sub

End Class
End Namespace
