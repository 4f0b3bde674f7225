''' <summary>
''' Holds fixed shared sizes for tooltips and ribbon images; the private constructor prevents
''' instances.
''' </summary>
Public NotInheritable Class ImageSize
    Public Shared ReadOnly Property ToolTip As Size = New Size(210, 0)
    Public Shared ReadOnly Property Ribbon As Size = New Size(32, 32)

    Private Sub New()
    End Sub
End Class
