Imports System.Threading
Imports NORROVIO.Extensions.StackExtensions

Namespace ChangeManagement
Public Class UndoRedoStack(Of T)

    Private ReadOnly _capacity As Integer
    Private ReadOnly _stackLock As New Object
    Private _undoStack As Stack(Of T)
    Private ReadOnly _redoStack As Stack(Of T)

    Public Sub New(Optional capacity As Integer = Integer.MaxValue)
        _capacity = capacity
        _undoStack = New Stack(Of T)
        _redoStack = New Stack(Of T)
    End Sub

    Public Overridable ReadOnly Property UndoAvailable As Boolean
        Get
            Return UndoCount > 0
        End Get
    End Property

    Public ReadOnly Property RedoAvailable As Boolean
        Get
            Return RedoCount > 0
        End Get
    End Property

    Public ReadOnly Property UndoCount As Integer
        Get
            Return _undoStack.Count
        End Get
    End Property

    Public ReadOnly Property RedoCount As Integer
        Get
            Return _redoStack.Count
        End Get
    End Property

    ''' <summary>
    ''' Fügt den übergebenen Wert der Undo-Liste hinzu und leert die Redo-Liste.
    ''' Wenn die Undo-Liste voll ist, wird das erste Element entfernt.
    ''' </summary>
    ''' <param name="value">Der Wert, der hinzugefügt wird.</param>
    Public Sub Push(value As T)
        'Sonst scheint es je nach System nicht Thread-safe zu sein
        SyncLock _stackLock
            If _undoStack.Count = _capacity Then
                _undoStack = New Stack(Of T)(_undoStack.Take(_capacity - 1).Reverse())
            End If

            _undoStack.Push(value)
            _redoStack.Clear()
        End SyncLock
    End Sub

    Public Function UndoPeek() As T
        Return _undoStack.Peek()
    End Function

    ''' <summary>
    ''' Fügt das getoppte Element der Undo-Liste ans Ende der Redo-Liste an, 
    ''' entfernt es von der Undo-Liste und gibt das Element zurück.
    ''' </summary>
    ''' <returns>Das von der Undo-Liste entfernte Element.</returns>
    Public Function Undo() As T
        SyncLock _stackLock
            Return _undoStack.PopTo(_redoStack)
        End SyncLock
    End Function

    Public Function RedoPeek() As T
        Return _redoStack.Peek()
    End Function

    ''' <summary>
    ''' Fügt das getoppte Element der Redo-Liste ans Ende der Undo-Liste an, 
    ''' entfernt es von der Redo-Liste und gibt das Element zurück.
    ''' </summary>
    ''' <returns>Das von der Redo-Liste entfernte Element.</returns>
    Public Function Redo() As T
        SyncLock _stackLock
            Return _redoStack.PopTo(_undoStack)
        End SyncLock
    End Function

    Public Sub Clear()
        SyncLock _stackLock
            _undoStack.Clear()
            _redoStack.Clear()
        End SyncLock
    End Sub
End Class
End Namespace
