' Marks a parameter whose value comes from an editable expression string.
Namespace Parameters

    Public Interface IExpressionParameter

        Property Expression() As String

    End Interface

End Namespace
