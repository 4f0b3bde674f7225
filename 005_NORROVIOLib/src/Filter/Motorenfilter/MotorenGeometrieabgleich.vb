#Region "Imports"

Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Regelstrecke
Imports PELNOVAN.Tools
Imports NORROVIO.DriveControl.MotorGetriebe
Imports System.Collections.ObjectModel

#End Region

Namespace Filter.Motorenfilter

    ''' <summary>
    ''' Filterklasse für die Geometrieanpassung beim Konfigurator.
    ''' </summary>
    Public Class MotorenGeometrieabgleich
        Implements IDisposable

#Region "Private Fields"

        'Nach MotorGeändert wirft, automatisch die passenden neuen Elemente hinzufügen/löschen
        'Sonst jedes mal bei EinschraenkenAufMotorenMitpassendenGetrieben die ganze db abgreifen
        Private ReadOnly _alleMotoren As List(Of Motor)

        Private _verfügbareMotoren As ReadOnlyCollection(Of Motor)

        Private _alleD30Getriebe As ReadOnlyCollection(Of Getriebe)

        Private _getriebe As Getriebe

        Private _filterAktiv As Boolean

#End Region

#Region "Constructor"

        ''' <summary>
        ''' The list is copied so repository events can add and remove motors without touching the
        ''' caller's collection. The handler is attached by method reference so Dispose can detach
        ''' the same delegate; an inline lambda could not be removed with RemoveHandler.
        ''' </summary>
        Public Sub New(motorenListe As ReadOnlyCollection(Of Motor))

            _alleMotoren = motorenListe.ToList
            _verfügbareMotoren = motorenListe

            ' do not use lambda!
            AddHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
        End Sub

#End Region

#Region "Interface"

        ''' <summary>
        ''' Die verfügbaren Motoren nach Betrachtung des Getriebes.
        ''' </summary>
        Public ReadOnly Property VerfügbareMotoren As ReadOnlyCollection(Of Motor)
            Get
                Return _verfügbareMotoren
            End Get
        End Property

        ''' <summary>
        ''' Ist die Geometrieanpassung aktiviert?
        ''' </summary>
        Public Property FilterAktiv As Boolean
            Get
                Return _filterAktiv
            End Get
            Set(value As Boolean)
                _filterAktiv = value
                MotorenEinschränken()
            End Set
        End Property

        ''' <summary>
        ''' Das Getriebe, auf welches sich bezogen wird.
        ''' </summary>
        Public Property Getriebe As Getriebe
            Get
                Return _getriebe
            End Get
            Set(value As Getriebe)
                'einschränken
                _getriebe = value
                If value Is Nothing Then
                    _alleD30Getriebe = Nothing
                Else
                    ' The variants are read once per assignment, and MotorenEinschränken works
                    ' only on this cached list.
                    _alleD30Getriebe = Repositories.Current.GetriebeRepository.GetD30Varianten(value)
                End If
                MotorenEinschränken()
            End Set
        End Property

        ''' <summary>
        ''' Event, wenn in der MotorRepository die Motorenliste geändert wurde, z.B. anderer Benutzer hat neuen Motor angelegt
        ''' -> Die neuen Motoren hier in Liste aufnehmen
        ''' </summary>
        Private Sub MotorGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
            Select Case e.Token
                Case MotorGetriebeChangeToken.Hinzugefügt
                    _alleMotoren.Add(e.Motor)
                Case MotorGetriebeChangeToken.Gelöscht
                    _alleMotoren.Remove(e.Motor)
                Case MotorGetriebeChangeToken.Bearbeitet
                    'macht nix
                Case Else
                    ' Any token other than add, delete or update is treated as an error rather
                    ' than ignored.
                    Throw New UnhandledEnumValueException(e.Token)
            End Select
            ' This also runs on update, so the result is always rebuilt from the current list.
            MotorenEinschränken()
        End Sub

        ''' <summary>
        ''' Filtert die Motoren gemäss aktuell eingestelltem Getriebe.
        ''' </summary>
        Private Sub MotorenEinschränken()
            'Bedingungen: Filter muss aktiv sein, Getriebe muss gesetzt sein.
            Dim motoren As List(Of Motor)
            ' When the filter is inactive, all motors are available even if a gearbox is set.
            If _filterAktiv AndAlso Getriebe IsNot Nothing Then
                motoren = New List(Of Motor)
                ' A motor passes if it fits at least one variant, and the results of all variants
                ' are collected. No variants gives an empty result.
                For Each getriebe30 In _alleD30Getriebe
                    Dim passendeMotoren = _alleMotoren.AsEnumerable
                    ' A missing mounting limit on a variant excludes every motor for that variant;
                    ' the check is not skipped.
                    passendeMotoren = passendeMotoren.Where(Function(m) getriebe30.anbau_minlaenge.HasValue AndAlso m.NutzbareMotorwellenlänge >= getriebe30.anbau_minlaenge.Value)
                    passendeMotoren = passendeMotoren.Where(Function(m) getriebe30.anbau_wellend_max.HasValue AndAlso m.DMotorwelle <= getriebe30.anbau_wellend_max.Value)
                    passendeMotoren = passendeMotoren.Where(Function(m) getriebe30.anbau_zentrierd_min.HasValue AndAlso m.DZentrierbund >= getriebe30.anbau_zentrierd_min.Value)
                    passendeMotoren = passendeMotoren.Where(Function(m) getriebe30.anbau_zentrierd_max.HasValue AndAlso m.DZentrierbund <= getriebe30.anbau_zentrierd_max.Value)
                    ' Example: anbau_biege 50 gives 50 * 2000 / 9.81 ≈ 10193.7, so a motor passes
                    ' if its mass times housing length is at most that value.
                    Dim fak = getriebe30.anbau_biege.GetValueOrDefault * 2000 / 9.81
                    motoren.AddRange(passendeMotoren.Where(Function(m) getriebe30.anbau_biege.HasValue AndAlso m.Masse * m.Motorgehäuselänge <= fak).ToList) 'Vergleich Motormasse*Motorgehäuselänge <= masse*abstand
                Next
                ' Distinct removes motors that matched several variants. The order follows each
                ' motor's first match.
                _verfügbareMotoren = motoren.Distinct.ToList.AsReadOnly
            Else
                _verfügbareMotoren = _alleMotoren.AsReadOnly
            End If
        End Sub

        ''' <summary>
        ''' Setzt den Filter zurück (Getriebe wird hier ausgenommen, da ohne Getriebe kein Skelett machbar)
        ''' </summary>
        Public Sub Reset()
            ' Setting the property rebuilds the list, so after Reset all motors are available. The
            ' gearbox stays set.
            FilterAktiv = False
        End Sub

#End Region

#Region "IDisposable Support"

        Public Sub Dispose() Implements IDisposable.Dispose
            RemoveHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
        End Sub

#End Region

    End Class

End Namespace
