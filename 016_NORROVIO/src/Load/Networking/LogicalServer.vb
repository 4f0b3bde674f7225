Namespace Load.Networking
''' <summary>
''' Called from the shared constructors of several Load types. It holds no state and does nothing,
''' so those types initialise without side effects.
''' </summary>
Friend Class LogicalServer

    Friend Shared Sub SendSeparatedWrapper()
    End Sub

End Class
End Namespace
