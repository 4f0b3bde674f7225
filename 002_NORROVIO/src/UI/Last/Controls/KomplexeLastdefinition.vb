' Hosts the complex-load editor for a drive's load input: it holds a KomplexeLastFall, opens a
' definition dialog on it, and converts it to and from the serialized LastObjekt through GetLast
' and SetLast. Each calculation result arrives through the LetzteKalkulation setter, which stashes
' and swaps the load when the motion type changes, rebuilds the crank position checker, clears
' data tied to another application and rebinds the load to the current NORROVIOApps.
' MeldungenErmitteln reads that stored result to build user messages, so LetzteKalkulation must be
' set before it is enumerated. Language and external load changes arrive through Application
' events that the constructor subscribes and Me_Disposed removes.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Manager
Imports System.Collections.Generic
Imports Nova.Expressions.Evaluator
Imports System.ComponentModel
Imports NORROVIO.Calc.BasicApps.Last.Schubkurbel
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.DriveControl.Regelstrecke.Last.EingabeKinematik
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.Load
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.UI.Controls
Namespace UI.Last.Controls

    ''' <summary>
    ''' DefaultEvent makes ValueChanged the event the designer wires up by default.
    ''' </summary>
    <DefaultEvent("ValueChanged")> Public Class KomplexeLastdefinition
        Inherits NorrovioControl
        Implements ILastSteuerelement, ILastControl, NORROVIO.DriveControl.IMeldungenProvider

        ''' <summary>
        ''' Backing field for KomplexeLast; Nothing until the first read or after the property is
        ''' set to Nothing.
        ''' </summary>
        Private _komplexeLast As KomplexeLastFall
        ''' <summary>
        ''' Filled when the motion type switches to Linear, so it holds the load that was in use
        ''' before that switch, i.e. the rotation load.
        ''' </summary>
        Private _komplexeLastLinear As LastObjekt
        ''' <summary>
        ''' Filled when the motion type switches to Rotation, so it holds the load last used with
        ''' linear motion.
        ''' </summary>
        Private _komplexeLastRotation As LastObjekt
        ''' <summary>
        ''' Nothing until the LetzteKalkulation setter first runs; MeldungenErmitteln dereferences
        ''' it without a check.
        ''' </summary>
        Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs
        ''' <summary>
        ''' Handed to the definition dialog; replaced on every calculation for Schubkurbel
        ''' applications and otherwise left as it was.
        ''' </summary>
        Private _PositionCheckingTool As LastPositionChecking

        Public Sub New()
            InitializeComponent()
            ' Both handlers are removed in Me_Disposed; without that, Application would keep
            ' calling into a control that is already gone.
            AddHandler Application.SpracheGeändert, AddressOf SetTranslations
            AddHandler Application.KomplexeLastExternGeändert, AddressOf KomplexeLastExternGeändert
            SetTranslations()
            ' Lazy defers the factory until Value is first read; the factory returns an empty
            ' dictionary, so no result key maps to any highlight.
            TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)
        End Sub

        Public Property PositionCheckingTool As LastPositionChecking
            Get
                Return _PositionCheckingTool
            End Get
            Set(value As LastPositionChecking)
                _PositionCheckingTool = value
            End Set
        End Property

        <Browsable(False)>
        <[ReadOnly](True)>
        Property KomplexeLast As KomplexeLastFall
            Get
                ' The load is created on first read and bound to the current NORROVIOApps. Setting
                ' Nothing makes the next read create a fresh one.
                If _komplexeLast Is Nothing Then
                    _komplexeLast = New KomplexeLastFall()
                    _komplexeLast.NORROVIOApps = Me.GetNorrovioApps
                End If
                Return _komplexeLast
            End Get
            Set(ByVal value As KomplexeLastFall)
                _komplexeLast = value
            End Set
        End Property

        Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
            RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
            RemoveHandler Application.KomplexeLastExternGeändert, AddressOf KomplexeLastExternGeändert
        End Sub

        Private Sub LastdefinitionButton_Click(sender As Object, e As EventArgs) Handles LastdefinitionButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The dialog gets the live load object, so this serialized snapshot is the only copy
            ' Cancel can restore.
            Dim saveLast = Me.GetLast()
            Using dlg As New Global.NORROVIO.UI.Last.KomplexeLastDefinition(Me.KomplexeLast, Me.GetNorrovioApps(), Me.PositionCheckingTool, Me.GetDriveControlEntity)
                ' OK keeps whatever the dialog left in the load and only reports the change.
                Select Case dlg.ShowDialog(Me)
                    Case Windows.Forms.DialogResult.OK
                        RaiseEvent ValueChanged(sender, LastControlValueChangedEventArgs.Empty)
                        Return
                    Case Windows.Forms.DialogResult.Cancel
                    ' Cancel leaves the Select and reaches the restore below; any other dialog
                    ' result returns without restoring.
                    Case Else
                        Return
                End Select
                ' Restoring replaces KomplexeLast with a fresh instance rebuilt from the snapshot
                ' and bound to the current apps.
                Me.SetLast(saveLast, Me.GetNorrovioApps)
            End Using
        End Sub

        Private Sub KomplexeLastExternGeändert(sender As Object, e As NORROVIO.Lib.EventArgs.KomplexeLastEventArgs)
            Cursor.Current = Cursors.WaitCursor

            ' Only the control whose Regelstrecke matches the event reacts; all others ignore it.
            If (Me.RegelstreckenGuid = e.AktuelleRegelstreckenGuid) Then
                ' The event's instance is taken as is, keeping whatever NORROVIOApps binding it
                ' already carries.
                Me.KomplexeLast = e.KomplexeLast

                ' notify the outside world
                RaiseEvent ValueChanged(sender, LastControlValueChangedEventArgs.Empty)
            End If
        End Sub

        Private Sub SetTranslations(sender As Object, e As EventArgs)
            SetTranslations()
        End Sub

        Private Sub SetTranslations()
            Me.LastdefinitionButton.Text = gApp.Language.Text("Regelstrecke_KomplexeLast")
        End Sub

        ''' <summary>
        ''' Both helpers act only when GetNorrovioApps is set and its current motion type differs from
        ''' the one passed in. Each motion type keeps its own copy in the saved format.
        ''' </summary>
        Private Sub BewegungstypabhängigeWerteSpeichern(ByVal neuerBewegungstyp As BewegungsTyp)
            ' When the type changes to Linear, the current load, still in rotation terms, goes
            ' into _komplexeLastLinear, and the reverse happens for Rotation.
            If Me.GetNorrovioApps IsNot Nothing AndAlso BewegungstypGeändert(neuerBewegungstyp) Then
                Select Case neuerBewegungstyp
                    Case BewegungsTyp.Linear
                        Me._komplexeLastLinear = GetLast()
                    Case BewegungsTyp.Rotation
                        Me._komplexeLastRotation = GetLast()
                    Case Else
                        ' Any motion type other than Linear or Rotation throws.
                        Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.GetNorrovioApps.CurrentAppDefaults.Bewegungstyp)
                End Select
            End If
        End Sub

        Private Sub BewegungstypUmschalten(ByVal neuerBewegungstyp As BewegungsTyp, ByVal neueNORROVIOApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps)
            ' Restores the counterpart field: switching to Linear reads _komplexeLastRotation,
            ' which was filled on the last switch to Rotation. If no switch has happened yet, the
            ' field is Nothing and the current load stays.
            If Me.GetNorrovioApps IsNot Nothing AndAlso BewegungstypGeändert(neuerBewegungstyp) Then
                Select Case neuerBewegungstyp
                    Case BewegungsTyp.Linear
                        If Me._komplexeLastRotation IsNot Nothing Then
                            Me.SetLast(Me._komplexeLastRotation, neueNORROVIOApps)
                        End If
                    Case BewegungsTyp.Rotation
                        If Me._komplexeLastLinear IsNot Nothing Then
                            Me.SetLast(Me._komplexeLastLinear, neueNORROVIOApps)
                        End If
                    Case Else
                        Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.GetNorrovioApps.CurrentAppDefaults.Bewegungstyp)
                End Select
            End If
        End Sub


        Private Sub ApplikationUmschalten(ByVal norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps)
            ' Unlike the check in the setter, this removes every interval. It does nothing if
            ' either apps object is Nothing.
            If (Me.GetNorrovioApps IsNot Nothing AndAlso norrovioApps IsNot Nothing AndAlso Me.GetNorrovioApps.AppType <> norrovioApps.AppType) Then
                Me.KomplexeLast.ZeitIntervalle.Clear()
            End If
        End Sub

        Private Function BewegungstypGeändert(ByVal neuerBewegungstyp As BewegungsTyp) As Boolean
            ' Dereferences GetNorrovioApps, so callers must check it for Nothing first.
            Return Me.GetNorrovioApps.CurrentAppDefaults.Bewegungstyp <> neuerBewegungstyp
        End Function

        Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
            Return New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        End Function

        Readonly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
            Get
                ' Every Applikation value is reported, so this control is offered for all
                ' applications.
                Return Tools.GetEnumValues(Of Applikation)()
            End Get
        End Property

        Readonly Property ZugeordneteLastfälle As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
            Get
                ' Offered only for the complex load case.
                Return {Lastfall.KomplexeLast}
            End Get
        End Property

        Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

        Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl.Getriebe
        Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl.Umgebungsbedingungen
        Public Property Motor As DriveControl.Entities.Motor Implements ILastControl.Motor
        Public Property RegelstreckenGuid As Guid Implements ILastControl.RegelstreckenGuid

        ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

        ReadOnly Property BezeichnungSprachcode As String = "Regelstrecke_Lasteingabe" Implements ILastSteuerelement.BezeichnungSprachcode

        Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl.LetzteKalkulation
            Get
                Return _letzteKalkulation
            End Get
            Set(Value As RegelstreckeKalkuliertEventArgs)
                'Zusatzdaten zur Last speichern wenn eine Bewegungstyp Umschaltung stattfinden
                ' Both helpers run before the value is stored: they compare the new motion type with
                ' the previous calculation's and save the load in that calculation's units.
                Dim neueNORROVIOApps = Value.LastBerechnungsErgebnis.NorrovioApps
                BewegungstypabhängigeWerteSpeichern(neueNORROVIOApps.CurrentAppDefaults.Bewegungstyp)
                'UnterApp's wechseln
                BewegungstypUmschalten(neueNORROVIOApps.CurrentAppDefaults.Bewegungstyp, neueNORROVIOApps)

                _letzteKalkulation = Value

                ' For a crank drive, Posmin, Posmax and SL from the result's crank input become
                ' the limits the next dialog checks positions against.
                If (Me.GetNorrovioApps.AppType = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Schubkurbel) Then
                    Dim schubkurbelDaten As NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel = LetzteKalkulation?.LastBerechnungsErgebnis.BasicAppLast.ApplikationsdatenInput
                    Me.PositionCheckingTool = New LastPositionChecking(schubkurbelDaten.Posmin, schubkurbelDaten.Posmax, schubkurbelDaten.SL)
                End If

                ' Runs after _letzteKalkulation is stored, so it sees the new result's apps.
                ApplikationUmschalten(Me.GetNorrovioApps)

                ' This compares against the NORROVIOApps the load was last bound to, so the assignment
                ' below must stay after this check. Intervals are kept and only their additional
                ' data is cleared. After Reset, NORROVIOApps is Nothing and nothing is cleared.
                If Me.KomplexeLast.NORROVIOApps IsNot Nothing AndAlso Me.KomplexeLast.NORROVIOApps.AppType <> Me.GetNorrovioApps.AppType Then
                    Me.KomplexeLast.ZeitIntervalle.ForEach(Sub(zi) zi.ClearZusatzdaten())
                End If

                Me.KomplexeLast.NORROVIOApps = Me.GetNorrovioApps
                ' Uses the same derivation as SetLast: the app type and the load dynamics side
                ' decide whether the motion can be resolved.
                Me.KomplexeLast.BewegungAuflösbar = Zeitverlauf.ZeitProfile.BewegungTyp(Me.GetNorrovioApps.AppType, Me.GetNorrovioApps.CurrentAppDefaults.LastDynamikSeite).BewegungAufloesbar
            End Set
        End Property

        Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
            Get
                Return Serialization.LastTyp.KomplexeLast
            End Get
        End Property

        Function GetLast() As LastObjekt Implements ILastControl.GetLast
            ' Reading KomplexeLast here creates an empty load if none exists, so the result is
            ' never built from Nothing.
            Return LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(Me.KomplexeLast, Me.GetNorrovioApps)
        End Function

        Sub SetLast(last As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
            ' last must be a serialized KomplexeLast; any other LastObjekt makes DirectCast throw
            ' InvalidCastException.
            Me.KomplexeLast = DirectCast(last, LastObjekte.KomplexeLast.KomplexeLast).ToDriveControl(norrovioApps)
            Me.KomplexeLast.NORROVIOApps = norrovioApps
            ' norrovioApps is dereferenced here, so it must not be Nothing.
            Me.KomplexeLast.BewegungAuflösbar = Zeitverlauf.ZeitProfile.BewegungTyp(norrovioApps.AppType, norrovioApps.CurrentAppDefaults.LastDynamikSeite).BewegungAufloesbar
        End Sub

        Sub SetDefaults() Implements ILastSteuerelement.SetDefaults

        End Sub

        Public Sub Reset() Implements ILastControl.Reset
            ' The new load has no NORROVIOApps until the next SetLast or LetzteKalkulation.
            Me.KomplexeLast = New KomplexeLastFall()
        End Sub

        Public Iterator Function MeldungenErmitteln() As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung) Implements DriveControl.IMeldungenProvider.MeldungenErmitteln
            ' Checks the load case as calculated in the last result, not the control's own
            ' KomplexeLast. Because this is an iterator, the read happens on first enumeration.
            Dim schwungradLast = _letzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.CalcLastFall

            ' The tension warning applies only to center and contact winders that have at least
            ' one interval.
            If (schwungradLast.ZeitIntervalle.Count > 0) Then
                If (Me.GetNorrovioApps.AppType = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler) OrElse Me.GetNorrovioApps.AppType = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler Then
                    If (Not schwungradLast.KraefteFzFsOK) Then
                        Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Wickler_ZugkraftreduzierungGroesserZugkraft")
                    End If
                End If
            End If

            ' Or evaluates both sides. No intervals, or a total time of exactly 0, counts as a
            ' missing motion profile, and the other checks are skipped.
            If (schwungradLast.ZeitIntervalle.Count = 0 Or schwungradLast.GesamtZeit.Equals(0R)) Then
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Last_KomplexeLastdefinition_FehlendesBewegungsprofil")
            Else
                ' Yields a message when the speed at the boundaries of the motion profile is
                ' reported as not continuous.
                If (Not schwungradLast.BewegungsStartEndgeschwindigkeitStetig()) Then
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Last_KomplexeLastdefinition_GeschwindigkeitUnstetig")
                End If
                ' The range check runs only when the load carries position information and the
                ' result's app status allows it; it uses the calculated load's own position
                ' checker.
                If (schwungradLast.MitPosInfos AndAlso Me._letzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.AppStatusForFall4CheckOK AndAlso Not schwungradLast.PositionCheckingTool.CheckOKLastPosition4ZeitIntervalle(schwungradLast.ZeitIntervalle)) Then
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Last_KomplexeLastdefinition_UngueltigerBereich")
                End If
            End If
        End Function
    End Class

    ''' <summary>
    ''' Carries one load case, set in the constructor and exposed read-only.
    ''' </summary>
    Public Class KomplexeLastGeaendertEventArgs
        Inherits EventArgs

        Private _KomplexeLastFall As KomplexeLastFall

        Public Sub New(ByVal komplexeLastFall As KomplexeLastFall)
            _KomplexeLastFall = komplexeLastFall
        End Sub

        Public ReadOnly Property KomplexeLastFall() As KomplexeLastFall
            Get
                Return _KomplexeLastFall
            End Get
        End Property
    End Class
End Namespace
