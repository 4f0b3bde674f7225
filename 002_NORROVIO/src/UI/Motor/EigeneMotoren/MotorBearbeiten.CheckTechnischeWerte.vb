' Runs ordering checks over the motor form's numbered value series and sets up how those value
' fields are displayed. Each Check method puts the fields that follow a series' first field into a
' list. It then calls CheckAlleNachfolger once per field, passing that field's Wert as the
' reference and the list of fields after it, and removes each field from the list just before it
' becomes the reference. Most methods handle two series: a main one checked with
' PruefTyp.GroesserGleich, and a Lastfaktor or T series checked with PruefTyp.KleinerGleich. Both
' series of a method pass the same _fehlerhafteEingaben field. SetMotorUi runs the display setup
' in a fixed order.
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Motor.EigeneMotoren
Imports Nova.WinForms.TelerikExt

Namespace UI.Motor.EigeneMotoren
Partial Public Class MotorBearbeiten
    Inherits NorrovioForm

    ''' <summary>
    ''' Walks Aufstellhoehe_0 to _4 and then AufstellhoeheLastfaktor_0 to _4, comparing each field
    ''' against every later field of its own series. With five fields the calls see lists of 4, 3,
    ''' 2, 1 and 0 fields, so each series yields 4+3+2+1 = 10 pairs.
    ''' </summary>
    Private Sub CheckAufstellhoeheTechnischeWerte()
        ' Field 0 is never added because it only ever serves as a reference value, never as a
        ' successor.
        Dim technischeWerte As New List(Of TechnischerWert)
        technischeWerte.Add(Aufstellhoehe_1_TechnischerWert)
        technischeWerte.Add(Aufstellhoehe_2_TechnischerWert)
        technischeWerte.Add(Aufstellhoehe_3_TechnischerWert)
        technischeWerte.Add(Aufstellhoehe_4_TechnischerWert)
        ' Field 0 is compared against fields 1 to 4. Both series in this method pass
        ' _fehlerhafteEingabenAufstellhoehe, so their results end up in the same collection.
        CheckAlleNachfolger(Aufstellhoehe_0_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.GroesserGleich)
        ' Removing field 1 before it becomes the reference leaves only fields 2 to 4 as its
        ' successors. If the Remove came after the call, field 1 would be compared against its own
        ' value.
        technischeWerte.Remove(Aufstellhoehe_1_TechnischerWert)
        CheckAlleNachfolger(Aufstellhoehe_1_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Aufstellhoehe_2_TechnischerWert)
        CheckAlleNachfolger(Aufstellhoehe_2_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Aufstellhoehe_3_TechnischerWert)
        CheckAlleNachfolger(Aufstellhoehe_3_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.GroesserGleich)
        ' The list is empty after this Remove, so the call for field 4 receives no successors.
        technischeWerte.Remove(Aufstellhoehe_4_TechnischerWert)
        CheckAlleNachfolger(Aufstellhoehe_4_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.GroesserGleich)

        ' A fresh list is built because the first one has been emptied by the walk above. The
        ' Lastfaktor series repeats the same shrinking-list pattern with PruefTyp.KleinerGleich.
        Dim lastTechnischeWerte As New List(Of TechnischerWert)
        lastTechnischeWerte.Add(AufstellhoeheLastfaktor_1_TechnischerWert)
        lastTechnischeWerte.Add(AufstellhoeheLastfaktor_2_TechnischerWert)
        lastTechnischeWerte.Add(AufstellhoeheLastfaktor_3_TechnischerWert)
        lastTechnischeWerte.Add(AufstellhoeheLastfaktor_4_TechnischerWert)
        ' AufstellhoeheLastfaktor_0 is the reference here and fields 1 to 4 are its successors.
        ' The error target stays _fehlerhafteEingabenAufstellhoehe.
        CheckAlleNachfolger(AufstellhoeheLastfaktor_0_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(AufstellhoeheLastfaktor_1_TechnischerWert)
        CheckAlleNachfolger(AufstellhoeheLastfaktor_1_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(AufstellhoeheLastfaktor_2_TechnischerWert)
        CheckAlleNachfolger(AufstellhoeheLastfaktor_2_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(AufstellhoeheLastfaktor_3_TechnischerWert)
        CheckAlleNachfolger(AufstellhoeheLastfaktor_3_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.KleinerGleich)
        ' The final Remove empties the list, so the call for AufstellhoeheLastfaktor_4 receives no
        ' successors.
        lastTechnischeWerte.Remove(AufstellhoeheLastfaktor_4_TechnischerWert)
        CheckAlleNachfolger(AufstellhoeheLastfaktor_4_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenAufstellhoehe, PruefTyp.KleinerGleich)
    End Sub

    ''' <summary>
    ''' Applies the same two-series walk to Umgebungstemperatur0 to 4 and TemperaturLastfaktor0 to
    ''' 4. Both series report to _fehlerhafteEingabenTemperatur, and each series makes five calls
    ''' covering 10 pairs.
    ''' </summary>
    Private Sub CheckTemperaturTechnischeWerte()
        Dim technischeWerte As New List(Of TechnischerWert)
        technischeWerte.Add(Umgebungstemperatur1_TechnischerWert)
        technischeWerte.Add(Umgebungstemperatur2_TechnischerWert)
        technischeWerte.Add(Umgebungstemperatur3_TechnischerWert)
        technischeWerte.Add(Umgebungstemperatur4_TechnischerWert)
        ' Umgebungstemperatur0 is the reference against fields 1 to 4, compared with
        ' PruefTyp.GroesserGleich.
        CheckAlleNachfolger(Umgebungstemperatur0_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.GroesserGleich)
        ' Each Remove drops the field that is about to become the reference, so later calls never
        ' revisit earlier fields.
        technischeWerte.Remove(Umgebungstemperatur1_TechnischerWert)
        CheckAlleNachfolger(Umgebungstemperatur1_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Umgebungstemperatur2_TechnischerWert)
        CheckAlleNachfolger(Umgebungstemperatur2_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Umgebungstemperatur3_TechnischerWert)
        CheckAlleNachfolger(Umgebungstemperatur3_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.GroesserGleich)
        ' After this Remove the list is empty, and the last call for Umgebungstemperatur4 receives
        ' no successors.
        technischeWerte.Remove(Umgebungstemperatur4_TechnischerWert)
        CheckAlleNachfolger(Umgebungstemperatur4_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.GroesserGleich)

        ' The Lastfaktor fields need their own list because the first list has been emptied by
        ' now.
        Dim lastTechnischeWerte As New List(Of TechnischerWert)
        lastTechnischeWerte.Add(TemperaturLastfaktor1_TechnischerWert)
        lastTechnischeWerte.Add(TemperaturLastfaktor2_TechnischerWert)
        lastTechnischeWerte.Add(TemperaturLastfaktor3_TechnischerWert)
        lastTechnischeWerte.Add(TemperaturLastfaktor4_TechnischerWert)
        ' The temperature load factors use PruefTyp.KleinerGleich, the opposite kind of comparison
        ' from the temperatures above.
        CheckAlleNachfolger(TemperaturLastfaktor0_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(TemperaturLastfaktor1_TechnischerWert)
        CheckAlleNachfolger(TemperaturLastfaktor1_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(TemperaturLastfaktor2_TechnischerWert)
        CheckAlleNachfolger(TemperaturLastfaktor2_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(TemperaturLastfaktor3_TechnischerWert)
        CheckAlleNachfolger(TemperaturLastfaktor3_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.KleinerGleich)
        ' This is the last reduction, so the call for TemperaturLastfaktor4 receives an empty
        ' list.
        lastTechnischeWerte.Remove(TemperaturLastfaktor4_TechnischerWert)
        CheckAlleNachfolger(TemperaturLastfaktor4_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenTemperatur, PruefTyp.KleinerGleich)

    End Sub

    ''' <summary>
    ''' Handles ten-field series Cont0n to Cont9n and Cont0T to Cont9T. Each series makes ten calls
    ''' whose lists hold 9, 8, … 1, 0 fields, which is 45 pairs per series and 90 for the whole
    ''' method, all reported to _fehlerhafteEingabenCont.
    ''' </summary>
    Private Sub CheckContTechnischeWerte()
        Dim technischeWerte As New List(Of TechnischerWert)
        ' Cont1n to Cont9n are added in ascending order. The walk depends only on which fields
        ' remain in the list after each Remove, not on their positions.
        technischeWerte.Add(Cont1n_TechnischerWert)
        technischeWerte.Add(Cont2n_TechnischerWert)
        technischeWerte.Add(Cont3n_TechnischerWert)
        technischeWerte.Add(Cont4n_TechnischerWert)
        technischeWerte.Add(Cont5n_TechnischerWert)
        technischeWerte.Add(Cont6n_TechnischerWert)
        technischeWerte.Add(Cont7n_TechnischerWert)
        technischeWerte.Add(Cont8n_TechnischerWert)
        technischeWerte.Add(Cont9n_TechnischerWert)
        ' Cont0n is compared against all nine later n fields with PruefTyp.GroesserGleich.
        CheckAlleNachfolger(Cont0n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        ' Dropping Cont1n here leaves Cont2n to Cont9n as the successors of Cont1n in the next
        ' call.
        technischeWerte.Remove(Cont1n_TechnischerWert)
        CheckAlleNachfolger(Cont1n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Cont2n_TechnischerWert)
        CheckAlleNachfolger(Cont2n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Cont3n_TechnischerWert)
        CheckAlleNachfolger(Cont3n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Cont4n_TechnischerWert)
        CheckAlleNachfolger(Cont4n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Cont5n_TechnischerWert)
        CheckAlleNachfolger(Cont5n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Cont6n_TechnischerWert)
        CheckAlleNachfolger(Cont6n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Cont7n_TechnischerWert)
        CheckAlleNachfolger(Cont7n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Cont8n_TechnischerWert)
        CheckAlleNachfolger(Cont8n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)
        ' The list is empty after Cont9n is removed, so the last call has no successors to check.
        technischeWerte.Remove(Cont9n_TechnischerWert)
        CheckAlleNachfolger(Cont9n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenCont, PruefTyp.GroesserGleich)

        ' The T series starts its own list of Cont1T to Cont9T, and Cont0T serves as the first
        ' reference.
        Dim lastTechnischeWerte As New List(Of TechnischerWert)
        lastTechnischeWerte.Add(Cont1T_TechnischerWert)
        lastTechnischeWerte.Add(Cont2T_TechnischerWert)
        lastTechnischeWerte.Add(Cont3T_TechnischerWert)
        lastTechnischeWerte.Add(Cont4T_TechnischerWert)
        lastTechnischeWerte.Add(Cont5T_TechnischerWert)
        lastTechnischeWerte.Add(Cont6T_TechnischerWert)
        lastTechnischeWerte.Add(Cont7T_TechnischerWert)
        lastTechnischeWerte.Add(Cont8T_TechnischerWert)
        lastTechnischeWerte.Add(Cont9T_TechnischerWert)
        ' The T series uses PruefTyp.KleinerGleich and still reports to _fehlerhafteEingabenCont.
        CheckAlleNachfolger(Cont0T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont1T_TechnischerWert)
        CheckAlleNachfolger(Cont1T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont2T_TechnischerWert)
        CheckAlleNachfolger(Cont2T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont3T_TechnischerWert)
        CheckAlleNachfolger(Cont3T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont4T_TechnischerWert)
        CheckAlleNachfolger(Cont4T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont5T_TechnischerWert)
        CheckAlleNachfolger(Cont5T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont6T_TechnischerWert)
        CheckAlleNachfolger(Cont6T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont7T_TechnischerWert)
        CheckAlleNachfolger(Cont7T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Cont8T_TechnischerWert)
        CheckAlleNachfolger(Cont8T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)
        ' Cont9T is removed before its own call, so that call receives an empty list.
        lastTechnischeWerte.Remove(Cont9T_TechnischerWert)
        CheckAlleNachfolger(Cont9T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenCont, PruefTyp.KleinerGleich)

    End Sub

    ''' <summary>
    ''' Walks Servomotor_Max0n to 9n and Servomotor_Max0T to 9T, ten fields each and 45 pairs per
    ''' series. It passes _fehlerhafteEingabenMax, the same field
    ''' CheckSchrittmotorMaxTechnischeWerte uses.
    ''' </summary>
    Private Sub CheckServomotorMaxTechnischeWerte()
        Dim technischeWerte As New List(Of TechnischerWert)
        technischeWerte.Add(Servomotor_Max1n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max2n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max3n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max4n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max5n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max6n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max7n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max8n_TechnischerWert)
        technischeWerte.Add(Servomotor_Max9n_TechnischerWert)
        ' Servomotor_Max0n is compared against Max1n to Max9n with PruefTyp.GroesserGleich.
        CheckAlleNachfolger(Servomotor_Max0n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        ' Each Remove comes before the matching call, so the current reference is never among its
        ' own successors.
        technischeWerte.Remove(Servomotor_Max1n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max1n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Servomotor_Max2n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max2n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Servomotor_Max3n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max3n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Servomotor_Max4n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max4n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Servomotor_Max5n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max5n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Servomotor_Max6n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max6n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Servomotor_Max7n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max7n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Servomotor_Max8n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max8n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        ' After this Remove the list is empty, and the call for Servomotor_Max9n has nothing left
        ' to compare.
        technischeWerte.Remove(Servomotor_Max9n_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max9n_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)

        ' This list holds the T fields 1 to 9. The n list cannot be reused because it is empty by
        ' now.
        Dim lastTechnischeWerte As New List(Of TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max1T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max2T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max3T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max4T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max5T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max6T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max7T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max8T_TechnischerWert)
        lastTechnischeWerte.Add(Servomotor_Max9T_TechnischerWert)
        ' The T series is checked with PruefTyp.KleinerGleich, with Servomotor_Max0T as the first
        ' reference.
        CheckAlleNachfolger(Servomotor_Max0T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max1T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max1T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max2T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max2T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max3T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max3T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max4T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max4T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max5T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max5T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max6T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max6T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max7T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max7T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Servomotor_Max8T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max8T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        ' The final Remove empties the list before the call for Servomotor_Max9T.
        lastTechnischeWerte.Remove(Servomotor_Max9T_TechnischerWert)
        CheckAlleNachfolger(Servomotor_Max9T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
    End Sub

    ''' <summary>
    ''' Applies the two-series walk to Schrittmotor_Max0f to 9f and Schrittmotor_Max0T to 9T. Each
    ''' series has 45 pairs, and the results go to _fehlerhafteEingabenMax, the collection the
    ''' servomotor method also uses.
    ''' </summary>
    Private Sub CheckSchrittmotorMaxTechnischeWerte()
        Dim technischeWerte As New List(Of TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max1f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max2f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max3f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max4f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max5f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max6f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max7f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max8f_TechnischerWert)
        technischeWerte.Add(Schrittmotor_Max9f_TechnischerWert)
        ' Schrittmotor_Max0f is compared against Max1f to Max9f with PruefTyp.GroesserGleich.
        CheckAlleNachfolger(Schrittmotor_Max0f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        ' Removing Max1f first leaves Max2f to Max9f as the successors of Max1f.
        technischeWerte.Remove(Schrittmotor_Max1f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max1f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Schrittmotor_Max2f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max2f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Schrittmotor_Max3f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max3f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Schrittmotor_Max4f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max4f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Schrittmotor_Max5f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max5f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Schrittmotor_Max6f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max6f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Schrittmotor_Max7f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max7f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        technischeWerte.Remove(Schrittmotor_Max8f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max8f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)
        ' After this Remove no f fields remain, so the call for Max9f receives an empty list.
        technischeWerte.Remove(Schrittmotor_Max9f_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max9f_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenMax, PruefTyp.GroesserGleich)

        ' The T fields get their own list because the f list has been emptied.
        Dim lastTechnischeWerte As New List(Of TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max1T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max2T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max3T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max4T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max5T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max6T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max7T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max8T_TechnischerWert)
        lastTechnischeWerte.Add(Schrittmotor_Max9T_TechnischerWert)
        ' The T series uses PruefTyp.KleinerGleich, starting with Schrittmotor_Max0T as the
        ' reference.
        CheckAlleNachfolger(Schrittmotor_Max0T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max1T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max1T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max2T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max2T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max3T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max3T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max4T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max4T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max5T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max5T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max6T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max6T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max7T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max7T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        lastTechnischeWerte.Remove(Schrittmotor_Max8T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max8T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
        ' Max9T is removed before its own call, which therefore receives no successors.
        lastTechnischeWerte.Remove(Schrittmotor_Max9T_TechnischerWert)
        CheckAlleNachfolger(Schrittmotor_Max9T_TechnischerWert.Wert, lastTechnischeWerte, _fehlerhafteEingabenMax, PruefTyp.KleinerGleich)
    End Sub

    ''' <summary>
    ''' Walks a single series, As2 to As10, with PruefTyp.GroesserGleich only; this method has no
    ''' second series. The list starts with eight fields, so the calls see 8, 7, … 1, 0 successors,
    ''' which is 36 pairs reported to _fehlerhafteEingabenSchrittzahl.
    ''' </summary>
    Private Sub CheckSchrittmotorSchrittzahlTechnischeWerte()
        Dim technischeWerte As New List(Of TechnischerWert)
        ' The list starts at As3 because As2 is the first reference. As1 is not part of this walk.
        technischeWerte.Add(As3_TechnischerWert)
        technischeWerte.Add(As4_TechnischerWert)
        technischeWerte.Add(As5_TechnischerWert)
        technischeWerte.Add(As6_TechnischerWert)
        technischeWerte.Add(As7_TechnischerWert)
        technischeWerte.Add(As8_TechnischerWert)
        technischeWerte.Add(As9_TechnischerWert)
        technischeWerte.Add(As10_TechnischerWert)

        ' As2 is compared against As3 to As10.
        CheckAlleNachfolger(As2_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        ' Dropping As3 before its own call leaves As4 to As10 as its successors.
        technischeWerte.Remove(As3_TechnischerWert)
        CheckAlleNachfolger(As3_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        technischeWerte.Remove(As4_TechnischerWert)
        CheckAlleNachfolger(As4_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        technischeWerte.Remove(As5_TechnischerWert)
        CheckAlleNachfolger(As5_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        technischeWerte.Remove(As6_TechnischerWert)
        CheckAlleNachfolger(As6_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        technischeWerte.Remove(As7_TechnischerWert)
        CheckAlleNachfolger(As7_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        technischeWerte.Remove(As8_TechnischerWert)
        CheckAlleNachfolger(As8_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        technischeWerte.Remove(As9_TechnischerWert)
        CheckAlleNachfolger(As9_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)
        ' After As10 is removed the list is empty, so the final call has no successors to check.
        technischeWerte.Remove(As10_TechnischerWert)
        CheckAlleNachfolger(As10_TechnischerWert.Wert, technischeWerte, _fehlerhafteEingabenSchrittzahl, PruefTyp.GroesserGleich)

    End Sub

    ''' <summary>
    ''' Sets up the motor UI in a fixed order: transparent backgrounds first, then the stored
    ''' default border color, then disabling of controls according to _readOnlyModus, then tab page
    ''' setup.
    ''' </summary>
    Private Sub SetMotorUi()
        SetTechnischeWerteBackColor()
        ' Reads the border color of As1's text box into _defaultTechnischerWertBorderColor. This
        ' happens before DisableControls and InitTabPages, so the stored value comes from the
        ' state before those calls run.
        _defaultTechnischerWertBorderColor = As1_TechnischerWert.WertTextBox.BorderColor
        ' _readOnlyModus is passed through unchanged, so whether controls are disabled is decided
        ' by that field, not by this method.
        DisableControls(_readOnlyModus)
        InitTabPages()
    End Sub

    ''' <summary>
    ''' Makes each TechnischerWert control under GeometrieTabPage transparent, together with its
    ''' FormattableLabel screen tips. Value fields on other tab pages are not changed by this
    ''' method.
    ''' </summary>
    Private Sub SetTechnischeWerteBackColor()
        For Each technischerWert In GeometrieTabPage.FindAllControls(Of TechnischerWert)(True)
            ' OfType(Of FormattableLabel) skips any screen-tip control of another type, so only
            ' labels get a transparent background here.
            For Each label In technischerWert.ScreenTipControls.OfType(Of FormattableLabel)
                label.BackColor = Color.Transparent
            Next
            ' The control itself is made transparent after its labels. Both steps run for every
            ' control the search returns.
            technischerWert.BackColor = Color.Transparent
        Next
    End Sub

End Class
End Namespace
