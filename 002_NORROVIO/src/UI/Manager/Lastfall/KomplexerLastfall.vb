Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.Load
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Last.Dynamik

Namespace UI.Manager.Lastfall

    ''' <summary>
    ''' Load case built from a user-defined or imported profile. The intervals are used as the
    ''' profile holds them.
    ''' </summary>
    Public Class KomplexerLastfall
        Inherits LastfallManagerBase(Of KomplexeLastFall)

        ''' <summary>
        ''' Gibt den Lastfalltyp für das LastManager-Objekt zurück
        ''' </summary>
        Public Overrides ReadOnly Property Lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
            Get
                Return DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KomplexeLast
            End Get
        End Property

        ''' <summary>
        ''' Bei den Lastfällen 1,2,3 gibt es keine komplexen Lastfälle, welche eine Zykluszeit benötigen
        ''' </summary>
        ''' <param name="betriebsdaten">Betriebsdaten der Last</param>
        ''' <param name="dynamikBerechnungsTyp">Basisdynamikdaten, welche den Lastfall beschreiben (Konstante Drehzahl oder Beschleunigung)</param>
        Protected Overrides Function GetGesamtZeit(betriebsdaten As Betriebsdaten, dynamikBerechnungsTyp As KomplexeLastFall) As Double
            ' The total time comes from the profile, and Einschaltdauer plays no part here.
            Return dynamikBerechnungsTyp.GesamtZeit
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
        Protected Overrides Function GetZeitintervalle(befuellteDriveControlEntity As Object, dynamikBerechnungsTyp As KomplexeLastFall, betriebsdaten As Betriebsdaten, zusatzdatenDefaults As List(Of DatenDefaults), setZusatzdatenAction As Action(Of Object, EinzelSegment, Boolean, Bewegung)) As IEnumerable(Of Zeitverlauf.ZeitIntervall)
            ' Unlike the constant-speed case, no pause is appended here.
            Return dynamikBerechnungsTyp.ZeitIntervalle
        End Function

        ''' <summary>
        ''' Gibt das Datenentity zurück, welches die Daten zur Berechnung der Last beim aktuellen Lastfall enthält
        ''' </summary>
        ''' <typeparam name="T">Controltyp, welche einer Dynamik entspricht</typeparam>
        ''' <param name="lastControls">Aktive Controls der Last</param>
        Protected Overrides Function GetDynamikBerechnungsEntity(Of T As Load.KomplexeLastFall)(lastControls As IEnumerable(Of ILastControl)) As Load.KomplexeLastFall
            ' Controls are matched by exact type, so a derived control type would not be found.
            ' Single throws unless exactly one matching control is present. The mode check must
            ' agree with InnerLastControlTypes.
            Return If(MotorTraceImportModusAktiv,
                   DirectCast(lastControls.Single(Function(ctrl) ctrl.GetType Is GetType(LastMotorTraceImport)), LastMotorTraceImport).KomplexeLast,
                   DirectCast(lastControls.Single(Function(ctrl) ctrl.GetType Is GetType(KomplexeLastdefinition)), KomplexeLastdefinition).KomplexeLast)
        End Function

        ''' <summary>
        ''' Füllt das Datenentity mit den Daten zur Berechnung der Last beim aktuellen Lastfall auf
        ''' </summary>
        ''' <param name="appLast">Betriebsdaten der Last</param>
        ''' <param name="dynamikBerechnungsEntity">Basisdynamikdaten, welche den Lastfall beschreiben (Konstante Drehzahl oder Beschleunigung)</param>
        Protected Overrides Sub FillAppLast(appLast As AppLast, dynamikBerechnungsEntity As KomplexeLastFall)
        End Sub

        ''' <summary>
        ''' Ermittelt, ob für die Lastberechnung der Reservierbetrieb genutzt wird, d.h. alle Beschleunigungen außer der Reservierbremse 0 gesetzt werden
        ''' </summary>
        ''' <param name="appLast">Datenentity, welche die Last beschreibt</param>
        Protected Overrides Function IstReservierbetrieb(appLast As AppLast) As Boolean
            Dim zeitPunkteData As ZeitPunktDataStructure() = appLast.ZeitPunkteData

            Dim _anzahlZeitpunkte = zeitPunkteData.Count
            If _anzahlZeitpunkte = 0 Then Return False
            ' The last point's time is taken as the profile duration, which assumes the points are
            ' sorted by t.
            Dim _zeitWerteZb = zeitPunkteData(_anzahlZeitpunkte - 1).t

            Dim anzahlIntervalle As Integer = 1

            ' The number of 2-second windows is t divided by 2, rounded up, with at least 1. For
            ' example, t = 7 gives 4 windows: [0,2), [2,4), [4,6) and [6,8).
            If _zeitWerteZb > 2 Then
                If _zeitWerteZb Mod 2 = 0 Then
                    anzahlIntervalle = _zeitWerteZb / 2
                Else
                    anzahlIntervalle = Math.Truncate(_zeitWerteZb / 2) + 1
                End If
            End If

            'Aufteilung der Zeitpunkte in Zeitintervalle von je 2 Sekunden.
            Dim ZeitInZweierIntervalleAufgeteilt As New List(Of ZeitPunktDataStructure())

            For i = 1 To anzahlIntervalle
                Dim intervallBeginn = (i - 1) * 2
                Dim intervallEnde = i * 2
                ' Windows are half-open, so a point whose t lies in range falls into exactly one
                ' window.
                Dim zweiSekoundenIntervall = From zp As ZeitPunktDataStructure In zeitPunkteData
                                             Where zp.t >= intervallBeginn AndAlso zp.t < intervallEnde
                ZeitInZweierIntervalleAufgeteilt.Add(zweiSekoundenIntervall.ToArray)
            Next

            'Zählen: von Gesamtanzahl Intervalle wieviele enthalten mehr als 5 Nulldurchgänge??
            Dim zaehlerGesamtPunkte As Integer = 0
            Dim anzahlIntervallePositiveNegativeDrehrichtung As Integer = 0
            Dim _ndurchgang As Boolean

            For Each _interval As ZeitPunktDataStructure() In ZeitInZweierIntervalleAufgeteilt
                Dim _zaehlerTwoSecoundsIntervall As Integer = 0  'für richtigen Ansatz auf 0 zurücksetzen bei jedem zweisekunden intervall!
                zaehlerGesamtPunkte = 0
                For Each _zeitpunkt As ZeitPunktDataStructure In _interval
                    zaehlerGesamtPunkte = zaehlerGesamtPunkte + 1

                    If zaehlerGesamtPunkte > 2 AndAlso zaehlerGesamtPunkte < _interval.Count Then

                        Dim _currentZeitpunktN = Math.Round((_interval(zaehlerGesamtPunkte).n), 3)
                        Dim _lastZeitpunktN = Math.Round((_interval(zaehlerGesamtPunkte - 1)).n, 3)

                        'Nulldurchgang zählen ( Drehmomentumkehr)
                        If Not (_currentZeitpunktN.Equals(0)) Then _ndurchgang = False
                        ' A run of consecutive zero samples counts as one crossing, because
                        ' _ndurchgang stays set until a nonzero speed appears. Rounding to 3
                        ' decimals treats speeds below 0.0005 in magnitude as zero.
                        If (_currentZeitpunktN.Equals(0) And Not _ndurchgang) Then
                            _ndurchgang = True
                            _zaehlerTwoSecoundsIntervall = _zaehlerTwoSecoundsIntervall + 1
                        End If

                        'Indirekter Nulldurchgang in einem Zeitschritt, also mittels pos/neg Wechsel ohne Stop in 0 
                        If ((Math.Sign(_lastZeitpunktN) = 1 And Math.Sign(_currentZeitpunktN) = -1) Or (Math.Sign(_lastZeitpunktN) = -1 And Math.Sign(_currentZeitpunktN) = 1)) Then
                            ' A direct change of sign between two samples counts as a crossing
                            ' even without a zero sample.
                            _zaehlerTwoSecoundsIntervall = _zaehlerTwoSecoundsIntervall + 1
                        End If
                    End If
                Next

                ' A window counts as reversing once it has 5 or more crossings.
                If _zaehlerTwoSecoundsIntervall >= 5 Then
                    anzahlIntervallePositiveNegativeDrehrichtung = anzahlIntervallePositiveNegativeDrehrichtung + 1
                End If
            Next

            ' Positioning applies when more than a tenth of the windows are reversing. For
            ' example, with 25 windows, 3 are needed.
            If anzahlIntervallePositiveNegativeDrehrichtung > ZeitInZweierIntervalleAufgeteilt.Count / 10 Then
                Return True
                ' Nachhub
            End If

            'Prüfung auf Hubbewegung:
            If zeitPunkteData.Any(Function(zp) Math.Abs(zp.s) >= 270) Then
                ' An absolute travel of 270 or more at any point rules out positioning from here
                ' on.
                Return False
            Else
                ' Für den Fall von konstanter Geschwindigkeit ( also wo der Hubweg kontinuierlich generiert wird )
                zaehlerGesamtPunkte = 0
                For Each _zeitpunkt As ZeitPunktDataStructure In zeitPunkteData
                    zaehlerGesamtPunkte = zaehlerGesamtPunkte + 1
                    ' The upper bound keeps zaehlerGesamtPunkte + 1 inside the array.
                    If zaehlerGesamtPunkte > 2 AndAlso zaehlerGesamtPunkte < zeitPunkteData.Count - 1 Then
                        Dim _currentZeitpunktN = Math.Round((zeitPunkteData(zaehlerGesamtPunkte).n), 3)
                        Dim _lastZeitpunktN = Math.Round((zeitPunkteData(zaehlerGesamtPunkte - 1)).n, 3)
                        Dim _nextZeitpunktN = Math.Round((zeitPunkteData(zaehlerGesamtPunkte + 1)).n, 3)

                        ' A single zero sample between opposite signs counts as a reversal, and so
                        ' does a direct sign change. The first one found returns True.
                        If _currentZeitpunktN.Equals(0) Then
                            If (_lastZeitpunktN > 0 AndAlso _nextZeitpunktN < 0) OrElse (_lastZeitpunktN < 0 AndAlso _nextZeitpunktN > 0) Then Return True
                        Else
                            If (_lastZeitpunktN > 0 AndAlso _currentZeitpunktN < 0) OrElse (_lastZeitpunktN < 0 AndAlso _currentZeitpunktN > 0) Then Return True
                        End If
                    End If
                Next

            End If
            ' Reached only when no reversal was found and the travel stays below 270 throughout.
            Return False
        End Function

        ''' <summary>
        ''' Enthält alle LastControl-Typen, welche zur Erstellung des Zeitverlaufs benötigt werden
        ''' </summary>
        Protected Overrides Iterator Function InnerLastControlTypes() As IEnumerable(Of Type)
            If MotorTraceImportModusAktiv Then
                Yield GetType(LastMotorTraceImport)
            Else
                Yield GetType(KomplexeLastdefinition)
            End If
        End Function
    End Class

End Namespace
