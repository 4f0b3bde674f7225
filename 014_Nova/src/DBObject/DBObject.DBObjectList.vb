' Wraps List(Of T) with a change log. Each tracking add, insert, remove or clear runs the base
' operation, appends one ItemState per affected item, raises Added or Removed per item, and then
' raises a single Changed. HasChanges reports a non-empty log and AcceptChanges empties it. The
' IList members forward to the tracking methods. Lookups by item or ID compare the ID property in
' a linear scan.
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel

Namespace DBObject

  Partial Public Class DBObjectList(Of T As DBObject)
    Inherits List(Of T)
    Implements IList

    Event Changed As EventHandler

    Event Added As AddedEventHandler

    Event Removed As RemovedEventHandler

    Delegate Sub AddedEventHandler(ByVal sender As Object, ByVal e As DBObjectListChangedEventArgs)

    Delegate Sub RemovedEventHandler(ByVal sender As Object, ByVal e As DBObjectListChangedEventArgs)

    ''' <summary>
    ''' Change log in call order. Entries are never merged, so adding and then removing the same
    ''' item leaves two entries, and HasChanges stays True until AcceptChanges.
    ''' </summary>
    Private mItemStates As New List(Of ItemState)

    Public ReadOnly Property ItemStates() As ReadOnlyCollection(Of ItemState)
      Get
        Return _
            mItemStates.AsReadOnly()
      End Get
    End Property

    Public ReadOnly Property HasChanges() As Boolean
      Get
        Return mItemStates.Count > 0
      End Get
    End Property

    ''' <summary>
    ''' Both Default overloads make indexer syntax search by ID: list(7) returns the element whose
    ''' ID is 7, not the element at position 7. The first match wins, and Nothing comes back when no
    ''' element has that ID.
    ''' </summary>
    Default Public ReadOnly Property ItemByID(ByVal pItem As T) As T
      Get
        Dim itm As T
        For Each itm In Me
          If itm.ID = pItem.ID Then
            Return itm
          End If
        Next
        Return Nothing
      End Get
    End Property

    Default Public ReadOnly Property ItemByID(ByVal pintID As Integer) As T
      Get
        Dim itm As T
        For Each itm In Me
          If itm.ID = pintID Then
            Return itm
          End If
        Next
        Return Nothing
      End Get
    End Property

    ''' <summary>
    ''' Only clears the log: the items stay in the list and no event is raised.
    ''' </summary>
    Public Sub AcceptChanges()
      mItemStates.Clear()
    End Sub

    ''' <summary>
    ''' Matches on ID, so a different instance carrying the same ID counts as contained, unlike
    ''' List.Contains.
    ''' </summary>
    Public Function ContainsByID(ByVal pItem As T) As Boolean
      Dim itm As T

      For Each itm In Me
        If itm.ID = pItem.ID Then
          Return True
        End If
      Next
      Return False
    End Function

