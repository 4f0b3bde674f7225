' Holds the serialisable state of one body in the mass-inertia data and converts it to and from
' the library entity G.EinzelKoerper. AusEntitaetEinlesen fills an existing instance field by
' field, while InEntitaetLaden builds a fresh entity. The body shape goes through the KoerperForm
' subclasses in both directions, and the material is stored only as its ID.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner.Formen
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner.Formen
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner
    Public Class Einzelkoerper

        Public Property Koerper As KoerperForm

        Public Property MaterialID As Z.Material

        Public Property Beschreibung As String

        Public Property Achsenabstand As Double

        Public Property Dichte As Double

        Public Property Traegheit As Double

        Public Property Masse As Double

        Public Property Vorzeichen As Z.Vorzeichen

        Public Property Anzahl As Integer

        Public Property RaeumlicheVerteilung As Z.RaeumlicheVerteilung

        Public Property StartWinkelAlpha As Double

        Public Property VerteilungsWinkelDelta As Double

        Public Property AbweichenderSchwerpunkt As Double


        Public Sub New()

        End Sub

        Public Sub AusEntitaetEinlesen(libEntitaet As G.EinzelKoerper)
            ' Picks the KoerperForm subclass by the entity's FormTyp; an unknown form throws
            ' there, and nothing after this line is copied.
            Koerper = KoerperForm.AusEntitaetEinlesen(libEntitaet.Koerper)
            ' Only the ID is kept; InEntitaetLaden turns it back into a material object through
            ' MaterialProvider.Finde.
            MaterialID = libEntitaet.Material.MaterialID
            Beschreibung = libEntitaet.Beschreibung
            Achsenabstand = libEntitaet.AchsenAbstand
            ' Dichte holds the entity's AbweichendeDichte, and AbweichenderSchwerpunkt below holds
            ' AbweichenderStartpunkt; InEntitaetLaden maps them back the same way.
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
        ''' Koerper must be set before this call, since both the shape entity and Koerperform are
        ''' read from it; as a result, the entity's Koerperform always agrees with the shape class.
        ''' </summary>
        Public Function InEntitaetLaden() As G.EinzelKoerper
            Return New G.EinzelKoerper With {
                .Koerper = Koerper.InEntitaetLaden,
                .Material = NORROVIO.Lib.Rechner.Mtr.MaterialProvider.Finde(Me.MaterialID),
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
