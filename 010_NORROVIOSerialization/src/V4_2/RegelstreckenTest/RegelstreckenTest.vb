' Extends a V4_2 controlled system with its list of calculation results, linked back to the V4_1
' test type.
Namespace V4_2.RegelstreckenTest
    Public Class RegelstreckenTest
        Inherits Regelstrecke.Regelstrecke

        Public Property Ergebnisse As List(Of Ergebnis)

        Public Overrides Function GetPreviousEntityType() As Type
            GetPreviousEntityType = GetType(V4_1.RegelstreckenTest.RegelstreckenTest)
        End Function

    End Class
End Namespace
