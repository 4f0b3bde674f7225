Imports NORROVIO.UI.Controls
Namespace UI.Last
''' <summary>
''' Carries the same item and hover state as the base arguments and adds no data of its own.
''' </summary>
Public Class ErgebnisItemHoveringStateChangedDetailledEventArgs
    Inherits ErgebnisItemHoveringStateChangedEventArgs
    ''' <summary>
    ''' ein mouse Hover Event erhält den aktuellen Status
    ''' </summary>
    ''' <param name="e">
    ''' Status Object, für angewählte View/Item
    ''' </param>
    Public Sub New(e As ErgebnisItemHoveringStateChangedEventArgs)
        ' Copies the item and hover state from e, so e must not be Nothing.
        Me.New(e.ErgebnisItem, e.NewValue)
    End Sub

    ''' <summary>
    ''' Mouse Hover Event mit Ergebnis Item als Parameter
    ''' </summary>
    ''' <param name="ergebnisItem">
    ''' Item für das der Status verwendet wird
    ''' </param>
    ''' <param name="hovered">
    ''' aktueller Status
    ''' </param>
    Public Sub New(ergebnisItem As ErgebnisItem, hovered As Boolean)
        MyBase.New(ergebnisItem, hovered)
    End Sub
End Class
End Namespace
