' Contract reporting progress as an Integer percentage.
Namespace Progress

  Public Interface IProgress

    Function GetProgressInPercentage() As Integer

  End Interface

End Namespace
