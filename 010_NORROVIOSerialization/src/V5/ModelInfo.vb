Namespace V5

    ''' <summary>
    ''' Version is returned as ModelVersion by every V5 entity and file type.
    ''' </summary>
    Public Module ModelInfo

        ''' <summary>
        ''' The model version of this Namespace.
        ''' </summary>
        Public Const Version As Double = 5

    End Module

End Namespace
