' Version 5 Regelstrecke test entry that adds a list of Ergebnis results and names the V4_4
' RegelstreckenTest as its predecessor type.
Imports NORROVIO.Serialization.V4_4

Namespace V5.RegelstreckenTest
    Public Class RegelstreckenTest
        Inherits Regelstrecke.Regelstrecke

        ''' <summary>
        ''' There is no initializer, so Ergebnisse stays Nothing until it is assigned.
        ''' </summary>
        Public Property Ergebnisse As List(Of Ergebnis)

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.RegelstreckenTest.RegelstreckenTest)
        End Function

    End Class
End Namespace