#Region "Add"

    ''' <summary>
    ''' Methods are Shadows, not Overrides: calls through a List(Of T) reference skip tracking and
    ''' events. IList calls are routed through the tracking methods.
    ''' </summary>
    Public Overloads Sub Add(ByVal item As T)
      MyBase.Add(item)
      mItemStates.Add(New ItemState(item, StateID.Added))
      RaiseEvent Added(Me, New DBObjectListChangedEventArgs(item))
      RaiseEvent Changed(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Returns IndexOf after appending, which is the first position holding that item: the new last
    ''' index, or an earlier one if the same item was already in the list.
    ''' </summary>
    Private Function IList_Add(ByVal value As Object) As Integer Implements IList.Add
      Add(CType(value, T))
      Return IndexOf(CType(value, T))
    End Function

    ''' <summary>
    ''' The collection is enumerated twice, once by the base AddRange and once for logging, and
    ''' Changed is raised once after all per-item Added events.
    ''' </summary>
    Public Overloads Sub AddRange(ByVal collection As IEnumerable(Of T))
      MyBase.AddRange(collection)
      For Each itm As T In collection
        mItemStates.Add(New ItemState(itm, StateID.Added))
        RaiseEvent Added(Me, New DBObjectListChangedEventArgs(itm))
      Next
      RaiseEvent Changed(Me, New System.EventArgs)
    End Sub

#End Region

    ''' <summary>
    ''' Items are logged and Removed is raised while they are still in the list. On an empty list
    ''' nothing is logged, but Changed is still raised.
    ''' </summary>
    Public Shadows Sub Clear() Implements IList.Clear
      Dim itm As T
      For Each itm In Me
        mItemStates.Add(New ItemState(itm, StateID.Removed))
        RaiseEvent Removed(Me, New DBObjectListChangedEventArgs(itm))
      Next
      MyBase.Clear()
      RaiseEvent Changed(Me, New System.EventArgs)
    End Sub

#Region "Insert"

    Public Overloads Sub Insert(ByVal index As Integer, ByVal item As T)
      MyBase.Insert(index, item)
      mItemStates.Add(New ItemState(item, StateID.Added))
      RaiseEvent Added(Me, New DBObjectListChangedEventArgs(item))
      RaiseEvent Changed(Me, New System.EventArgs)
    End Sub

    Private Sub IList_Insert(ByVal index As Integer, ByVal item As Object) Implements IList.Insert
      Insert(index, CType(item, T))
    End Sub

    Public Overloads Sub InsertRange(ByVal index As Integer, ByVal collection As IEnumerable(Of T))
      MyBase.InsertRange(index, collection)
      For Each itm As T In collection
        mItemStates.Add(New ItemState(itm, StateID.Added))
        RaiseEvent Added(Me, New DBObjectListChangedEventArgs(itm))
      Next
      RaiseEvent Changed(Me, New System.EventArgs)
    End Sub

#End Region

    ' Verwendung des Index-Operators ist nicht zulaessig!
    Public Overloads Property Item(ByVal index As Integer) As T
      Get
        Return MyBase.Item(index)
      End Get
      Set(ByVal Value As T)
        Throw New NotImplementedException("Verhalten ist hier noch unklar!")
      End Set
    End Property

    Private Property IList_Item(ByVal index As Integer) As Object Implements IList.Item
      Get
        Return MyBase.Item(index)
      End Get
      Set(ByVal Value As Object)
        Throw New NotImplementedException("Verhalten ist hier noch unklar!")
      End Set
    End Property

#Region "RemoveAt"

    ''' <summary>
    ''' The element is read before the base removal so it can be logged and passed to Removed. An
    ''' out-of-range index throws at that read, before anything is logged.
    ''' </summary>
    Public Shadows Sub RemoveAt(ByVal index As Integer) Implements IList.RemoveAt
      ' Element merken!
      Dim itm As T = Item(index)
      MyBase.RemoveAt(index)
      ' Element als geloescht markieren
      mItemStates.Add(New ItemState(itm, StateID.Removed))
      RaiseEvent Removed(Me, New DBObjectListChangedEventArgs(itm))
      RaiseEvent Changed(Me, New System.EventArgs)
    End Sub

    Public Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
      Throw New NotImplementedException("Verhalten ist hier noch unklar!")
    End Sub

    ''' <summary>
    ''' The base Remove takes the first element equal to item by default equality, not by ID. Only a
    ''' successful removal is logged and raises events.
    ''' </summary>
    Public Shadows Function Remove(ByVal item As T) As Boolean
      Dim bolSeccessfullyRemoved As Boolean = MyBase.Remove(item)
      If bolSeccessfullyRemoved Then
        mItemStates.Add(New ItemState(item, StateID.Removed))
        RaiseEvent Removed(Me, New DBObjectListChangedEventArgs(item))
        RaiseEvent Changed(Me, New System.EventArgs)
      End If
      Return bolSeccessfullyRemoved
    End Function

    Private Sub IList_Remove(ByVal item As Object) Implements IList.Remove
      Remove(CType(item, T))
    End Sub

    Public Shadows Function RemoveAll(ByVal match As Predicate(Of T)) As Integer
      Throw New NotImplementedException("Verhalten ist hier noch unklar!")
    End Function

#End Region

#Region "class ItemState"

    ''' <summary>
    ''' Log entry pairing an item with the operation applied to it; both are set once in the
    ''' constructor.
    ''' </summary>
    Public Class ItemState

      Private mItem As T
      Private menState As StateID

      Public Sub New(ByVal pItem As T, ByVal penState As StateID)
        mItem = pItem
        menState = penState
      End Sub

      Public ReadOnly Property Item() As T
        Get
          Return mItem
        End Get
      End Property

      Public ReadOnly Property State() As StateID
        Get
          Return menState
        End Get
      End Property

    End Class

#End Region

#Region "class DBObjectListChangedEventArgs"

    ''' <summary>
    ''' Event data for Added and Removed, carrying the single affected item.
    ''' </summary>
    Public Class DBObjectListChangedEventArgs
      Inherits EventArgs

      Private mItem As T

      Public Sub New(ByVal pItem As T)
        mItem = pItem
      End Sub

      Public ReadOnly Property Item() As T
        Get
          Return mItem
        End Get
      End Property

    End Class

#End Region

  End Class

End Namespace
