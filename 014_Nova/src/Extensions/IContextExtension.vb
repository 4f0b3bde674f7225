Imports Nova.DBObject.Context

Namespace Extensions
Public Module IContextExtension

    ''' <summary>
    ''' Versucht den Context in den verlangten Typ zu casten.
    ''' Falls dies nicht funktioniert wird eine <see cref="InvalidContextTypeException"/> geworfen.
    ''' <example>
    ''' <code>TryCast</code>
    ''' </example>
    ''' </summary>
    ''' <typeparam name="T">Typ auf welchen gecastet werden soll.</typeparam>
    ''' <param name="context">Context, welcher gecastet werden soll.</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function Cast(Of T As IContext)(context As IContext) As T
        ' TypeOf on Nothing is False, so a Nothing context throws InvalidContextTypeException
        ' instead of returning Nothing.
        If TypeOf context Is T Then
            Return DirectCast(context, T)
        Else
            Throw New InvalidContextTypeException(context, GetType(T))
        End If
    End Function

End Module
End Namespace
