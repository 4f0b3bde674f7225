''' <summary>
''' Holds default constants shared by the library, from operating figures such as Betriebsdauer and
''' AnzahlZyklen to parameters of spindles, belts, pinion-rack pairs, crank mechanisms and travel
''' drives. Because they are Const, each value is copied into every assembly that references it at
''' compile time, so a change reaches those assemblies only after they are rebuilt. Seven members
''' are Integer (Einschaltdauer, Wirkungsgrad, Gamma, Nr, Nrg, FahrantriebEta, FahrantriebTyp) and
''' the rest are Double, so giving one of those seven a fractional default requires changing its
''' type.
''' </summary>
Public Class Standardwerte
    Public Const Betriebsdauer As Double = 20000
    Public Const AnzahlZyklen As Double = 1000
    Public Const KA As Double = 1
    Public Const Einschaltdauer As Integer = 100
    Public Const Wirkungsgrad As Integer = 1

    Public Const Linearsteifigkeit As Double = 10000000000
    Public Const Torsionssteifigkeit As Double = 3437746.77
    Public Const Gewindesteigung As Double = 0.001
    Public Const MiS_Spindel As Double = 0.1
    Public Const MiT_Spindel As Double = 0
    Public Const MiRiemen As Double = 0.5
    Public Const Gamma As Integer = 32
    Public Const Teilkreisdurchmesser As Double = 0.1
    Public Const MiRitzelZahnstange As Double = 0
    Public Const DurchmesserScheiben As Double = 0.1
    Public Const DurchmesserSpannrolle As Double = 0.1
    Public Const DurchmesserTrommel As Double = 0.1
    Public Const MiFörderband As Double = 0.5
    Public Const LängeKurbel As Double = 0.1
    Public Const LängeSchubstange As Double = 0.2
    Public Const SchwerpunktKurbel As Double = 0.05
    Public Const SchwerpunktSchubstange As Double = 0.1
    Public Const StartpositionLast As Double = 0.3
    Public Const MiSchubkurbel As Double = 0
    Public Const Materialdicke As Double = 0.001
    Public Const DurchmesserTransportRollen As Double = 0.1
    Public Const Kerndurchmesser As Double = 0.1
    Public Const Startdurchmesser As Double = 0.1
    Public Const Bahnbreite As Double = 0.1
    Public Const DurchmesserAntriebswalze As Double = 0.1
    Public Const Dm1 As Double = 0.1
    Public Const Dm2 As Double = 0.1
    Public Const Eta As Double = 100
    Public Const Nr As Integer = 2
    Public Const Nrg As Integer = 2
    Public Const Dr As Double = 0.1
    Public Const Drg As Double = 0.1
    Public Const MiR As Double = 0.5
    Public Const Cr As Double = 0.02
    Public Const FahrantriebEta As Integer = 1
    Public Const FahrantriebTyp As Integer = 1

End Class
