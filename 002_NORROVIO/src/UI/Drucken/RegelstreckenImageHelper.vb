' Builds a 900 by 95 pixel transparent picture of a drive train by layering bitmaps with
' ImageMagick. Callers first set the component images and the six gauge flags, then call
' GetRegelstreckenImage. It draws a base picture, then five component slots at fixed x offsets,
' then the enabled gauges. Any component left as Nothing is replaced by a resource image. Later
' layers cover earlier ones where they overlap.
Imports ImageMagick
Imports NORROVIO.Extensions

Namespace UI.Drucken
Public Class RegelstreckenImageHelper
    Public Property MotorImage As Image
    Public Property LastImage As Image
    Public Property GetriebeImage As Image
    Public Property VerbindungsElementMotorGetriebeImage As Image
    Public Property VerbindungsElementGetriebeLastImage As Image
    Public Property Messuhr0ImageVisible() As Boolean
    Public Property Messuhr1ImageVisible() As Boolean
    Public Property Messuhr2ImageVisible() As Boolean
    Public Property Messuhr3ImageVisible() As Boolean
    Public Property Messuhr4ImageVisible() As Boolean
    Public Property Messuhr5ImageVisible() As Boolean

    Public Function GetRegelstreckenImage(ByVal control As Control) As Image
        ' The native ImageMagick library is loaded before the first MagickImage is created.
        MagickNativeLoader.Load()
        Using bild As New MagickImage(MagickColors.Transparent, 900, 95)
            Einfuegen(bild, My.Resources.Res_Dokumentation.RegelstreckeBasis___Kopie, 0, 0)
            Einfuegen(bild, GetMotorImage, 57, 0)
            Einfuegen(bild, GetVerbindungsElementMotorGetriebeImage, 209, 0)
            Einfuegen(bild, GetGetriebeImage, 281, 0)
            Einfuegen(bild, GetVerbindungsElementGetriebeLastImage, 434, 0)
            Einfuegen(bild, GetLastImage, 506, 0)
            ' Gauges are drawn after the components so that they sit on top of them.
            MessuhrenHinzufuegen(bild)

            ' The bitmap is produced before the Using block disposes the canvas.
            Return bild.ToBitmap
        End Using
    End Function

    ''' <summary>
    ''' Converts the part to a MagickImage and blends it with Over, so the part's transparent pixels
    ''' leave the canvas beneath visible.
    ''' </summary>
    Private Shared Sub Einfuegen(ByVal bild As MagickImage, ByVal teil As Image, ByVal x As Integer, ByVal y As Integer)
        Using teilBild = teil.ToMagickImage()
            bild.Composite(teilBild, x, y, CompositeOperator.Over)
        End Using
    End Sub

    ''' <summary>
    ''' Each of these getters returns the assigned image or, if it is Nothing, a fixed resource. The
    ''' gear and load slots share the same fallback.
    ''' </summary>
    Private Function GetMotorImage() As Image
        If (MotorImage IsNot Nothing) Then
            Return MotorImage
        Else
            Return My.Resources.Res_Dokumentation.Motor_deaktiviert
        End If
    End Function

    Private Function GetGetriebeImage() As Image
        If (GetriebeImage IsNot Nothing) Then
            Return GetriebeImage
        Else
            Return My.Resources.Res_Dokumentation.Serie_PLE_deaktiviert
        End If
    End Function

    Private Function GetLastImage() As Image
        If (LastImage IsNot Nothing) Then
            Return LastImage
        Else
            Return My.Resources.Res_Dokumentation.Serie_PLE_deaktiviert
        End If
    End Function

    Private Function GetVerbindungsElementMotorGetriebeImage() As Image
        If (VerbindungsElementMotorGetriebeImage IsNot Nothing) Then
            Return VerbindungsElementMotorGetriebeImage
        Else
            Return My.Resources.Res_Dokumentation.Zahnradstufe_aktiviert
        End If
    End Function

    Private Function GetVerbindungsElementGetriebeLastImage() As Image
        If (VerbindungsElementGetriebeLastImage IsNot Nothing) Then
            Return VerbindungsElementGetriebeLastImage
        Else
            Return My.Resources.Res_Dokumentation.Wellenkupplung_aktiviert
        End If
    End Function

    ''' <summary>
    ''' Each flag is checked on its own, so any combination of gauges can appear. Positions fall as
    ''' the number rises: gauge 0 is at x 620 and gauge 5 is at x 15.
    ''' </summary>
    Private Sub MessuhrenHinzufuegen(ByVal bild As MagickImage)
        If Messuhr0ImageVisible Then Einfuegen(bild, My.Resources.Res_Dokumentation.Messuhr_0, 620, 0)
        If Messuhr1ImageVisible Then Einfuegen(bild, My.Resources.Res_Dokumentation.Messuhr_1, 470, 0)
        If Messuhr2ImageVisible Then Einfuegen(bild, My.Resources.Res_Dokumentation.Messuhr_2, 396, 0)
        If Messuhr3ImageVisible Then Einfuegen(bild, My.Resources.Res_Dokumentation.Messuhr_3, 244, 0)
        If Messuhr4ImageVisible Then Einfuegen(bild, My.Resources.Res_Dokumentation.Messuhr_4, 167, 0)
        If Messuhr5ImageVisible Then Einfuegen(bild, My.Resources.Res_Dokumentation.Messuhr_5, 15, 0)
    End Sub
End Class
End Namespace
