' A serializable class visible only inside its assembly, in which each property getter and
' NaechsterWert return 0 whatever was passed in, while the constructors, setters, SetzeWertepaar
' and CalcErrSolver change no state, so callers always read 0 for XMin, XMax, Toleranz, Startwert
' and Ergebnis.
Namespace Solving
<Serializable()>
Friend Class SolverInitializer

    ''' <summary>
    ''' Because the class is marked Serializable, binary serialization stores these private fields
    ''' with each instance.
    ''' </summary>
    Private m_xMin As Double
    Private m_xMax As Double
    Private m_Toleranz As Double
    Private m_Startwert As Double
    Private m_IsKonvergiert As Boolean
    Private m_xAkt As Double
    Private m_yAkt As Double
    Private m_xAlt As Double
    Private m_yAlt As Double

#Region " Constructors "

    Public Sub New()

    End Sub

    Public Sub New(ByVal xMin As Double, ByVal xMax As Double, ByVal toleranz As Double, ByVal startwert As Double)

    End Sub

    Public Sub New(ByVal benennung As Double, ByVal langBenennung As Double, ByVal style As Double)

    End Sub

#End Region

#Region " Properties "

    Public Property XMin() As Double
        Get
            Return 0
        End Get
        Set(ByVal value As Double)
        End Set
    End Property

    Public Property XMax() As Double
        Get
            Return 0
        End Get
        Set(ByVal value As Double)
        End Set
    End Property

    Public Property Toleranz() As Double
        Get
            Return 0
        End Get
        Set(ByVal value As Double)
        End Set
    End Property

    Public Property Startwert() As Double
        Get
            Return 0
        End Get
        Set(ByVal value As Double)
        End Set
    End Property

    Public ReadOnly Property Ergebnis() As Double
        Get
            Return 0
        End Get
    End Property

#End Region

#Region " Methods "

    Public Sub SetzeWertepaar(ByVal x As Double, ByVal y As Double)

    End Sub

    ''' <summary>
    ''' Returns 0 for every y, including NaN, and does not depend on any earlier SetzeWertepaar
    ''' call.
    ''' </summary>
    Public Function NaechsterWert(ByVal y As Double) As Double
        Return 0
    End Function

#End Region

#Region " Helper Methods "

    Private Sub CalcErrSolver()


    End Sub

#End Region

End Class
End Namespace
