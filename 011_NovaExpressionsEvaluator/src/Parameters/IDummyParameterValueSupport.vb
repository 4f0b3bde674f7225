' Exposes a settable value so a parameter's value can be replaced.
Namespace Parameters

    Public Interface IDummyParameterValueSupport

        Property Value() As Object

    End Interface

End Namespace
