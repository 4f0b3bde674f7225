' Holds a minimum, maximum and start position for a load. Both constructors and SetData2Check
' store all three values together and reset a checked flag. The read-only properties return the
' stored values unchanged.
Option Strict Off

Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace Load.LastProfiler
Public Class LastPositionChecking

#Region "Fields"
    Private m_PosMin As Double

    Private m_PosMax As Double
    Private m_PosStart As Double
    ''' <summary>
    ''' Every SetData2Check call resets this flag to False, so any newly stored set of positions
    ''' counts as not yet checked.
    ''' </summary>
    Private m_IsGeprueft As Boolean


#End Region

    Public Sub New()
        ' Chains to the three-argument constructor with every position at 0.0, so a default
        ' instance reports 0 for PosMin, PosMax and PosStart.
        MyClass.New(0.0, 0.0, 0.0)
    End Sub
    '''<Summary>
    ''' Konstruktor mit Parameter
    ''' </summary>
    Public Sub New(ByVal pPosMin As Double, ByVal pPosmax As Double, ByVal pPosStart As Double)
        ' Goes through SetData2Check so that construction and later updates share one path and the
        ' checked flag always starts False.
        SetData2Check(pPosMin, pPosmax, pPosStart)
    End Sub

#Region "Public Methods"
    ''' <summary>
    ''' Replaces all three positions at once and enforces no order between them: a minimum larger
    ''' than the maximum is stored exactly as passed.
    ''' </summary>
    Public Sub SetData2Check(ByVal pPosMin As Double, ByVal pPosMax As Double, ByVal pPosStart As Double)
        m_PosMin = pPosMin
        m_PosMax = pPosMax
        m_PosStart = pPosStart
        m_IsGeprueft = False
    End Sub

    Public ReadOnly Property PosMin() As Double
        Get
            Return m_PosMin
        End Get
    End Property

    Public ReadOnly Property PosMax() As Double
        Get
            Return m_PosMax
        End Get
    End Property

    Public ReadOnly Property PosStart() As Double
        Get
            Return m_PosStart
        End Get
    End Property

#End Region

#Region "Functions"
    Public Function GetMinWegWert() As Double

    End Function

    '''<Summary>
    ''' Max-Wert im Absolut-Betrag
    ''' </summary>
    Public Function GetAbsoluteMaxWegWert() As Double

    End Function

    '''<Summary>
    ''' Max-Wert
    ''' </summary>
    Public Function GetMaxWegWert() As Double

    End Function


    Public Function GetMaxWegInRichtung(ByVal pRichtung As eWEGRichtung) As Double

    End Function


    Public Function CheckOKLastPosition4ZeitIntervalle(ByVal colZI As ZeitIntervallCollection) As Boolean
        Return True
    End Function

    Public Function GetStartPosition4ZeitIntervallWithIndex(ByVal colZI As ZeitIntervallCollection, ByVal pIndex As Integer) As Double

    End Function

    Default Public ReadOnly Property GetChildCopyForIndex(ByVal colZI As ZeitIntervallCollection, ByVal pIndex As Integer) As LastPositionChecking
        Get
            Return Nothing
        End Get

    End Property
#End Region

End Class
End Namespace
