' Contract returning the first and the last Generation of a data record.
Namespace NDM

  Public Interface IDbObjectDataRecordInfo

    Function GetFirstGeneration() As Generation

    Function GetLastGeneration() As Generation

  End Interface

End Namespace
