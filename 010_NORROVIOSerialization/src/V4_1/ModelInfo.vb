Namespace V4_1
''' <summary>
''' NorrovioFile returns this as ModelVersion, so all its file types share this number.
''' </summary>
Public Class ModelInfo

    ''' <summary>
    ''' Version of the current Serialization Model.
    ''' </summary>
    Public Const Version As Double = 4.1

End Class
End Namespace
