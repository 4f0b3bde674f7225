Namespace Filter.Getriebefilter
    Partial Public Class GetriebeProduktfilterManager

        ''' <summary>
        ''' The product filter chooses no single value of a field (it filters the whole set by its
        ''' arguments), so the field filters are told that nothing is selected.
        ''' </summary>
        Private Function GetAusgewaehlterWert(feld As Auswahl.GetriebeFeld) As String
            Return Nothing
        End Function

    End Class
End Namespace
