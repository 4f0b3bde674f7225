' Serializable copy of a single body from the mass inertia calculator library, converted in both
' directions. AusEntitaetEinlesen copies the library values into these properties, and
' InEntitaetLaden builds a new library entity from them, so reading and then loading round-trips
' the data. The body shape goes through KoerperForm's own conversion. The material is kept only as
' its ID and is looked up again on load.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports NORROVIO.Lib.Rechner.Mtr

Namespace V4_3.MassentraegheitsRechner
    Public Class Einzelkoerper

        Public Property Koerper As KoerperForm
        Public Property MaterialID As Material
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

        Public Sub AusEntitaetEinlesen(libEntitaet As DriveControl.Rechner.Mtr.Entities.EinzelKoerper)
            Koerper = KoerperForm.AusEntitaetEinlesen(libEntitaet.Koerper)
            ' Only the ID is kept; libEntitaet.Material must not be Nothing here, or reading
            ' MaterialID throws.
            MaterialID = libEntitaet.Material.MaterialID
            Beschreibung = libEntitaet.Beschreibung
            Achsenabstand = libEntitaet.AchsenAbstand
            ' Library AbweichendeDichte maps to Dichte, and further down AbweichenderStartpunkt
            ' maps to AbweichenderSchwerpunkt; because the names differ, keep both directions in
            ' step when changing either.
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

        ''' <summary>
        ''' Koerper must be set before this is called, since both Koerper.InEntitaetLaden and
        ''' Koerper.FormTyp are read from it; the material object comes from MaterialProvider.Finde
        ''' using the stored ID.
        ''' </summary>
        Public Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.EinzelKoerper
            Return New DriveControl.Rechner.Mtr.Entities.EinzelKoerper() With {
                .Koerper = Koerper.InEntitaetLaden(),
                .Material = MaterialProvider.Finde(MaterialID),
                .Beschreibung = Beschreibung,
                .AchsenAbstand = Achsenabstand,
                .AbweichendeDichte = Dichte,
                .Traegheit = Traegheit,
                .Masse = Masse,
                .Vorzeichen = Vorzeichen,
                .Anzahl = Anzahl,
                .RaeumlicheVerteilung = RaeumlicheVerteilung,
                .StartWinkelAlpha = StartWinkelAlpha,
                .VerteilungsWinkelDelta = VerteilungsWinkelDelta,
                .Koerperform = Koerper.FormTyp,
                .AbweichenderStartpunkt = AbweichenderSchwerpunkt
                }
        End Function


    End Class
End Namespace
