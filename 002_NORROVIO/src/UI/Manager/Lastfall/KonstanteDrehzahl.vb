Imports NORROVIO.DriveControl.Regelstrecke.Last.Dynamik
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Last.Controls
Imports Dynamik = NORROVIO.DriveControl.Regelstrecke.Last.Dynamik.Dynamik

Namespace UI.Manager.Lastfall
    ''' <summary>
    ''' Manager-Klasse zum Handling der Lastfälle Konstante Drehzahl (Lastfall 1), Beshleunigung aus Stillstand mit Weg und Zeit (Lastfall 2) und -mit Geschwindigkeit und Zeit (Lastfall 3)
    ''' </summary>
    Public MustInherit Class Lastfall123
        Inherits LastfallManagerBase(Of Dynamik)

        ''' <summary>
        ''' Ermittelt, ob für die Lastberechnung der Reservierbetrieb genutzt wird, d.h. alle Beschleunigungen außer der Reservierbremse 0 gesetzt werden
        ''' </summary>
        ''' <param name="appLast">Datenentity, welche die Last beschreibt</param>
        Protected Overrides Function IstReservierbetrieb(appLast As AppLast) As Boolean
            ' Only a total time above zero and at most 0.5 counts as Reservierbetrieb. A total
            ' time of zero or below never does.
            Return appLast.GesamtZeit > 0 AndAlso appLast.GesamtZeit <= 0.5
        End Function

        ''' <summary>
        ''' Bei den Lastfällen 1,2,3 gibt es keine komplexen Lastfälle, welche eine Zykluszeit benötigen
        ''' </summary>
        ''' <param name="betriebsdaten">Betriebsdaten der Last</param>
        ''' <param name="dynamikBerechnungsTyp">Basisdynamikdaten, welche den Lastfall beschreiben (Konstante Drehzahl oder Beschleunigung)</param>
        Protected Overrides Function GetGesamtZeit(betriebsdaten As Betriebsdaten, dynamikBerechnungsTyp As Dynamik) As Double
            ' Einschaltdauer is a percentage. For example, t = 2 with Einschaltdauer 40 gives a
            ' total time of 5, which is the constant segment plus the pause built in
            ' GetZeitintervalle.
            Return dynamikBerechnungsTyp.t / betriebsdaten.Einschaltdauer * 100
        End Function

        ''' <summary>
        ''' Gibt das Datenentity zurück, welches die Daten zur Berechnung der Last beim aktuellen Lastfall enthält
        ''' </summary>
        ''' <typeparam name="T">Controltyp, welche einer Dynamik entspricht</typeparam>
        ''' <param name="lastControls">Aktive Controls der Last</param>
        Protected Overrides Function GetDynamikBerechnungsEntity(Of T As Dynamik)(lastControls As IEnumerable(Of ILastControl)) As Dynamik
            Dim entity As New Dynamik
            ' The plain name Dynamik refers to the entity through the import alias above, so the
            ' control type has to be written in full. Single throws unless exactly one such
            ' control is active.
            lastControls.OfType(Of NORROVIO.UI.Last.Controls.Dynamik).Single.FillDriveControlEntityInstance(entity)
            Return entity
        End Function

        ''' <summary>
        ''' Füllt das Datenentity mit den Daten zur Berechnung der Last beim aktuellen Lastfall auf
        ''' </summary>
        ''' <param name="basicAppLast">Betriebsdaten der Last</param>
        ''' <param name="dynamikBerechnungsEntity">Basisdynamikdaten, welche den Lastfall beschreiben (Konstante Drehzahl oder Beschleunigung)</param>
        Protected Overrides Sub FillAppLast(basicAppLast As AppLast, dynamikBerechnungsEntity As Dynamik)
            basicAppLast.Dynamik = dynamikBerechnungsEntity
        End Sub

        ''' <summary>
        ''' Enthält alle LastControl-Typen, welche zur Erstellung des Zeitverlaufs benötigt werden
        ''' </summary>
        Protected Overrides Iterator Function InnerLastControlTypes() As IEnumerable(Of Type)
            ' The full type name is needed here for the same reason as in
            ' GetDynamikBerechnungsEntity.
            Yield GetType(NORROVIO.UI.Last.Controls.Dynamik)
        End Function
    End Class

    ''' <summary>
    ''' Builds one constant-speed segment and, when the duty cycle leaves time over, a pause after
    ''' it.
    ''' </summary>
    Public Class KonstanteDrehzahl
        Inherits Lastfall123

        ''' <summary>
        ''' Gibt den Lastfalltyp für das LastManager-Objekt zurück
        ''' </summary>
        Public Overrides ReadOnly Property Lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
            Get
                Return DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl
            End Get
        End Property

        ''' <summary>
        ''' Constant speed never uses Reservierbetrieb, even when the total time is 0.5 or less.
        ''' </summary>
        Protected Overrides Function IstReservierbetrieb(appLast As AppLast) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Erstellt den Zeitverlauf bzw. die einzelnen Zeitintervalle zur Berechnung der Last
        ''' </summary>
        ''' <param name="befuellteDriveControlEntity">Parameterübergabevariable, falls beim Prozess zum Füllen der Datenentity des befüllten Drivecontrol-Objekts noch ein Importvorgang zwischengeschaltet sein soll.
        ''' Dieser Parameter wird aktuell verwendet, um beim MotorTraceImportmodus die Leistungsdaten [t,n,M,It] aus dem MotorTraceImport-Objekt in die Datenentity des Zeitverlaufsintervalls rüberzukopieren</param>
        ''' <param name="dynamikBerechnungsTyp">Entity, welche bei der Konstante Drehzahl und Beschleunigungslast die Lastdaten hält</param>
        ''' <param name="betriebsdaten">Betriebsdaten der Last</param>
        ''' <param name="zusatzdatenDefaults">Defaultdatensätze der Zusatzdaten, welche im Zeitverlauf explizit angegeben werden können</param>
        ''' <param name="setZusatzdatenAction">Action, mit der bei einem Zeitintervall die Zusatzdaten angehangen werden können</param>
        Protected Overrides Iterator Function GetZeitintervalle(befuellteDriveControlEntity As Object, dynamikBerechnungsTyp As Dynamik, betriebsdaten As Betriebsdaten, zusatzdatenDefaults As List(Of DatenDefaults), setZusatzdatenAction As Action(Of Object, Load.Zeitverlauf.EinzelSegment, Boolean, Load.Zeitverlauf.Bewegung)) As IEnumerable(Of Load.Zeitverlauf.ZeitIntervall)
            Dim _zi As New EinzelSegment(zusatzdatenDefaults)
            _zi.ProfileType = ZeitintervallProfiltyp.Linear
            _zi.Beschreibung = "Konst. Drehzahl"
            ' If no case matches or a required value is zero, the segment is still calculated and
            ' yielded, just without the inputs set here.
            Select Case dynamikBerechnungsTyp.Dynamikauswahl
                Case Dynamikauswahl.t_n2
                    If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.n2 = 0) Then
                        _zi.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        _zi.Zeit = dynamikBerechnungsTyp.t
                        _zi.StartGeschwindigkeit = dynamikBerechnungsTyp.n2
                        ' Equal start and end speed keep the ramp at constant speed.
                        _zi.EndGeschwindigkeit = _zi.StartGeschwindigkeit
                    End If
                Case Dynamikauswahl.t_s2
                    If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.s2 = 0) Then
                        _zi.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        _zi.Zeit = dynamikBerechnungsTyp.t
                        ' Speed is travel divided by time: s2 = 10 and t = 4 give 2.5. The zero
                        ' check above keeps t from being a zero divisor.
                        _zi.StartGeschwindigkeit = (dynamikBerechnungsTyp.s2 / dynamikBerechnungsTyp.t)
                        _zi.EndGeschwindigkeit = _zi.StartGeschwindigkeit
                    End If
                Case Dynamikauswahl.s2_n2
                    If Not (dynamikBerechnungsTyp.s2 = 0 Or dynamikBerechnungsTyp.n2 = 0) Then
                        _zi.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                        _zi.Weg = dynamikBerechnungsTyp.s2
                        _zi.StartGeschwindigkeit = dynamikBerechnungsTyp.n2
                        _zi.EndGeschwindigkeit = _zi.StartGeschwindigkeit
                    End If
            End Select
            _zi.Calculate()
            ' The third argument is False for the motion segment and True for the pause.
            setZusatzdatenAction.Invoke(befuellteDriveControlEntity, _zi, False, Nothing)
            Yield _zi

            'ggf. Pause am Ende berücksichtigen:
            '###########################################
            Dim _pause As New EinzelSegment(zusatzdatenDefaults)

            _pause.ProfileType = ZeitintervallProfiltyp.Pause
            _pause.Beschreibung = "Pause"
            _pause.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
            ' The pause fills the cycle up to t / Einschaltdauer * 100. For example, t = 2 with
            ' Einschaltdauer 40 gives 3. At Einschaltdauer 100 the pause is 0, and above 100 it is
            ' negative.
            _pause.Zeit = dynamikBerechnungsTyp.t * (100 - betriebsdaten.Einschaltdauer) / betriebsdaten.Einschaltdauer

            _pause.Calculate()

            ' A pause of zero or less is not yielded, so the sequence then holds only the constant
            ' segment.
            If (_pause.Zeit > 0) Then
                setZusatzdatenAction.Invoke(befuellteDriveControlEntity, _pause, True, Nothing)
                Yield _pause
            End If
            '###########################################
        End Function

    End Class

End Namespace
