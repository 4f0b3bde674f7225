' A user control that makes four toggle buttons act as a radio group for choosing a Lastfall. The
' constructor builds a dictionary from each Lastfall to its button, and the property, helpers and
' handlers all read the selection from the buttons through it. The ToggleStateChanging handler
' switches the other buttons off and blocks unchecking the active one. The ToggleStateChanged
' handler raises LasteingabeGeändert when a button turns on. LastfaelleAktualisieren enables only
' the permitted cases and moves the selection if the current one is no longer permitted.
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.Lib.EventArgs
Imports PELNOVAN.Tools
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI

Namespace UI.Controls
<DefaultEvent("LasteingabeGeändert")>
Public Class LastdefinitionToggleButtons

  <Description("Tritt ein, wenn der Benutzer den Lasteingabemodus ändert.")>
  Public Event LasteingabeGeändert As EventHandler(Of LasteingabeGeändertEventArgs)

  ''' <summary>
  ''' True while the changing handler switches the other buttons off, so those nested changes are
  ''' neither vetoed nor reported.
  ''' </summary>
  Private _changeIntern As Boolean

  ''' <summary>
  ''' Set only at the end of the constructor, so toggles raised during InitializeComponent are
  ''' ignored by both handlers.
  ''' </summary>
  Private ReadOnly _controlInitialized As Boolean
  Private _erlaubteLastfaelle As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall()
  Private _lastfallControlMapping As Dictionary(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, RadToggleButton)

  Public Sub New()
    ' Dieser Aufruf ist für den Designer erforderlich.
    InitializeComponent()

    ' LastfaelleAktualisieren indexes this with every value GetEnumValues returns, so a Lastfall
    ' without an entry would throw KeyNotFoundException there.
    _lastfallControlMapping = New Dictionary(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, RadToggleButton) From {
      {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl, LasteingabeKonstantToggleButton},
      {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb, LasteingabeDreieckToggleButton},
      {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb, LasteingabeTrapezToggleButton},
      {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KomplexeLast, LasteingabeKomplexToggleButton}
    }

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    _controlInitialized = True
  End Sub

  <[ReadOnly](True)>
  <Browsable(True)>
  Public Property LasteingabeModus As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
    Get
      ' Throws InvalidOperationException if no button is checked, because the helper then returns
      ' Nothing.
      Return GetAktuellenLasteingabeModus().Value
    End Get
    Set
      ' The other buttons are turned off by the state-change handlers, not here.
      _lastfallControlMapping(Value).IsChecked = True
    End Set
  End Property

  Private Function GetAktuellenLasteingabeModus() As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall?

    Dim predicate As Func(Of KeyValuePair(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall, RadToggleButton), Boolean) = Function(mapping) mapping.Value.IsChecked

    ' Any guards the call to Single, so no checked button yields Nothing, while two checked
    ' buttons make Single throw.
    Return If(_lastfallControlMapping.Any(predicate), _lastfallControlMapping.Single(predicate).Key, CType(Nothing, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall?))
  End Function

  Private Sub ToggleButtons_ToggleStateChanging(sender As Object, args As StateChangingEventArgs) Handles LasteingabeKonstantToggleButton.ToggleStateChanging,
    LasteingabeDreieckToggleButton.ToggleStateChanging,
    LasteingabeTrapezToggleButton.ToggleStateChanging,
    LasteingabeKomplexToggleButton.ToggleStateChanging

    If _controlInitialized AndAlso _changeIntern = False Then

      If args.NewValue = ToggleState.On Then

        ' Restored in Finally, so the flag returns to its earlier value even if switching a button
        ' off throws.
        Dim changeInternOld = _changeIntern
        Cursor.Current = Cursors.WaitCursor

        Try

          _changeIntern = True

          ' For example, turning on the Trapez button switches off the Konstant, Dreieck and
          ' Komplex buttons.
          For Each anderesRadioButton In _lastfallControlMapping.Values.Except({CType(sender, RadToggleButton)})

            ' Because _changeIntern is now True, these Off transitions skip the branch that would
            ' cancel them.
            anderesRadioButton.ToggleState = ToggleState.Off
          Next

        Finally

          _changeIntern = changeInternOld

        End Try

      ElseIf args.OldValue = ToggleState.On AndAlso args.NewValue = ToggleState.Off Then

        ' Mindestens ein Button muss auch checked sein.
        CType(args, System.ComponentModel.CancelEventArgs).Cancel = True
      End If

    End If 'controlInitialized ANd _changeIntern = False
  End Sub

  Private Sub LasteingabeTrapezToggleButton_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles LasteingabeKonstantToggleButton.ToggleStateChanged,
    LasteingabeDreieckToggleButton.ToggleStateChanged,
    LasteingabeTrapezToggleButton.ToggleStateChanged,
    LasteingabeKomplexToggleButton.ToggleStateChanged

    ' Only On transitions are reported, so each user switch raises one event for the newly checked
    ' button.
    If _controlInitialized AndAlso _changeIntern = False AndAlso args.ToggleState = ToggleState.On Then

      Cursor.Current = Cursors.WaitCursor
      RaiseEvent LasteingabeGeändert(Me, New LasteingabeGeändertEventArgs(GetLastfall(CType(sender, RadToggleButton))))
    End If
  End Sub

  Public Sub LastfaelleAktualisieren(erlaubteLastfaelle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall))

    ' Materialized once so that Contains and First below don't enumerate the caller's sequence
    ' again.
    _erlaubteLastfaelle = erlaubteLastfaelle.ToArray

    For Each vorhandenerLastfall In Enums.Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)

      _lastfallControlMapping(vorhandenerLastfall).Enabled = _erlaubteLastfaelle.Contains(vorhandenerLastfall)
    Next

    Dim aktuelleModus = GetAktuellenLasteingabeModus()

    ' Example: current Komplex, permitted {KonstDrehzahl, Trapezbetrieb}; the Komplex button is
    ' disabled and the selection moves to KonstDrehzahl, which also raises LasteingabeGeändert. An
    ' empty list makes First throw.
    If Not aktuelleModus.HasValue OrElse _erlaubteLastfaelle.Contains(aktuelleModus.Value) = False Then
      LasteingabeModus = _erlaubteLastfaelle.First
    End If
  End Sub

  Private Function GetLastfall(toggleButton As RadToggleButton) As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

    ' Matches by button reference, and each button is the value of exactly one entry.
    Return _lastfallControlMapping.Single(Function(button) button.Value.Equals(toggleButton)).Key
  End Function
End Class
End Namespace
