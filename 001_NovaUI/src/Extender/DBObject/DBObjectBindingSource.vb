Imports System.ComponentModel
Imports Nova.DBObject.Context

Namespace Extender.DBObject

   ''' <summary>
   ''' A binding source over DBObjects: the current object is created, saved, reverted and deleted
   ''' in the database through its own methods, and the list moves with it.
   ''' </summary>
   Public Class DBObjectBindingSource
      Inherits BindingSource

      Private ReadOnly _objects As New BindingList(Of Global.Nova.DBObject.DBObject)
      Private _lastObject As Global.Nova.DBObject.DBObject

      Public Sub New()
         MyBase.New()
      End Sub

      ''' <summary>Name of the column that holds the object, where the list is bound to a table.</summary>
      <DefaultValue(CStr(Nothing))>
      Public Property ObjectDataColumn As String

      ''' <summary>Set by the form once it has shown the current object.</summary>
      <Browsable(False)>
      Public Property ObjectRead As Boolean

      <Browsable(False)>
      Public Shadows ReadOnly Property Current As Global.Nova.DBObject.DBObject
         Get
            Return DirectCast(MyBase.Current, Global.Nova.DBObject.DBObject)
         End Get
      End Property

      ''' <summary>Binds to the one object given.</summary>
      Public Sub Init(dbObject As Global.Nova.DBObject.DBObject)
         _objects.Clear()
         _objects.Add(dbObject)
         _lastObject = dbObject
         DataSource = _objects
      End Sub

      ''' <summary>Binds to one object of the given type for each row of the view, read by the row's primary key.</summary>
      Public Sub Init(dbObjectType As Type, dataView As Global.Nova.DBObject.DataViewWithSQLSelect, args As Global.Nova.DBObject.DBObjectArgs)
         _objects.Clear()
         For Each rowView As DataRowView In dataView
            Dim dbObject = DirectCast(Activator.CreateInstance(dbObjectType, args), Global.Nova.DBObject.DBObject)
            dbObject.ID = CInt(rowView(dbObject.Mapping.PrimaryKey))
            _objects.Add(dbObject)
            _lastObject = dbObject
         Next
         DataSource = _objects
      End Sub

      ''' <summary>Moves to the object with the given ID; Position stays where no object has it.</summary>
      Public Sub PositionByPK(id As Integer)
         For i = 0 To _objects.Count - 1
            If _objects(i).ID = id Then
               Position = i
               Return
            End If
         Next
      End Sub

      Public Sub NewRow()
         NewRow(New NewRowContext())
      End Sub

      ''' <summary>
      ''' Turns the current object into a new record. With an empty list, the last object bound
      ''' comes back as the new record.
      ''' </summary>
      Public Sub NewRow(newRowContext As INewRowContext)
         If Current Is Nothing Then
            _objects.Add(_lastObject)
            Position = _objects.Count - 1
         End If
         Current.NewRow(newRowContext)
         ObjectRead = False
         ResetCurrentItem()
      End Sub

      Public Sub Update()
         Update(New UpdateContext())
      End Sub

      Public Sub Update(updateContext As IUpdateContext)
         Current.Update(updateContext)
         ResetCurrentItem()
      End Sub

      ''' <summary>Reloads the current object from the database.</summary>
      Public Shadows Sub Refresh()
         Current.Refresh()
         ObjectRead = False
         ResetCurrentItem()
      End Sub

      ''' <summary>Drops the new record and reloads the object that was current before NewRow.</summary>
      Public Sub Cancel()
         Current.Cancel()
         ObjectRead = False
         ResetCurrentItem()
      End Sub

      Public Sub Delete()
         Delete(New DeleteContext())
      End Sub

      ''' <summary>Deletes the current object in the database and removes it from the list.</summary>
      Public Sub Delete(deleteContext As IDeleteContext)
         Dim deleted = Current
         deleted.Delete(deleteContext)
         _lastObject = deleted
         ObjectRead = False
         RemoveCurrent()
      End Sub

   End Class

End Namespace
