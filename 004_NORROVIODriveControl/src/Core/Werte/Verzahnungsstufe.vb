' Plain data holders with no logic of their own. A gear stage record, identified by a string key,
' carries Double and String values, an optional list of load entries and one curve object. The
' curve object holds a flag, a point dictionary keyed by Double, and three Double arrays.
Namespace Core.Werte

    Public Class Verzahnungsstufe

        Public Property key As String
        Public Property A_Lh As Double
        Public Property A_T As Double
        Public Property A_D As Double

        Public Property Lh As Double
        Public Property i As Double
        Public Property i_ab As Double

        ''' <summary>
        ''' The list is not created here, so it stays Nothing until a caller assigns one.
        ''' </summary>
        Public Property Auslastungskollektiv As List(Of VerzahnungsstufeAuslastung)

        Public Property T_max As Double
        Public Property T_Dauer As Double

        Public Property fSchmierung As Double

        Public Property Grenzflanke As String
        Public Property Oberflaeche As String
        Public Property x_pl As Double

        Public Property Woehlerlinie As Woehlerlinie

    End Class

    Public Class VerzahnungsstufeAuslastung

        Public Property SumLW As Double
        Public Property T As Double

    End Class

    Public Class Woehlerlinie

        Public Property Ueberlast As Boolean
        ''' <summary>
        ''' The dictionary is also left Nothing, and nothing checks that the arrays below have
        ''' matching lengths.
        ''' </summary>
        Public Property Datenpunkte As Dictionary(Of Double, Double)

        Public Property LWK As Double()
        Public Property k As Double()
        Public Property f As Double()

    End Class

End Namespace
