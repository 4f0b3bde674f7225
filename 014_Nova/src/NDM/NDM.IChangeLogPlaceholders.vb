' Read-only placeholder texts for recorded, changed-to and deleted entries in a change log.
Namespace NDM

  Public Interface IChangeLogPlaceholders

    ReadOnly Property RecordedPlaceholder As String

    ReadOnly Property ChangedToPlaceholder As String

    ReadOnly Property DeletedPlaceholder As String

  End Interface

End Namespace
