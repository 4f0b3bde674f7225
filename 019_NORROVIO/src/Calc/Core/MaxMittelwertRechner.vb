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

        Public Sub New(ByVal anzahlWerte As Integer, ByVal gesamtBereich As Double, ByVal intervallBereich As Double)

        End Sub

        ''' <summary>
        ''' Default property, so an instance can be indexed directly as rechner(i).
        ''' </summary>
        Default Public Property Wert(ByVal pIndex As Integer) As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)
            End Set
        End Property

        ''' <summary>
        ''' Returns a plain Double although the backing field is Nullable, so callers cannot tell an
        ''' unset maximum from a computed one.
        ''' </summary>
        Public ReadOnly Property MaxMittelWert() As Double
            Get
                Return 0
            End Get
        End Property


#Region "Private Methoden"

        Private Function BerechneMaximum() As Double
            Return 0
        End Function

        Private Function BerechneIntervallMittelwert() As Double
            Return 0
        End Function

        Private Function BerechneGesamtwert() As Double
            Return 0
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
