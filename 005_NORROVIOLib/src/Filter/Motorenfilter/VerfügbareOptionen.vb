Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Motorenfilter
  ''' <summary>
  ''' Holds which filter options apply, read either from a motor list (what is present) or from
  ''' filter settings (what is selected); both constructors fill the same flags.
  ''' </summary>
  Public Class VerfügbareOptionen

    ''' <summary>
    ''' Only read by the Hersteller indexer, which tests membership, so duplicate names do no harm.
    ''' </summary>
    Private _hersteller As List(Of String)

    ''' <summary>
    ''' For a non-empty list exactly one of AlleProdukte, AktuelleProdukte and AbgekündigteProdukte
    ''' is True, and likewise one of the three Ursprung flags, since each rests on one Boolean per
    ''' motor. Example: two current motors and one discontinued give AlleProdukte True and the other
    ''' two False. B5 and B14 are independent and can both be True.
    ''' </summary>
    Public Sub New(verfügbareMotoren As ReadOnlyCollection(Of Motor))
      ' Needed because All on an empty sequence returns True: without this check an empty list
      ' would set every "only" flag at once, e.g. both AktuelleProdukte and AbgekündigteProdukte.
      If verfügbareMotoren.Any() Then
        ' Motor-Produktfilter
        ' Der Wahrheitswert der Aussage "Any(m => X)" ist "True", wenn mindestens für ein Element von X der Wert "True" ermittelt wird.
        ' Wahrheit existiert hier, wenn abgekündigte und aktuelle Motortypen vorliegen.
        _AlleProdukte = verfügbareMotoren.Any(Function(m) m.Abgekündigt) AndAlso verfügbareMotoren.Any(Function(m) Not m.Abgekündigt)
        ' Der Wahrheitswert der Aussage "All(m => X)" ist "True", wenn für alle Elemente von X der Wert "True" ermittelt wird.
        ' Nur aktuelle Produkte:
        ' Wahrheit existiert hier, wenn nur AKTUELLE Motortypen vorliegen.
        _AktuelleProdukte = verfügbareMotoren.All(Function(m) Not m.Abgekündigt)
        ' Nur abgekündigte Produkte:
        ' Wahrheit existiert hier, wenn nur ABGEKÜNDIGTE Motortypen vorliegen.
        _AbgekündigteProdukte = verfügbareMotoren.All(Function(m) m.Abgekündigt)

        ' Montageart-Produktfilter
        ' Montageart B5:
        ' Wahrheit existiert hier, wenn mindestens ein B5-Motor vorliegt.
        _MontageartB5 = verfügbareMotoren.Any(Function(m) m.Flanschtyp = MontageartB5Wert)
        ' Montageart B14:
        ' Wahrheit existiert hier, wenn mindestens ein B14-Motor vorliegt.
        _MontageartB14 = verfügbareMotoren.Any(Function(m) m.Flanschtyp = MontageartB14Wert)

        ' Ursprung-Produktfilter
        ' Alle Ursprünge: 
        ' Wahrheit existiert hier, wenn mindestens ein Motor aus dem NORROVIO-Eigen-Katalog und mindestens ein Motor aus dem Kunden-Katalog (um die eigenen Produkte ergänzter NORROVIO-Katalog)...
        _UrsprungAlle = verfügbareMotoren.Any(Function(m) m.Benutzer) AndAlso verfügbareMotoren.Any(Function(m) Not m.Benutzer)
        ' Nur von NORROVIO:
        ' Wahrheit existiert hier, wenn nur Motoren aus dem NORROVIO-Katalog vorliegen.
        _UrsprungNORROVIO = verfügbareMotoren.All(Function(m) Not m.Benutzer)
        ' Nur Eigene Produkte:
        ' Wahrheit existiert hier, wenn nur Motoren aus dem Unternehmens-Katalog (eigene Produkte) vorliegen.
        _UrsprungEigene = verfügbareMotoren.All(Function(m) m.Benutzer)

        ' Motortyp
        ' Heterogener Katalog:
        ' Wahrheit existiert hier, wenn mindestens ein Servomotor und ein Schrittmotor vorliegt.
        _MotortypAlle = verfügbareMotoren.Any(Function(m) m.Motortyp = Motortyp.Servomotor) AndAlso verfügbareMotoren.Any(Function(m) m.Motortyp = Motortyp.Schrittmotor)
        ' Nur Servomotoren:
        ' Wahrheit existiert hier, wenn nur Servomotoren vorliegen.
        _MotortypServomotoren = verfügbareMotoren.All(Function(m) m.Motortyp = Motortyp.Servomotor)
        ' Nur Schrittmotoren:
        ' Wahrheit existiert hier, wenn nur Schrittmotoren vorliegen.
        _MotortypSchrittmotoren = verfügbareMotoren.All(Function(m) m.Motortyp = Motortyp.Schrittmotor)

        ' Motorauslegung
        ' Heterogene Auslegung:
        ' Wahrheit existiert hier, wenn Motoren mit Kennlinie und Motoren mit Nenndaten vorliegen.
        _MotorauslegungAlle = verfügbareMotoren.Any(Function(m) m.Motorauslegung = Motorauslegung.Kennlinienauslegung) AndAlso verfügbareMotoren.Any(Function(m) m.Motorauslegung = Motorauslegung.Nenndatenauslegung)
        ' Nur Motoren mit Kennlinie:
        ' Wahrheit existiert hier, wenn nur Motoren mit Kennlinie vorliegen.
        _MotorauslegungKennlinie = verfügbareMotoren.All(Function(m) m.Motorauslegung = Motorauslegung.Kennlinienauslegung)
        ' Nur Motoren mit Nenndaten:
        ' Wahrheit existiert hier, wenn nur Motoren mit Nenndaten vorliegen.
        _MotorauslegungNenndaten = verfügbareMotoren.All(Function(m) m.Motorauslegung = Motorauslegung.Nenndatenauslegung)

        ' One name per motor in list order, duplicates included.
        _hersteller = (From m As Motor In verfügbareMotoren
                       Select m.Hersteller).ToList()
      Else
        ' An empty list offers no option at all, so every flag is False.
        _AlleProdukte = False
        _AktuelleProdukte = False
        _AbgekündigteProdukte = False
        _MontageartB5 = False
        _MontageartB14 = False
        _UrsprungAlle = False
        _UrsprungNORROVIO = False
        _UrsprungEigene = False
        _MotortypAlle = False
        _MotortypServomotoren = False
        _MotortypSchrittmotoren = False
        _MotorauslegungAlle = False
        _MotorauslegungKennlinie = False
        _MotorauslegungNenndaten = False
        ' An empty list rather than Nothing keeps the indexer from throwing; every name then
        ' returns False.
        _hersteller = New List(Of String)()
      End If
    End Sub

    ''' <summary>
    ''' The "only" flags need an array of exactly one element: {False, False} has Length 2, so
    ''' AktuelleProdukte and AbgekündigteProdukte stay False, and AlleProdukte too since True is
    ''' missing. An empty array leaves all three False. Montagearten has no length test, so B5 and
    ''' B14 can both be True.
    ''' </summary>
    Public Sub New(filterArgs As MotorenProduktfilterArgs)
      ' Motor-Produktfilter
      ' Wahrheit existiert hier, wenn abgekündigte und aktuelle Produkte angezeigt werden sollen.
      _AlleProdukte = filterArgs.Abgekuendigt.Contains(True) AndAlso filterArgs.Abgekuendigt.Contains(False)
      ' Nur aktuelle Produkte:
      ' Wahrheit existiert hier, wenn nur aktuelle Produkte angezeigt werden sollen.
      _AktuelleProdukte = filterArgs.Abgekuendigt.Length = 1 AndAlso filterArgs.Abgekuendigt.Contains(False)
      ' Nur abgekündigte Produkte:
      ' Wahrheit existiert hier, wenn nur abgekündigte Produkte angezeigt werden sollen.
      _AbgekündigteProdukte = filterArgs.Abgekuendigt.Length = 1 AndAlso filterArgs.Abgekuendigt.Contains(True)

      ' Montageart-Produktfilter
      ' Montageart B5:
      ' Wahrheit existiert hier, wenn B5-Motoren angezeigt werden sollen.
      _MontageartB5 = filterArgs.Montagearten.Contains(MontageartB5Wert)
      ' Montageart B14:
      ' Wahrheit existiert hier, wenn B14-Motoren angezeigt werden sollen.
      _MontageartB14 = filterArgs.Montagearten.Contains(MontageartB14Wert)

      ' Ursprung-Produktfilter
      ' Alle Ursprünge: 
      ' Wahrheit existiert hier, wenn der komplette Katalog angezeigt werden soll (NORROVIO-Katalog inkl. eigene Produkte)...
      _UrsprungAlle = filterArgs.Herkunft.Contains(True) AndAlso filterArgs.Herkunft.Contains(False)
      ' Nur von NORROVIO:
      ' Wahrheit existiert hier, wenn nur der NORROVIO-Katalog - OHNE eigene Produkte! - angezeigt werden soll.
      _UrsprungNORROVIO = filterArgs.Herkunft.Length = 1 AndAlso filterArgs.Herkunft.Contains(False)
      ' Nur Eigene Produkte:
      ' Wahrheit existiert hier, wenn nur die eigenen Produkte angezeigt werden sollen.
      _UrsprungEigene = filterArgs.Herkunft.Length = 1 AndAlso filterArgs.Herkunft.Contains(True)

      ' Motortyp
      ' Motortyp Alle:
      ' Wahrheit existiert hier, wenn heterogener Katalog angezeigt werden soll.
      _MotortypAlle = filterArgs.Motortypen.Contains(Motortyp.Servomotor) AndAlso filterArgs.Motortypen.Contains(Motortyp.Schrittmotor)
      ' Nur Servomotoren:
      ' Wahrheit existiert hier, wenn nur Servomotoren angezeigt werden sollen.
      _MotortypServomotoren = filterArgs.Motortypen.Length = 1 AndAlso filterArgs.Motortypen.Contains(Motortyp.Servomotor)
      ' Nur Schrittmotoren:
      ' Wahrheit existiert hier, wenn nur Schrittmotoren angezeigt werden sollen.
      _MotortypSchrittmotoren = filterArgs.Motortypen.Length = 1 AndAlso filterArgs.Motortypen.Contains(Motortyp.Schrittmotor)

      ' Motorauslegung
      ' Auslegung Alle:
      ' Wahrheit existiert hier, wenn heterogener Katalog angezeigt werden soll.
      _MotorauslegungAlle = filterArgs.Motorauslegungen.Contains(Motorauslegung.Kennlinienauslegung) AndAlso filterArgs.Motorauslegungen.Contains(Motorauslegung.Nenndatenauslegung)
      ' Nur Motoren mit Kennlinie:
      ' Wahrheit existiert hier, wenn nur Motoren mit Kennlinie angezeigt werden sollen.
      _MotorauslegungKennlinie = filterArgs.Motorauslegungen.Length = 1 AndAlso filterArgs.Motorauslegungen.Contains(Motorauslegung.Kennlinienauslegung)
      ' Nur Motoren mit Nenndaten:
      ' Wahrheit existiert hier, wenn nur Motoren mit Nenndaten angezeigt werden sollen.
      _MotorauslegungNenndaten = filterArgs.Motorauslegungen.Length = 1 AndAlso filterArgs.Motorauslegungen.Contains(Motorauslegung.Nenndatenauslegung)

      ' ToList copies the names, so later changes to filterArgs.Hersteller do not reach this
      ' object.
      _hersteller = filterArgs.Hersteller.ToList()
    End Sub

    ''' <summary>
    ''' Compared against Motor.Flanschtyp and against Montagearten entries; the B5/B14 flags only
    ''' become True where those hold exactly these strings.
    ''' </summary>
    Public Const MontageartB5Wert As String = "B5"
    Public Const MontageartB14Wert As String = "B14"

    Public ReadOnly Property AlleProdukte As Boolean

    Public ReadOnly Property AktuelleProdukte As Boolean

    Public ReadOnly Property AbgekündigteProdukte As Boolean

    Public ReadOnly Property MontageartB5 As Boolean

    Public ReadOnly Property MontageartB14 As Boolean

    Public ReadOnly Property UrsprungAlle As Boolean

    Public ReadOnly Property UrsprungNORROVIO As Boolean

    Public ReadOnly Property UrsprungEigene As Boolean

    Public ReadOnly Property MotortypAlle As Boolean

    Public ReadOnly Property MotortypServomotoren As Boolean

    Public ReadOnly Property MotortypSchrittmotoren As Boolean

    Public ReadOnly Property MotorauslegungAlle As Boolean

    Public ReadOnly Property MotorauslegungKennlinie As Boolean

    Public ReadOnly Property MotorauslegungNenndaten As Boolean

    ''' <summary>
    ''' Exact, case-sensitive match against the stored names; a Nothing name throws at ToString.
    ''' </summary>
    Default Public ReadOnly Property Hersteller(name As String) As Boolean
      Get
        Return _hersteller.Contains(name.ToString)
      End Get
    End Property

  End Class
End Namespace
