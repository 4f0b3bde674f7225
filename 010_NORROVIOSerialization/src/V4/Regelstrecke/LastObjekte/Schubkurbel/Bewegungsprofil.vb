' Holds the V4 XML form of the slider-crank motion profile: the motion kind, the crank position,
' the start values and the position limits. ToV4_1 converts it into a new V4_1
' Schubkurbel.Bewegungsprofil.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace V4.Regelstrecke.LastObjekte.Schubkurbel

  <XmlType("Schubkurbel.Bewegungsprofil")>
  Public Class Bewegungsprofil
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Bewegungsprofil
    Public Property Bewegung As BewegungsTyp
    Public Property Position As SchubkurbelPosition
    Public Property StartwinkelKurbel As TechnischerWert
    Public Property StartpositionLast As TechnischerWert
    Public Property MinimalePosition As TechnischerWert
    Public Property MaximalePosition As TechnischerWert

    ''' <summary>
    ''' Bewegung and Position are assigned unchanged instead of going through a ToV4_1 call. The
    ''' four TechnischerWert members are each converted by their own ToV4_1.
    ''' </summary>
    Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
      Return New V4_1.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil With {
        .Bewegung = Bewegung,
        .Position = Position,
        .StartwinkelKurbel = StartwinkelKurbel.ToV4_1,
        .StartpositionLast = StartpositionLast.ToV4_1,
        .MinimalePosition = MinimalePosition.ToV4_1,
        .MaximalePosition = MaximalePosition.ToV4_1
        }
    End Function
  End Class

End Namespace
