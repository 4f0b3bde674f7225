Namespace Filter.Rad
    ''' <summary>
    ''' Field filters for wheels.
    ''' </summary>
    Public Interface IRadFeldFilterFactory
        Inherits IFeldFilterFactory(Of RadFeld, DriveControl.Entities.Rad)
    End Interface
End Namespace
