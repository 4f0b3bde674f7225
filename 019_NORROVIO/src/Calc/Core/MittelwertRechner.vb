Namespace NORROVIO.Calc.Core
    ''' <summary>
    ''' Dient zur Berechnung von veritablen Mittelwerten.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class MittelwertRechner
        ''' <summary>
        ''' ReadOnly, so the exponent is fixed per instance. A different power needs a new
        ''' MittelwertRechner.
        ''' </summary>
        Private ReadOnly m_Potenz As Double
        Private ReadOnly m_NennerBruchFaktor As Double
        ''' <summary>
        ''' The sums are not ReadOnly, so ResetSumme can restart accumulation on the same instance
        ''' while the exponent and denominator factor stay.
        ''' </summary>
        Private m_Summe As Double
        Private m_NennerSumme As Double
        Private m_Merker1 As Boolean
        Private m_Merker2 As Boolean


        ''' <summary>
        ''' Erzwingt die Registration eines standardisierten Nenners
        ''' </summary>
        ''' <param name="potenz">Potenz. Zum Beispiel ist 2 für quadratische Summen Mittelwerte.</param>
        ''' <param name="nennerBruchFactor">Standardisierter Nenner</param>
        ''' <remarks></remarks>
        Public Sub New(Optional ByVal potenz As Double = 1, Optional ByVal nennerBruchFactor As Double = 1)
            m_Potenz = potenz
            m_NennerBruchFaktor = nennerBruchFactor
        End Sub

        ''' <summary>
        ''' Eine Instanz und Summierer für die Nennerwerterfassung
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Add(ByVal summandWert As Double, Optional ByVal nennerWert As Double = 1)
            ' Der Betrag des Summanden geht mit der Potenz ein, gewichtet mit dem Nennerwert (z. B.
            ' Dauer oder Dauer mal Drehzahl): Mittelwert = (Σ |x|^p·w / (Σ w · Nennerfaktor))^(1/p).
            m_Summe += Math.Abs(summandWert) ^ m_Potenz * nennerWert
            m_NennerSumme += nennerWert
            m_Merker1 = True
        End Sub

        Public ReadOnly Property NennerSummeWert() As Double
            Get
                Return m_NennerSumme
            End Get
        End Property

        ''' <summary>
        ''' Enumeriert alle Summanden eines Mittelwertes um seine Berechnung vorzubereiten
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub ResetSumme()
            m_Summe = 0
            m_NennerSumme = 0
            m_Merker1 = False
        End Sub

        Public ReadOnly Property Mittelwert() As Double
            Get
                Dim nenner = m_NennerSumme * m_NennerBruchFaktor
                If Not m_Merker1 OrElse nenner = 0 Then Return 0
                Return (m_Summe / nenner) ^ (1 / m_Potenz)
            End Get
        End Property

#Region "Private Methoden"

        Private Function GetAnzahl() As Integer
            Return If(m_Merker1, 1, 0)
        End Function

#End Region
    End Class

End Namespace
