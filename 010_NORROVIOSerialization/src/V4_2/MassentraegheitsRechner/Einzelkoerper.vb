' Holds one body of the inertia calculator in serializable form and converts it to and from the
' library entity Entities.EinzelKoerper. AusEntitaetEinlesen copies the entity's values and hands
' the nested shape to KoerperForm.AusEntitaetEinlesen, which picks the concrete shape class.
' InEntitaetLaden builds a fresh entity: the shape builds its own entity, and the material is
' looked up again by its ID.
Imports NORROVIO.DriveControl.Rechner.Mtr
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports NORROVIO.Lib.Rechner.Mtr

Namespace V4_2.MassentraegheitsRechner
    Public Class Einzelkoerper

#Region " Properties "

        Public Property Koerper As KoerperForm
        ''' <summary>
        ''' Only the material's ID is kept; InEntitaetLaden turns it back into a material object
        ''' through MaterialProvider.Finde.
        ''' </summary>
        Public Property MaterialID As NORROVIO.DriveControl.Rechner.Mtr.Enums.Material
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
        ''' <summary>
        ''' Read from and written to the entity's AbweichenderStartpunkt in both directions, just as
        ''' Dichte maps to AbweichendeDichte.
        ''' </summary>
        Public Property AbweichenderSchwerpunkt As Double

#End Region

        Public Sub AusEntitaetEinlesen(libEntitaet As Entities.EinzelKoerper)
            ' An entity shape whose FormTyp the factory has no case for raises
            ' UnhandledEnumValueException here, before any other field is read.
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

        Public Function InEntitaetLaden() As Entities.EinzelKoerper
            ' Koerper must be set, because both .Koerper and .Koerperform read from it. Taking
            ' Koerperform from the shape's FormTyp keeps the entity's form tag in line with its
            ' shape object.
            Return New Entities.EinzelKoerper With {
                .Koerper = Koerper.InEntitaetLaden,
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
