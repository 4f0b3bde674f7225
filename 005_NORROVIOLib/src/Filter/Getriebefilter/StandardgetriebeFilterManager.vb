' Keeps a master list of gearboxes, seeded from the constructor and kept current by the
' GetriebeRepository.GetriebeGeändert event, and exposes a derived list of available gearboxes.
' Each change to FilterAktiv and each add, delete or edit event recomputes that list through
' GetriebeEinschraenken. Assigning FilterArgs or calling Reset does not recompute, so new
' arguments only take effect at the next recompute. The handler is attached in the constructor and
' removed only by Dispose.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions

Namespace Filter.Getriebefilter

    ''' <summary>
    ''' Verwaltet die Auswahl der standart Getriebe, unter Berücksichtigung der Filtereinstellungen
    ''' </summary>
    Public Class StandardgetriebeFilterManager : Implements IDisposable

        ''' <summary>
        ''' Working copy of the start collection made by ToList, so adding and removing gearboxes
        ''' here never touches the caller's collection.
        ''' </summary>
        Private ReadOnly _alleGetriebe As List(Of Getriebe)
        ''' <summary>
        ''' Replaced on each recompute, never changed in place; with the filter off it is a
        ''' read-only view over _alleGetriebe, with it on a separate list.
        ''' </summary>
        Private _verfuegbareGetriebe As ReadOnlyCollection(Of Getriebe)
        Private _filterAktiv As Boolean

        ''' <summary>
        ''' Returns a new object on each call, so Reset swaps the whole argument set rather than
        ''' altering the one already held; Spannsystem is the only option left off.
        ''' </summary>
        Private Shared Function GetStandardFilterArgs() As VorzugsoptionenfilterArgs
            Dim args = New VorzugsoptionenfilterArgs()
            args.Verdrehspiel = True
            args.Schmierung = True
            args.Abtriebswelle = True
            args.Spannsystem = False
            args.AusfuehrungAntrieb = True
            Return args
        End Function


        Private _istNORROVIO45 As Boolean
        Public Sub New(startGetriebemenge As ReadOnlyCollection(Of Getriebe), istNORROVIO45 As Boolean)
            _alleGetriebe = startGetriebemenge.ToList
            Me._verfuegbareGetriebe = startGetriebemenge
            Me._istNORROVIO45 = istNORROVIO45
            _verfuegbareGetriebe = startGetriebemenge
            ' Only NORROVIO45 gets default filter arguments. Otherwise FilterArgs stays Nothing until
            ' it is set, and it must be set before FilterAktiv becomes True.
            If (_istNORROVIO45) Then FilterArgs = GetStandardFilterArgs()

            ' Going through the property runs GetriebeEinschraenken, so afterwards
            ' VerfuegbareGetriebe is a view of _alleGetriebe rather than the passed collection
            ' itself.
            FilterAktiv = False
            AddHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
        End Sub

        Public ReadOnly Property AlleGetriebe() As ReadOnlyCollection(Of Getriebe)
            Get
                Return _alleGetriebe.AsReadOnly
            End Get
        End Property

        Public ReadOnly Property VerfuegbareGetriebe() As ReadOnlyCollection(Of Getriebe)
            Get
                Return _verfuegbareGetriebe
            End Get
        End Property

        Public Property FilterAktiv As Boolean
            Get
                Return _filterAktiv
            End Get
            Set(value As Boolean)
                _filterAktiv = value
                GetriebeEinschraenken()
            End Set
        End Property


        Public Property FilterArgs As VorzugsoptionenfilterArgs


        ''' <summary>
        ''' Added and deleted gearboxes update the master list and then jump to the shared
        ''' recompute; an unknown token throws.
        ''' </summary>
        Private Sub GetriebeGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
            Select Case e.Token
                Case MotorGetriebeChangeToken.Hinzugefügt
                    _alleGetriebe.Add(e.Getriebe)
                    GoTo case_Change
                Case MotorGetriebeChangeToken.Gelöscht
                    _alleGetriebe.Remove(e.Getriebe)
                    GoTo case_Change
                Case MotorGetriebeChangeToken.Bearbeitet
case_Change:        GetriebeEinschraenken()
                Case Else
                    Throw New UnhandledEnumValueException(e.Token)
            End Select
        End Sub

        ''' <summary>
        ''' Leaves FilterAktiv and the current list as they are; the defaults apply at the next
        ''' recompute.
        ''' </summary>
        Public Sub Reset()
            FilterArgs = GetStandardFilterArgs()
        End Sub

        Private Sub GetriebeEinschraenken()
            If Not FilterAktiv Then
                _verfuegbareGetriebe = _alleGetriebe.AsReadOnly
            Else

                Dim baureihen = Repositories.Current.GetriebeRepository.GetGetriebeBaureihen


                ' Gearboxes are paired with repository series records by Serie, so a gearbox
                ' without a matching series drops out. Each option check is handed to When
                ' together with its FilterArgs flag. For example, a gearbox whose OP_Ver equals
                ' its series' VorzugVerdrehspiel but whose OP_S differs from VorzugSchmierung
                ' fails the Schmierung check.
                _verfuegbareGetriebe = _alleGetriebe.
                    Join(baureihen, Function(g) g.Serie,
                         Function(b) b.Serie, Function(g, b) (g, b)).
                         When(FilterArgs.Verdrehspiel, Function(items) items.Where(Function(gb) gb.g.OP_Ver = gb.b.VorzugVerdrehspiel)).
                         When(FilterArgs.Schmierung, Function(items) items.Where(Function(gb) gb.g.OP_S = gb.b.VorzugSchmierung)).
                         When(FilterArgs.Abtriebswelle, Function(items) items.Where(Function(gb) gb.b.VorzugAbtriebswelle.Contains(gb.g.OP_AbW.ToString))).
                         When(FilterArgs.AusfuehrungAntrieb, Function(items) items.Where(Function(gb) gb.b.VorzugAntrieb.Contains(gb.g.OP_An))).
                         When(FilterArgs.Spannsystem, Function(items) items.Where(Function(gb) gb.g.Referenz_Spannsystem)).Select(Function(gb) gb.g).ToList.AsReadOnly
            End If
        End Sub

#Region "IDisposable Support"

        ''' <summary>
        ''' Without this, the repository event keeps the manager reachable and keeps updating its
        ''' lists.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            RemoveHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
        End Sub

#End Region


    End Class

End Namespace
