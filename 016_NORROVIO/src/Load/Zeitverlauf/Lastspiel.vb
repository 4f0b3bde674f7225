Option Explicit On
Option Infer Off
Option Strict On

Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Mess
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Load.Mathematik

Namespace Load.Zeitverlauf

    ''' <summary>
    ''' SerializableAttribute is not inherited, so EinzelSegment needs its own even though
    ''' ZeitIntervall carries one. Any further subclass must carry it as well for binary
    ''' serialization.
    ''' </summary>
    <Serializable()>
    Public Class EinzelSegment : Inherits ZeitIntervall
#Region "Felder"

        Private m_BeschleunigungType As Beschleunigungsart

        Private m_BeschleunigungMin As Double
        Private m_BeschleunigungMax As Double
        Private m_SKurveProz As Double
        Private m_Ruck As Double

        Private m_ZusatzDatenList As List(Of SegmentZusatzDatenItem)
        Private m_ZusatzdatenInitialisiert As Boolean
        Private m_ZusatzdatenDefaults As List(Of DatenDefaults)
        Private m_RuckInputType As RuckEingabetyp
#End Region


#Region "Konstruktoren"

        ''' <summary>
        ''' Private, so code outside the class can only create a segment through the constructor
        ''' that takes the defaults list. Code in this class and reflection-based serializers can
        ''' still reach this one.
        ''' </summary>
        Private Sub New()
            'für Serialisierung 
        End Sub

        Sub New(zusatzdatenDefaults As List(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults))
            m_ZusatzdatenDefaults = zusatzdatenDefaults
            m_ZusatzDatenList = New List(Of SegmentZusatzDatenItem)
            For Each datenDefault As DatenDefaults In If(zusatzdatenDefaults, New List(Of DatenDefaults))
                m_ZusatzDatenList.Add(New SegmentZusatzDatenItem With {.Name = datenDefault.Name})
            Next
            m_ZusatzdatenInitialisiert = True
            ' Ein neues Segment ist eine Rampe; Pause (0) muss ausdrücklich gesetzt werden.
            ProfileType = ZeitintervallProfiltyp.Linear
            ' Wie eine neue Bewegung zeigt es seinen (noch leeren) Abschnitt schon vor der ersten Berechnung.
            malSegemente = New List(Of ZeitSegment) From {New ZeitSegment}
        End Sub


#End Region

