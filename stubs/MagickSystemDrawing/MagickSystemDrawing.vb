' Stand-in for the NuGet package Magick.NET.SystemDrawing (not served here): the System.Drawing
' bridges that ImageHandler and 002 call on a MagickImage, Read(Bitmap), ToBitmap() and ToBitmap(ImageFormat).
' They pass the picture through an encoded stream (PNG in, the named format out; PNG as 32-bit RGBA, so
' transparency survives: a plain PNG of a transparent canvas comes back from libgdiplus as black 1-bit).
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.CompilerServices

Namespace Global.ImageMagick
    Public Module SystemDrawingExtensions
        <Extension>
        Public Sub Read(image As MagickImage, bitmap As Bitmap)
            Using stream As New MemoryStream
                bitmap.Save(stream, ImageFormat.Png)
                stream.Position = 0
                image.Read(stream)
            End Using
        End Sub

        <Extension>
        Public Function ToBitmap(image As MagickImage) As Bitmap
            Return image.ToBitmap(ImageFormat.Png)
        End Function

        <Extension>
        Public Function ToBitmap(image As MagickImage, format As ImageFormat) As Bitmap
            Dim stream As New MemoryStream
            image.Write(stream, If(format.Equals(ImageFormat.Jpeg), MagickFormat.Jpeg, If(format.Equals(ImageFormat.Gif), MagickFormat.Gif, If(format.Equals(ImageFormat.Bmp), MagickFormat.Bmp, MagickFormat.Png32))))
            stream.Position = 0
            Return New Bitmap(stream)
        End Function
    End Module
End Namespace
