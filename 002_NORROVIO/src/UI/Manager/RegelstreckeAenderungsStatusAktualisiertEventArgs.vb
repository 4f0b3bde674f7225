' Event data that maps each design to whether it counts as changed; the second constructor builds
' that map with one shared flag.
Imports NORROVIO.UI.Controls

Namespace UI.Manager
Public Class RegelstreckeAenderungsStatusAktualisiertEventArgs
    Inherits EventArgs
    Private _StatusAktualisierungen As Dictionary(Of IRegelstrecke, Boolean)

    Public Sub New(statusAktualisierungen As Dictionary(Of IRegelstrecke, Boolean))
        _StatusAktualisierungen = statusAktualisierungen
    End Sub

    ''' <summary>
    ''' The same change status for each of the given designs.
    ''' </summary>
    Public Sub New(regelstrecken As IEnumerable(Of IRegelstrecke), geaendert As Boolean)
        ' ToDictionary throws on duplicate keys, so the designs passed must be distinct under the
        ' key's equality.
        Me.New(regelstrecken.ToDictionary(Function(r) r, Function(r) geaendert))
    End Sub

    Public ReadOnly Property StatusAktualisierungen As Dictionary(Of IRegelstrecke, Boolean)
        Get
            Return _StatusAktualisierungen
        End Get
    End Property
End Class
End Namespace
