' Maps a motion type to the measure identifiers used for position, velocity, acceleration and
' jerk: rotation gives the angular measures and linear gives the path measures. The motion type is
' fixed when the object is built, and each getter switches on it independently, so one instance
' always answers for the same motion type. An unsupported value is accepted by the constructor and
' only fails when a getter is called.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports PELNOVAN.Tools

Namespace Regelstrecke.Last
Public Class BewegungstypManager
    ''' <summary>
    ''' Read-only after construction, so all four getters of one instance agree on rotation versus
    ''' linear.
    ''' </summary>
    Private ReadOnly _bewegungstyp As BewegungsTyp

    Public Sub New(bewegungstyp As BewegungsTyp)
        _bewegungstyp = bewegungstyp
    End Sub

    Public Function GetMaßIDWeg() As Maß
        Select Case _bewegungstyp
            Case BewegungsTyp.Rotation
                Return Maß.Winkel
            Case BewegungsTyp.Linear
                Return Maß.Weg
            Case Else
                ' Reached for any BewegungsTyp value other than Rotation or Linear; the same
                ' fallback exists in every getter.
                Throw New UnhandledEnumValueException(_bewegungstyp)
        End Select
    End Function

    Public Function GetMaßIDGeschwindigkeit() As Maß
        Select Case _bewegungstyp
            Case BewegungsTyp.Rotation
                Return Maß.Drehzahl
            Case BewegungsTyp.Linear
                Return Maß.Geschwindigkeit
            Case Else
                Throw New UnhandledEnumValueException(_bewegungstyp)
        End Select
    End Function

    Public Function GetMaßIDBeschleunigung() As Maß
        Select Case _bewegungstyp
            Case BewegungsTyp.Rotation
                Return Maß.Winkelbeschleunigung
            Case BewegungsTyp.Linear
                Return Maß.Beschleunigung
            Case Else
                Throw New UnhandledEnumValueException(_bewegungstyp)
        End Select
    End Function

    Public Function GetMaßIDRuck() As Maß
        Select Case _bewegungstyp
            Case BewegungsTyp.Rotation
                Return Maß.Winkelruck
            Case BewegungsTyp.Linear
                Return Maß.Ruck
            Case Else
                Throw New UnhandledEnumValueException(_bewegungstyp)
        End Select
    End Function
End Class
End Namespace
