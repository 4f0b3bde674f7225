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
        ' Transparent canvas, 900 by 95 pixels. Pixels placed past these bounds are cut off.
        MagickNativeLoader.Load()
        Dim bild As New MagickImage(MagickColors.Transparent, 900, 95)
        ' The base goes down first because each Over composite paints on top of what is already
        ' there, so every part and gauge covers the base.
        bild.Composite(My.Resources.Res_Dokumentation.RegelstreckeBasis___Kopie.ToMagickImage(), 0, 0, CompositeOperator.Over)
        ' Slots run left to right at fixed x offsets with y always 0. The motor spans 57 to 209
        ' (152 pixels), and a coupling spans 209 to 281 (72 pixels).
        bild.Composite(GetMotorImage.ToMagickImage(), 57, 0, CompositeOperator.Over)
        bild.Composite(GetVerbindungsElementMotorGetriebeImage.ToMagickImage(), 209, 0, CompositeOperator.Over)
        bild.Composite(GetGetriebeImage.ToMagickImage(), 281, 0, CompositeOperator.Over)
        bild.Composite(GetVerbindungsElementGetriebeLastImage.ToMagickImage(), 434, 0, CompositeOperator.Over)
        bild.Composite(GetLastImage.ToMagickImage(), 506, 0, CompositeOperator.Over)
        ' Gauges are drawn last so they sit above the parts.
        MessuhrenHinzufuegen(bild)

        Return bild.ToBitmap
    End Function

    Private Function GetMotorImage() As Image
        ' If no picture is chosen, the default resource is drawn instead, so the slot never stays
        ' empty.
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

    Private Sub MessuhrenHinzufuegen(ByVal bild As MagickImage)
        ' Gauges are numbered right to left, from 0 at x 620 to 5 at x 15. Each flag is
        ' independent, so any combination is allowed.
        If Messuhr0ImageVisible Then bild.Composite(My.Resources.Res_Dokumentation.Messuhr_0.ToMagickImage(), 620, 0, CompositeOperator.Over)
        If Messuhr1ImageVisible Then bild.Composite(My.Resources.Res_Dokumentation.Messuhr_1.ToMagickImage(), 470, 0, CompositeOperator.Over)
        If Messuhr2ImageVisible Then bild.Composite(My.Resources.Res_Dokumentation.Messuhr_2.ToMagickImage(), 396, 0, CompositeOperator.Over)
        If Messuhr3ImageVisible Then bild.Composite(My.Resources.Res_Dokumentation.Messuhr_3.ToMagickImage(), 244, 0, CompositeOperator.Over)
        If Messuhr4ImageVisible Then bild.Composite(My.Resources.Res_Dokumentation.Messuhr_4.ToMagickImage(), 167, 0, CompositeOperator.Over)
        If Messuhr5ImageVisible Then bild.Composite(My.Resources.Res_Dokumentation.Messuhr_5.ToMagickImage(), 15, 0, CompositeOperator.Over)
    End Sub
End Class
End Namespace
