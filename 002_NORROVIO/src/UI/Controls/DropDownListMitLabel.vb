' Wraps a labelled Telerik drop-down list as one control. The label's width and text, and the
' list's data-binding members, are passed straight through as properties. The list's
' SelectedValueChanged is raised again with this control as the sender, and the label is offered
' for screen tips.
Imports System.ComponentModel
Imports NORROVIO.UI.Common

Namespace UI.Controls
Public Class DropDownListMitLabel
    Inherits NorrovioControl
    Implements IScreenTipSupportControl

#Region "Ctor"
    Public Sub New()
        InitializeComponent()

        ' damit ist die Checkbox nicht mehr Tab-fähig
        LayoutCheckBox.ButtonElement.Visibility = Telerik.WinControls.ElementVisibility.Hidden

    End Sub

#End Region

#Region "Properties"

    <DefaultValue(42)>
    Public Property LabelWidth As Integer
        Get
            Return BezeichnungLabel.LabelWidth
        End Get
        Set(ByVal value As Integer)
            BezeichnungLabel.LabelWidth = value
        End Set
    End Property

    ''' <summary>
    ''' DataSource and SelectedValue are hidden from the designer and are not serialized, so they
    ''' must be set in code at runtime.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DataSource As Object
        Get
            Return DropDownList.DataSource
        End Get
        Set(ByVal value As Object)
            DropDownList.DataSource = value
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property SelectedValue As Object
        Get
            Return DropDownList.SelectedValue
        End Get
        Set(ByVal value As Object)
            DropDownList.SelectedValue = value
        End Set
    End Property

    <DefaultValue("")>
    Public Property DisplayMember As String
        Get
            Return DropDownList.DisplayMember
        End Get
        Set(ByVal value As String)
            DropDownList.DisplayMember = value
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueMember As String
        Get
            Return DropDownList.ValueMember
        End Get
        Set(ByVal value As String)
            DropDownList.ValueMember = value
        End Set
    End Property

    ''' <summary>
    ''' Text is overridden so it shows and is serialized in the designer, and it reads and writes
    ''' the label's caption rather than the list's text.
    ''' </summary>
    <Browsable(True)>
    <EditorBrowsable(EditorBrowsableState.Always)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return BezeichnungLabel.Text
        End Get
        Set(ByVal Value As String)
            BezeichnungLabel.Text = Value
        End Set
    End Property

#End Region

#Region "Events"

    Public Event SelectedValueChanged As EventHandler

    Private Sub DropDownList_SelectedValueChanged(sender As Object, e As EventArgs) Handles DropDownList.SelectedValueChanged
        ' The sender is replaced by Me so that subscribers see this composite control, and the
        ' list's original event arguments are dropped.
        RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
    End Sub

#End Region

    Public ReadOnly Property ScreenTipControls As IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            ' Only the label is offered for screen tips; the drop-down list itself is not
            ' included.
            Return {BezeichnungLabel}
        End Get
    End Property
End Class
End Namespace
