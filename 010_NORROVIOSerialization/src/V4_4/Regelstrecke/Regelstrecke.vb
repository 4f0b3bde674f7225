' Defines the V4_4 serialized forms of Regelstrecke and its value types. Each can upgrade from the
' matching V4_3 type, and several convert to and from the NORROVIO.DriveControl model.
' TechnischerWert is the shared building block: it stores a number plus a unit ID, and rebuilds a
' unit-bearing DriveControl value by looking the measure and unit up in the current repositories.
' SonderAbtriebswelle and Umgebungsbedingungen pass each field through TechnischerWert in both
' directions. Regelstrecke's upgrade also copies an inclination from the old drive application
' into the new load objects.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace V4_4.Regelstrecke

  Public Class Regelstrecke : Inherits UpgradableEntity

    Public Property Titel As String

    Public Property Kommentar As String


    Public Property Applikation As Einstellungen.Applikation

    Public Property Lastfall As Einstellungen.Lastfall

    Public Property GetriebeProduktschlüssel As String

    Public Property SonderAbtriebswelle As SonderAbtriebswelle

    Public Property MotorID As Integer?
    Public Property SchrittmotorSchrittzahl As Double?

    Public Property CustomerMotor As EigeneMotoren.CustomerMotor

    ''' <summary>
    ''' Once an old application with an inclination is found, the upgrade reads this list without a
    ''' null check. SingleOrDefault throws if the list holds more than one Fahrantrieb.Last or more
    ''' than one KomplexeLast.
    ''' </summary>
    Public Property Last As List(Of LastObjekt)
    Public Property Zubehoere As List(Of Zubehoer.Zubehoer)
    Public Property Verbindungselemente As Verbindungselemente
    Public Property Umgebungsbedingungen As Umgebungsbedingungen


    ''' <summary>
    ''' Names the V4_3 type whose instance FillFromPreviousVersion receives and casts.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_3.Regelstrecke.Regelstrecke)
    End Function

    Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
      ' The base fill runs first, and the lines below rely on its result. For example,
      ' CustomerMotor is expected to be set whenever the old one was non-null, and Last is read as
      ' already holding the V4_4 load objects.
      MyBase.FillFromPreviousVersion(previousVersion)
      Dim previous = DirectCast(previousVersion, V4_3.Regelstrecke.Regelstrecke)

      ' A customer motor carried over from V4_3 gets the voltage type "AC". When the old version
      ' had no customer motor, nothing is set.
      If previous.CustomerMotor IsNot Nothing Then
        CustomerMotor.Spannungstyp = "AC"
      End If


      ' The ?. makes a Nothing load list yield Nothing, and SingleOrDefault throws on more than
      ' one application entry. Without an application, nothing further is migrated.
      Dim v4_3APPLIKATION = DirectCast(previous.Last?.SingleOrDefault(Function(l) TypeOf l Is V4_3.Regelstrecke.LastObjekte.Fahrantrieb.Applikation), V4_3.Regelstrecke.LastObjekte.Fahrantrieb.Applikation)
      If v4_3APPLIKATION Is Nothing Then Return

      If v4_3APPLIKATION.Neigung IsNot Nothing Then
        ' The old inclination is converted to an angle-measure DriveControl value and back to a
        ' V4_4 TechnischerWert, so its Wert and unit ID come from that round trip.
        Dim neigungDriveControl = v4_3APPLIKATION.Neigung?.ToDriveControl(Einheiten.Maß.Winkel)
        Dim lastFahrantrieb = DirectCast(Last.SingleOrDefault(Function(l) TypeOf l Is LastObjekte.Fahrantrieb.Last), LastObjekte.Fahrantrieb.Last)
        Dim komplexeLast = DirectCast(Last.SingleOrDefault(Function(l) TypeOf l Is LastObjekte.KomplexeLast.KomplexeLast), LastObjekte.KomplexeLast.KomplexeLast)
        Dim neigung = TechnischerWert.FromDriveControl(neigungDriveControl)
        ' One converted instance is shared by the Fahrantrieb load and every Zusatzdaten item
        ' below. Changing it through one reference changes it everywhere.
        If lastFahrantrieb IsNot Nothing Then
          lastFahrantrieb.Neigung = neigung
        End If
        If komplexeLast IsNot Nothing Then
          ' Each time interval of a complex load gets a new constant Zusatzdaten block holding the
          ' inclination. An Einzelsegment gets one item, and any other interval type gets five.
          For Each intervall As LastObjekte.KomplexeLast.Zeitintervall In komplexeLast.Zeitintervalle
            Dim zusatzDaten = New LastObjekte.KomplexeLast.Zusatzdaten() With {.Konstant = True}
            If TypeOf intervall Is LastObjekte.KomplexeLast.Einzelsegment Then
              zusatzDaten.ZusatzdatenItems.Add(GetNeigungZusatzdatenItem(neigung))
            Else
              zusatzDaten.ZusatzdatenItems.Add(GetNeigungZusatzdatenItem(neigung))
              zusatzDaten.ZusatzdatenItems.Add(GetNeigungZusatzdatenItem(neigung))
              zusatzDaten.ZusatzdatenItems.Add(GetNeigungZusatzdatenItem(neigung))
              zusatzDaten.ZusatzdatenItems.Add(GetNeigungZusatzdatenItem(neigung))
              zusatzDaten.ZusatzdatenItems.Add(GetNeigungZusatzdatenItem(neigung))
            End If
            ' The block is appended, so the interval's existing Zusatzdaten entries are kept.
            intervall.Zusatzdaten.Add(zusatzDaten)
          Next
        End If
      End If
    End Sub

    ''' <summary>
    ''' Start and Ende are the same value, so the item describes a level that stays constant across
    ''' it.
    ''' </summary>
    Private Function GetNeigungZusatzdatenItem(technischerWert As TechnischerWert) As LastObjekte.KomplexeLast.ZusatzdatenItem
      Return New LastObjekte.KomplexeLast.ZusatzdatenItem With {
        .Start = technischerWert,
        .Ende = technischerWert
        }
    End Function

  End Class

  Public Class SonderAbtriebswelle : Inherits UpgradableEntity(Of V4_3.Regelstrecke.SonderAbtriebswelle)
    ''' <summary>
    ''' Every shaft dimension below is converted under this length measure.
    ''' </summary>
    Private Const LängenMaß = NORROVIO.DriveControl.Einheiten.Maß.Länge


    ''' <summary>
    ''' Nothing in gives Nothing out. The raw doubles of the DriveControl shaft are taken as
    ''' millimetres: L3 = 25 becomes a TechnischerWert with Wert 25 and the millimetre unit's ID.
    ''' </summary>
    Public Shared Function FromDriveControl(sonderAbtriebswelle As NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle) As SonderAbtriebswelle
      If sonderAbtriebswelle Is Nothing Then Return Nothing

      Return New SonderAbtriebswelle With {.Aktiv = sonderAbtriebswelle.Aktiv,
        .L3 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L3)),
        .L4 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L4)),
        .L5 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L5)),
        .L6 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.L6)),
        .D3 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.D3)),
        .D4 = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.D4)),
        .R = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.R)),
        .B = TechnischerWert.FromDriveControl(ToMillimeter(sonderAbtriebswelle.B)),
        .Werkstoff = sonderAbtriebswelle.Werkstoff}

    End Function

    ''' <summary>
    ''' Only labels the number with the millimetre unit; no arithmetic is done.
    ''' </summary>
    Private Shared Function ToMillimeter(wert As Double) As Einheiten.TechnischerWert
      Dim einheit = DriveControl.Einheiten.Einheitensystem.Instance.LaengeMM
      Return New DriveControl.Einheiten.TechnischerWert(wert, einheit, LängenMaß)
    End Function


    ''' <summary>
    ''' Converts a value from whatever length unit it carries into millimetres. ToMillimeter, by
    ''' contrast, only attaches the unit.
    ''' </summary>
    Private Shared Function UmrechnenInMillimeter(technischerWert As Einheiten.TechnischerWert) As Einheiten.TechnischerWert
      Dim einheit = DriveControl.Einheiten.Einheitensystem.Instance.LaengeMM
      Return DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(technischerWert, einheit, LängenMaß)
    End Function


    Public Property Aktiv As Boolean
    Public Property L3 As TechnischerWert
    Public Property L4 As TechnischerWert
    Public Property L5 As TechnischerWert
    Public Property L6 As TechnischerWert

    Public Property D3 As TechnischerWert
    Public Property D4 As TechnischerWert

    Public Property R As TechnischerWert
    Public Property B As TechnischerWert

    Public Property Werkstoff As String


    ''' <summary>
    ''' Each stored length is rebuilt with its saved unit and converted to millimetres before its
    ''' bare number is taken. The DriveControl shaft therefore receives millimetre numbers even if a
    ''' value was stored in another length unit. All eight lengths must be set.
    ''' </summary>
    Public Function ToDriveControl(fensaniaGetriebe As NORROVIO.DriveControl.Regelstrecke.Getriebe.FensaniaGetriebe) As NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle
      Return New NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle(fensaniaGetriebe) With {
       .L3 = UmrechnenInMillimeter(L3.ToDriveControl(LängenMaß)).Wert,
       .L4 = UmrechnenInMillimeter(L4.ToDriveControl(LängenMaß)).Wert,
       .L5 = UmrechnenInMillimeter(L5.ToDriveControl(LängenMaß)).Wert,
       .L6 = UmrechnenInMillimeter(L6.ToDriveControl(LängenMaß)).Wert,
       .D3 = UmrechnenInMillimeter(D3.ToDriveControl(LängenMaß)).Wert,
       .D4 = UmrechnenInMillimeter(D4.ToDriveControl(LängenMaß)).Wert,
       .R = UmrechnenInMillimeter(R.ToDriveControl(LängenMaß)).Wert,
       .B = UmrechnenInMillimeter(B.ToDriveControl(LängenMaß)).Wert,
       .Werkstoff = Werkstoff,
       .Aktiv = Aktiv}
    End Function
  End Class

  Public Class TechnischerWert : Inherits UpgradableEntity
    Public Property Wert As Double
    ''' <summary>
    ''' Combined with a measure, this identifies the unit in EinheitRepository. On an instance just
    ''' created by FromDriveControl from a source without a unit, it stays 0.
    ''' </summary>
    Public Property EinheitenID As Int16


    ''' <summary>
    ''' Resolves the measure and then the unit through the current repositories, so those must be
    ''' available before this is called.
    ''' </summary>
    Public Function ToDriveControl(maßID As Einheiten.Maß) As Einheiten.TechnischerWert
      Dim maß = Repositories.Repositories.Current.EinheitRepository.GetMaß(maßID)

      ' For a measure whose physical quantity ID is 22, unit ID 2 is mapped to 1. The field itself
      ' is overwritten, so the instance keeps 1 after this call.
      If maß.PhysikalischeGroessenID = 22 AndAlso EinheitenID = 2 Then
        EinheitenID = 1
      End If

      Dim einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(maß, EinheitenID)

      Return New Einheiten.TechnischerWert(Wert, einheit, maßID)
    End Function

    ''' <summary>
    ''' Creates a fresh instance and fills it. FillFromDriveControl is Protected, so derived types
    ''' can call it as well.
    ''' </summary>
    Public Shared Function FromDriveControl(technischerWert As Einheiten.TechnischerWert) As TechnischerWert
      Dim result As New TechnischerWert
      result.FillFromDriveControl(technischerWert)
      Return result
    End Function

    Protected Sub FillFromDriveControl(source As DriveControl.Einheiten.TechnischerWert)
      Wert = source.Wert
      ' A source without a unit leaves EinheitenID unchanged.
      If source.Einheit IsNot Nothing Then
        EinheitenID = source.Einheit.EinheitenID
      End If
    End Sub

    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_3.Regelstrecke.TechnischerWert)
    End Function

  End Class

  Public Class TechnischerWertMitCheckstate : Inherits TechnischerWert


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Converts through the V4_3 TechnischerWert helper, copies its Wert and unit ID, and then
    ''' records the check state.
    ''' </summary>
    Public Sub New(technischerWert As Einheiten.TechnischerWert, isChecked As Boolean)
      Dim result = V4_3.Regelstrecke.TechnischerWert.FromDriveControl(technischerWert)
      Me.EinheitenID = result.EinheitenID
      Me.Wert = result.Wert
      Me.Checked = isChecked
    End Sub

    Public Property Checked As Boolean

    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_3.Regelstrecke.TechnischerWertMitCheckstate)
    End Function

  End Class


  Public Class Umgebungsbedingungen : Inherits UpgradableEntity(Of V4_3.Regelstrecke.Umgebungsbedingungen)
    Public Property TemperaturUmgebung As TechnischerWert
    Public Property TemperaturGetriebe As TechnischerWert

    Public Property GetriebeStarttemperatur As TechnischerWert

    Public Property Aufstellhöhe As TechnischerWert


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Fills all four values from the DriveControl object. The parameterless constructor leaves
    ''' them Nothing.
    ''' </summary>
    Public Sub New(umgebungsbedingungenDriveControl As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
      FromDriveControl(umgebungsbedingungenDriveControl)
    End Sub

    ''' <summary>
    ''' Each value is rebuilt with its stored unit under the temperature or length measure, reduced
    ''' by ToKalkWert, and passed on as a bare number. All four properties must be set.
    ''' </summary>
    Public Function ToDriveControl() As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
      Return New NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen With {
       .TemperaturUmgebung = TemperaturUmgebung.ToDriveControl(Einheiten.Maß.Temperatur).ToKalkWert.Wert,
       .TemperaturGetriebe = TemperaturGetriebe.ToDriveControl(Einheiten.Maß.Temperatur).ToKalkWert.Wert,
       .GetriebeStarttemperatur = GetriebeStarttemperatur.ToDriveControl(Einheiten.Maß.Temperatur).ToKalkWert.Wert,
       .Aufstellhöhe = Aufstellhöhe.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert.Wert
      }
    End Function

    ''' <summary>
    ''' Mirrors ToDriveControl: each DriveControl number is wrapped with its measure, reduced by
    ''' ToKalkWert, and stored as Wert plus unit ID.
    ''' </summary>
    Private Sub FromDriveControl(umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
      TemperaturUmgebung = TechnischerWert.FromDriveControl(umgebungsbedingungen.TemperaturUmgebung.ToTechnischerWert(Einheiten.Maß.Temperatur).ToKalkWert)
      TemperaturGetriebe = TechnischerWert.FromDriveControl(umgebungsbedingungen.TemperaturGetriebe.ToTechnischerWert(Einheiten.Maß.Temperatur).ToKalkWert)
      GetriebeStarttemperatur = TechnischerWert.FromDriveControl(umgebungsbedingungen.GetriebeStarttemperatur.ToTechnischerWert(Einheiten.Maß.Temperatur).ToKalkWert)
      Aufstellhöhe = TechnischerWert.FromDriveControl(umgebungsbedingungen.Aufstellhöhe.ToTechnischerWert(Einheiten.Maß.Länge).ToKalkWert)
    End Sub

  End Class

End Namespace