#Region "Eigenschaften"        

        Property ZusatzDatenList() As List(Of SegmentZusatzDatenItem)
            Get
                If m_ZusatzDatenList Is Nothing Then m_ZusatzDatenList = New List(Of SegmentZusatzDatenItem)
                Return m_ZusatzDatenList
            End Get
            Set(value As List(Of SegmentZusatzDatenItem))
                m_ZusatzDatenList = value
            End Set
        End Property

        ''' <summary>
        ''' Default makes seg(i) mean seg.ZusatzDatenItem(i). XmlSerializer skips parameterized
        ''' properties, so neither this one nor the App_ indexers put anything into XML. Of these
        ''' members only ZusatzDatenList, which is public and settable, can carry the items there.
        ''' </summary>
        Default Public Property ZusatzDatenItem(ByVal index As Integer) As SegmentZusatzDatenItem
            Get
                ' A value slot that the defaults did not create yet is added on first use.
                While ZusatzDatenList.Count <= index
                    ZusatzDatenList.Add(New SegmentZusatzDatenItem With {.DauerInSekunden = Zeit})
                End While
                Return ZusatzDatenList(index)
            End Get
            Set(value As SegmentZusatzDatenItem)
                Dim unused As SegmentZusatzDatenItem = ZusatzDatenItem(index)
                ZusatzDatenList(index) = value
            End Set
        End Property
        Public Overloads Property RuckInputType As RuckEingabetyp
            Get
                Return m_RuckInputType
            End Get
            Set(value As RuckEingabetyp)
                m_RuckInputType = value
            End Set
        End Property
        Property BeschleunigungType() As Beschleunigungsart
            Get
                Return m_BeschleunigungType
            End Get
            Set(value As Beschleunigungsart)
                m_BeschleunigungType = value
            End Set
        End Property
        Property BeschleunigungMin() As Double
            Get
                Return m_BeschleunigungMin
            End Get
            Set(value As Double)
                m_BeschleunigungMin = value
            End Set
        End Property
        Property BeschleunigungMax() As Double
            Get
                Return m_BeschleunigungMax
            End Get
            Set(value As Double)
                m_BeschleunigungMax = value
            End Set
        End Property
        Property SKurveProz() As Double
            Get
                Return m_SKurveProz
            End Get
            Set(value As Double)
                m_SKurveProz = value
            End Set
        End Property

        Public Overloads Property Ruck() As Double
            Get
                Return m_Ruck
            End Get
            Set(value As Double)
                m_Ruck = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer writes only public members that can be both read and set, so RuckMax is
        ''' not stored in XML output. After loading, its value comes from this getter alone.
        ''' </summary>
        Public ReadOnly Property RuckMax() As Double
            Get
                Return ZeitSegmente.Select(Function(z As ZeitSegment) Math.Abs(z.r)).DefaultIfEmpty(0).Max()
            End Get
        End Property
#End Region

#Region "Methoden"

        ''' <summary>
        ''' Ergänzt aus zwei der drei Größen Zeit, Weg und Geschwindigkeit (nach InputType) die
        ''' dritte für eine Rampe mit konstanter Beschleunigung von StartGeschwindigkeit auf
        ''' EndGeschwindigkeit; eine Pause steht still. False, wenn die Eingaben keine Rampe ergeben.
        ''' </summary>
        Public Overloads Overrides Function Calculate() As Boolean
            If ProfileType = ZeitintervallProfiltyp.Pause Then
                StartGeschwindigkeit = 0
                EndGeschwindigkeit = 0
                Weg = 0
            Else
                Select Case InputType
                    Case ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        Weg = (StartGeschwindigkeit + EndGeschwindigkeit) / 2 * Zeit
                    Case ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                        If StartGeschwindigkeit + EndGeschwindigkeit = 0 Then Return False
                        Zeit = 2 * Weg / (StartGeschwindigkeit + EndGeschwindigkeit)
                    Case ZeitWegGeschwEingabetyp.ZeitWeg
                        If Zeit <= 0 Then Return False
                        EndGeschwindigkeit = 2 * Weg / Zeit - StartGeschwindigkeit
                End Select
            End If
            If Zeit < 0 OrElse Double.IsNaN(Zeit) OrElse Double.IsInfinity(Zeit) Then Return False
            SolveGlobalSolver()
            Return True
        End Function


        ''' <summary>
        ''' Löst das Globale Gleichungssystem (GGSL).
        ''' </summary>
        ''' <remarks></remarks>
        Friend Sub SolveGlobalSolver()
            Dim a As Double = If(Zeit > 0, (EndGeschwindigkeit - StartGeschwindigkeit) / Zeit, 0)
            malSegemente = New List(Of ZeitSegment) From {
                New ZeitSegment With {.tG = Zeit, .s = Weg, .vA = StartGeschwindigkeit, .vE = EndGeschwindigkeit, .aA = a, .aE = a, .r = 0}}
            For Each item As SegmentZusatzDatenItem In ZusatzDatenList
                item.DauerInSekunden = Zeit
            Next
        End Sub


        ''' <summary>
        ''' Es werden nur die dynamischen ZeitSegmente geclont. 
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Overrides Function CloneOnlyDynamic() As ZeitIntervall
            Dim kopie As EinzelSegment = DirectCast(MemberwiseClone(), EinzelSegment)
            kopie.malSegemente = New List(Of ZeitSegment)(ZeitSegmente)
            kopie.m_ZusatzDatenList = ZusatzDatenList.Select(Function(z As SegmentZusatzDatenItem) z.Clone()).ToList()
            Return kopie
        End Function

        Public Sub ReplaceZeitSegment(newSegment As ZeitSegment)
            malSegemente = New List(Of ZeitSegment) From {newSegment}
            Zeit = newSegment.tG
            Weg = newSegment.Calc_s(newSegment.tG)
            StartGeschwindigkeit = newSegment.vA
            EndGeschwindigkeit = newSegment.Calc_v(newSegment.tG)
        End Sub

        Public Sub ResetSegmentTimeToZero()
            Zeit = 0
            Weg = 0
            SolveGlobalSolver()
        End Sub

        Public Overloads Overrides Sub Mirror()
            StartGeschwindigkeit = -StartGeschwindigkeit
            EndGeschwindigkeit = -EndGeschwindigkeit
            Weg = -Weg
            SolveGlobalSolver()
        End Sub

        Public Sub ChangeAppType()
        End Sub

        Friend Overrides Iterator Function AlsEinzelsegmente() As IEnumerable(Of EinzelSegment)
            Yield Me
        End Function

