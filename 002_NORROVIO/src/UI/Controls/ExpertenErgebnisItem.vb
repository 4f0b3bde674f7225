' Provides a result-row control that wraps an inner ErgebnisItem and an info button, along with
' two small generic event helper types. Text, ErgebnisItemGruppe and Init pass straight through to
' the inner item. The info button is visible only when InfoButtonEnabled is set and the control is
' either in the designer or the inner item has a result; this is recomputed only when
' UpdateInfoButtonVisibility runs. InfoButtonClicked subscribers are wrapped so that they receive
' this control as sender, and the wrappers are kept so they can be detached later.
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports Nova.UI.Extensions
Imports PELNOVAN.Tools.Extensions

Namespace UI.Controls
''' <summary>
''' Event arguments that carry one value of any type, fixed at construction and read-only
''' afterwards.
''' </summary>
Public Class EventArgs(Of T)
    Inherits EventArgs

    Sub New(argument As T)
        _Argument = argument
    End Sub

    Private _Argument As T
    Public ReadOnly Property Argument As T
        Get
            Return _Argument
        End Get
    End Property
End Class

''' <summary>
''' Records a single raised event as an immutable pair of sender and arguments.
''' </summary>
Public Class EventOccurence
    Sub New(sender As Object, e As EventArgs)
        _Sender = sender
        _Args = e
    End Sub
    Private _Sender As Object
    Public ReadOnly Property Sender As Object
        Get
            Return _Sender
        End Get
    End Property

    Private _Args As EventArgs
    Public ReadOnly Property Args As EventArgs
        Get
            Return _Args
        End Get
    End Property
End Class

Partial Public Class ExpertenErgebnisItem
    Inherits Common.NorrovioControl
    Implements IScreenTipSupportControl

    ''' <summary>
    ''' Equality is reference identity, so two distinct items never compare equal, whatever their
    ''' text or group.
    ''' </summary>
    Public Shared Operator =(a As ExpertenErgebnisItem, b As ExpertenErgebnisItem) As Boolean
        Return a Is b
    End Operator

    Public Shared Operator <>(a As ExpertenErgebnisItem, b As ExpertenErgebnisItem) As Boolean
        Return Not a Is b
    End Operator

    Public Custom Event InfoButtonClicked As EventHandler
        AddHandler(value As EventHandler)
            ' The subscriber is not attached directly. A wrapper is stored under the original
            ' handler as the key and attached to the button's Click, so RemoveHandler can look up
            ' that same wrapper instance.
            AddHandler InfoRadButton.Click, _infoButtonClickedEvents.GetOrAdd(value, AddressOf GetInfoButtonClickHandler)
        End AddHandler
        RemoveHandler(value As EventHandler)
            ' RemoveHandler must receive the exact wrapper delegate that was attached; passing the
            ' caller's handler would detach nothing.
            RemoveHandler InfoRadButton.Click, _infoButtonClickedEvents.GetValueOrDefault(value)
            _infoButtonClickedEvents.Remove(value)
        End RemoveHandler
        RaiseEvent(sender As Object, e As EventArgs)
            ' Raising the event simulates a button click. Subscribers then run through their
            ' wrappers with the button's click arguments, not the e passed here.
            InfoRadButton.PerformClick()
        End RaiseEvent
    End Event

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Applies the vertical-only default margin at construction.
        Margin = DefaultMargin
    End Sub

    Protected Overrides ReadOnly Property DefaultMargin As Padding
        Get
            ' Two pixels above and below and none at the sides space stacked result rows apart.
            Return New Padding(0, 2, 0, 2)
        End Get
    End Property

    <Browsable(True)>
    <EditorBrowsable(EditorBrowsableState.Always)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text() As String
        Get
            Return ErgebnisItem.Text
        End Get
        Set(ByVal value As String)
            ErgebnisItem.Text = value
        End Set
    End Property

    Public Property ErgebnisItemGruppe() As KalkulationsErgebnisItemGruppe
        Get
            Return ErgebnisItem.ErgebnisItemGruppe
        End Get
        Set(ByVal value As KalkulationsErgebnisItemGruppe)
            ErgebnisItem.ErgebnisItemGruppe = value
        End Set
    End Property

    Private _infoButtonEnabled As Boolean = True
    <DefaultValue(True)>
    <Description("Gibt an, ob der InfoButton angezeigt werden darf.")>
    Public Property InfoButtonEnabled As Boolean
        Get
            Return _infoButtonEnabled
        End Get
        Set(ByVal value As Boolean)
            ' Visibility is recomputed immediately, so toggling this takes effect without a
            ' separate call.
            _infoButtonEnabled = value
            UpdateInfoButtonVisibility()
        End Set
    End Property

    Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        ' If the margin or padding was scaled twice, i.e. by multiple scaling of the
        ' control's container, the originally set margin and padding is restored and
        ' scaled one time. The explicit assignment of the scale-changed margin or
        ' padding is consequently avoided.

        Dim padding = Me.Padding                ' Store current (i.e. already-scaled) padding.
        Dim margin = Me.Margin

        MyBase.ScaleControl(factor, specified)  ' Perform a scaling, which scales the padding once.

        Me.Padding = padding                    ' Restore the padding to avoid duplicate scaling.
        ' Margin is restored to its pre-scaling value in the same way as padding.
        Me.Margin = margin
    End Sub

    Public ReadOnly Property ScreenTipControls As System.Collections.Generic.IEnumerable(Of Object) Implements IScreenTipSupportControl.ScreenTipControls
        Get
            ' Only the inner item takes part in screen tips; the info button is not offered.
            Return {ErgebnisItem}
        End Get
    End Property

    ''' <summary>
    ''' Keyed by each subscriber's handler, with the wrapper attached to InfoRadButton.Click as the
    ''' value.
    ''' </summary>
    Private ReadOnly _infoButtonClickedEvents As New Dictionary(Of EventHandler, EventHandler)

    Public Sub Init(ByVal itemName As String)
        ErgebnisItem.Init(itemName)
    End Sub

    Public Sub UpdateInfoButtonVisibility()
        ' Visible only when enabled and either in the designer or when ErgebnisItem.Ergebnis is set;
        ' otherwise the button element stays hidden.
        InfoRadButton.ButtonElement.Visibility = If(InfoButtonEnabled AndAlso (Me.IsDesignTime(DesignMode) OrElse ErgebnisItem.Ergebnis IsNot Nothing),
                                                   Telerik.WinControls.ElementVisibility.Visible,
                                                   Telerik.WinControls.ElementVisibility.Hidden)
    End Sub

    Private Function GetInfoButtonClickHandler(clickHandler As EventHandler) As EventHandler
        Return Sub(s, e)
                   ' Replaces the button as sender with this control, so handlers see the
                   ' ExpertenErgebnisItem; e passes through unchanged.
                   clickHandler.Invoke(Me, e)
               End Sub
    End Function
End Class
End Namespace
