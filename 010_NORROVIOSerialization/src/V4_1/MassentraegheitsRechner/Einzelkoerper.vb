' Serializable snapshot of a single body for the inertia calculator, which converts to and from
' the library's EinzelKoerper entity. AusEntitaetEinlesen copies the entity's fields and hands the
' shape to KoerperForm.AusEntitaetEinlesen. It keeps only the material's ID. InEntitaetLaden
' rebuilds a new entity: it looks the material up again by ID through MaterialProvider.Finde and
' sets Koerperform from the shape's FormTyp. Any field added here must be mapped in both methods.
Imports NORROVIO.Serialization.V4.MassentraegheitsRechner.Formen
Imports NORROVIO.DriveControl.Rechner.Mtr
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace V4_1.MassentraegheitsRechner
	Public Class Einzelkoerper
        Public Property Koerper As KoerperForm
        Public Property MaterialID As Enums.Material
        Public Property Beschreibung As String
        Public Property Achsenabstand As Double
        Public Property Dichte As Double
        Public Property Traegheit As Double
        Public Property Masse As Double
        Public Property Vorzeichen As Enums.Vorzeichen
        Public Property Anzahl As Integer
        Public Property RaeumlicheVerteilung As Enums.RaeumlicheVerteilung
        Public Property StartWinkelAlpha As Double
        Public Property VerteilungsWinkelDelta As Double
        Public Property AbweichenderSchwerpunkt As Double

        Public Sub AusEntitaetEinlesen(libEntitaet As Entities.EinzelKoerper)
            Koerper = KoerperForm.AusEntitaetEinlesen(libEntitaet.Koerper)
            ' Only the material ID is stored, so the full material object is restored by lookup
            ' when the entity is rebuilt.
            MaterialID = libEntitaet.Material.MaterialID
            Beschreibung = libEntitaet.Beschreibung
            Achsenabstand = libEntitaet.AchsenAbstand
            ' Dichte holds the entity's AbweichendeDichte, so the property name and the entity
            ' name differ here.
            Dichte = libEntitaet.AbweichendeDichte
            Traegheit = libEntitaet.Traegheit
            Masse = libEntitaet.Masse
            Vorzeichen = libEntitaet.Vorzeichen
            Anzahl = libEntitaet.Anzahl
            RaeumlicheVerteilung = libEntitaet.RaeumlicheVerteilung
            StartWinkelAlpha = libEntitaet.StartWinkelAlpha
            VerteilungsWinkelDelta = libEntitaet.VerteilungsWinkelDelta
            ' AbweichenderSchwerpunkt is stored from AbweichenderStartpunkt, and InEntitaetLaden
            ' writes it back to the same member.
            AbweichenderSchwerpunkt = libEntitaet.AbweichenderStartpunkt
        End Sub

        ''' <summary>
        ''' Koerper must be set before this call, because both Koerper.InEntitaetLaden and
        ''' Koerper.FormTyp are read from it.
        ''' </summary>
        Public Function InEntitaetLaden() As Entities.EinzelKoerper
            Return New Entities.EinzelKoerper With {
                .Koerper = Koerper.InEntitaetLaden,
                .Material = NORROVIO.Lib.Rechner.Mtr.MaterialProvider.Finde(MaterialID),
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
