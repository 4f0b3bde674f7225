' Shows a RadSvgImage inside a grid cell. CreateChildElements adds a single ImagePrimitive set to
' zoom-fit and centre the image inside a 3-pixel margin. SetContentCore passes each cell value
' straight to that primitive. SvgImageColumn uses this element for data and new rows.
#Region "Imports"

Imports Telerik.WinControls
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI

#End Region

Namespace UI.Grid.Svg

    Public Class SvgImageCellElement
        Inherits GridDataCellElement

#Region "Fields"

        Private _imagePrimitive As ImagePrimitive

#End Region

#Region "Constructor"

        Public Sub New(ByVal column As Telerik.WinControls.UI.GridViewColumn, ByVal row As Telerik.WinControls.UI.GridRowElement)
            MyBase.New(column, row)
        End Sub

#End Region

#Region "Methods"

        Protected Overrides Sub CreateChildElements()
            MyBase.CreateChildElements()

            _imagePrimitive = New ImagePrimitive() With _
                        {
                            .Margin = New System.Windows.Forms.Padding(3),
                            .ImageLayout = System.Windows.Forms.ImageLayout.Zoom,
                            .ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit,
                            .Alignment = System.Drawing.ContentAlignment.MiddleCenter
                        }

            Me.Children.Add(_imagePrimitive)
        End Sub

        Protected Overrides Sub SetContentCore(ByVal value As System.Object)

            ' The value must be a RadSvgImage or Nothing, otherwise DirectCast throws. The base
            ' SetContentCore is not called, so only the image is updated.
            Me._imagePrimitive.SvgImage = DirectCast(value, RadSvgImage)

        End Sub

#End Region

    End Class

End Namespace
