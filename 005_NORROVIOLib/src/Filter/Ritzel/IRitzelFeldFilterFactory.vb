Namespace Filter.Ritzel
    ''' <summary>
    ''' Field filters for pinions.
    ''' </summary>
    Public Interface IRitzelFeldFilterFactory
        Inherits IFeldFilterFactory(Of RitzelFeld, DriveControl.Entities.Ritzel)
    End Interface
End Namespace
