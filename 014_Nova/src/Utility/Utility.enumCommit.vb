' How a transaction finished: Commit is 1, Rollback is 2.
Namespace Utility

  Public Enum TransactionFinishedType
    Commit = 1
    Rollback = 2
  End Enum

End Namespace
