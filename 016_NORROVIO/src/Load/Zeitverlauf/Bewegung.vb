' Models a movement as a ZeitIntervall with four phases: acceleration, constant travel, braking
' and pause. Calculate fills in the inputs that InputType leaves open and splits the time into
' phases, either by a fixed rule or by two manual ramps. It then rebuilds malSegemente and writes
' each phase's duration into the extra data. ZusatzDatenList holds one BewegungZusatzDatenItem per
' kind of extra data, with the phases in slots 1 to 4. GetEinzelSegmente turns the phases and
' these slots into separate EinzelSegment objects.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.Networking

Namespace Load.Zeitverlauf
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
    ''' <summary>
    ''' Eine Bewegung hat vier Phasen: Beschleunigen, konstante Fahrt, Bremsen, Pause.
    ''' </summary>
    Public Const AnzahlIntervalle As Integer = 4

    Shared Sub New()
        LogicalServer.SendSeparatedWrapper()
    End Sub

    'alle Beschleunigungsregeln
    Public Shared Function GetBeschleunigungsregeln() As Beschleunigungsregel()
        Return CType([Enum].GetValues(GetType(Beschleunigungsregel)), Beschleunigungsregel())
    End Function

    Public Shared Function GetBeschleunigungsregelNameSprachcode(ByVal typ As Beschleunigungsregel) As String
        ' Builds the language key from the member name, e.g. Regel_1_3 gives
        ' norrovio_Beschleunigungsregel_Regel_1_3.
        Return "norrovio_Beschleunigungsregel_" & typ.ToString()
    End Function

    Public Shared Function GetBeschleunigungsregelKurzerNameSprachcode(ByVal typ As Beschleunigungsregel) As String
    End Function

    Private Sub New()
        MyBase.New()

    End Sub
    Public Sub New(ByVal zusatzdatenDefaults As List(Of DatenDefaults))
        ' Creates one empty extra-data item per default, so a Nothing list yields no items while
        ' m_HiddenSolvers still becomes Nothing.
        Me.New(zusatzdatenDefaults, If(zusatzdatenDefaults, New List(Of DatenDefaults)).Select(Function(d) New BewegungZusatzDatenItem).ToList())
    End Sub

    Public Sub New(ByVal zusatzdatenDefaults As List(Of DatenDefaults), ByVal zusatzdatenListe As List(Of BewegungZusatzDatenItem))
        MyBase.New()
        m_HiddenSolvers = zusatzdatenDefaults
        ZusatzDatenList = zusatzdatenListe
        ' Eine neue Bewegung zeigt ihre vier Phasen (noch ohne Dauer) schon vor der ersten Berechnung.
        malSegemente = Enumerable.Range(0, AnzahlIntervalle).Select(Function(i) New ZeitSegment).ToList()
    End Sub

    Public Property ZusatzDatenList As List(Of BewegungZusatzDatenItem)

    ''' <summary>
    ''' Reading past the end appends empty items up to the index, e.g. index 5 on an empty list
    ''' leaves six items. A missing list is created first, and a negative index fails at the list
    ''' access.
    ''' </summary>
    Default Public Property ZusatzDatenItem(ByVal Index As Integer) As BewegungZusatzDatenItem
        Get
            If ZusatzDatenList Is Nothing Then ZusatzDatenList = New List(Of BewegungZusatzDatenItem)
            While ZusatzDatenList.Count <= Index
                ZusatzDatenList.Add(New BewegungZusatzDatenItem)
            End While
            Return ZusatzDatenList(Index)
        End Get
        Set(ByVal value As BewegungZusatzDatenItem)
            ' Reads through the getter first so the list has grown to hold the slot being
            ' replaced.
            Dim unused = ZusatzDatenItem(Index)
            ZusatzDatenList(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' When False, Calculate takes the manual path with both ramps, whatever BeschlRegel says.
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


    ''' <summary>
    ''' Calculate writes DtA and DtC as the durations of the acceleration and constant-travel
    ''' phases.
    ''' </summary>
    Public Property DtA As Double

    Public Property DtC As Double
    Public Property BeschleunigungBewegungUeberZeit As Boolean = True 'Ersatz für VariablerOffset


    Public Overrides Function CloneOnlyDynamic() As ZeitIntervall
        ' MemberwiseClone shares every reference field, so the copy then receives its own segment
        ' list and new extra-data items holding Clone results of each phase entry; slot 0 stays
        ' Nothing through the ?. call.
        Dim kopie = DirectCast(MemberwiseClone(), Bewegung)
        kopie.malSegemente = New List(Of ZeitSegment)(ZeitSegmente)
        kopie.ZusatzDatenList = If(ZusatzDatenList, New List(Of BewegungZusatzDatenItem)).Select(
            Function(z) New BewegungZusatzDatenItem With {.IsConst = z.IsConst, .SegmenteZusatzDaten = z.SegmenteZusatzDaten.Select(Function(s) s?.Clone()).ToArray()}).ToList()
        Return kopie
    End Function

    ''' <summary>
    ''' Die vier Phasen als Einzelsegmente (Beschleunigen, konstante Fahrt, Bremsen, Pause), jede mit
    ''' den Zusatzdaten ihrer Phase.
    ''' </summary>
    Public Function GetEinzelSegmente(ByVal beschleunigungBeschreibung As String, ByVal konstFahrtBeschreibung As String, ByVal bremsenBeschreibung As String, ByVal konstGeschwindigkeitBeschreibung As String) As EinzelSegment()
        Dim beschreibungen = {beschleunigungBeschreibung, konstFahrtBeschreibung, bremsenBeschreibung, konstGeschwindigkeitBeschreibung}
        Dim segmente = ZeitSegmente
        Dim result As New List(Of EinzelSegment)
        For phase As Integer = 0 To AnzahlIntervalle - 1
            ' Segments beyond the base list fall back to a new ZeitSegment, so all four phases are
            ' always returned.
            Dim zs As ZeitSegment = If(phase < segmente.Length, segmente(phase), New ZeitSegment)
            ' Only the last phase uses the Pause profile; all phases are given as time plus start
            ' and end speed.
            Dim einzel As New EinzelSegment(m_HiddenSolvers) With {
                .Beschreibung = beschreibungen(phase),
                .ProfileType = If(phase = AnzahlIntervalle - 1, ZeitintervallProfiltyp.Pause, ZeitintervallProfiltyp.Linear),
                .InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit,
                .Zeit = zs.tG, .StartGeschwindigkeit = zs.vA, .EndGeschwindigkeit = zs.vE}
            For index As Integer = 0 To If(ZusatzDatenList, New List(Of BewegungZusatzDatenItem)).Count - 1
                ' Extra data keeps its list index. Phase p reads slot p+1 because slot 0 of
                ' SegmenteZusatzDaten stays empty, and each segment gets the result of Clone.
                einzel(index) = ZusatzDatenList(index).SegmenteZusatzDaten(phase + 1).Clone()
            Next
            einzel.Calculate()
            result.Add(einzel)
        Next
        Return result.ToArray()
    End Function

    Friend Overrides Function AlsEinzelsegmente() As IEnumerable(Of EinzelSegment)
        ' All four phases carry this interval's own Beschreibung.
        Return GetEinzelSegmente(Beschreibung, Beschreibung, Beschreibung, Beschreibung)
    End Function

    ''' <summary>
    ''' Ergänzt aus zwei der Größen Zeit, Weg und MaxGeschwindigkeit (nach InputType) die dritte und
    ''' teilt die Bewegung in Beschleunigen, konstante Fahrt und Bremsen: nach Regel_1_3 je ein
    ''' Drittel der Zeit, nach Regel_1_2 je die Hälfte (Dreieck), von Hand (Manuell oder ohne Regel)
    ''' mit AnfangsBeschleinigung und EndBeschleinigung. Danach folgt die Pause. Der Weg einer
    ''' Bewegung ist v·(tb/2 + tc + tv/2).
    ''' </summary>
    Public Overrides Function Calculate() As Boolean
        Dim v As Double = MaxGeschwindigkeit
        Dim ta, tc, td As Double
        ' Without a rule the manual ramps apply; any rule other than Manuell goes through the
        ' fixed-share path below.
        Dim regel = If(MitBeschlRegel, BeschlRegel, Beschleunigungsregel.Manuell)
        If regel = Beschleunigungsregel.Manuell Then
            ' Returns before any property has changed when either ramp is not positive, since both
            ' are divisors.
            If AnfangsBeschleinigung <= 0 OrElse EndBeschleinigung <= 0 Then Return False
            ' c is the ramp time per unit of speed, so ta + td = |v|·c.
            Dim c As Double = 1 / AnfangsBeschleinigung + 1 / EndBeschleinigung
            Select Case InputType
                Case ZeitWegGeschwEingabetyp.ZeitWeg
                    ' From Zeit = ta + tc + td and Weg = v·(Zeit − |v|·c/2) follows c/2·v² −
                    ' Zeit·v + |Weg| = 0. The smaller root keeps tc = √diskriminante non-negative.
                    ' Example: both ramps 1, c = 2, Zeit = 4, Weg = 3 gives diskriminante 4, v =
                    ' 1, ta = td = 1, tc = 2.
                    Dim diskriminante = Zeit ^ 2 - 2 * c * Math.Abs(Weg)
                    If diskriminante < 0 Then Return False
                    ' The sign of Weg sets the direction; Weg = 0 gives v = 0 and puts all the
                    ' time into constant travel.
                    v = Math.Sign(Weg) * (Zeit - Math.Sqrt(diskriminante)) / c
                    MaxGeschwindigkeit = v
                Case ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                    If v = 0 Then Return False
                    ' Example: Weg = 3, v = 1, c = 2 gives Zeit = 3 + 1 = 4.
                    Zeit = Math.Abs(Weg / v) + Math.Abs(v) * c / 2
            End Select
            ta = Math.Abs(v) / AnfangsBeschleinigung
            td = Math.Abs(v) / EndBeschleinigung
            ' For other input types Zeit is taken as given, and tc turns negative when the ramps
            ' do not fit; the check below rejects that.
            tc = Zeit - ta - td
        Else
            ' Regel_1_2 gives halves (no constant travel) and every other rule gives thirds; with
            ' ta = td = Zeit·anteil the distance is v·Zeit·k.
            Dim anteil As Double = If(regel = Beschleunigungsregel.Regel_1_2, 1 / 2, 1 / 3)
            Dim k As Double = 1 - anteil
            Select Case InputType
                Case ZeitWegGeschwEingabetyp.ZeitWeg
                    If Zeit <= 0 Then Return False
                    ' Example with thirds: Zeit = 3 and Weg = 4 give k = 2/3, v = 2, and one
                    ' second per phase.
                    v = Weg / (Zeit * k)
                    MaxGeschwindigkeit = v
                Case ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                    If v = 0 Then Return False
                    ' Opposite signs of Weg and v give a negative Zeit, which the check below
                    ' rejects.
                    Zeit = Weg / (v * k)
            End Select
            ta = Zeit * anteil
            AnfangsBeschleinigung = If(ta > 0, v / ta, 0) ' the rule's ramp, as the load controls show it
            td = ta
            tc = Zeit - ta - td
        End If
        ' The tolerance absorbs rounding, such as Zeit − Zeit/2 − Zeit/2 ending slightly below
        ' zero. When False is returned here, MaxGeschwindigkeit, Zeit or AnfangsBeschleinigung may
        ' already have changed, while Weg and the segments keep their old values.
        If Zeit < 0 OrElse tc < -0.000000001 OrElse Pause < 0 Then Return False
        tc = Math.Max(tc, 0)
        ' Weg is recomputed from the phases, so it matches the input for ZeitWeg and is derived
        ' for the other input types.
        Weg = v * (ta / 2 + tc + td / 2)
        DtA = ta
        DtC = tc
        StartGeschwindigkeit = 0
        EndGeschwindigkeit = 0
        ' Ramps have constant acceleration ±v/t and cover the triangle v·t/2; a zero-length ramp
        ' gets acceleration 0 instead of a division by zero. The pause carries only its duration.
        malSegemente = New List(Of ZeitSegment) From {
            New ZeitSegment With {.tG = ta, .vA = 0, .vE = v, .aA = If(ta > 0, v / ta, 0), .aE = If(ta > 0, v / ta, 0), .s = v * ta / 2},
            New ZeitSegment With {.tG = tc, .vA = v, .vE = v, .s = v * tc},
            New ZeitSegment With {.tG = td, .vA = v, .vE = 0, .aA = If(td > 0, -v / td, 0), .aE = If(td > 0, -v / td, 0), .s = v * td / 2},
            New ZeitSegment With {.tG = Pause}}
        Dim dauern = {ta, tc, td, Pause}
        For Each item In If(ZusatzDatenList, New List(Of BewegungZusatzDatenItem))
            For phase As Integer = 0 To AnzahlIntervalle - 1
                ' Durations go into slots 1 to 4 of every extra-data item, in the phase order of
                ' dauern.
                item.SegmenteZusatzDaten(phase + 1).DauerInSekunden = dauern(phase)
            Next
        Next
        Return True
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


    Private Function CalcSortedCreator(ByRef instance As Double, ByVal reg As Double, ByVal pool As Double, ByVal spec2 As Double, ByVal param3 As Double, ByVal value4 As Beschleunigungsregel, Optional ByVal reference5 As Double = Nothing, Optional ByVal item6 As Double = Nothing) As Boolean
        'Funktion gibt True zurück, wenn Berechnung erfolgreich
        'kein Überlauf der zeitachse
    End Function

    Private Function ReadSolver(ByVal first As Double, ByVal attr As Double, ByVal pool As Double, ByVal ord2 As Double, ByVal setup3 As Beschleunigungsregel, Optional ByVal ord4 As Double = Nothing, Optional ByVal config5 As Double = Nothing) As Double
    End Function


    Public Overrides Sub Mirror()
        ' Negating speed and distance and recalculating reverses the direction with the same phase
        ' durations; the Boolean result of Calculate is discarded.
        MaxGeschwindigkeit = -MaxGeschwindigkeit
        Weg = -Weg
        Calculate()
    End Sub


    Public Sub ChangeAppType()

    End Sub

    ''' <summary>
    ''' Each App_*_Zusatzdata property casts its enum to a ZusatzDatenList index, growing the list
    ''' through the default indexer. It then addresses slot Phase, where 1 to 4 are the phases and 0
    ''' holds Nothing by default.
    ''' </summary>
    Public Property App_Allglast_Zusatzdata(ByVal Index As AllgLastZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ' The setter replaces the slot in the stored item. GetEinzelSegmente then clones the
            ' new entry, and for Phase 1 to 4 the next Calculate overwrites its DauerInSekunden.
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property

    Public Property App_RitzelZahnstange_Zusatzdata(ByVal Index As RitzelZahnstangeZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property
    Public Property App_Drehtisch_Zusatzdata(ByVal Index As DrehtischZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property

    Public Property App_Spindel_Zusatzdata(ByVal Index As SpindelZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property
    Public Property App_Riemen_Zusatzdata(ByVal Index As RiemenZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property
    Public Property App_Foerderband_Zusatzdata(ByVal Index As FoerderbandZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property
    Public Property App_Schubkurbel_Zusatzdata(ByVal Index As SchubkurbelZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property
    Public Property App_Wickler_Zusatzdata(ByVal Index As WicklerZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same scheme with FahrantriebZDType as the index; different enums reach the same
    ''' list entry when their numeric values match.
    ''' </summary>
    Public Property App_Fahrantrieb_Zusatzdata(ByVal Index As FahrantriebZDType, ByVal Phase As Integer) As SegmentZusatzDatenItem
        Get
            Return ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase)
        End Get
        Set(ByVal value As SegmentZusatzDatenItem)
            ZusatzDatenItem(CInt(Index)).SegmenteZusatzDaten(Phase) = value
        End Set
    End Property
End Class
End Namespace
