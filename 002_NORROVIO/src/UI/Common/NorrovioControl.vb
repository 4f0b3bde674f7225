' A white, double-buffered base user control that, outside design time, passes itself to
' ImageScalingHelper.ScaleImages on its first load and always passes itself to
' ImageScalingHelper.Unregister when disposed.
Imports Nova.UI.Extensions

Namespace UI.Common

    Public Class NorrovioControl
        Inherits UserControl

        ''' <summary>
        ''' Set after the first scaling pass, so a repeated OnLoad does not scale the same images
        ''' twice.
        ''' </summary>
        Private _imageScalingComplete As Boolean

        Public Sub New()
            MyBase.New()

            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)

            If Not _imageScalingComplete AndAlso Not Me.IsDesignTime(DesignMode) Then
                Helpers.ImageScalingHelper.ScaleImages(Me)
                _imageScalingComplete = True
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Helpers.ImageScalingHelper.Unregister(Me)
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
