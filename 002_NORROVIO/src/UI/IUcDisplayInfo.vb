Namespace UI
    ''' <summary>
    ''' A user control that shows a header text above its values.
    ''' </summary>
    Public Interface IUcDisplayInfo
        ReadOnly Property HeaderInfo As String
    End Interface
End Namespace
