' Holds the configuration of a winder load: three nested enums select the build type, winding kind
' and direction, and the remaining members hold numeric and flag parameters. The class contains no
' logic, so any consistency between, for example, DendAktiv and the Dend values must be enforced
' by its callers.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast

Namespace Regelstrecke.Last.Wickler
Public Class Wickler
    Enum eWicklerBauType
        eZentrumswickler
        eKontaktwickler
    End Enum

    Enum eWickelArt
        eBand
        eSpule
    End Enum

    Enum eWickelRichtung
        eAufwickeln
        eAbwickeln
    End Enum


    ''' <summary>
    ''' A public field rather than a property, unlike every other member, so reflection or binding
    ''' that enumerates properties does not see it.
    ''' </summary>
    Public WicklerBau As eWicklerBauType

    Property WickelArt As eWickelArt
    Property Richtung As eWickelRichtung

    Property Bewegung As BewegungsTyp

    Property A As Double
    Property Dwk As Double
    Property Ds As Double
    Property Jwk As Double
    Property mWK As Double
    Property Alpha As Double
    Property Eta As Double
    Property b As Double
    Property s As Double
    Property Roh As Double
    Property Da As Double
    Property Ja As Double
    Property mA As Double
    Property DT As Double
    Property JT As Double
    ''' <summary>
    ''' Integer rather than Double, so only whole values can be stored here, as with
    ''' AnzahlLastzyklen.
    ''' </summary>
    Property nT As Integer
    Property DendAktiv As Boolean
    Property Dend As Double
    Property Dend_n As Double
    Property Dend_n_1 As Double
    Property AnzahlLastzyklen As Integer
    Property Fz As Double
    Property Fs As Double
    Property KeepCalcCycleCount As Boolean
    Property StopZyklusTyp As StopZyklusTyp
    Property Torsionssteifigkeit As Double
End Class
End Namespace
