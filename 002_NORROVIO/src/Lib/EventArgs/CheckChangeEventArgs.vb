Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the new checked state of a field's check box or radio button.
    ''' </summary>
    Public Class CheckChangeEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property Checked As Boolean

        Public Sub New(checked As Boolean)
            _Checked = checked
        End Sub
    End Class
End Namespace
