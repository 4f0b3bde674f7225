' Narrows a motor list to the motors whose computed load stays within percentage limits and,
' optionally, whose load-to-motor inertia ratio stays below a limit. MotorenNeuBerechnen uses the
' calculation core to write Auslastung values onto every motor. MotorenEinschränken reads those
' values and the filter arguments to rebuild VerfügbareMotoren. Setting FilterArgs, Kalkulation or
' FilterAktiv, and repository change events, all trigger a new restriction. The handler is
' attached to a shared repository event, so Dispose must be called to detach it.
#Region "Imports"

Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools
Imports System.Collections.ObjectModel


#End Region

Namespace Filter.Motorenfilter


    ''' <summary>
    ''' Each limit takes effect only when its Aktiv flag is set. The percentage limits are compared
    ''' with &lt;= against the motor's AuslastungProzent.
    ''' </summary>
    Public Class MotorenAuslastungsfilterArgs
        Public Property AuslastungMaxDrehmomentAktiv As Boolean
        Public Property AuslastungMaxDrehmoment As Integer 'in prozent
        Public Property AuslastungNenndrehmomentAktiv As Boolean
        Public Property AuslastungNenndrehmoment As Integer 'in prozent
        Public Property AuslastungMaxDrehzahlAktiv As Boolean
        Public Property AuslastungMaxDrehzahl As Integer 'in prozent
        Public Property AuslastungNennDrehzahlAktiv As Boolean
        Public Property AuslastungNennDrehzahl As Integer 'in prozent
        Public Property MaxRegelkennzahlAktiv As Boolean
        ''' <summary>
        ''' Compared with a strict &lt; against the load-to-motor inertia ratio, so a ratio equal to
        ''' the limit is rejected.
        ''' </summary>
        Public Property MaxRegelkennzahl As Double
    End Class

    ''' <summary>
    ''' Manager für den Motorenfilter.
    ''' </summary>
    Public Class MotorenAuslastungsfilterManager
        Implements IDisposable

#Region "Private Fields"

        ''' <summary>
        ''' Never Nothing after construction, because the FilterArgs setter substitutes the defaults
        ''' for Nothing.
        ''' </summary>
        Private _filterArgs As MotorenAuslastungsfilterArgs

        Private _kalkulation As KalkulationsKern

        Private _filterAktiv As Boolean

        'Nach MotorGeändert wirft, automatisch die passenden neuen Elemente hinzufügen/löschen
        'Sonst jedes mal bei EinschraenkenAufMotorenMitpassendenGetrieben die ganze db abgreifen
        Private ReadOnly _alleMotoren As List(Of Motor)

        ''' <summary>
        ''' When unfiltered, this is a read-only view over _alleMotoren itself; when filtered, it is
        ''' a separate snapshot list.
        ''' </summary>
        Private _verfügbareMotoren As ReadOnlyCollection(Of Motor)

        ''' <summary>
        ''' Der einzige Wert, welcher nur hier wichtig ist, und nicht in der Datenbank vorhanden ist.
        ''' </summary>
        Private ReadOnly _initialLambda As Double

#End Region

#Region "Constructor"

        ''' <summary>
        ''' _initialLambda is assigned before FilterArgs because a Nothing argument falls back to
        ''' defaults built from it. FilterArgs is set while _kalkulation is still Nothing, so its
        ''' restriction yields the full list. The Kalkulation setter then sees no old gauge, so
        ''' loads are recomputed even with the filter off whenever the calculation has one.
        ''' </summary>
        Public Sub New(motorenliste As ReadOnlyCollection(Of Motor),
                       filterArgs As MotorenAuslastungsfilterArgs,
                       kalkulation As KalkulationsKern,
                       initialLambda As Double)

            ' Copied so that the Add and Remove calls in MotorGeändert never modify the caller's
            ' collection.
            _alleMotoren = motorenliste.ToList
            _initialLambda = initialLambda

            Me.FilterArgs = filterArgs
            Me.Kalkulation = kalkulation

            'Übernehmen
            _verfügbareMotoren = _alleMotoren.AsReadOnly

            ' do not use lambda!
            AddHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
        End Sub

#End Region

