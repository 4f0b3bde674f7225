' Read-only replacement texts for the recorded, changed-to and deleted change-log placeholders.
Namespace NDM

  Public Interface IChangeLogPlaceholderReplacements

    ReadOnly Property RecordedPlaceholderReplacement As String

    ReadOnly Property ChangedToPlaceholderReplacement As String

    ReadOnly Property DeletedPlaceholderReplacement As String

  End Interface

End Namespace
