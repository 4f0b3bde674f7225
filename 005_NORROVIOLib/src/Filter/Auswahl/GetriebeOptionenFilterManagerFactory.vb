' Holds one field filter factory and passes it, together with the caller's gear list, Baureihe,
' user values and Motor, into each new GetriebeOptionenFilterManager that Create builds.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Auswahl
Public Class GetriebeOptionenFilterManagerFactory

    Private ReadOnly _getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe)

    Public Sub New(getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe))
        _getriebeFeldFilterFactory = getriebeFeldFilterFactory
    End Sub


    Public Function Create(getriebeListe As ReadOnlyCollection(Of Getriebe), baureihe As String, benutzerwerte As Dictionary(Of GetriebeFeld, String), motor As Motor) As GetriebeOptionenFilterManager
        Return New GetriebeOptionenFilterManager(getriebeListe, baureihe, benutzerwerte, motor, _getriebeFeldFilterFactory)
    End Function

End Class
End Namespace
