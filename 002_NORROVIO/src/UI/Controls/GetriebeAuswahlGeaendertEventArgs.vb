' Carries the selected Getriebe to event handlers, along with a flag telling them whether to clear
' the redo stack; both are fixed at construction.
Imports NORROVIO.DriveControl.Entities

Namespace UI.Controls

Public Class GetriebeAuswahlGeaendertEventArgs
    Inherits System.EventArgs

    ''' <summary>
    ''' If omitted, ResetRedoStack defaults to True.
    ''' </summary>
    Public Sub New(getriebe As DriveControl.Entities.Getriebe, Optional resetRedoStack As Boolean = True)
        ' Read-only auto-properties are set through their backing fields, and the argument is
        ' stored without a null check.
        _Getriebe = getriebe
        _ResetRedoStack = resetRedoStack
    End Sub

    Public ReadOnly Property Getriebe As DriveControl.Entities.Getriebe

    Public ReadOnly Property ResetRedoStack As Boolean

End Class
End Namespace
