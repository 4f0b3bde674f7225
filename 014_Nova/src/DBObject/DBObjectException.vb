Namespace DBObject
    ''' <summary>
    ''' General <see cref="DBObject"/> <see cref="Exception"/>-type. Use inheritance to specialize.
    ''' </summary>
    Public MustInherit Class DBObjectException
        Inherits Exception

        Protected Sub New()
        End Sub


        ''' <summary>
        ''' Each subclass must build its own text; nothing is passed to the base Exception message.
        ''' </summary>
        Public MustOverride Overrides ReadOnly Property Message As String

    End Class
End Namespace
