' Keeps at most Capacity items with the newest at index 0 and the oldest at the end, so Enqueue
' inserts at the front while Dequeue and Peek work on the end. When full, adding drops the oldest
' item. With RearrangeIfContains set, adding an item already held removes its copies first, moving
' it to the front instead.
Imports PELNOVAN.Tools.Extensions

Public Class Queue(Of T)

  Private ReadOnly _internalQueue As List(Of T)
  Private _Capacity As Integer

  Public Sub New(capacity As Integer)
    Me.New(New List(Of T), capacity)
  End Sub

  Public Sub New(collection As IEnumerable(Of T), capacity As Integer)
    Me.New(collection, capacity, False)
  End Sub

  Public Sub New(collection As IEnumerable(Of T), capacity As Integer, rearrangeIfContains As Boolean)
    collection.Check4ArgumentNull(NameOf(collection), Nothing)
    Me._Capacity = capacity
    Me._RearrangeIfContains = rearrangeIfContains
    _internalQueue = New List(Of T)(Me.Capacity)
    ' Only the first Capacity items are kept, and the collection's first item counts as the
    ' newest.
    _internalQueue.AddRange(collection.Take(Me.Capacity))
  End Sub

  Public ReadOnly Property Capacity As Integer
    Get
      Return _Capacity
    End Get
  End Property

  Private ReadOnly _RearrangeIfContains As Boolean
  Public ReadOnly Property RearrangeIfContains As Boolean
    Get
      Return _RearrangeIfContains
    End Get
  End Property

  Public ReadOnly Property Count As Integer
    Get
      Return _internalQueue.Count
    End Get
  End Property

  Public Sub Clear()
    _internalQueue.Clear()
  End Sub

  Public Sub CopyTo(array() As T, arrayIndex As Integer)
    _internalQueue.CopyTo(array, arrayIndex)
  End Sub

  Public Sub Enqueue(item As T)
    ' Example with capacity 3 holding c, b, a (c newest): Enqueue d drops a, giving d, c, b; with
    ' RearrangeIfContains, Enqueue b then gives b, d, c without dropping anything.
    If Me.RearrangeIfContains AndAlso _internalQueue.Contains(item) Then
      Me.Dequeue(item)
    ElseIf _internalQueue.Count = Me.Capacity Then
      Me.Dequeue()
    End If
    _internalQueue.Insert(0, item)
  End Sub

  Public Function Dequeue() As T
    ' Last throws on an empty queue, as it does in Peek.
    Dim result As T = _internalQueue.Last()
    _internalQueue.RemoveAt(_internalQueue.Count - 1)
    Return result
  End Function

  Public Function Dequeue(item As T) As Integer
    Return _internalQueue.RemoveAll(Function(i) Object.Equals(i, item))
  End Function

  Public Function Peek() As T
    Return _internalQueue.Last()
  End Function

  Public Function Contains(item As T) As Boolean
    Return _internalQueue.Contains(item)
  End Function

  Public Function ToArray() As T()
    Return _internalQueue.ToArray()
  End Function

End Class
