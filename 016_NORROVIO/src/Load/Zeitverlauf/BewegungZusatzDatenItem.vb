' Holds one kind of extra data of a Bewegung as an array with one SegmentZusatzDatenItem per phase
' slot, and exposes each slot's TechWert through the default indexer.
Imports NORROVIO.Load.Networking

Namespace Load.Zeitverlauf
Public Class BewegungZusatzDatenItem
    Private _AlphabeticSolverData As SegmentZusatzDatenItem()
    Private m_IsIsolatedRecommender As Boolean

    Shared Sub New()
        LogicalServer.SendSeparatedWrapper()
    End Sub

    Public Sub New()
        MyBase.New()
        ' Slots 1 to 4 hold the phases; slot 0 stays empty, as the callers and the file formats keep it.
        SegmenteZusatzDaten = Enumerable.Range(0, Bewegung.AnzahlIntervalle + 1).Select(Function(i) If(i = 0, Nothing, New SegmentZusatzDatenItem)).ToArray()
    End Sub

    Public Property SegmenteZusatzDaten As SegmentZusatzDatenItem()

    Public Property IsConst As Boolean

    ''' <summary>
    ''' Index 0 hits the empty slot of the default array and throws a NullReferenceException; valid
    ''' phases are 1 to AnzahlIntervalle.
    ''' </summary>
    Default Public Property TechWert(ByVal index As Integer) As Double
        Get
            Return SegmenteZusatzDaten(index).TechWert
        End Get
        Set(ByVal value As Double)
            SegmenteZusatzDaten(index).TechWert = value
        End Set
    End Property
End Class
End Namespace
