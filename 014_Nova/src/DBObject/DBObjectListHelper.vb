' Saves the pending changes of a DBObjectList of children through an update context: first the
' items recorded in ItemStates as added or removed, then the remaining items whose row changed.
Namespace DBObject
    Public Class DBObjectListHelper
        Private Sub New()
        End Sub

        Public Shared Sub UpdateDBObjectList(Of TDbo As DBObject)(children As DBObjectList(Of TDbo), setFkAction As Action(Of TDbo), updateContext As Context.IUpdateContext)

            ' handle added and removed items
            For Each change As DBObjectList(Of TDbo).ItemState In children.ItemStates
                Select Case change.State
                    Case DBObjectList(Of TDbo).StateID.Added
                        ' set the parent id (for auto increment case)
                        setFkAction(change.Item)
                        change.Item.Update(updateContext, True)
                    Case DBObjectList(Of TDbo).StateID.Removed
                        ' A removed item that was never saved has no row to delete and is simply
                        ' dropped.
                        If change.Item.IsNewRow = False Then
                            change.Item.Delete(updateContext.DeleteContext)
                        End If
                    Case Else
                        Throw New PELNOVAN.Tools.UnhandledEnumValueException(change.State)
                End Select
            Next

            ' handle still existing items
            For Each Child As TDbo In children.Where(Function(l) children.ItemStates.Select(Function(i) i.Item).Contains(l) = False)
                If Child.IsRowChanged Then
                    Child.Update(updateContext, True)
                End If
            Next

        End Sub
    End Class
End Namespace
