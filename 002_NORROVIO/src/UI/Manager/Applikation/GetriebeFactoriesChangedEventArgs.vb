' Event data for a change of gear factories. It carries one gear field filter factory, which is
' stored exactly as passed, with no null check, and is exposed read-only.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl

Namespace UI.Manager.Applikation
    Public Class GetriebeFactoriesChangedEventArgs
        Inherits EventArgs
        Public Sub New(
            getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe))
            _GetriebeFeldFilterFactory = getriebeFeldFilterFactory
        End Sub
        Private _GetriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe)

        Public ReadOnly Property GetriebeFeldFilterFactory() As IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe)
            Get
                Return _GetriebeFeldFilterFactory
            End Get
        End Property
    End Class
End Namespace
