' Holds the stored V4 data of one Regelstrecke and turns it into the V4_1 type through ToV4_1,
' which copies plain values directly and hands each nested V4 object to that object's own ToV4_1.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Serialization.V4.Regelstrecke.EigeneMotoren
Namespace V4.Regelstrecke
  Public Class Regelstrecke
    Inherits EntityBase


    Public Property Titel As String

    Public Property Kommentar As String

    ''' <summary>
    ''' Applikation and Lastfall use DriveControl types rather than V4 ones, so ToV4_1 passes them
    ''' to the V4_1 object unchanged.
    ''' </summary>
    Public Property Applikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation

    Public Property Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

    Public Property GetriebeProduktschlüssel As String

    Public Property SonderAbtriebswelle As SonderAbtriebswelle

    ''' <summary>
    ''' ToV4_1 carries MotorID and CustomerMotor over side by side and does not check whether one or
    ''' both are set.
    ''' </summary>
    Public Property MotorID As Integer?

    Public Property CustomerMotor As NORROVIO.Serialization.V4.Regelstrecke.EigeneMotoren.CustomerMotor

    ''' <summary>
    ''' ToV4_1 builds a new list from this one, so later changes to the result's list do not alter
    ''' it.
    ''' </summary>
    Public Property Last As System.Collections.Generic.List(Of LastObjekt)

    Public Property Verbindungselemente As Verbindungselemente

    Public Property Umgebungsbedingungen As Umgebungsbedingungen

    ''' <summary>
    ''' SonderAbtriebswelle and CustomerMotor are optional and stay Nothing. Last,
    ''' Verbindungselemente and Umgebungsbedingungen are required and throw if Nothing. Last keeps
    ''' its order, and each item is converted by its own ToV4_1.
    ''' </summary>
    Public Function ToV4_1() As NORROVIO.Serialization.V4_1.Regelstrecke.Regelstrecke
      ' If any nested conversion throws, the exception leaves the initializer and no V4_1 object
      ' is returned.
      Return New NORROVIO.Serialization.V4_1.Regelstrecke.Regelstrecke With
        {
          .Titel = Me.Titel,
          .Kommentar = Me.Kommentar,
          .Applikation = Me.Applikation,
          .Lastfall = Me.Lastfall,
          .GetriebeProduktschlüssel = Me.GetriebeProduktschlüssel,
          .SonderAbtriebswelle = Me.SonderAbtriebswelle?.ToV4_1(),
          .MotorID = Me.MotorID,
          .CustomerMotor = Me.CustomerMotor?.ToV4_1(),
          .Last = Me.Last.Select(Function(l) l.ToV4_1()).ToList(),
          .Verbindungselemente = Me.Verbindungselemente.ToV4_1(),
          .Umgebungsbedingungen = Me.Umgebungsbedingungen.ToV4_1()
        }
    End Function

  End Class

End Namespace
