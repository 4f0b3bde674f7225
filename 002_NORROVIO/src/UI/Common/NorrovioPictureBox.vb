' A Telerik picture box whose control and element both expose an ImageChanged event. The control's
' CreateImageEditorElement override supplies a NorrovioPictureBoxElement, which raises
' ImageChanged whenever its Image property changes, and the control re-raises it with itself as
' sender. Both classes turn off the context menu and reuse RadPictureBox styling through
' ThemeClassName and ThemeEffectiveType. The element also clears its default images and text and
' disables zoom.
Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace UI.Common

    <DefaultEvent("ImageChanged")>
    Public Class NorrovioPictureBox
        Inherits Telerik.WinControls.UI.RadPictureBox

        Public Event ImageChanged As EventHandler(Of RadPropertyChangedEventArgs)

        ''' <summary>
        ''' Kept so Dispose can detach the relay handler from the element this control created and
        ''' dispose that element.
        ''' </summary>
        Private WithEvents _norrovioPictureBoxElement As NorrovioPictureBoxElement

        Public Sub New()
            MyBase.New()

            ' Anchor starts as None, which matches DefaultValue(0) on the Anchor override so the
            ' designer does not serialize it.
            Anchor = AnchorStyles.None
            ' Theme lookup uses the stock RadPictureBox class name, so existing theme styles apply
            ' to this subclass.
            ThemeClassName = GetType(RadPictureBox).FullName
            ContextMenuEnabled = False
        End Sub

        <DefaultValue(0)>
        Public Overrides Property Anchor As AnchorStyles
            Get
                Return MyBase.Anchor
            End Get
            Set(value As AnchorStyles)
                MyBase.Anchor = value
            End Set
        End Property

        Protected Overrides Function CreateImageEditorElement() As RadPictureBoxElement
            _norrovioPictureBoxElement = New NorrovioPictureBoxElement()
            AddHandler _norrovioPictureBoxElement.ImageChanged, AddressOf OnImageChanged
            Return _norrovioPictureBoxElement
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If _norrovioPictureBoxElement IsNot Nothing Then
                RemoveHandler _norrovioPictureBoxElement.ImageChanged, AddressOf OnImageChanged
                _norrovioPictureBoxElement.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' Passes the element's event args through unchanged; only the sender is replaced.
        ''' </summary>
        Private Sub OnImageChanged(sender As Object, e As RadPropertyChangedEventArgs)
            RaiseEvent ImageChanged(Me, e)
        End Sub

    End Class

    Public Class NorrovioPictureBoxElement
        Inherits RadPictureBoxElement

        Public Event ImageChanged As EventHandler(Of RadPropertyChangedEventArgs)

        Public Sub New()
            MyBase.New()

            DefaultSvgImage = Nothing
            DefaultImage = Nothing
            DefaultText = Nothing

            ContextMenuEnabled = False
            ZoomProperties.AllowZoom = False
        End Sub

        Protected Overrides ReadOnly Property ThemeEffectiveType As Type
            Get
                Return GetType(RadPictureBoxElement)
            End Get
        End Property

        Protected Overrides Sub OnPropertyChanged(e As RadPropertyChangedEventArgs)
            MyBase.OnPropertyChanged(e)

            If e.Property Is LightVisualElement.ImageProperty Then
                RaiseEvent ImageChanged(Me, e)
            End If
        End Sub

    End Class

End Namespace