#End Region

#Region "Eigenschaften Applikationen Zusatzdaten"
#Region "Allgemeine Lastmomente"
        ''' <summary>
        ''' Like the other App_ properties, this one is indexed by an enum nested in ZeitIntervall,
        ''' so callers pass a member such as AllgLastZDType.eFa. Under Option Strict a plain Integer
        ''' needs an explicit conversion.
        ''' </summary>
        Public Overloads Property App_Allglast_Zusatzdata(Index As AllgLastZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property
#End Region

#Region "Ritzel Zahnstange"
        Public Overloads Property App_RitzelZahnstange_Zusatzdata(Index As RitzelZahnstangeZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property
#End Region


#Region "Drehtisch"
        Public Overloads Property App_Drehtisch_Zusatzdata(Index As DrehtischZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property
#End Region

#Region "Spindel"

        Public Overloads Property App_Spindel_Zusatzdata(Index As SpindelZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property

#End Region

#Region "Riemen Trieb"

        Public Overloads Property App_Riemen_Zusatzdata(Index As RiemenZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property

#End Region
#Region "Förderband"

        Public Overloads Property App_Foerderband_Zusatzdata(Index As FoerderbandZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property
#End Region
#Region "Schubkurbel"

        Public Overloads Property App_Schubkurbel_Zusatzdata(Index As SchubkurbelZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property

#End Region
#Region "Wickler"


        Public Overloads Property App_Wickler_Zusatzdata(Index As WicklerZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property

#End Region
#Region "Fahrantrieb"


        Public Overloads Property App_Fahrantrieb_Zusatzdata(Index As FahrantriebZDType) As SegmentZusatzDatenItem
            Get
                Return ZusatzDatenItem(CInt(Index))
            End Get
            Set(value As SegmentZusatzDatenItem)
                ZusatzDatenItem(CInt(Index)) = value
            End Set
        End Property
#End Region

#End Region

    End Class

    ''' <summary>
    ''' Eine Klasse zur Zusammenfassung der Eigenschaften von Datenitem in einem Zeitsegment
    ''' </summary>
    ''' <remarks></remarks>

    '''PROGRAMMIERREGELN:
    ''' - Werden mehrere Objekte desselben Datendefaults verwendet, entsteht durch den '='-Operator An Werte gekoppelte Objekte. Dies muss mit einer geeigneten Kloning-Funktion abgefangen werden

    Public Class SegmentZusatzDatenItem

#Region "Metafields"
        ''' <summary>
        ''' SegmentZusatzDatenItem is a class, so '=' between two variables makes them name one
        ''' object, and a change through either shows in both. This is the coupling the rule above
        ''' the class warns about, and why an item taken over from a defaults list needs its own
        ''' copy.
        ''' </summary>
        Private m_ConstInput As Boolean
        ''' <summary>
        ''' An array is a reference type, so copying this field into another item leaves both items
        ''' writing to the same numbers. An independent copy needs a new array.
        ''' </summary>
        Private m_TechWerte() As Double = New Double(1) {}
        Private m_DauerInSekunden As Double
        Private m_StartWert As Double
        Private m_EndWert As Double
        Private m_LineareWerteGerade As GeradeMitXZeitAchse
        Private m_Name As String

#End Region

#Region "Metadaten"
        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(value As String)
                m_Name = value
            End Set
        End Property
#End Region

#Region "Eingestellte Informationen"

        Public Property ConstInput() As Boolean
            Get
                Return m_ConstInput
            End Get
            Set(value As Boolean)
                m_ConstInput = value
            End Set
        End Property

        ''' <summary>
        ''' Setzen des Zeitsegment Item zählt auf das ZeitSegment dazu. Dies ist notwendig zur Durchlaufberechnung, bei der der Ruck auch Ungenauigkeiten öfter am Ende als am Anfang auftritt.Man setzt den Wert an den Anfang und berechnet ihn am 2ten Zeitpunkt neu(1. Durchlauf)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property TechWert() As Double

            Get

                Return StartWert

            End Get
            Set(value As Double)
                StartWert = value
                If ConstInput Then EndWert = value
            End Set

        End Property

        ''' <summary>
        ''' WriteOnly, so callers cannot read back what they set, and XmlSerializer does not store
        ''' it.
        ''' </summary>
        WriteOnly Property SetConstValues() As Double
            Set(value As Double)
                m_ConstInput = True
                StartWert = value
                EndWert = value
            End Set
        End Property


#Region "Berechnungs- und Anzeigeinformationen"

#End Region

#Region "Lineare Werte"
        ReadOnly Property LineareWerteGerade() As GeradeMitXZeitAchse
            Get
                m_LineareWerteGerade = New GeradeMitXZeitAchse(DauerInSekunden, StartWert, EndWert)
                Return m_LineareWerteGerade
            End Get
        End Property
#End Region

#End Region


#Region "Daten-Properties"

        Public Property TechWerte() As Double()
            Get
                Return m_TechWerte
            End Get
            Set(value() As Double)
                m_TechWerte = value
            End Set
        End Property


        ''' <summary>
        ''' Shares its name with the parameterless TechWert above. Visual Basic picks this one
        ''' whenever a SegmentZeitPunkt argument is given.
        ''' </summary>
        Property TechWert(ByVal index As SegmentZeitPunkt) As Double
            Get
                Return m_TechWerte(CInt(index))
            End Get
            Set(value As Double)
                m_TechWerte(CInt(index)) = value
            End Set
        End Property

        Property DauerInSekunden() As Double
            Get
                Return m_DauerInSekunden
            End Get
            Set(value As Double)
                m_DauerInSekunden = value
            End Set
        End Property

        Property StartWert() As Double
            Get
                Return m_TechWerte(SegmentZeitPunkt.Start)
            End Get
            Set(value As Double)
                m_StartWert = value
                m_TechWerte(SegmentZeitPunkt.Start) = value

            End Set
        End Property

        Property EndWert() As Double
            Get
                Return m_TechWerte(SegmentZeitPunkt.Ende)
            End Get
            Set(value As Double)
                m_EndWert = value
                m_TechWerte(SegmentZeitPunkt.Ende) = value
            End Set
        End Property

        ''' <summary>
        ''' Der Wert nach t Sekunden im Segment, linear zwischen StartWert und EndWert.
        ''' </summary>
        Friend Function WertBei(t As Double) As Double
            If DauerInSekunden <= 0 Then Return StartWert
            Return StartWert + (EndWert - StartWert) * t / DauerInSekunden
        End Function

