' Builds the single motion interval for the trapezoidal load case from whichever pair of dynamics
' inputs is selected. GetZeitintervalle maps each Dynamikauswahl option to a time/speed or
' distance/speed input with acceleration rule Regel_1_3, and derives the missing peak speed or
' time. It then adds a pause from the duty cycle, calculates the interval, passes it to the
' supplied callback and yields it. If either value of the chosen pair is zero, the interval keeps
' its constructor defaults but is still calculated and yielded.
Namespace UI.Manager.Lastfall
Public Class Trapezbetrieb
    Inherits Lastfall123

    ''' <summary>
    ''' Fixed value that marks this subclass as the trapezoidal load case.
    ''' </summary>
    Public Overrides ReadOnly Property Lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall
        Get
            Return DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb
        End Get
    End Property


    ''' <summary>
    ''' Iterator that yields exactly one interval; its body, including the callback, runs only when
    ''' the caller enumerates the result.
    ''' </summary>
    Protected Overrides Iterator Function GetZeitintervalle(ByVal befuellteDriveControlEntity As Object,
                                                            ByVal dynamikBerechnungsTyp As DriveControl.Regelstrecke.Last.Dynamik.Dynamik,
                                                            ByVal betriebsdaten As DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten,
                                                            ByVal zusatzdatenDefaults As List(Of DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults),
                                                            ByVal setZusatzdatenAction As Action(Of Object, Load.Zeitverlauf.EinzelSegment, Boolean, Load.Zeitverlauf.Bewegung)) As IEnumerable(Of Load.Zeitverlauf.ZeitIntervall)
        'Trapezbetrieb
        Dim intervall = New Load.Zeitverlauf.Bewegung(zusatzdatenDefaults)
        intervall.ProfileType = Load.Zeitverlauf.ZeitintervallProfiltyp.Linear
        intervall.Beschreibung = "Trapezbetrieb"
        ' Each branch fills the interval only when both of its inputs are nonzero; selections
        ' without a case here leave the interval untouched.
        Select Case dynamikBerechnungsTyp.Dynamikauswahl
            Case DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.t_n2
                If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.n2 = 0) Then
                    intervall.InputType = Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                    intervall.Zeit = dynamikBerechnungsTyp.t
                    intervall.MitBeschlRegel = True
                    intervall.BeschlRegel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
                    intervall.MaxGeschwindigkeit = dynamikBerechnungsTyp.n2
                End If
            Case DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.t_s2
                If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.s2 = 0) Then
                    intervall.InputType = Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                    intervall.Zeit = dynamikBerechnungsTyp.t
                    intervall.MitBeschlRegel = True
                    intervall.BeschlRegel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
                    ' Peak speed is 1.5 times the average speed s2/t; for example s2 = 30 and t =
                    ' 2 give 3·30/4 = 22.5.
                    intervall.MaxGeschwindigkeit = 3 * dynamikBerechnungsTyp.s2 / (2 * dynamikBerechnungsTyp.t)
                End If
            Case DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.s2_n2
                If Not (dynamikBerechnungsTyp.s2 = 0 Or dynamikBerechnungsTyp.n2 = 0) Then
                    intervall.InputType = Load.Zeitverlauf.ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                    intervall.Weg = dynamikBerechnungsTyp.s2
                    intervall.MitBeschlRegel = True
                    intervall.BeschlRegel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
                    intervall.MaxGeschwindigkeit = dynamikBerechnungsTyp.n2
                End If
            Case DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.t_a2
                If Not (dynamikBerechnungsTyp.t = 0 Or dynamikBerechnungsTyp.alpha2 = 0) Then
                    intervall.InputType = Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                    intervall.Zeit = dynamikBerechnungsTyp.t
                    intervall.MitBeschlRegel = True
                    intervall.BeschlRegel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
                    ' Equals alpha2 times one third of t; for example alpha2 = 6 and t = 3 give
                    ' 18/3 = 6.
                    intervall.MaxGeschwindigkeit = 3 * dynamikBerechnungsTyp.alpha2 * dynamikBerechnungsTyp.t / 9
                End If
            Case DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.n2_a2
                If Not (dynamikBerechnungsTyp.n2 = 0 Or dynamikBerechnungsTyp.alpha2 = 0) Then
                    intervall.InputType = Load.Zeitverlauf.ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                    ' Inverse of the t_a2 case, 3·n2/alpha2; for example n2 = 6 and alpha2 = 6
                    ' give a time of 3.
                    intervall.Zeit = (9 * dynamikBerechnungsTyp.n2 / (3 * dynamikBerechnungsTyp.alpha2))
                    intervall.MitBeschlRegel = True
                    intervall.BeschlRegel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
                    intervall.MaxGeschwindigkeit = dynamikBerechnungsTyp.n2
                End If
            Case DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.s2_a2
                If Not (dynamikBerechnungsTyp.s2 = 0 Or dynamikBerechnungsTyp.alpha2 = 0) Then
                    intervall.InputType = Load.Zeitverlauf.ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                    intervall.Weg = dynamikBerechnungsTyp.s2
                    intervall.MitBeschlRegel = True
                    intervall.BeschlRegel = Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
                    ' For example s2 = 16 and alpha2 = 2 give (2/2)·sqrt(32/2) = 1·4 = 4.
                    intervall.MaxGeschwindigkeit = (dynamikBerechnungsTyp.alpha2 / 2) * Math.Sqrt(2 * dynamikBerechnungsTyp.s2 / dynamikBerechnungsTyp.alpha2)
                End If
        End Select
        ' Distance-based inputs leave Zeit unset, so Calculate runs first to derive it; the pause
        ' below reads Zeit. Time-based inputs already set Zeit directly.
        If (New DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl() {DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.s2_a2, DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl.s2_n2}).Contains(dynamikBerechnungsTyp.Dynamikauswahl) Then intervall.Calculate()
        ' Einschaltdauer is on a 0–100 scale; zero is skipped to avoid dividing by it. For example
        ' Zeit = 3 and 60 give a pause of 3·40/60 = 2.
        If Not betriebsdaten.Einschaltdauer.Equals(0) Then
            intervall.Pause = intervall.Zeit * (100 - betriebsdaten.Einschaltdauer) / betriebsdaten.Einschaltdauer
        End If
        ' Runs after the pause is set; for distance-based inputs this is the second Calculate
        ' call.
        intervall.Calculate()
        ' The callback gets the entity, no segment, the flag True and the finished interval before
        ' the interval is yielded.
        setZusatzdatenAction(befuellteDriveControlEntity, Nothing, True, intervall)
        Yield intervall
    End Function
End Class
End Namespace
