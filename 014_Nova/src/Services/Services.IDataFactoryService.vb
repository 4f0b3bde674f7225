' Disposable service exposing a DataFactory and whether it has been created yet.
Imports Nova.Utility

Namespace Services

  Public Interface IDataFactoryService
    Inherits IDisposable

    ReadOnly Property IsDataFactoryCreated As Boolean

    ReadOnly Property DataFactory As DataFactory

  End Interface

End Namespace
