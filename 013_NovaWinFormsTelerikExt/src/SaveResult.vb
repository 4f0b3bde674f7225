''' <summary>
''' Names three outcomes of a save: cancelled, succeeded, or data unchanged.
''' </summary>
Public Enum SaveResult
    Cancelled
    Successful
    DataUnchanged
End Enum