#End Region

#Region "Zusatzfunktionen"


#End Region


#Region "Sonstige Methoden"

        ''' <summary>
        ''' Solver Variables calc
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CalcSolverVariables()

        End Sub
        ''' <summary>
        '''     clones this zusatzdata object
        ''' </summary>
        ''' <returns>a object of SegmentZusatzDatenItem with the same values (no connections between new and old)</returns>
        ''' <remarks></remarks>
        Public Function Clone() As SegmentZusatzDatenItem
            Dim kopie As SegmentZusatzDatenItem = DirectCast(MemberwiseClone(), SegmentZusatzDatenItem)
            kopie.m_TechWerte = DirectCast(m_TechWerte.Clone(), Double())
            Return kopie
        End Function

#End Region

    End Class


    ''' <summary>
    ''' Basisklasse für Bewegungen und Einzelsegmente.
    ''' </summary>
    ''' <remarks>
    '''</remarks>
    <Serializable()>
    <Xml.Serialization.XmlInclude(GetType(Bewegung))> _
    <Xml.Serialization.XmlInclude(GetType(EinzelSegment))> _
    Public MustInherit Class ZeitIntervall


#Region "verschiedene Aufzählungen"

        ''' <summary>
        ''' Members without explicit values are numbered from 0 in declaration order, here eJ2 = 0,
        ''' eTp = 1, eFa = 2, eFr = 3. Inserting or moving a member renumbers the ones after it, so
        ''' anything holding these numbers would then name a different quantity.
        ''' </summary>
        Public enum AllgLastZDType
            'Intertiamomente
            eJ2
            'Kräfte
            eTp       'Thermische Prozess kraft
            eFa        'Lastkraft aktiv, Tisch und Hebemaschine Pos zunehmend
            eFr        'Lastkraft reaktiv
        End Enum

        ''' <summary>
        ''' Same numbering rule: eJ2 = 0, emExz = 1, eR = 2, eTp = 3. Equal member names in
        ''' different enums here do not share a value, e.g. eTp is 1 in AllgLastZDType but 3 here.
        ''' </summary>
        Public enum DrehtischZDType
            'Intertiamoment
            eJ2
            'Exzentrische Masse (Schwerpunkt im Radius eR)
            emExz
            'Radien
            eR

            eTp


        End Enum

        ''' <summary>
        ''' Numbered em = 0, eFp = 1, eFz = 2, Alpha = 3, and eFz here is unrelated to eFz in
        ''' WicklerZDType, which is 0.
        ''' </summary>
        Public enum FahrantriebZDType
            'Kraftt
            em
            eFp
            eFz
            Alpha
        End Enum

        Public enum FoerderbandZDType
            'Kraftt
            em

            eFp

        End Enum

        Public enum RiemenZDType
            'Inertiamoment auf die Langsamachse
            eJL
            eTp
        End Enum

        Public enum RitzelZahnstangeZDType
            'Kraftt
            em
            eFp
        End Enum

        Public enum SchubkurbelZDType
            'Kräfte
            em

            eFs

        End Enum


        Public enum SpindelZDType
            'Kraft
            em
            eFp
        End Enum
        ''' <summary>
        ''' eFz = 0, eFs = 1. eFs has value 1 here as in SchubkurbelZDType, but the two enums are
        ''' distinct types and do not convert into each other under Option Strict.
        ''' </summary>
        Public enum WicklerZDType
            'Kraftt
            eFz
            eFs
        End Enum
#End Region

#Region "Felder"
        Private m_Beschreibung As String
        Private m_MitRuck As Boolean
        Private m_Bezeichnung As String
        ''' <summary>
        ''' Zeit des lokalen Gleichungssystems. 
        ''' </summary>
        ''' <remarks></remarks>
        Private m_Zeit As Double

        ''' <summary>
        ''' Weg des lokalen Gleichungssystems.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_Weg As Double

        ''' <summary>
        ''' Startgschwindgigkeit im lokalen Gleichungssystem.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_StartGeschwindigkeit As Double

        ''' <summary>
        ''' Endgeschwindigkeit im lokalen Gleichungssystem.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_EndGeschwindigkeit As Double
        ''' <summary>
        ''' Protected, so Bewegung, EinzelSegment and any other derived type can change this list
        ''' directly, without going through a property of this class.
        ''' </summary>
        Protected malSegemente As List(Of ZeitSegment)
        Private m_InputType As ZeitWegGeschwEingabetyp
        Private m_Massentraegheitsrechner As Gesamtsystem
        Private m_Steigungsrechner As Gesamtsystem
        Private m_ProfileType As ZeitintervallProfiltyp


#End Region

#Region "Eigenschaften"

        Public Property InputType() As ZeitWegGeschwEingabetyp
            Get
                Return m_InputType
            End Get
            Set(value As ZeitWegGeschwEingabetyp)
                m_InputType = value
            End Set
        End Property

        Property Massentraegheitsrechner() As Gesamtsystem
            Get
                Return m_Massentraegheitsrechner
            End Get
            Set(value As Gesamtsystem)
                m_Massentraegheitsrechner = value
            End Set
        End Property

        Property Steigungsrechner() As Gesamtsystem
            Get
                Return m_Steigungsrechner
            End Get
            Set(value As Gesamtsystem)
                m_Steigungsrechner = value
            End Set
        End Property

        Public Property Beschreibung() As String
            Get
                Return m_Beschreibung
            End Get
            Set(value As String)
                m_Beschreibung = value
            End Set
        End Property

        Public Property MitRuck As Boolean
            Get
                Return m_MitRuck
            End Get
            Set(value As Boolean)
                m_MitRuck = value
            End Set
        End Property

        ''' <summary>
        ''' Zeit der geclonten Segmentmenge
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Zeit() As Double
            Get
                Return m_Zeit
            End Get
            Set(value As Double)
                m_Zeit = value
            End Set
        End Property

        ''' <summary>
        ''' Weg der geclonten Segmentmenge
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Weg() As Double
            Get
                Return m_Weg
            End Get
            Set(value As Double)
                m_Weg = value
            End Set
        End Property

        ''' <summary>
        ''' Startgeschwindigkeit
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Property StartGeschwindigkeit() As Double
            Get
                Return m_StartGeschwindigkeit
            End Get
            Set(value As Double)
                m_StartGeschwindigkeit = value

            End Set
        End Property

        ''' <summary>
        ''' Endgeschwindigkeit
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Property EndGeschwindigkeit() As Double
            Get
                Return m_EndGeschwindigkeit
            End Get
            Set(value As Double)
                m_EndGeschwindigkeit = value
            End Set
        End Property

        ''' <summary>
        ''' Gibt den Profiltyp des Einzelsegments zurück
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Property ProfileType() As ZeitintervallProfiltyp
            Get
                Return m_ProfileType
            End Get
            Set(value As ZeitintervallProfiltyp)
                m_ProfileType = value
            End Set
        End Property

        ''' <summary>
        ''' Die Abschnitte des zuletzt berechneten Intervalls; leer vor Calculate.
        ''' </summary>
        Public ReadOnly Property ZeitSegmente As ZeitSegment()
            Get
                If malSegemente Is Nothing Then Return New ZeitSegment() {}
                Return malSegemente.ToArray()
            End Get
        End Property

        Public ReadOnly Property Einzelsegment As EinzelSegment
            Get
                Return TryCast(Me, EinzelSegment)
            End Get
        End Property

        ''' <summary>
        ''' Das Intervall als Folge von Einzelsegmenten, jedes mit seinen Zusatzdaten: ein
        ''' Einzelsegment ist es selbst, eine Bewegung gibt ihre Phasen.
        ''' </summary>
        Friend MustOverride Function AlsEinzelsegmente() As IEnumerable(Of EinzelSegment)

