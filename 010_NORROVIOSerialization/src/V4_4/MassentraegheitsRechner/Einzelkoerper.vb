' Serializable mirror of the calculator library's single-body entity. AusEntitaetEinlesen copies a
' library object into these properties, and InEntitaetLaden builds a new library object from them,
' so any added property must be mapped in both methods.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports NORROVIO.DriveControl.Rechner.Mtr
Imports NORROVIO.Lib.Rechner.Mtr

Namespace V4_4.MassentraegheitsRechner
  Public Class Einzelkoerper
    Public Property Koerper As KoerperForm
    ''' <summary>
    ''' Only the material ID is stored; InEntitaetLaden looks up the full material again through
    ''' MaterialProvider.Finde.
    ''' </summary>
    Public Property MaterialID As Enums.Material
    Public Property Beschreibung As String
    Public Property Achsenabstand As Double
    Public Property Dichte As Double
    Public Property Traegheit As Double
    Public Property Masse As Double
    Public Property Vorzeichen As Vorzeichen
    Public Property Anzahl As Integer
    Public Property RaeumlicheVerteilung As RaeumlicheVerteilung
    Public Property StartWinkelAlpha As Double
    Public Property VerteilungsWinkelDelta As Double
    Public Property AbweichenderSchwerpunkt As Double

    ''' <summary>
    ''' Reads libEntitaet.Koerper and libEntitaet.Material without checks, so both must be set.
    ''' Despite the differing names, Dichte takes AbweichendeDichte and AbweichenderSchwerpunkt
    ''' takes AbweichenderStartpunkt.
    ''' </summary>
    Public Sub AusEntitaetEinlesen(libEntitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper)
      Koerper = KoerperForm.AusEntitaetEinlesen(libEntitaet.Koerper)
      MaterialID = libEntitaet.Material.MaterialID
      Beschreibung = libEntitaet.Beschreibung
      Achsenabstand = libEntitaet.AchsenAbstand
      Dichte = libEntitaet.AbweichendeDichte
      Traegheit = libEntitaet.Traegheit
      Masse = libEntitaet.Masse
      Vorzeichen = libEntitaet.Vorzeichen
      Anzahl = libEntitaet.Anzahl
      RaeumlicheVerteilung = libEntitaet.RaeumlicheVerteilung
      StartWinkelAlpha = libEntitaet.StartWinkelAlpha
      VerteilungsWinkelDelta = libEntitaet.VerteilungsWinkelDelta
      AbweichenderSchwerpunkt = libEntitaet.AbweichenderStartpunkt
    End Sub

    Public Function InEntitaetLaden() As NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper
      ' Requires Koerper to be set. Koerperform is not stored separately but taken from
      ' Koerper.FormTyp.
      Return New NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper() With {.Koerper = Me.Koerper.InEntitaetLaden(), .Material = MaterialProvider.Finde(Me.MaterialID), .Beschreibung = Me.Beschreibung, .AchsenAbstand = Me.Achsenabstand, .AbweichendeDichte = Me.Dichte,
      .Traegheit = Me.Traegheit, .Masse = Me.Masse, .Vorzeichen = Me.Vorzeichen, .Anzahl = Me.Anzahl, .RaeumlicheVerteilung = Me.RaeumlicheVerteilung, .StartWinkelAlpha = Me.StartWinkelAlpha, .VerteilungsWinkelDelta = Me.VerteilungsWinkelDelta,
      .Koerperform = Me.Koerper.FormTyp, .AbweichenderStartpunkt = Me.AbweichenderSchwerpunkt}
    End Function
  End Class
End Namespace
