Namespace NORROVIO.Calc.Core

    Public Class MaxMittelwertRechner

        ''' <summary>
        ''' ReadOnly fixes only the array reference. The elements stay writable, for example through
        ''' the default property.
        ''' </summary>
        Private ReadOnly m_Werte() As Double

        ''' <summary>
        ''' Welcher Wert wird zuerst preisgegeben
        ''' </summary>
        ''' <remarks></remarks>
        Private ReadOnly m_StartIndex As Integer

        ''' <summary>
        ''' Anzahl der gewünschten Mittelwerte (entspricht den Intervallen)
        ''' </summary>
        ''' <remarks></remarks>
        Private ReadOnly m_IntervallAnzahl As Integer

        ''' <summary>
        ''' Kann der Grenzbereich sein das den gesamt Wert begrenzt
        ''' </summary>
        ''' <remarks></remarks>
        Private ReadOnly m_GesamtBereich As Double

        ''' <summary>
        ''' Größe des Intervallbereiches auf dem das Maximale liegt
        ''' </summary>
        ''' <remarks></remarks>
        Private ReadOnly m_IntervallBereich As Double

        ''' <summary>
        ''' Das Maximale auf dem Bereich "m_IntervallBereich" für N "m_IntervallAnzahl"
        ''' </summary>
        ''' <remarks></remarks>
        Private m_MaxMittelWert As Nullable(Of Double)

        Private ReadOnly m_Zustand As Zustand

        ''' <summary>
        ''' anzahlWerte Werte gleichen Abstands über gesamtBereich (z. B. Zeit); MaxMittelWert ist das
        ''' größte Mittel über ein Fenster der Breite intervallBereich, oder das Mittel über alle,
        ''' wenn das Fenster den ganzen Bereich deckt.
        ''' </summary>
        Public Sub New(ByVal anzahlWerte As Integer, ByVal gesamtBereich As Double, ByVal intervallBereich As Double)
            ReDim m_Werte(Math.Max(anzahlWerte, 1) - 1)
            m_GesamtBereich = gesamtBereich
            m_IntervallBereich = intervallBereich
            m_IntervallAnzahl = If(gesamtBereich > 0, CInt(Math.Max(1, Math.Min(m_Werte.Length, Math.Round(intervallBereich / gesamtBereich * m_Werte.Length)))), m_Werte.Length)
        End Sub

        ''' <summary>
        ''' Default property, so an instance can be indexed directly as rechner(i).
        ''' </summary>
        Default Public Property Wert(ByVal pIndex As Integer) As Double
            Get
                Return m_Werte(pIndex)
            End Get
            Set(ByVal value As Double)
                m_Werte(pIndex) = value
                m_MaxMittelWert = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Returns a plain Double although the backing field is Nullable, so callers cannot tell an
        ''' unset maximum from a computed one.
        ''' </summary>
        Public ReadOnly Property MaxMittelWert() As Double
            Get
                If Not m_MaxMittelWert.HasValue Then m_MaxMittelWert = BerechneMaximum()
                Return m_MaxMittelWert.Value
            End Get
        End Property


#Region "Private Methoden"

        Private Function BerechneMaximum() As Double
            If m_IntervallBereich >= m_GesamtBereich OrElse m_IntervallAnzahl >= m_Werte.Length Then Return BerechneGesamtwert()
            Return BerechneIntervallMittelwert()
        End Function

        Private Function BerechneIntervallMittelwert() As Double
            Dim summe = m_Werte.Take(m_IntervallAnzahl).Sum()
            Dim maximum = summe
            For i = m_IntervallAnzahl To m_Werte.Length - 1
                summe += m_Werte(i) - m_Werte(i - m_IntervallAnzahl)
                maximum = Math.Max(maximum, summe)
            Next
            Return maximum / m_IntervallAnzahl
        End Function

        Private Function BerechneGesamtwert() As Double
            Return m_Werte.Average()
        End Function

#End Region

        ''' <summary>
        ''' Leer is 0, so a Zustand field left at its default reads as Leer.
        ''' </summary>
        Private Enum Zustand As Integer
            Leer = 0
            Gefuellt = 1
            Berechnet = 2
        End Enum

    End Class

End Namespace