#Region "Eigenschaften Applikationen Zusatzdaten"

        Public Sub ClearZusatzdaten()
        End Sub

        Private Sub UebernehmeZusatzdatenDefault(def As SegmentZusatzDatenItem)

        End Sub

        Private Sub ZusatzdatenHinzufuegen(z As SegmentZusatzDatenItem)

        End Sub

        Private Sub BewegungZusatzdatenHinzufuegen(z As BewegungZusatzDatenItem)

        End Sub

        Private Sub ZusatzdatenEntfernen(z1 As SegmentZusatzDatenItem)

        End Sub
#End Region


#End Region


#Region "Konstruktoren"

        ''' <summary>
        ''' Standardkonstruktor
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            m_MitRuck = True
        End Sub

#End Region

#Region "Methoden"

        ''' <summary>
        ''' Kopiert die aktuelle Instanz in ein neues Objekt und gibt eine Referenz auf das geclonte Objekt zurück.
        ''' </summary>
        ''' <returns>Geclontes Objekt</returns>
        ''' <remarks>Diese Methode gibt eine Referenz auf ein neues Objekt zurück. Die geclonte Instanz ist nicht mehr 
        ''' mit der ursprünglichen Instanz verknüpft! Lediglich die Segmentmenge wird mit den Segmentmengen sowohl 
        ''' zu der ursprünglichen als auch zu der geclonten Instanz verknüpft!</remarks>
        Public MustOverride Function CloneOnlyDynamic() As ZeitIntervall

        ''' <summary>
        ''' Berechnet das Zeitintervall
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Function Calculate() As Boolean

        ''' <summary>
        ''' Spiegelt das Zeitintervall - ohne rechnerische Anpassungen 
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Sub Mirror()

#End Region
    End Class

    ''' <summary>
    ''' Stellt eine Collection von Zeitintervallen bereit.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ZeitIntervallCollection : Inherits List(Of ZeitIntervall)


#Region "Eigenschaften"

        ''' <summary>
        ''' Gibt alle Segmente aus der collection aus.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property AlleZeitSegmente() As ZeitSegment()
            Get
                Return Me.SelectMany(Function(z As ZeitIntervall) z.ZeitSegmente).ToArray()
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Anzahl der Segmente in der Collection zurück.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property AnzahlLineareSegmente() As Integer
            Get
                Return AlleZeitSegmente.Length
            End Get
        End Property
#End Region

#Region "Methoden"

        ''' <summary>
        ''' Teilt Bewegung an Index auf. Bewegung mit Index+1 wird direkt hinter Bewegung mit Index eingefügt.
        ''' Die entsendende Bewegung wird bei dieser Funktion verändert, nämlich am Ende um das Bremssegment
        ''' verkürzt. Er ist also genau so lang, wie die dazu kommende.
        ''' </summary>
        ''' <param name="index">Indexposition, bei der die eine Bewegung in zwei aufgespaltet werden soll</param>
        ''' <remarks>Die beschleunigende Bewegung bei der Funktion verändert, nämlich um das beschleunigungssegment 
        ''' verkürzt.Die beschleunigende Bewegung ist also genau so lang, wie die konstante</remarks>
        Public Sub SplitMove(index As Integer, beschleunigungBeschreibung As String, konstFahrtBeschreibung As String, _
                             bremsenBeschreibung As String, konstGeschwindigkeitBeschreibung As String)
            Dim bewegung As Bewegung = TryCast(Me(index), Bewegung)
            If bewegung Is Nothing Then Return
            RemoveAt(index)
            InsertRange(index, bewegung.GetEinzelSegmente(beschleunigungBeschreibung, konstFahrtBeschreibung, bremsenBeschreibung, konstGeschwindigkeitBeschreibung))
        End Sub

        Public Sub SplitAllMoves(beschleunigungBeschreibung As String, konstFahrtBeschreibung As String, _
                                 bremsenBeschreibung As String, konstGeschwindigkeitBeschreibung As String)
            For index As Integer = Count - 1 To 0 Step -1
                SplitMove(index, beschleunigungBeschreibung, konstFahrtBeschreibung, bremsenBeschreibung, konstGeschwindigkeitBeschreibung)
            Next
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Stellt Hilfsfunktionen zu den Zeitprofilen bereit.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ZeitProfile

        ''' <summary>
        ''' Structure mit Informationen zu dem Bewegungstyp der Bewegung
        ''' </summary>
        ''' <remarks></remarks>
        Public Structure stBewegungsTyp
            ''' <summary>
            ''' gibt an, ob die Start- und Endgeschwindigkeiten veränderbar sind oder Readonly sind
            ''' </summary>
            ''' <remarks></remarks>
            Dim StartEndGeschindigkeitReadonly As Boolean

            ''' <summary>
            ''' gibt an, ob die Bewegung aufgetrennt werden kann oder nicht
            ''' </summary>
            ''' <remarks></remarks>
            Dim BewegungAufloesbar As Boolean
        End Structure

#Region "Methoden"

        ''' <summary>
        ''' Liefert den Namen des Zeitintervallprofiles in einer gegebenen Sprache.
        ''' </summary>
        ''' <param name="typ">Zeitprofiltyp unter dem Name der Zeitprofile abgerufen werden soll.</param>
        ''' <returns>Namen des Typs</returns>
        ''' <remarks></remarks>
        Public Shared Function GetZeitintervallNameSprachcode(typ As ZeitintervallProfiltyp) As String
            Return "norrovio_Profiltyp_" & typ.ToString()
        End Function

        ''' <summary>
        ''' Liefert den Namen des Zeitintervallprofiles in einer gegebenen Sprache.
        ''' </summary>
        ''' <param name="typ">Zeitprofiltyp unter dem Name der Zeitprofile abgerufen werden soll.</param>
        ''' <returns>Namen des Typs</returns>
        ''' <remarks></remarks>
        Public Shared Function GetZeitintervallKurzerNameSprachcode(typ As ZeitintervallProfiltyp) As String
            Return "norrovio_ProfiltypKurz_" & typ.ToString()
        End Function

        ''' <summary>
        ''' Gibt die erlaubten Profile zu der übergebenen Lastseite und Antriebsart in ihrer
        ''' jeweiligen Landessprache zurück.
        ''' </summary>
        ''' <param name="zeitintervallTyp">Zeitintervalltyp der Bewegung für die die Profiltypen abgerufen werden (abhängig von Lastapplikation (Antriebsart) und Lastdynamikseite).
        ''' </param>
        ''' <returns>Liste von Zeitintervallprofiltypen.</returns>
        ''' <remarks></remarks>
        Public Shared Function GetProfiltypen(zeitintervallTyp As ZeitintervallTyp, norrovioApps As NORROVIOApplicationDefaults) As List(Of Profiltyp)

            Return GetAlleProfiltypen().Select(Function(t) New Profiltyp With {.Name = GetZeitintervallNameSprachcode(t), .Typ = t}).ToList()

        End Function

        ''' <summary>
        ''' Gibt alle Beschleunigungsregeln zurück und ihre jeweils landessprachlichen Namen
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBeschleunigungsRegeln() As List(Of BeschlRegel)

            Return [Enum].GetValues(GetType(Beschleunigungsregel)).Cast(Of Beschleunigungsregel)() _
                .Select(Function(r) New BeschlRegel With {.Name = "norrovio_Beschleunigungsregel_" & r.ToString(), .Typ = r}).ToList()

        End Function

        Private Shared Function GetAlleProfiltypen() As ZeitintervallProfiltyp()
            Return CType([Enum].GetValues(GetType(ZeitintervallProfiltyp)), ZeitintervallProfiltyp())
        End Function


        ''' <summary>
        ''' Gibt die Information zu dem Bewegunstyp aufgrund des Last-Applikationstyp und der Lastdynamikseite zurück
        ''' </summary>
        ''' <param name="pAppType">AntriebsTyp der Bewegung zu dem die Informationen zurückgegen werden</param>
        ''' <param name="pLastSeite">Lastdynamikseite zu der die Informationen zurückgegeben werden</param>
        ''' <returns>Information zu dem Bewegungstyp: Siehe Eigenschaften von stBewegungsTyp</returns>
        ''' <remarks></remarks>
        Public Shared Function BewegungTyp(pAppType As Applikation, pLastSeite As NORROVIOApps.eLastDynamikSeiten) As stBewegungsTyp
            ' Every application's move keeps the data of its four phases (Bewegung.App_..._Zusatzdata)
            ' and is calculated as its single segments (AlsEinzelsegmente), so on either load side it
            ' can be split.
            Return New stBewegungsTyp With {.BewegungAufloesbar = True}
        End Function
#End Region

    End Class


    ''' <summary>
    ''' Stellt ein Zeitintervallprofil mit Landessprache und Typ dar.
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure Profiltyp

#Region "Felder"

        ''' <summary>
        ''' Name des Profiltyps.
        ''' </summary>
        ''' <remarks></remarks>
        Public Name As String

        ''' <summary>
        ''' Typ des Profils
        ''' </summary>
        ''' <remarks></remarks>
        Public Typ As ZeitintervallProfiltyp

#End Region

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Structure

    ''' <summary>
    ''' Stellt die Beschleunigungsregel mit Landessprache und Typ dar.
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure BeschlRegel
        ''' <summary>
        ''' Name der Beschleunigungsregel
        ''' </summary>
        ''' <remarks></remarks>
        Public Name As String

        ''' <summary>
        ''' Typ der Beschleunigungsregel
        ''' </summary>
        ''' <remarks></remarks>
        Public Typ As Beschleunigungsregel

        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Structure

End Namespace
