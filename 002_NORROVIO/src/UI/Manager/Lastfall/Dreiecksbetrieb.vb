' Turns the dynamic inputs into a single linear movement for triangular operation, using
' acceleration rule Regel_1_2. The pair of values chosen by Dynamikauswahl decides whether time or
' distance is entered and how the peak speed is derived. A pause follows from the duty cycle, the
' movement is calculated, the extra data is attached through the supplied action, and exactly one
' interval is yielded.
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Dynamik
Imports NORROVIO.Load.Zeitverlauf
Imports System.Collections.Generic
Imports NORROVIO.Type

Namespace UI.Manager.Lastfall
    ''' <summary>
    ''' Klasse zur Last-Berechnung von Last-Profilen welche nur aus Zyklus-Typ Bewegungen bestehen...
    ''' vordefinierte Beschleunigungsregel 50/50 : Beschleunigung To Ende Beschleunigung
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Dreiecksbetrieb
        Inherits Lastfall123

        Overrides ReadOnly Property Lastfall() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
            Get
                Return NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb
            End Get
        End Property

        Protected Overrides Iterator Function GetZeitintervalle(
            befuellteDriveControlEntity As Object, 
            dynamikBerechnungsTyp As NORROVIO.DriveControl.Regelstrecke.Last.Dynamik.Dynamik, 
            betriebsdaten As Betriebsdaten, 
            zusatzdatenDefaults As List(Of DatenDefaults), 
            setZusatzdatenAction As Action(Of Object, 
            EinzelSegment, 
            Boolean, 
            Bewegung)
            ) As IEnumerable(Of ZeitIntervall)

            'Dreiecksbetrieb
            '--------------------
            Dim dreieckBewegung = New Bewegung(zusatzdatenDefaults) With {
                .ProfileType = ZeitintervallProfiltyp.Linear,
                .Beschreibung = "Dreiecksbetrieb"
                }
            'ParameterSatz für bewegung muss eingelesen werden
            Select Case dynamikBerechnungsTyp.Dynamikauswahl
                Case Dynamikauswahl.t_n2
                    ' Each case configures the movement only when both of its inputs are non-zero.
                    ' Otherwise the movement keeps the values it received at construction. Or
                    ' evaluates both comparisons, which costs nothing here.
                    If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.n2 = 0) Then
                        dreieckBewegung.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        dreieckBewegung.Zeit = dynamikBerechnungsTyp.t
                        dreieckBewegung.MitBeschlRegel = True
                        dreieckBewegung.BeschlRegel = Beschleunigungsregel.Regel_1_2
                        dreieckBewegung.MaxGeschwindigkeit = dynamikBerechnungsTyp.n2
                    End If
                Case Dynamikauswahl.t_s2
                    If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.s2 = 0) Then
                        dreieckBewegung.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        dreieckBewegung.Zeit = dynamikBerechnungsTyp.t
                        dreieckBewegung.MitBeschlRegel = True
                        dreieckBewegung.BeschlRegel = Beschleunigungsregel.Regel_1_2
                        ' In a triangle the peak speed is twice the mean speed. For example, s2 =
                        ' 10 and t = 4 give 2 * 10 / 4 = 5.
                        dreieckBewegung.MaxGeschwindigkeit = 2 * dynamikBerechnungsTyp.s2 / dynamikBerechnungsTyp.t
                    End If
                Case Dynamikauswahl.s2_n2
                    If Not (dynamikBerechnungsTyp.s2 = 0 Or dynamikBerechnungsTyp.n2 = 0) Then
                        dreieckBewegung.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                        dreieckBewegung.Weg = dynamikBerechnungsTyp.s2
                        dreieckBewegung.MitBeschlRegel = True
                        dreieckBewegung.BeschlRegel = Beschleunigungsregel.Regel_1_2
                        dreieckBewegung.MaxGeschwindigkeit = dynamikBerechnungsTyp.n2
                    End If
                Case Dynamikauswahl.t_a2
                    If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.alpha2 = 0) Then
                        dreieckBewegung.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        dreieckBewegung.Zeit = dynamikBerechnungsTyp.t
                        dreieckBewegung.MitBeschlRegel = True
                        dreieckBewegung.BeschlRegel = Beschleunigungsregel.Regel_1_2
                        ' The peak is reached after half the time. For example, alpha2 = 6 and t =
                        ' 2 give 6 * 2 / 2 = 6.
                        dreieckBewegung.MaxGeschwindigkeit = dynamikBerechnungsTyp.alpha2 * dynamikBerechnungsTyp.t / 2
                    End If
                Case Dynamikauswahl.n2_a2
                    If Not (dynamikBerechnungsTyp.n2 = 0 Or dynamikBerechnungsTyp.alpha2 = 0) Then
                        dreieckBewegung.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        ' The time covers the ramp up plus the equal ramp down. For example, n2 =
                        ' 3 and alpha2 = 1.5 give 2 * 3 / 1.5 = 4.
                        dreieckBewegung.Zeit = 2 * dynamikBerechnungsTyp.n2 / dynamikBerechnungsTyp.alpha2
                        dreieckBewegung.MitBeschlRegel = True
                        dreieckBewegung.BeschlRegel = Beschleunigungsregel.Regel_1_2
                        dreieckBewegung.MaxGeschwindigkeit = dynamikBerechnungsTyp.n2
                    End If
                Case Dynamikauswahl.s2_a2
                    If Not (dynamikBerechnungsTyp.s2 = 0 Or dynamikBerechnungsTyp.alpha2 = 0) Then
                        dreieckBewegung.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                        dreieckBewegung.Weg = dynamikBerechnungsTyp.s2
                        dreieckBewegung.MitBeschlRegel = True
                        dreieckBewegung.BeschlRegel = Beschleunigungsregel.Regel_1_2
                        ' This equals the square root of s2 * alpha2. For example, s2 = 8 and
                        ' alpha2 = 2 give 2 * Math.Sqrt(4) = 4. Only Weg is assigned here, not
                        ' Zeit.
                        dreieckBewegung.MaxGeschwindigkeit = dynamikBerechnungsTyp.alpha2 * Math.Sqrt(dynamikBerechnungsTyp.s2 / dynamikBerechnungsTyp.alpha2)
                    End If
            End Select
            ' The two distance-based cases assign Weg but never Zeit. For them, Calculate runs
            ' here, before the pause formula below reads Zeit.
            If {Dynamikauswahl.s2_a2, Dynamikauswahl.s2_n2}.Contains(dynamikBerechnungsTyp.Dynamikauswahl) Then _
                dreieckBewegung.Calculate()
            'Pausenzeit von Gesamtbewegung berechnen und setzen
            If Not Equals(betriebsdaten.Einschaltdauer, 0) Then
                ' Zeit becomes Einschaltdauer percent of the full cycle. For example, Zeit = 4 and
                ' Einschaltdauer = 40 give 4 * 60 / 40 = 6, a 10 s cycle. The step is skipped when
                ' Einschaltdauer equals 0.
                dreieckBewegung.Pause = dreieckBewegung.Zeit * (100 - betriebsdaten.Einschaltdauer) / betriebsdaten.Einschaltdauer
            End If
            ' Calculate runs again after Pause has been set, so the yielded movement includes the
            ' pause.
            dreieckBewegung.Calculate()
            ' The action receives no segment and a pause flag of True, which hands the whole
            ' movement's extra data to the concrete manager.
            setZusatzdatenAction(befuellteDriveControlEntity, Nothing, True, dreieckBewegung)
            'Im Bewegungsverlauf hinzufügen
            Yield dreieckBewegung
        End Function

    End Class
End Namespace
