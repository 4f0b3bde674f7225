' Change state of a DB object: unchanged, added, changed or deleted.
Namespace DBObject

  Public Enum ChangedStatus
    Unchanged
    Added
    Changed
    Deleted
  End Enum

End Namespace
