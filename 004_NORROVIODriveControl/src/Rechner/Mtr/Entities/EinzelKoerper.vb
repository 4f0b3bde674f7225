' A mutable description of a single body. By default it uses the general-inertia form, paired with
' a matching AllgemeineKoerperForm instance.
Namespace Rechner.Mtr.Entities
    Public Class EinzelKoerper
        Public Property Beschreibung As String
        ''' <summary>
        ''' This default and the Koerper default describe the same form, but the two properties are
        ''' set independently of each other.
        ''' </summary>
        Public Property Koerperform As Enums.Koerperform = NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
        ''' <summary>
        ''' Each EinzelKoerper gets its own AllgemeineKoerperForm object, created when it is
        ''' constructed.
        ''' </summary>
        Public Property Koerper As KoerperForm = New AllgemeineKoerperForm
        Public Property Vorzeichen As Enums.Vorzeichen
        Public Property AchsenAbstand As Double
        Public Property AbweichenderStartpunkt As Double
        Public Property Anzahl As Integer
        Public Property RaeumlicheVerteilung As Enums.RaeumlicheVerteilung
        Public Property StartWinkelAlpha As Double
        Public Property VerteilungsWinkelDelta As Double
        Public Property Material As Material
        Public Property AbweichendeDichte As Double
        Public Property ErsatzWinkel As Double
        Public Property ErsatzRadius As Double
        Public Property Masse As Double
        Public Property Traegheit As Double
    End Class
End Namespace
