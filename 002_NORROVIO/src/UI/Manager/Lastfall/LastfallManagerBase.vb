' Abstract base for load-case handlers, one subclass per Lastfall, all found by reflection and
' created once on first use. BerechneLast builds a BasicAppLast: it reads Betriebsdaten from the
' Einsatzdauer control, asks the subclass for the total time and time intervals, and then runs the
' calculation on that object. It then copies selected results into a fresh AppLast, which the
' subclass completes via FillAppLast. The generic base class lets subclasses work with a typed
' dynamics entity and seals the Object-typed hooks that cast to it.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.Extensions
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.UI.Manager.Lastfall
Imports NORROVIO.UI.Manager.Lastfall.LastfallManagerBase

Namespace UI.Manager.Lastfall
    Public MustInherit Class LastfallManagerBase
        Implements IControlTypeProvider
        Implements IMeldungenProvider

        ''' <summary>
        ''' Lazy defers the reflection scan and instantiation until the first access of Value, so
        ''' each handler type yields one shared instance.
        ''' </summary>
        Public Shared ReadOnly AlleLastfallHandler As New Lazy(Of ReadOnlyCollection(Of LastfallManagerBase))(AddressOf AlleLastfallHandlerErmitteln)

        Public Shared Function GetLastfallHandler(lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) As LastfallManagerBase
            ' Single throws if no handler or more than one handler reports the requested Lastfall,
            ' so each Lastfall value must belong to exactly one subclass.
            Return AlleLastfallHandler.Value.Single(Function(lastControlManager) lastControlManager.Lastfall = lastfall)
        End Function

        Private Shared Function AlleLastfallHandlerErmitteln() As ReadOnlyCollection(Of LastfallManagerBase)
            ' Activator.CreateInstance(type) needs a public parameterless constructor on each
            ' returned type; the generic base's Protected constructor only serves derived classes.
            Return GetType(LastfallManagerBase).GetSubclassTypes(Nothing) _
               .Select(Function(type) DirectCast(Activator.CreateInstance(type), LastfallManagerBase)).ToList.AsReadOnly
        End Function

        Public MustOverride ReadOnly Property Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

        Protected MustOverride Function InnerLastControlTypes() As IEnumerable(Of Type)

        ''' <summary>
        ''' The object returned here is passed unchanged to GetGesamtZeit, GetZeitintervalle and
        ''' FillAppLast within one BerechneLast call.
        ''' </summary>
        Protected MustOverride Function GetDynamikBerechnungsEntity(ByVal lastControls As IEnumerable(Of ILastControl)) As Object

        Protected MustOverride Sub FillAppLast(ByVal basicAppLast As AppLast, ByVal dynamikBerechnungsEntity As Object)

        Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs
        Public Property MotorTraceImportModusAktiv As Boolean

        Private Shared Function GetBetriebsdaten(ByVal lastControls As IEnumerable(Of ILastControl)) As Betriebsdaten
            ' 1. BetriebsdauerEinheit in DC-Entity einsetzen
            Dim daten As New Betriebsdaten
            ' The type comparison is exact, so a control derived from Einsatzdauer does not match;
            ' Single throws unless exactly one Einsatzdauer control is present.
            DirectCast(lastControls.Single(Function(ctrl) ctrl.GetType() = GetType(Einsatzdauer)), Einsatzdauer) _
                  .FillDriveControlEntityInstance(daten)
            Return daten
        End Function

        Public Function BerechneLast(ByVal basicAppLastType As Type, ByVal befuellteDriveControlEntity As Object, ByVal norrovioApps As NORROVIOApps, ByVal lastControls() As ILastControl, ByVal setZusatzdaten As Action(Of Object, EinzelSegment, Boolean, Bewegung)) As LastBerechnungsErgebnis

            ' The dynamics entity is built once and reused for both the basic calculation and the
            ' final FillAppLast step.
            Dim dynamikBerechnungsEntity = GetDynamikBerechnungsEntity(lastControls)

            Dim basisAppLast = CreateBasicAppLast(basicAppLastType, befuellteDriveControlEntity, dynamikBerechnungsEntity, norrovioApps, lastControls, setZusatzdaten)
            Dim ergebnisAppLast = New AppLast
            ' These values are read only after CreateBasicAppLast has added the intervals and run
            ' CreateCalculationLast, so they reflect the finished calculation.
            ergebnisAppLast.ZeitPunkteData = basisAppLast.ZeitPunkteData
            ergebnisAppLast.Abs_n_max = basisAppLast.Abs_n_max
            ergebnisAppLast.Abs_nv_MU0_max = basisAppLast.Abs_nv_MU0_max
            ergebnisAppLast.TotalZeit = basisAppLast.CalcLastFall.TotalZeit
            ergebnisAppLast.GesamtZeit = basisAppLast.CalcLastFall.GesamtZeit
            ergebnisAppLast.AnzahlLastZyklen = basisAppLast.CalcLastFall.AnzahlLastZyklen
            ergebnisAppLast.Betriebsdauer = basisAppLast.Betriebsdaten.Betriebsdauer
            ergebnisAppLast.AnwendungsFaktorKa = basisAppLast.Betriebsdaten.AnwendungsFaktorKa
            ergebnisAppLast.Angriffspunkt = basisAppLast.Angriffspunkt
            ' The subclass fills its Lastfall-specific fields last, so it may also read or
            ' overwrite the values copied above.
            FillAppLast(ergebnisAppLast, dynamikBerechnungsEntity)
            Return New LastBerechnungsErgebnis(norrovioApps, basisAppLast, ergebnisAppLast)
        End Function

        Protected Function BasicAppLastInstanzErstellen(basicAppLastType As Type, driveControlEntityInstance As Object, norrovioApps As NORROVIOApps, einsatzdauer As Betriebsdaten) As DriveControl.Regelstrecke.Last.BasicAppLast
            ' The type needs a constructor taking NORROVIOApps, the entity and Betriebsdaten in
            ' this order, or CreateInstance throws.
            Return DirectCast(Activator.CreateInstance(basicAppLastType, norrovioApps, driveControlEntityInstance, einsatzdauer), DriveControl.Regelstrecke.Last.BasicAppLast)
        End Function

        Private Function CreateBasicAppLast(
        basicAppLastType As Type,
        befuellteDriveControlEntity As Object,
        dynamikBerechnungsEntity As Object,
        norrovioApps As NORROVIOApps,
        lastControls As ILastControl(),
        setZusatzdaten As Action(Of Object, EinzelSegment, Boolean, Bewegung)) As DriveControl.Regelstrecke.Last.BasicAppLast

            ' Betriebsdaten must be complete before the BasicAppLast is constructed, because the
            ' instance receives it in its constructor.
            Dim daten = GetBetriebsdaten(lastControls)
            ' The total time depends on both the operating data and the subclass's dynamics
            ' entity, and it feeds the operating-duration calculation on the next line.
            Dim totalZeit = GetGesamtZeit(daten, dynamikBerechnungsEntity)
            daten.BerechneBetriebsDauerDaten(totalZeit)
            Dim basisAppLast = BasicAppLastInstanzErstellen(basicAppLastType, befuellteDriveControlEntity, norrovioApps, daten)
            ' Zählpunkte erstellen
            Dim zeitintervalle = GetZeitintervalle(befuellteDriveControlEntity, dynamikBerechnungsEntity, daten, norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults, setZusatzdaten)
            For Each intervall In zeitintervalle
                basisAppLast.CalcLastFall.ZeitIntervalle.Add(intervall)
            Next
            basisAppLast.CreateCalculationLast()
            ' This second BerechneBetriebsDauerDaten call runs on the BasicAppLast after the
            ' calculation exists, unlike the earlier call on the Betriebsdaten object.
            basisAppLast.BerechneBetriebsDauerDaten()
            Return basisAppLast
        End Function

        Protected MustOverride Function GetGesamtZeit(ByVal betriebsdaten As Betriebsdaten, ByVal dynamikBerechnungsTyp As Object) As Double

        Protected MustOverride Function GetZeitintervalle(befuellteDriveControlEntity As Object, dynamikBerechnungsTyp As Object, betriebsdaten As Betriebsdaten, zusatzdatenDefaults As List(Of DatenDefaults), setZusatzdatenAction As Action(Of Object, EinzelSegment, Boolean, Bewegung)) As IEnumerable(Of ZeitIntervall)

        ''' <summary>
        ''' The subclass's own control types come first, and Einsatzdauer is always appended;
        ''' GetBetriebsdaten depends on that control being present.
        ''' </summary>
        Public Iterator Function GetLastControlTypes() As IEnumerable(Of Type) Implements IControlTypeProvider.GetLastControlTypes
            For Each innerType In InnerLastControlTypes()
                Yield innerType
            Next
            ' Applikationsunabhängig, sollen immer verfügbar sein
            Yield GetType(Einsatzdauer)
        End Function

        Public Iterator Function GetZubehoerControlTypes() As IEnumerable(Of Type) Implements IControlTypeProvider.GetZubehoerControlTypes
            For Each innerType In InnerZubehoerControlTypes()
                Yield innerType
            Next
        End Function

        ''' <summary>
        ''' By default there are no accessory controls; subclasses override this to add some.
        ''' </summary>
        Protected Overridable Function InnerZubehoerControlTypes() As IEnumerable(Of Type)
            Return New List(Of Type)
        End Function

        Protected MustOverride Function IstReservierbetrieb(appLast As AppLast) As Boolean

        Public Iterator Function MeldungenErmitteln() As IEnumerable(Of Meldungen.Meldung) Implements IMeldungenProvider.MeldungenErmitteln
            ' LetzteKalkulation must be set before this is enumerated, because the check reads its
            ' AppLast.
            If IstReservierbetrieb(LetzteKalkulation.LastBerechnungsErgebnis.AppLast) Then
                Yield New Meldungen.Meldung("Last_Reversierbetrieb")
            End If
        End Function
    End Class

    Public MustInherit Class LastfallManagerBase(Of TDynamikBerechnungsTyp)
        Inherits LastfallManagerBase

        Protected Sub New()
        End Sub

        Protected Overloads MustOverride Function GetGesamtZeit(ByVal betriebsdaten As Betriebsdaten, ByVal dynamikBerechnungsTyp As TDynamikBerechnungsTyp) As Double

        Protected Overloads MustOverride Function GetZeitintervalle(befuellteDriveControlEntity As Object, dynamikBerechnungsTyp As TDynamikBerechnungsTyp, betriebsdaten As Betriebsdaten, zusatzdatenDefaults As List(Of DatenDefaults), setZusatzdatenAction As Action(Of Object, EinzelSegment, Boolean, Bewegung)) As IEnumerable(Of ZeitIntervall)

        ''' <summary>
        ''' The base override calls this with T equal to TDynamikBerechnungsTyp, so implementations
        ''' return the typed entity directly.
        ''' </summary>
        Protected Overloads MustOverride Function GetDynamikBerechnungsEntity(Of T As TDynamikBerechnungsTyp)(ByVal lastControls As IEnumerable(Of ILastControl)) As TDynamikBerechnungsTyp

        Protected Overloads MustOverride Sub FillAppLast(ByVal basicAppLast As AppLast, ByVal dynamikBerechnungsEntity As TDynamikBerechnungsTyp)

        ''' <summary>
        ''' NotOverridable stops further overriding of the Object-typed hooks. Subclasses implement
        ''' only the typed overloads, and each of those hooks casts and forwards.
        ''' </summary>
        Protected NotOverridable Overrides Function GetZeitintervalle(befuellteDriveControlEntity As Object, dynamikBerechnungsTyp As Object, betriebsdaten As Betriebsdaten, zusatzdatenDefaults As List(Of DatenDefaults), setZusatzdatenAction As Action(Of Object, EinzelSegment, Boolean, Bewegung)) As IEnumerable(Of ZeitIntervall)
            ' CType throws InvalidCastException if the entity is not a TDynamikBerechnungsTyp.
            ' This cannot happen while it comes from this class's own GetDynamikBerechnungsEntity.
            Return GetZeitintervalle(befuellteDriveControlEntity, CType(dynamikBerechnungsTyp, TDynamikBerechnungsTyp), betriebsdaten, zusatzdatenDefaults, setZusatzdatenAction)
        End Function

        Protected NotOverridable Overrides Function GetGesamtZeit(ByVal betriebsdaten As Betriebsdaten, ByVal dynamikBerechnungsTyp As Object) As Double
            Return GetGesamtZeit(betriebsdaten, CType(dynamikBerechnungsTyp, TDynamikBerechnungsTyp))
        End Function

        Protected NotOverridable Overrides Function GetDynamikBerechnungsEntity(ByVal lastControls As IEnumerable(Of ILastControl)) As Object
            Return GetDynamikBerechnungsEntity(Of TDynamikBerechnungsTyp)(lastControls)
        End Function

        Protected NotOverridable Overrides Sub FillAppLast(ByVal basicAppLast As AppLast, ByVal dynamikBerechnungsEntity As Object)
            ' The entity passed here is the one produced at the start of BerechneLast, so the cast
            ' matches the type returned by the typed factory.
            FillAppLast(basicAppLast, CType(dynamikBerechnungsEntity, TDynamikBerechnungsTyp))
        End Sub
    End Class
End Namespace
