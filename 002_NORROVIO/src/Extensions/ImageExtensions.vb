' Bridges System.Drawing images and Magick.NET. ToMagickImage copies an image into a new
' MagickImage, and Manipulate applies an action to that copy and returns a new bitmap. Scale
' resizes through Manipulate only when the target size differs.
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports ImageMagick
Imports System.Windows.Forms

Namespace Extensions
	Public Module ImageExtensions

		<Extension()>
		Public Function ToMagickImage(image As Image) As MagickImage
			MagickNativeLoader.Load()
			Dim magickImage As New MagickImage
			Using bitmap As New Bitmap(image)
				magickImage.Read(bitmap)
			End Using

			Return magickImage
		End Function

		<Extension()>
		Public Function Manipulate(image As Image, action As Action(Of MagickImage)) As Image
			' The MagickImage is disposed after conversion, and the source image is left
			' unchanged.
			Using magickImage = image.ToMagickImage()
				action.Invoke(magickImage)
				Return magickImage.ToBitmap()
			End Using
		End Function

		<Extension()>
		Public Function Scale(image As Image, controlOnScreen As Control, desiredSize As Size) As Image

			Dim resizeTo As Size = desiredSize.Scale(controlOnScreen)
			' When the scaled size already equals the image size, the input object itself is
			' returned rather than a copy.
			Dim scaledImage As Image =
				If(resizeTo = image.Size, image, image.Manipulate(Sub(i) i.Scale(CUInt(resizeTo.Width), CUInt(resizeTo.Height))))
			Return scaledImage
		End Function

	End Module
End Namespace
