' Maps each GetriebeFeld value to a GetriebeFeldEinstellung that pairs a display key with a
' function reading that field from a gear object as text. The table is built once in the
' constructor and afterwards only read through GetFeldEinstellung. A shared instance is created
' lazily on the first access to Instance.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Extensions

Namespace Filter.Auswahl
Public Class GetriebeFeldEinstellungen
    Private ReadOnly _getriebeFeldEinstellungen As IDictionary(Of GetriebeFeld, GetriebeFeldEinstellung)

    ''' <summary>
    ''' Lazy(Of T) with no arguments calls the public parameterless constructor and defaults to
    ''' thread-safe execution and publication, so concurrent first reads of Instance share a single
    ''' table; other code can still create further instances with New.
    ''' </summary>
    Private Shared ReadOnly InstanceLazy As Lazy(Of GetriebeFeldEinstellungen) = New Lazy(Of GetriebeFeldEinstellungen)()

    Public Shared ReadOnly Property Instance As GetriebeFeldEinstellungen
        Get
            Return InstanceLazy.Value
        End Get
    End Property

    Public Sub New()

        ' Each display key is a fixed string and need not match the enum name, for example "OPOb"
        ' for Oberfläche. Non-string values are turned into text here so that every reader returns a
        ' String.
        Dim result = New Dictionary(Of GetriebeFeld, GetriebeFeldEinstellung) From {
            {GetriebeFeld.Baureihe, New GetriebeFeldEinstellung("Serie", Function(g) g.Serie)},
            {GetriebeFeld.Baugröße, New GetriebeFeldEinstellung("Baugroesse", Function(g) g.Baugroesse.ToString())},
            {GetriebeFeld.Übersetzung, New GetriebeFeldEinstellung("Uebersetzung", Function(g) g.Uebersetzung.ToString())},
            {GetriebeFeld.Verdrehspiel, New GetriebeFeldEinstellung("OPVer", Function(g) g.OP_Ver)},
            {GetriebeFeld.Schmierung, New GetriebeFeldEinstellung("OPS", Function(g) g.OP_S)},
            {GetriebeFeld.Oberfläche, New GetriebeFeldEinstellung("OPOb", Function(g) g.OP_Obf)},
            {GetriebeFeld.AusführungAbtriebswelle, New GetriebeFeldEinstellung("OPAbW", Function(g) g.OP_AbW.ToStringFast())},
            {GetriebeFeld.AusführungAbtriebsflansch, New GetriebeFeldEinstellung("OPAbF", Function(g) g.OP_AbF)},
            {GetriebeFeld.Antriebssystem, New GetriebeFeldEinstellung("OPAntrSys", Function(g) g.OP_AntrSys)},
            {GetriebeFeld.DurchmesserSpannsystem, New GetriebeFeldEinstellung("OPSpann", Function(g) g.OP_Spa)},
            {GetriebeFeld.AusführungAntrieb, New GetriebeFeldEinstellung("OPAn", Function(g) g.OP_An)}
        }

        _getriebeFeldEinstellungen = result
    End Sub

    Public Function GetFeldEinstellung(getriebeFeld As GetriebeFeld) As GetriebeFeldEinstellung
        ' The indexer throws KeyNotFoundException for a field that has no entry in the table
        ' rather than returning Nothing.
        Return _getriebeFeldEinstellungen(getriebeFeld)
    End Function

End Class
End Namespace
