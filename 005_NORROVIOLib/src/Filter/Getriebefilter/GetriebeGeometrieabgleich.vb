' Narrows a gearbox list to the units whose mounting geometry fits the selected motor, and also
' checks one motor and gearbox pair and reports each mismatch. The instance keeps its own copy of
' the list and updates it from the repository's change event. Setting Motor or FilterAktiv, or any
' change event, reruns GetriebeEinschränken, which rebuilds VerfügbareGetriebe. Filtering applies
' only when the flag is set and a motor is present. Dispose detaches the event handler.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools

Namespace Filter.Getriebefilter
Public Class GetriebeGeometrieabgleich
    Implements IDisposable

    Private ReadOnly _alleGetriebe As List(Of Getriebe)
    Private _verfügbareGetriebe As ReadOnlyCollection(Of Getriebe)

    Private _motor As Motor
    Private _filterAktiv As Boolean

    Public Sub New(getriebeListe As ReadOnlyCollection(Of Getriebe))
        _alleGetriebe = getriebeListe.ToList
        ' Until the first recompute, the available list is the caller's own collection,
        ' unfiltered.
        _verfügbareGetriebe = getriebeListe

        ' The handler stays attached until Dispose, so until then the repository event keeps this
        ' instance reachable and keeps updating it.
        AddHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
    End Sub

    Public ReadOnly Property VerfügbareGetriebe As ReadOnlyCollection(Of Getriebe)
        Get
            Return _verfügbareGetriebe
        End Get
    End Property

    Public Property FilterAktiv As Boolean
        Get
            Return _filterAktiv
        End Get
        Set(value As Boolean)
            _filterAktiv = value
            ' Each setter recomputes at once, so Motor and FilterAktiv can be set in either order
            ' and the list reflects both.
            GetriebeEinschränken()
        End Set
    End Property

    Public Property Motor As Motor
        Get
            Return _motor
        End Get
        Set(value As Motor)
            _motor = value
            GetriebeEinschränken()
        End Set
    End Property

    Private Sub GetriebeGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
        Select Case e.Token
            Case MotorGetriebeChangeToken.Hinzugefügt
                _alleGetriebe.Add(e.Getriebe)
            Case MotorGetriebeChangeToken.Gelöscht
                _alleGetriebe.Remove(e.Getriebe)
            ' An edited gearbox stays in the list as it is, but the filter below still reruns, so
            ' changed dimensions take effect.
            Case MotorGetriebeChangeToken.Bearbeitet
            Case Else
                Throw New UnhandledEnumValueException(e.Token)
        End Select
        GetriebeEinschränken()

    End Sub

    Private Sub GetriebeEinschränken()
        If FilterAktiv AndAlso Motor IsNot Nothing Then
            ' Gearboxes with any missing mounting dimension are dropped here, so the .Value calls
            ' below never meet an empty Nullable.
            Dim getriebe = GetListeOhneNullWerte(_alleGetriebe.ToList)
            ' Example: mass 10 and housing length 200 give 9.81 × 10 × 200 / 1000 / 2 = 9.81. A
            ' gearbox passes only if anbau_biege is at least that.
            Dim motorAnbauDruckspannung = 9.81 * Motor.Masse * Motor.Motorgehäuselänge / 1000 / 2
            getriebe = getriebe.
                Where(Function(g) g.anbau_minlaenge.Value <= Motor.NutzbareMotorwellenlänge AndAlso
                                  g.anbau_wellend_max.Value >= Motor.DMotorwelle AndAlso
                                  g.anbau_zentrierd_min.Value <= Motor.DZentrierbund AndAlso
                                  g.anbau_zentrierd_max.Value >= Motor.DZentrierbund AndAlso
                                  g.anbau_biege.Value >= motorAnbauDruckspannung)
            ' The filtered result is a snapshot that changes only on the next recompute.
            _verfügbareGetriebe = getriebe.ToList.AsReadOnly
        Else
            ' AsReadOnly wraps the live list, so while unfiltered, later adds and removes show
            ' through at once.
            _verfügbareGetriebe = _alleGetriebe.AsReadOnly
        End If
    End Sub

    Private Function GetListeOhneNullWerte(list As List(Of Getriebe)) As IEnumerable(Of Getriebe)
        Return list.Where(Function(getriebe) getriebe.anbau_wellend_min.HasValue AndAlso
                                             getriebe.anbau_wellend_max.HasValue AndAlso
                                             getriebe.anbau_zentrierd_min.HasValue AndAlso
                                             getriebe.anbau_zentrierd_max.HasValue AndAlso
                                             getriebe.anbau_minlaenge.HasValue AndAlso
                                             getriebe.anbau_biege.HasValue)
    End Function


    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
    End Sub

    ''' <summary>
    ''' Motor/Getriebeabgleich, hat geprüft ob die Getriebe und Motorgeometrie zueinander passen. Wenn ja wird nichts
    ''' zurückgegeben. Wird bei keinem Parameter Null als Wert übergeben, so kann diese Routine auch nicht laufen und 
    ''' muss bzw kann auch nicht durchgeführt werden. 
    ''' </summary>
    ''' <param name="motor">zu prüfender Motor</param>
    ''' <param name="getriebe">zu prüfendes Getriebe zum Motor</param>
    ''' <returns>Enumberable der Ergebnisse, Enumerable.empty falls alles passt</returns>
    Public Shared Iterator Function MotorEinbauPrüfen(motor As Motor, getriebe As Getriebe) As IEnumerable(Of GeometrieabgleichResult)
        ' An early exit yields an empty sequence, which is the same result as a full fit.
        If motor Is Nothing OrElse getriebe Is Nothing Then Exit Function

        ' Unlike the filter, a missing gearbox limit becomes 0 here. An absent maximum therefore
        ' flags any positive motor value, and an absent minimum never flags. Several results can
        ' come from one pair.
        If motor.DMotorwelle > getriebe.anbau_wellend_max.GetValueOrDefault Then Yield GeometrieabgleichResult.MotorwelleZuBreit
        If motor.NutzbareMotorwellenlänge < getriebe.anbau_minlaenge.GetValueOrDefault Then Yield GeometrieabgleichResult.MotorwelleZuKurz
        If motor.DZentrierbund < getriebe.anbau_zentrierd_min.GetValueOrDefault Then Yield GeometrieabgleichResult.ZentrierdurchmesserZuKlein
        If motor.DZentrierbund > getriebe.anbau_zentrierd_max.GetValueOrDefault Then Yield GeometrieabgleichResult.ZentrierdurchmesserZuGroß
        ' Gives the same value as in GetriebeEinschränken. A value equal to anbau_biege passes in
        ' both places.
        Dim motorAnbauDruckspannung = 9.81 / 1000 * motor.Masse * motor.Motorgehäuselänge / 2
        If motorAnbauDruckspannung > getriebe.anbau_biege.GetValueOrDefault Then Yield GeometrieabgleichResult.BiegemomentNichtZulässig
    End Function
End Class
End Namespace
