Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries a complex load changed outside its design tab and the Guid of the design it belongs to.
    ''' </summary>
    Public Class KomplexeLastEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property KomplexeLast As Load.KomplexeLastFall
        Public ReadOnly Property AktuelleRegelstreckenGuid As Guid

        Public Sub New(komplexeLast As Load.KomplexeLastFall, aktuelleRegelstreckenGuid As Guid)
            _KomplexeLast = komplexeLast
            _AktuelleRegelstreckenGuid = aktuelleRegelstreckenGuid
        End Sub
    End Class
End Namespace
