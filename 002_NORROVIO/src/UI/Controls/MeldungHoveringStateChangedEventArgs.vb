' Event data for a change in a result item's hover state, carrying the item and the new hovered
' flag.
Namespace UI.Controls

Public Class MeldungHoveringStateChangedEventArgs
    Inherits ValueChangedEventArgs(Of Boolean)

    Public ReadOnly Property ErgebnisItem As ErgebnisItem

    Public Sub New(ergebnisItem As ErgebnisItem, hovered As Boolean)
        ' The old value is always the opposite of the new one, so a change to True reports False
        ' as its previous value.
        MyBase.New(Not hovered, hovered)

        _ErgebnisItem = ergebnisItem
    End Sub

End Class

End Namespace
