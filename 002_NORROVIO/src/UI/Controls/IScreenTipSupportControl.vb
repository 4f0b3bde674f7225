Namespace UI.Controls
    ''' <summary>
    ''' A composite control whose inner controls show the screen tip registered for the control
    ''' itself (ScreenTipExtender).
    ''' </summary>
    Public Interface IScreenTipSupportControl
        ReadOnly Property ScreenTipControls As IEnumerable(Of Object)
    End Interface
End Namespace
