Namespace V4_3

    ''' <summary>
    ''' Const, so the value 4.3 is copied into referencing assemblies when they compile.
    ''' </summary>
    Public Module ModelInfo

        ''' <summary>
        ''' The model version of this Namespace.
        ''' </summary>
        Public Const Version As Double = 4.3

    End Module

End Namespace