#Region "Interface"

        ''' <summary>
        ''' Die verfügbaren Motoren.
        ''' </summary>
        Public ReadOnly Property VerfügbareMotoren As ReadOnlyCollection(Of Motor)
            Get
                Return _verfügbareMotoren
            End Get
        End Property

        ''' <summary>
        ''' Ist der Filter aktiviert?
        ''' </summary>
        Public Property FilterAktiv As Boolean
            Get
                Return _filterAktiv
            End Get
            Set(ByVal value As Boolean)
                _filterAktiv = value
                ' Passing Nothing as the old gauge makes IstMessuhrGeaendert report a change
                ' whenever a gauge exists, so enabling the filter always recomputes the loads
                ' before restricting.
                If _filterAktiv Then MotorNeuBerechnenWennMessuhrGeaendert(Nothing, _kalkulation?.Ergebnisse?.Messuhren(4))

            End Set
        End Property

        ''' <summary>
        ''' Getter: KalkulationsKern für Regelkennzahl- bzw. Auslastungsberechnung.
        ''' <para>Setter: Motoren neu einschränken.</para>
        ''' </summary>
        Public Property Kalkulation As KalkulationsKern
            Get
                Return _kalkulation
            End Get
            Set(ByVal value As KalkulationsKern)
                ' Both gauges are read before the assignment so the old and the new key values can
                ' still be compared.
                Dim alteVDI As Messuhr = _kalkulation?.Ergebnisse?.Messuhren(4)
                Dim neueVDI As Messuhr = value?.Ergebnisse?.Messuhren(4)

                _kalkulation = value
                MotorNeuBerechnenWennMessuhrGeaendert(alteVDI, neueVDI)
            End Set
        End Property

        ''' <summary>
        ''' The values are rounded to three decimals so tiny floating differences do not force a
        ''' recalculation; for example, 12.00041 and 12.0004 both become 12.0. The order matters
        ''' because the caller uses SequenceEqual.
        ''' </summary>
        Private Function GetRelevanteMessuhrWerte(messuhr As Messuhr) As IEnumerable(Of Double)
            Return {messuhr.Nmax.Wert, messuhr.Nm.Wert, messuhr.Tmax.Wert, messuhr.Tm1.Wert, messuhr.Lambda.Wert}.
                Select(Function(d) Math.Round(d, 3))
        End Function

        ''' <summary>
        ''' Ist die Messuhr geändert worden? Vergleicht dafür die Schlüsselmesswerte.
        ''' </summary>
        Private Function IstMessuhrGeaendert(messuhrAlt As Messuhr, messuhrNeu As Messuhr) As Boolean
            If Not messuhrAlt Is Nothing AndAlso Not messuhrNeu Is Nothing Then
                Dim altWerte = GetRelevanteMessuhrWerte(messuhrAlt)
                Dim neuWerte = GetRelevanteMessuhrWerte(messuhrNeu)
                Return Not altWerte.SequenceEqual(neuWerte)
            Else
                ' A missing old or new gauge counts as a change, so loads are recomputed.
                Return True 'Es gibt ja noch keine Alte (oder keine Neue) => Unterschied vorhanden => Neu berechnen. Kommt vor, wenn man eine ApplikationsPhase hinzufügt.
            End If
        End Function

        Private Sub MotorNeuBerechnenWennMessuhrGeaendert(messuhrAlt As Messuhr, messuhrNeu As Messuhr)
            ' With the filter off, only the first gauge appearing (old Nothing, new present) gets
            ' through, so loads are still computed once. The restriction that follows then returns
            ' the full list.
            If Not FilterAktiv AndAlso Not (messuhrAlt Is Nothing AndAlso messuhrNeu IsNot Nothing) Then
                Exit Sub
            End If

            If IstMessuhrGeaendert(messuhrAlt, messuhrNeu) Then MotorenNeuBerechnen()

            ' Runs even without a recalculation, because the arguments or the activation may have
            ' changed.
            MotorenEinschränken()

        End Sub

        ''' <summary>
        ''' Motoren werden neu berechnet.
        ''' </summary>
        Public Sub MotorenNeuBerechnen()
            ' Without a calculation, motors keep whatever Auslastung values they already had.
            If _kalkulation IsNot Nothing Then
                ' One calculator is reused, and its Motor is reassigned before each
                ' BerechnungMotor call.
                Dim motorRechner = _kalkulation.GetNewMotorRechner
                For Each motor In _alleMotoren
                    motorRechner.Motor = motor
                    motorRechner.BerechnungMotor()

                    Dim neuerWert = motorRechner.S_MaxAntriebsdrehmoment
                    ' Each Auslastung pairs a computed requirement with a rating: maximum values
                    ' against Max_Drehmoment and Max_Drehzahl, mean values against Nenndrehmoment
                    ' and Nenndrehzahl. The Motor objects themselves are modified.
                    motor.S_MaxAntriebsdrehmoment = New Auslastung(neuerWert, motor.Max_Drehmoment)

                    neuerWert = motorRechner.S_MaxAntriebsDrehzahl
                    motor.S_MaxAntriebsDrehzahl = New Auslastung(neuerWert, motor.Max_Drehzahl)

                    neuerWert = motorRechner.S_MittleresAntriebsdrehmoment
                    motor.S_MittleresAntriebsdrehmoment = New Auslastung(neuerWert, motor.Nenndrehmoment)

                    neuerWert = motorRechner.S_MittlereAntriebsDrehzahl
                    motor.S_MittlereAntriebsDrehzahl = New Auslastung(neuerWert, motor.Nenndrehzahl)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Der Filter wird eingeschränkt.
        ''' </summary>
        Public Sub MotorenEinschränken()
            ' Falls back to the full list when there is no calculation, no defined application, or
            ' the filter is off.
            If _kalkulation Is Nothing OrElse Not _kalkulation.ApplikationDefiniert OrElse Not _filterAktiv Then
                _verfügbareMotoren = _alleMotoren.AsReadOnly
                Exit Sub
            End If

            ' The Where clauses are chained lazily and evaluated only by ToList at the end.
            Dim motoren As IEnumerable(Of Motor) = _alleMotoren
            If FilterArgs.AuslastungMaxDrehmomentAktiv Then
                ' With a limit of 100, a motor at 100 percent is kept and one at 101 percent is
                ' dropped.
                motoren = motoren.Where(Function(m As Motor) m.S_MaxAntriebsdrehmoment.AuslastungProzent <= FilterArgs.AuslastungMaxDrehmoment)
            End If
            If FilterArgs.AuslastungNenndrehmomentAktiv Then
                motoren = motoren.Where(Function(m As Motor) m.S_MittleresAntriebsdrehmoment.AuslastungProzent <= FilterArgs.AuslastungNenndrehmoment)
            End If
            If FilterArgs.AuslastungMaxDrehzahlAktiv Then
                motoren = motoren.Where(Function(m As Motor) m.S_MaxAntriebsDrehzahl.AuslastungProzent <= FilterArgs.AuslastungMaxDrehzahl)
            End If
            If FilterArgs.AuslastungNennDrehzahlAktiv Then
                motoren = motoren.Where(Function(m As Motor) m.S_MittlereAntriebsDrehzahl.AuslastungProzent <= FilterArgs.AuslastungNennDrehzahl)
            End If

            ' The inertia check is skipped entirely when the control path has no gearbox.
            If FilterArgs.MaxRegelkennzahlAktiv AndAlso Kalkulation.Regelstrecke.Getriebe IsNot Nothing Then

                'Lastseite: Reflektierte Drehmassen auf die Motorseite, Bezugsdrehzahl Motorseite
                Dim JLast As Double = Kalkulation.J2Max
                ' The element inertias are divided by 10000 to match the scale of J2Max. The
                ' summed result is multiplied by 10000 again before it is compared with the motor
                ' inertia.
                Dim J2elast As Double = Kalkulation.Regelstrecke.VerbindungsElementGetriebeLast.CalcJ2 / 10000
                Dim iLast As Double = Kalkulation.Regelstrecke.VerbindungsElementGetriebeLast.CalcI
                Dim iMitte As Double = Kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcI
                Dim iMittePaketwechsel As Double = Kalkulation.Regelstrecke.Getriebe.Getriebe.Uebersetzung
                Dim J1elast As Double = Kalkulation.Regelstrecke.VerbindungsElementGetriebeLast.CalcJ1 / 10000
                Dim JGetriebe As Double = Kalkulation.Regelstrecke.Getriebe.Getriebe.J1 / 10000
                Dim J2eMitte As Double = Kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcJ2 / 10000
                Dim J1eMitte As Double = Kalkulation.Regelstrecke.VerbindungsElementMotorGetriebe.CalcJ1 / 10000

                ' Each inertia is divided by the square of the ratios between it and the motor.
                ' For example, with iLast 2, iMitte 1, iMittePaketwechsel 5 and JLast plus J2elast
                ' equal to 1, that part contributes 1/100. J1elast is divided by 25, the gearbox
                ' part only by iMitte squared, and J1eMitte is added unscaled.
                Dim gesamtmassenträgheitsmoment As Double = ((JLast + J2elast) * (1 / (iLast * iMitte * iMittePaketwechsel) ^ 2) _
                    + (J1elast * (1 / (iMitte * iMittePaketwechsel) ^ 2)) _
                    + ((JGetriebe + J2eMitte) * (1 / (iMitte) ^ 2)) + J1eMitte) _
                    * 10000

                ' For example, a load inertia of 20 against a motor inertia of 4 gives a ratio of
                ' 5. That motor passes a limit of 6 but fails a limit of 5.
                motoren = motoren.Where(Function(m As Motor) gesamtmassenträgheitsmoment / m.Massenträgheitsmoment < FilterArgs.MaxRegelkennzahl)
            End If

            ' Materialised into a new list, so later changes to _alleMotoren do not alter the
            ' result until the next restriction.
            _verfügbareMotoren = motoren.ToList.AsReadOnly
        End Sub

        ''' <summary>
        ''' All four load limits are active at 100 percent. The inertia ratio limit is preset to the
        ''' initial lambda but left inactive.
        ''' </summary>
        Private Function GetStandardFilterArgs() As MotorenAuslastungsfilterArgs
            Return New MotorenAuslastungsfilterArgs With {
                .AuslastungMaxDrehmoment = 100,
                .AuslastungMaxDrehmomentAktiv = True,
                .AuslastungNenndrehmoment = 100,
                .AuslastungNenndrehmomentAktiv = True,
                .AuslastungMaxDrehzahl = 100,
                .AuslastungMaxDrehzahlAktiv = True,
                .AuslastungNennDrehzahl = 100,
                .AuslastungNennDrehzahlAktiv = True,
                .MaxRegelkennzahl = _initialLambda,
                .MaxRegelkennzahlAktiv = False}
        End Function

        ''' <summary>
        ''' Standard-Filterwerte.
        ''' </summary>
        Public Sub Reset()
            ' Goes through the setter, which installs the defaults and restricts again.
            FilterArgs = Nothing
        End Sub

        Public Property FilterArgs As MotorenAuslastungsfilterArgs
            Get
                Return _filterArgs
            End Get
            Set(value As MotorenAuslastungsfilterArgs)
                If value Is Nothing Then
                    _filterArgs = GetStandardFilterArgs()
                Else
                    _filterArgs = value
                End If
                ' Every assignment restricts immediately, including the one made in the
                ' constructor.
                MotorenEinschränken()
            End Set
        End Property

#End Region

#Region "Event Handler"

        ''' <summary>
        ''' Motors added here receive no load values; only MotorenNeuBerechnen assigns them.
        ''' </summary>
        Private Sub MotorGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
            Select Case e.Token
                Case MotorGetriebeChangeToken.Hinzugefügt
                    _alleMotoren.Add(e.Motor)
                Case MotorGetriebeChangeToken.Gelöscht
                    ' Removal relies on the equality of the Motor objects.
                    _alleMotoren.Remove(e.Motor)
                ' An edited motor leaves the list unchanged, but the restriction is still rerun
                ' below.
                Case MotorGetriebeChangeToken.Bearbeitet
                    'macht nix
                Case Else
                    ' An unknown token throws before the restriction runs.
                    Throw New UnhandledEnumValueException(e.Token)
            End Select
            MotorenEinschränken()
        End Sub

#End Region

#Region "IDisposable Support"

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The same method reference is removed here. A lambda could not be detached this way
            ' and would keep the manager subscribed to the shared event.
            RemoveHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
        End Sub

#End Region

    End Class

End Namespace
