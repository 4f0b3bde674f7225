' Creates the gear filters for one field, given a callback that returns the currently selected
' value for any field.
Imports Sc = System.Collections.Generic
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Auswahl
Public Class GetriebeFeldFilterFactory
    Implements IFeldFilterFactory(Of GetriebeFeld, Getriebe)

    Public Function Create(feld As GetriebeFeld, ausgewaehlterWertErmitteln As Func(Of GetriebeFeld, String)) As Sc.IEnumerable(Of IFeldFilter(Of GetriebeFeld, Getriebe)) Implements IFeldFilterFactory(Of GetriebeFeld, Getriebe).Create
        ' The GetriebeFeldFilter sequence is returned as IFeldFilter items through the covariance
        ' of IEnumerable.
        Return GetGetriebeZusatzFilter(feld, ausgewaehlterWertErmitteln)
    End Function

    ''' <summary>
    ''' As an iterator, its body runs only when the caller enumerates the result, not when Create is
    ''' called.
    ''' </summary>
    Protected Overridable Iterator Function GetGetriebeZusatzFilter(getriebeFeld As GetriebeFeld, ausgewaehlterWertErmitteln As Func(Of GetriebeFeld, String)) As Sc.IEnumerable(Of GetriebeFeldFilter)

    End Function

End Class
End Namespace
