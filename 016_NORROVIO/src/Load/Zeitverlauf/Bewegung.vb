Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.Networking

Namespace Load.Zeitverlauf
''' <summary>
''' Every field, including stateCaches and m_HiddenSolvers, is serialized with the object, so each
''' field type must itself be serializable or serialization throws.
''' </summary>
<Serializable>
Public Class Bewegung
    Inherits ZeitIntervall
    Private m_ViewerSolver As Double
    Private isSequentialSolver As Boolean
    Private solverSet As Beschleunigungsregel
    Private _SolverMatcher As Double
    Private m_SetAggregator As Double
    Private solverIterator As Double
    Private commandWorker As Double
    Private transferableSolver As Double
    Private staticDictionary As Double
    Private consumerWrapper As Double
    Private _SolverGateway As Double
    Private solverObject As Double
    Private _VirtualSolver As Double
    Private m_RunnerSolver As Double
    Private stateCaches As List(Of BewegungZusatzDatenItem)
    Private isObserverCalculator As Boolean
    ' Bewegung im Allgemeinen
    Private ReadOnly m_HiddenSolvers As List(Of DatenDefaults)
    Private trackerExplorer As RuckEingabetyp
    Private _VisualSolver As RuckEingabetyp
    Private isStaticSolver As Boolean


    ''' <summary>
    ''' Runs once per AppDomain before the first use of Bewegung; an exception here turns every
    ''' later access to the type into a TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        LogicalServer.SendSeparatedWrapper()
    End Sub

    'alle Beschleunigungsregeln
    Public Shared Function GetBeschleunigungsregeln() As Beschleunigungsregel()
    End Function

    Public Shared Function GetBeschleunigungsregelNameSprachcode(ByVal typ As Beschleunigungsregel) As String
    End Function

    Public Shared Function GetBeschleunigungsregelKurzerNameSprachcode(ByVal typ As Beschleunigungsregel) As String
    End Function

    ''' <summary>
    ''' Private, so code outside this class must pass a defaults list through one of the public
    ''' constructors.
    ''' </summary>
    Private Sub New()
        MyBase.New()

    End Sub
    Public Sub New(ByVal zusatzdatenDefaults As List(Of DatenDefaults))
        MyBase.New()

    End Sub

    Public Sub New(ByVal zusatzdatenDefaults As List(Of DatenDefaults), ByVal zusatzdatenListe As List(Of BewegungZusatzDatenItem))
        MyBase.New()

    End Sub

    Public Property ZusatzDatenList As List(Of BewegungZusatzDatenItem)

    ''' <summary>
    ''' Default property, so an instance can be indexed directly as bewegung(i).
    ''' </summary>
    Default Public Property ZusatzDatenItem(ByVal Index As Integer) As BewegungZusatzDatenItem
        Get
        End Get
        Set(ByVal value As BewegungZusatzDatenItem)
        End Set
    End Property

    ''' <summary>
    ''' Property initializers run in every constructor right after MyBase.New, so new instances
    ''' start with True. Deserialization runs no constructor and takes the stored value instead.
    ''' </summary>
    Public Property MitBeschlRegel As Boolean = True


    Public Property BeschlRegel As Beschleunigungsregel

    Public Property AnfangsRuckInputType As RuckEingabetyp


    Public Property EndRuckInputType As RuckEingabetyp

    Public Property MaxGeschwindigkeit As Double

    Public Property AnfangsBeschleinigung As Double

    Public Property EndBeschleinigung As Double
    Public Property AnfangsSKurveProz As Double
    Public Property EndSKurveProz As Double


    Public Property AnfangsRuck As Double
    Public Property EndRuck As Double
    Public Property Pause As Double


    Public Property DtA As Double

    Public Property DtC As Double
    ''' <summary>
    ''' Starts True in every constructed instance, for the same reason as MitBeschlRegel.
    ''' </summary>
    Public Property BeschleunigungBewegungUeberZeit As Boolean = True 'Ersatz für VariablerOffset


    Public Overrides Function CloneOnlyDynamic() As ZeitIntervall
    End Function

    Public Function GetEinzelSegmente(ByVal beschleunigungBeschreibung As String, ByVal konstFahrtBeschreibung As String, ByVal bremsenBeschreibung As String, ByVal konstGeschwindigkeitBeschreibung As String) As EinzelSegment()
    End Function

    Public Overrides Function Calculate() As Boolean
    End Function


    ' muss bei Änderung einer Eingangsgröße aufgerufen werden.
    Friend Sub CalcInterruptibleError()
    End Sub


    Private Function CalcResponsiveUser(ByVal spec As Double, ByVal visitor As Double) As Boolean
    End Function

    Private Sub GetNextSegmentedModel(ByVal instance As Double, ByVal col As Beschleunigungsregel)

    End Sub

    Private Function SolveStatelessNotifier(ByVal ident As Double, ByVal cont As Double, ByVal helper As Double) As Double
    End Function


    Public Sub ResetAllSegmentsTimeToZero()
    End Sub


    ''' <summary>
    ''' Optional Double parameters default to Nothing, which is 0.0, so an omitted reference5 or
    ''' item6 cannot be told apart from an explicit 0. instance is ByRef, so the caller's variable
    ''' may be overwritten.
    ''' </summary>
    Private Function CalcSortedCreator(ByRef instance As Double, ByVal reg As Double, ByVal pool As Double, ByVal spec2 As Double, ByVal param3 As Double, ByVal value4 As Beschleunigungsregel, Optional ByVal reference5 As Double = Nothing, Optional ByVal item6 As Double = Nothing) As Boolean
        'Funktion gibt True zurück, wenn Berechnung erfolgreich
        'kein Überlauf der zeitachse
    End Function

    ''' <summary>
    ''' An omitted ord4 or config5 arrives as 0.0, the same as a passed zero.
    ''' </summary>
    Private Function ReadSolver(ByVal first As Double, ByVal attr As Double, ByVal pool As Double, ByVal ord2 As Double, ByVal setup3 As Beschleunigungsregel, Optional ByVal ord4 As Double = Nothing, Optional ByVal config5 As Double = Nothing) As Double
    End Function


    Public Overrides Sub Mirror()

    End Sub


    Public Sub ChangeAppType()

    End Sub

    Public Property App_Allglast_Zusatzdata(ByVal Index As AllgLastZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property

    Public Property App_RitzelZahnstange_Zusatzdata(ByVal Index As RitzelZahnstangeZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property
    Public Property App_Drehtisch_Zusatzdata(ByVal Index As DrehtischZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property

    Public Property App_Spindel_Zusatzdata(ByVal Index As SpindelZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property
    Public Property App_Riemen_Zusatzdata(ByVal Index As RiemenZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property
    Public Property App_Foerderband_Zusatzdata(ByVal Index As FoerderbandZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property
    Public Property App_Schubkurbel_Zusatzdata(ByVal Index As SchubkurbelZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property
    Public Property App_Wickler_Zusatzdata(ByVal Index As WicklerZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property
    Public Property App_Fahrantrieb_Zusatzdata(ByVal Index As FahrantriebZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
        End Set
    End Property
End Class
End Namespace
