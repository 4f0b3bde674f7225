' Gives each pair of type arguments one shared factory whose Create ignores its arguments and
' yields no field filters.
Imports PELNOVAN.Tools

Namespace Filter
  Public Class NoFeldFilterFactory(Of TFeldEnumType, TEntityType)
    Implements IFeldFilterFactory(Of TFeldEnumType, TEntityType)

    ''' <summary>
    ''' Shared fields in a generic class exist once per closed type, so each type-argument pair
    ''' holds its own lazy instance.
    ''' </summary>
    Private Shared ReadOnly InstanceLazy As New ResettableLazy(Of NoFeldFilterFactory(Of TFeldEnumType, TEntityType))

    Public Shared ReadOnly Property Instance As NoFeldFilterFactory(Of TFeldEnumType, TEntityType)
      Get
        Return InstanceLazy.Value
      End Get
    End Property

    Public Function Create(feld As TFeldEnumType, ausgewaehlterWertErmitteln As Func(Of TFeldEnumType, String)) As IEnumerable(Of IFeldFilter(Of TFeldEnumType, TEntityType)) Implements IFeldFilterFactory(Of TFeldEnumType, TEntityType).Create
      Return New List(Of IFeldFilter(Of TFeldEnumType, TEntityType))()
    End Function
  End Class
End Namespace
