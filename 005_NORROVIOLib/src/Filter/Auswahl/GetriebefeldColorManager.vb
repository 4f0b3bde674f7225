' Decides whether the gear-selection fields count as "Rot". A field is Rot when the selected
' Getriebe has no match among the available gears at that level, or when every matching gear
' differs from it in a given option. The available gears are grouped lazily into three lookups: by
' series, by series and size, and by series, size and ratio. Assigning VerfügbareGetriebe resets
' these lookups so they are rebuilt on the next read. Assigning AusgewähltesGetriebe precomputes
' the composite keys used to query them. Every Rot property and the indexer go through
' SollRotSein, which returns True whenever no gear is selected.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Linq
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories

Namespace Filter.Auswahl
Public Class GetriebefeldColorManager
    Private _verfügbareGetriebe As ReadOnlyCollection(Of Getriebe)
    ''' <summary>
    ''' Each lookup is built from the current _verfügbareGetriebe on its first Value read after
    ''' creation or Reset.
    ''' </summary>
    Private ReadOnly _verfügbareGetriebeBaureihen As ResettableLazy(Of ILookup(Of String, Getriebe))
    Private ReadOnly _verfügbareGetriebeBaugroessen As ResettableLazy(Of ILookup(Of GetriebeBaugroessenKey, Getriebe))
    Private ReadOnly _verfügbareGetriebeUebersetzungen As ResettableLazy(Of ILookup(Of GetriebeUbersetzungenKey, Getriebe))

    Private _ausgewähltesGetriebe As Getriebe
    Private _ausgewähltesGetriebeGetriebeUbersetzungenKey As GetriebeUbersetzungenKey
    Private _ausgewähltesGetriebeGetriebeBaugroessenKey As GetriebeBaugroessenKey
    Private _getriebeFeldRotFunctionMapping As Dictionary(Of GetriebeFeld, Func(Of Getriebe, Boolean))

    Public Sub New(ByVal verfügbareGetriebe As ReadOnlyCollection(Of Getriebe))
        ' The lambdas read _verfügbareGetriebe only when first evaluated, so assigning the field
        ' after creating them works, because nothing reads Value inside the constructor.
        _verfügbareGetriebeBaureihen =
            New ResettableLazy(Of ILookup(Of String, Getriebe))(Function() _verfügbareGetriebe.ToLookup(
                Function(g) g.Serie))
        _verfügbareGetriebeBaugroessen =
            New ResettableLazy(Of ILookup(Of GetriebeBaugroessenKey, Getriebe))(
                Function() _verfügbareGetriebe.ToLookup(Function(g) New GetriebeBaugroessenKey(g.Serie, g.Baugroesse)))
        _verfügbareGetriebeUebersetzungen =
            New ResettableLazy(Of ILookup(Of GetriebeUbersetzungenKey, Getriebe))(Function() _verfügbareGetriebe _
                .ToLookup(Function(g) New GetriebeUbersetzungenKey(g.Serie, g.Baugroesse, g.Uebersetzung)))

        ' This sets the field directly rather than through the property, so no Reset runs, and
        ' none is needed because no lookup has been built yet.
        _verfügbareGetriebe = verfügbareGetriebe

        ' Each predicate is True for a gear whose option differs from the selected gear's option.
        ' The predicates read AusgewähltesGetriebe when called, and SollRotSein calls them only
        ' after checking that it is not Nothing.
        _getriebeFeldRotFunctionMapping = New Dictionary(Of GetriebeFeld, Func(Of Entities.Getriebe, Boolean))
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.Verdrehspiel, Function(getriebe) getriebe.OP_Ver <> AusgewähltesGetriebe.OP_Ver)
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.Schmierung, Function(getriebe) getriebe.OP_S <> AusgewähltesGetriebe.OP_S)
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.Oberfläche, Function(getriebe) getriebe.OP_Obf <> AusgewähltesGetriebe.OP_Obf)
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.AusführungAbtriebswelle, Function(getriebe) getriebe.OP_AbW <> AusgewähltesGetriebe.OP_AbW)
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.AusführungAbtriebsflansch, Function(getriebe) getriebe.OP_AbF <> AusgewähltesGetriebe.OP_AbF)
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.Antriebssystem, Function(getriebe) getriebe.OP_AntrSys <> AusgewähltesGetriebe.OP_AntrSys)
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.DurchmesserSpannsystem, Function(getriebe) getriebe.OP_Spa <> AusgewähltesGetriebe.OP_Spa)
        ' A gear counts as differing here if either OP_Spa or OP_An differs. Whenever
        ' DurchmesserSpannsystem is Rot, AusführungAntrieb is therefore Rot as well.
        _getriebeFeldRotFunctionMapping.Add(GetriebeFeld.AusführungAntrieb, Function(getriebe) (getriebe.OP_Spa <> AusgewähltesGetriebe.OP_Spa OrElse getriebe.OP_An <> AusgewähltesGetriebe.OP_An))
    End Sub

    Public Property AusgewähltesGetriebe As Entities.Getriebe
        Get
            Return _ausgewähltesGetriebe
        End Get
        Set
            _ausgewähltesGetriebe = value
            ' Clearing the selection clears both keys. Otherwise both keys are rebuilt from Serie,
            ' Baugroesse and Uebersetzung, so they always match the current gear.
            If _ausgewähltesGetriebe Is Nothing Then
                _ausgewähltesGetriebeGetriebeBaugroessenKey = Nothing
                _ausgewähltesGetriebeGetriebeUbersetzungenKey = Nothing
            Else
                _ausgewähltesGetriebeGetriebeBaugroessenKey =
                    New GetriebeBaugroessenKey(_ausgewähltesGetriebe.Serie, _ausgewähltesGetriebe.Baugroesse)
                _ausgewähltesGetriebeGetriebeUbersetzungenKey = New GetriebeUbersetzungenKey(_ausgewähltesGetriebe.Serie,
                                                                                             _ausgewähltesGetriebe.
                                                                                                 Baugroesse,
                                                                                             _ausgewähltesGetriebe.
                                                                                                 Uebersetzung)
            End If
        End Set
    End Property

    Public Property VerfügbareGetriebe As ReadOnlyCollection(Of Getriebe)
        Get
            Return _verfügbareGetriebe
        End Get
        Set(value As ReadOnlyCollection(Of Getriebe))
            _verfügbareGetriebe = value
            ' Resetting discards the built lookups, so the next Rot query regroups the new
            ' collection.
            _verfügbareGetriebeBaureihen.Reset()
            _verfügbareGetriebeBaugroessen.Reset()
            _verfügbareGetriebeUebersetzungen.Reset()
        End Set
    End Property

    Public ReadOnly Property BaureiheRot As Boolean
        Get
            ' The ILookup indexer returns an empty sequence for an unknown key, so a series
            ' missing from the available gears gives True.
            Return SollRotSein(_verfügbareGetriebeBaureihen, AusgewähltesGetriebe?.Serie)
        End Get
    End Property

    Public ReadOnly Property BaugrößeRot As Boolean
        Get
            Return SollRotSein(_verfügbareGetriebeBaugroessen, _ausgewähltesGetriebeGetriebeBaugroessenKey)
        End Get
    End Property

    Public ReadOnly Property ÜbersetzungRot As Boolean
        Get
            Return SollRotSeinGetriebeUbersetzungen()
        End Get
    End Property

    ''' <summary>
    ''' This default indexer checks one option field within the selected series, size and ratio
    ''' group. A GetriebeFeld that is not in the mapping throws a KeyNotFoundException.
    ''' </summary>
    Default Public ReadOnly Property GetriebeOptionRot(getriebeFeld As GetriebeFeld) As Boolean
        Get
            Return SollRotSeinGetriebeUbersetzungen(_getriebeFeldRotFunctionMapping(getriebeFeld))
        End Get
    End Property

    ''' <summary>
    ''' ÜbersetzungRot calls this without a predicate, so it is Rot when no gear matches the ratio
    ''' key. The indexer passes a field's predicate.
    ''' </summary>
    Private Function SollRotSeinGetriebeUbersetzungen(Optional predicate As Func(Of Getriebe, Boolean) = Nothing) As Boolean
        Return SollRotSein(_verfügbareGetriebeUebersetzungen, _ausgewähltesGetriebeGetriebeUbersetzungenKey, predicate)
    End Function

    ''' <summary>
    ''' Example: the selected gear is series "A", size 3, and no available gear has ("A", 3), so
    ''' Value(key) is empty and Not Any gives True. With a predicate, All over an empty group is
    ''' also True. If the group holds one gear whose OP_S equals the selection's, the Schmierung
    ''' predicate is False for it and the result is False.
    ''' </summary>
    Private Function SollRotSein(Of T)(source As ResettableLazy(Of ILookup(Of T, Entities.Getriebe)), key As T,
                                       Optional predicate As Func(Of Getriebe, Boolean) = Nothing) As Boolean
        If AusgewähltesGetriebe Is Nothing Then
            Return True
        ElseIf predicate Is Nothing Then
            Return Not source.Value(key).Any()
        Else
            Return source.Value(key).All(predicate)
        End If
    End Function

    ''' <summary>
    ''' ToLookup uses the default equality comparer, which calls these overrides. Without value
    ''' equality, each new key instance would be distinct and every query would find an empty group.
    ''' </summary>
    Private Class GetriebeBaugroessenKey
        Implements IEquatable(Of GetriebeBaugroessenKey)

        Private ReadOnly _serie As String
        Private ReadOnly _baugroesse As Integer

        Public Sub New(serie As String, baugroesse As Integer)
            _serie = serie
            _baugroesse = baugroesse
        End Sub

        Public Overloads Function Equals(other As GetriebeBaugroessenKey) As Boolean Implements _
            IEquatable(Of GetriebeBaugroessenKey).Equals
            If ReferenceEquals(Nothing, other) Then Return False
            If ReferenceEquals(Me, other) Then Return True
            ' The series is compared ordinally and case-sensitively, and two Nothing series count
            ' as equal.
            Return String.Equals(_serie, other._serie) AndAlso _baugroesse = other._baugroesse
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            If ReferenceEquals(Nothing, obj) Then Return False
            If ReferenceEquals(Me, obj) Then Return True
            If obj.GetType() IsNot Me.GetType() Then Return False
            Return Equals(DirectCast(obj, GetriebeBaugroessenKey))
        End Function

        Public Overrides Function GetHashCode() As Integer
            Dim retval As Integer = 0
            If _serie IsNot Nothing Then
                ' Multiplying in Long keeps retval times 397 from overflowing, and Mod by 2^31-1
                ' brings the result back into Integer range, keeping the sign of a negative value.
                ' Because retval starts at 0, the first step is just the series hash. The size
                ' step then gives ((h*397) mod 2147483647) Xor size.
                retval = CType(retval * 397L Mod &H7FFFFFFFL, Integer) Xor _serie.GetHashCode()
            End If
            retval = CType(retval * 397L Mod &H7FFFFFFFL, Integer) Xor _baugroesse
            Return retval
        End Function
    End Class

    ''' <summary>
    ''' Extends the size key with the ratio, so it groups gears by series, size and ratio.
    ''' </summary>
    Private Class GetriebeUbersetzungenKey
        Implements IEquatable(Of GetriebeUbersetzungenKey)

        Private ReadOnly _getriebeBaugroessenKey As GetriebeBaugroessenKey
        Private ReadOnly _uebersetzung As Double

        Public Sub New(serie As String, baugroesse As Integer, uebersetzung As Double)
            Me.New(New GetriebeBaugroessenKey(serie, baugroesse), uebersetzung)
        End Sub

        Public Sub New(getriebeBaugroessenKey As GetriebeBaugroessenKey, uebersetzung As Double)
            _getriebeBaugroessenKey = getriebeBaugroessenKey
            _uebersetzung = uebersetzung
        End Sub

        Public Overloads Function Equals(other As GetriebeUbersetzungenKey) As Boolean Implements _
            IEquatable(Of GetriebeUbersetzungenKey).Equals
            If ReferenceEquals(Nothing, other) Then Return False
            If ReferenceEquals(Me, other) Then Return True
            ' Object.Equals hands off to the size key's Equals. Double.Equals is exact, so ratios
            ' of 10.0 and 10.000001 fall into different groups.
            Return Object.Equals(_getriebeBaugroessenKey, other._getriebeBaugroessenKey) _
                   AndAlso _uebersetzung.Equals(other._uebersetzung)
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            If ReferenceEquals(Nothing, obj) Then Return False
            If ReferenceEquals(Me, obj) Then Return True
            If obj.GetType() IsNot Me.GetType() Then Return False
            Return Equals(DirectCast(obj, GetriebeUbersetzungenKey))
        End Function

        Public Overrides Function GetHashCode() As Integer
            Dim retval As Integer = 0
            If _getriebeBaugroessenKey IsNot Nothing Then
                retval = CType(retval * 397L Mod &H7FFFFFFFL, Integer) Xor _getriebeBaugroessenKey.GetHashCode()
            End If
            ' This uses the same 397 multiply, Mod and Xor scheme, combining the size key's hash
            ' with the ratio's Double hash.
            retval = CType(retval * 397L Mod &H7FFFFFFFL, Integer) Xor _uebersetzung.GetHashCode()
            Return retval
        End Function
    End Class
End Class
End Namespace
