' Serves image files scaled to a requested size, caching each scaled copy on disk or returning it
' as bytes. CreateOrRemapFile reads either a configured scaling name or height/width from the
' query string and rejects sizes that are not configured. GetFinalImageSize turns the request into
' a pixel size, and GetSizedImage scales the image with ImageMagick under a lock. When the disk
' cache is on, the copy goes into a size-named subfolder beside the source
' (SkalierungsPfadErmitteln, GetSizePath) and the event args are remapped to it; otherwise the
' bytes are placed in e.FileByteArray. A "_TransparentGif.txt" marker beside the source records
' that the cached copy was saved as PNG.
Imports System.ComponentModel
Imports System.IO
Imports System.Web.Hosting
Imports ImageMagick.SystemDrawingExtensions

Namespace Handler.CacheControlled
''' ----------------------------------------------------------------------------------------------------
''' <summary>
''' Bereitstellung von Bilddateien zum Download
''' </summary>
''' ----------------------------------------------------------------------------------------------------
Public Class ImageHandler

    Inherits FileHandler

#Region " Properties "
    Public Shared ReadOnly Property ImageSection() As Configuration.ImageHandlerSection
        Get
            ' The configuration section is loaded on first use and then kept in a shared field for
            ' all later calls.
            If mImageSection Is Nothing Then mImageSection = Configuration.ImageHandlerSection.GetImageHandlerSection()
            Return mImageSection
        End Get
    End Property
    Public Shared Function GetFinalImageSize(pImageHandlerUrlBuilder As ImageHandlerUrlBuilder) As Drawing.Size
        Dim strPhysicalSourceImage As String = HostingEnvironment.MapPath(pImageHandlerUrlBuilder.Filename)
        ' Throws FileNotFoundException instead of letting Image.FromFile fail on a missing path;
        ' the image is disposed after measuring.
        If Not File.Exists(strPhysicalSourceImage) Then Throw New FileNotFoundException("file not found", strPhysicalSourceImage)
        Using objImage As Drawing.Image = Drawing.Image.FromFile(strPhysicalSourceImage)
            Return GetFinalImageSize(pImageHandlerUrlBuilder, objImage)
        End Using
    End Function

    Public Shared Function GetFinalImageSize(pImageHandlerUrlBuilder As ImageHandlerUrlBuilder, pImage As Drawing.Image) As Drawing.Size
        Dim lngHeight As Integer, lngWidth As Integer
        Dim lngMaxHeight As Integer
        Dim lngMaxWidth As Integer

        ' A scaling name takes precedence: its Height, Width, MaxHeight and MaxWidth replace the
        ' builder's own Width and Height, which are then ignored.
        If String.IsNullOrEmpty(pImageHandlerUrlBuilder.ScalingName) Then
            lngHeight = pImageHandlerUrlBuilder.Height
            lngWidth = pImageHandlerUrlBuilder.Width
        Else
            Dim objScaling As Configuration.Scaling = ImageSection.Scalings(pImageHandlerUrlBuilder.ScalingName)
            lngHeight = objScaling.Height
            lngWidth = objScaling.Width
            lngMaxHeight = objScaling.MaxHeight
            lngMaxWidth = objScaling.MaxWidth
        End If
        Return GetFinalImageSize(lngHeight, lngWidth, lngMaxHeight, lngMaxWidth, pImage)
    End Function

    Public Shared Function GetFinalImageSize(pintHeight As Integer, pintWidth As Integer, pintMaxHeight As Integer, pintMaxWidth As Integer, pImage As Drawing.Image) As Drawing.Size
        ' If all four limits are zero or negative, the image keeps its original size.
        If (pintHeight > 0 Or pintWidth > 0 Or pintMaxHeight > 0 Or pintMaxWidth > 0) Then
            Dim lngHeight As Integer, lngWidth As Integer

            lngHeight = pImage.Height
            lngWidth = pImage.Width

            ' When both maxima are set, they become a target box clamped to the image, so the
            ' image is never enlarged. For example, an 800x600 image with max 400x400 gets the box
            ' 400x400 and is fitted below to 400x300. A 300x200 image gets the box 300x200 and
            ' stays 300x200. Any Height and Width passed in are overwritten here.
            If pintMaxHeight > 0 And pintMaxWidth > 0 Then
                If lngHeight > pintMaxHeight Then
                    pintHeight = pintMaxHeight
                Else
                    pintHeight = lngHeight
                End If
                If lngWidth > pintMaxWidth Then
                    pintWidth = pintMaxWidth
                Else
                    pintWidth = lngWidth
                End If
            End If

            ' The image is fitted inside the box by taking the smaller of the two scale factors.
            ' For example, 800x600 into 300x300 gives factors 0.375 and 0.5; 0.375 wins, so the
            ' result is 300x225. Math.Round uses banker's rounding by default.
            If pintHeight > 0 And pintWidth > 0 Then
                Dim dblRelationWidth As Double
                Dim dblRelationHeigth As Double
                Dim dblRelation As Double
                Dim dblNenner As Double

                dblRelationWidth = pintWidth / lngWidth
                dblRelationHeigth = pintHeight / lngHeight

                If dblRelationHeigth < dblRelationWidth Then dblNenner = dblRelationHeigth Else dblNenner = dblRelationWidth
                dblRelation = 1 * dblNenner

                pintWidth = Math.Round(lngWidth * dblRelation, 0)
                pintHeight = Math.Round(lngHeight * dblRelation, 0)

            Else
                ' Only one dimension or one maximum is set. A maximum that the image exceeds fixes
                ' that side and derives the other from the aspect ratio. For example, 800x600 with
                ' MaxHeight 200 gives 267x200.
                If pintMaxHeight > 0 Then
                    If lngHeight > pintMaxHeight Then
                        pintHeight = pintMaxHeight
                        pintWidth = Math.Round(lngWidth * (pintHeight / lngHeight), 0)
                    Else
                        pintHeight = lngHeight
                    End If
                End If
                If pintMaxWidth > 0 Then
                    If lngWidth > pintMaxWidth Then
                        pintWidth = pintMaxWidth
                        pintHeight = Math.Round(lngHeight * (pintWidth / lngWidth), 0)
                    Else
                        pintWidth = lngWidth
                    End If
                End If
                ' The missing side is derived from the aspect ratio. For example, 800x600 with
                ' only Height 300 gives width round(800*0.5) = 400.
                If pintHeight = 0 Then pintHeight = Math.Round(lngHeight * (pintWidth / lngWidth), 0)
                If pintWidth = 0 Then pintWidth = Math.Round(lngWidth * (pintHeight / lngHeight), 0)
            End If
            Return New Drawing.Size(pintWidth, pintHeight)
        Else
            Return pImage.Size
        End If
    End Function

    ''' <summary>
    ''' Copies the source into a new Bitmap, loads it into a MagickImage, scales it to the given
    ''' width and height, and converts it back to a System.Drawing image with ToBitmap.
    ''' </summary>
    Public Shared Function GetSizedImage(originalImage As Drawing.Image, targetWidth As Integer, targetHeight As Integer, ByRef pbIsTransparentGif As Boolean) As Drawing.Image
        ImageMagick.MagickNativeLoader.Load()
        Dim magickImage As New ImageMagick.MagickImage
        magickImage.Read(New Drawing.Bitmap(originalImage))
        magickImage.Scale(CUInt(targetWidth), CUInt(targetHeight))
        Return magickImage.ToBitmap(Drawing.Imaging.ImageFormat.Jpeg)
    End Function
    ''' <summary>
    ''' Builds the name of the cache subfolder. Exact sizes win over maxima, in this order:
    ''' "h300_w200", "h300", "w200", "mh400_mw300", "mh400", "mw300". It returns Nothing when every
    ''' value is zero or less.
    ''' </summary>
    Public Shared Function GetSizePath(pintHeight As Integer, pintWidth As Integer, pintMaxHeight As Integer, pintMaxWidth As Integer) As String
        Select Case True
            Case pintHeight > 0 AndAlso pintWidth > 0
                Return "h" & pintHeight & "_w" & pintWidth
            Case pintHeight > 0
                Return "h" & pintHeight
            Case pintWidth > 0
                Return "w" & pintWidth
            Case pintMaxHeight > 0 AndAlso pintMaxWidth > 0
                Return "mh" & pintMaxHeight & "_mw" & pintMaxWidth
            Case pintMaxHeight > 0
                Return "mh" & pintMaxHeight
            Case pintMaxWidth > 0
                Return "mw" & pintMaxWidth
            Case Else
                Return Nothing
        End Select
    End Function
    Private Shared Function HasTransparentColor(pPhoto As Drawing.Image) As Boolean
        For Each c As Drawing.Color In pPhoto.Palette.Entries
            If (c.A = 0) Then Return True
        Next
        Return False
    End Function
#End Region

#Region " Overridings "

    Protected Overrides ReadOnly Property AlwaysCallCreateOrRemapFile As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides Sub CreateOrRemapFile(e As CreateOrReMapEventArgs)
        Dim strVirtualSizePath As String = Nothing
        Dim strPhysicalSizedImage As String = Nothing
        Dim lngHeight As Integer, lngWidth As Integer
        Dim lngMaxHeight As Integer
        Dim lngMaxWidth As Integer
        Dim bIsTransparentGif As Boolean
        Dim objScaling As Configuration.Scaling = Nothing

        ' Kann nur eine Datei sein
        If Not e.UseFileByteArrayForFileTransmittion AndAlso Not File.Exists(e.PhysikalFile) Then
            ' The source is missing. Either the configured placeholder image is used as the new
            ' source, or the method returns and leaves e unchanged.
            If (ImageSection.ShowNoImageAvailable) Then
                ' Datei soll nicht existieren, aber die Ausgabe einer Default Datei bei fehlender Originaldatei!
                e.VirtualFile = ImageSection.NoImageAvailableFileName
                e.PhysikalFile = e.Context.Server.MapPath(ImageSection.NoImageAvailableFileName)
            Else
                Exit Sub
            End If
        End If
        ' Integer.Parse throws a FormatException for non-numeric height or width. Negative values
        ' parse but count as not set.
        If String.IsNullOrEmpty(e.Context.Request.QueryString("scalingName")) Then
            If Not String.IsNullOrEmpty(e.Context.Request.QueryString("height")) Then lngHeight = Integer.Parse(e.Context.Request.QueryString("height"))
            If Not String.IsNullOrEmpty(e.Context.Request.QueryString("width")) Then lngWidth = Integer.Parse(e.Context.Request.QueryString("width"))
        Else
            objScaling = ImageSection.Scalings(e.Context.Request.QueryString("scalingName"))
        End If

        ' A request with no positive size and no scaling name falls through, and the original file
        ' is served unchanged.
        If lngHeight > 0 OrElse lngWidth > 0 OrElse objScaling IsNot Nothing Then

            If objScaling Is Nothing Then
                ' Ad-hoc sizes from the query string must match a scaling listed in the
                ' configuration; otherwise an exception is thrown before any image is touched.
                If Not ImageSection.Scalings.IsValidScaling(lngWidth, lngHeight) Then
                    Throw New Exception("Die angedorderte Skalierung H: " & lngHeight & " W: " & lngWidth & vbNewLine & "Ist nicht in der web.config definiert. Und kann somit nicht erzeugt werden")
                End If
            Else
                ' Values from the named scaling, including the maxima, are used for sizing and for
                ' the cache folder name.
                lngHeight = objScaling.Height
                lngWidth = objScaling.Width
                lngMaxHeight = objScaling.MaxHeight
                lngMaxWidth = objScaling.MaxWidth
            End If

            ' The source is already in memory, so it is scaled in memory and written back into
            ' e.FileByteArray. The original extension and timestamp are kept, nothing is written
            ' to disk, and e.VirtualFile and e.PhysikalFile are left unchanged.
            If e.UseFileByteArrayForFileTransmittion Then
                Using objMemoryStream As New MemoryStream(e.FileByteArray.File)
                    Using objPhoto As Drawing.Image = Drawing.Image.FromStream(objMemoryStream)
                        CheckForValidColorScheme(e, objPhoto)
                        Dim objSize = GetFinalImageSize(lngHeight, lngWidth, lngMaxHeight, lngMaxWidth, objPhoto)
                        ' The lock object is an instance field, so this serializes scaling only
                        ' among calls on the same handler instance.
                        SyncLock mImageScalingSyncObject
                            ' The flag is reset before each call because GetSizedImage receives it
                            ' ByRef.
                            bIsTransparentGif = False
                            Using objScaledImage = GetSizedImage(objPhoto, objSize.Width, objSize.Height, bIsTransparentGif)
                                Using objScaledImageStream As New MemoryStream()
                                    If bIsTransparentGif Then
                                        objScaledImage.Save(objScaledImageStream, Drawing.Imaging.ImageFormat.Png)
                                    Else
                                        objScaledImage.Save(objScaledImageStream, objPhoto.RawFormat)
                                    End If
                                    e.FileByteArray = New CreateOrReMapFileByteArray(objScaledImageStream.ToArray, e.FileByteArray.FileExtension, e.FileByteArray.LastFileWriteTimeLocal)
                                End Using
                            End Using
                        End SyncLock
                    End Using
                End Using
                Exit Sub
            End If

            ' Fills strVirtualSizePath and strPhysicalSizedImage. When caching is on, it also
            ' creates the size folder.
            SkalierungsPfadErmitteln(e, lngHeight, lngWidth, lngMaxHeight, lngMaxWidth, strVirtualSizePath, strPhysicalSizedImage)

            ' A marker left by an earlier run means the cached copy is a PNG, so the extension is
            ' switched before the cache check below looks for it.
            If (IsTransparentGif(e.PhysikalFile)) Then
                bIsTransparentGif = True
                strPhysicalSizedImage = System.IO.Path.ChangeExtension(strPhysicalSizedImage, ".png")
            End If
            ' The cached copy is rebuilt when caching is off, when the copy is missing, or when
            ' its write time differs from the source's. The write time copied over after saving
            ' makes equal timestamps the freshness test.
            If Not ImageSection.UseFileSystemCache _
                OrElse Not File.Exists(strPhysicalSizedImage) _
                OrElse File.GetLastWriteTime(e.PhysikalFile) <> File.GetLastWriteTime(strPhysicalSizedImage) Then

                Using objPhoto As Drawing.Image = Drawing.Image.FromFile(e.PhysikalFile)

                    CheckForValidColorScheme(e, objPhoto)

                    Dim objSize = GetFinalImageSize(lngHeight, lngWidth, lngMaxHeight, lngMaxWidth, objPhoto)

                    SyncLock mImageScalingSyncObject
                        bIsTransparentGif = False
                        Using objScaledImage = GetSizedImage(objPhoto, objSize.Width, objSize.Height, bIsTransparentGif)
                            ' With caching on, the marker file is written or removed so that it
                            ' matches the format of the copy just saved.
                            If ImageSection.UseFileSystemCache Then
                                If bIsTransparentGif Then
                                    File.WriteAllText(GetTransparentGifMarkerFileName(e.PhysikalFile), "1")
                                    strPhysicalSizedImage = System.IO.Path.ChangeExtension(strPhysicalSizedImage, ".png")
                                    objScaledImage.Save(strPhysicalSizedImage, Drawing.Imaging.ImageFormat.Png)
                                Else
                                    If File.Exists(GetTransparentGifMarkerFileName(e.PhysikalFile)) Then
                                        File.Delete(GetTransparentGifMarkerFileName(e.PhysikalFile))
                                    End If
                                    objScaledImage.Save(strPhysicalSizedImage, objPhoto.RawFormat)
                                End If
                            Else
                                ' With caching off, the scaled bytes are sent instead. The
                                ' extension comes from the sized path (".png" when the marker was
                                ' present) and the timestamp from the source. Exit Sub skips the
                                ' remapping below.
                                e.UseFileByteArrayForFileTransmittion = True
                                Using objMemoryStream As New MemoryStream()
                                    If bIsTransparentGif Then
                                        objScaledImage.Save(objMemoryStream, Drawing.Imaging.ImageFormat.Png)
                                    Else
                                        objScaledImage.Save(objMemoryStream, objPhoto.RawFormat)
                                    End If
                                    e.FileByteArray = New CreateOrReMapFileByteArray(objMemoryStream.ToArray, System.IO.Path.GetExtension(strPhysicalSizedImage), File.GetLastWriteTime(e.PhysikalFile))
                                    Exit Sub
                                End Using
                            End If
                        End Using
                        ' Only reached with caching on. The source's write time is stamped onto
                        ' the copy so the check above treats it as current.
                        File.SetLastWriteTime(strPhysicalSizedImage, File.GetLastWriteTime(e.PhysikalFile))
                    End SyncLock
                End Using
            End If


            ' The virtual path is moved into the size folder. For example, "/img/photo.jpg" with
            ' height 300 becomes "/img/h300/photo.jpg".
            e.VirtualFile = strVirtualSizePath & "/" & IO.Path.GetFileName(e.VirtualFile)
            If bIsTransparentGif Then
                e.VirtualFile = IO.Path.ChangeExtension(e.VirtualFile, ".png")
            End If
            e.PhysikalFile = strPhysicalSizedImage

        End If

    End Sub
#End Region

#Region " Protected "
    ''' <summary>
    ''' The virtual size folder is the directory of e.VirtualFile, with backslashes turned into
    ''' slashes, plus GetSizePath. For example, "/img/photo.jpg" with width 200 gives "/img/w200"
    ''' and the physical file "&lt;mapped /img/w200&gt;\photo.jpg". The folder is created only when
    ''' the disk cache is used.
    ''' </summary>
    Protected Overridable Sub SkalierungsPfadErmitteln(e As CreateOrReMapEventArgs, intHeight As Integer, intWidth As Integer, intMaxHeight As Integer, intMaxWidth As Integer, ByRef strVirtualSizePath As String, ByRef strPhysicalSizedImage As String)
        strVirtualSizePath = Path.GetDirectoryName(e.VirtualFile).Replace("\", "/") & "/" & GetSizePath(intHeight, intWidth, intMaxHeight, intMaxWidth)
        Dim strPhysicalSizedImagesDirectory As String = e.Context.Server.MapPath(strVirtualSizePath)
        strPhysicalSizedImage = String.Format("{0}\{1}", strPhysicalSizedImagesDirectory, Path.GetFileName(e.PhysikalFile))
        If ImageSection.UseFileSystemCache Then
            If Not Directory.Exists(strPhysicalSizedImagesDirectory) Then Directory.CreateDirectory(strPhysicalSizedImagesDirectory)
        End If
    End Sub

#End Region

#Region " Private "

    Private Function GetTransparentGifMarkerFileName(pstrFileName As String) As String
        ' The marker sits beside the source. For example, "C:\img\logo.gif" gives
        ' "C:\img\logo.gif_TransparentGif.txt".
        Return IO.Path.GetDirectoryName(pstrFileName) & "\" & IO.Path.GetFileName(pstrFileName) & "_TransparentGif.txt"
    End Function

    Private Function IsTransparentGif(pstrFileName As String) As Boolean
        Return File.Exists(GetTransparentGifMarkerFileName(pstrFileName))
    End Function


    ''' <summary>
    ''' Creates and immediately disposes a Graphics object only as a probe. An OutOfMemoryException
    ''' from Graphics.FromImage is rethrown as an InvalidColorSpaceException that names the file.
    ''' </summary>
    Private Sub CheckForValidColorScheme(args As CreateOrReMapEventArgs, image As System.Drawing.Image)
        Try
            Using GraphicsCreator As Drawing.Graphics = Drawing.Graphics.FromImage(image)
            End Using

        Catch objOutOfMemoryException As OutOfMemoryException
            Throw GetInvalidColorSpaceException(args, objOutOfMemoryException)
        End Try
    End Sub

    ''' <summary>
    ''' The file names are added only when args is given. The original exception is kept as the
    ''' inner exception, together with the labels "RGB" and "CMYK".
    ''' </summary>
    Private Function GetInvalidColorSpaceException(args As CreateOrReMapEventArgs, exception As Exception) As Utility.InvalidColorSpaceException
        Dim sTerse As New System.Text.StringBuilder()
        With sTerse
            .AppendLine("Exception Caused By Image Color Space While Transformation")
            If (args IsNot Nothing) Then
                .AppendLine()
                .AppendLine(String.Format("Virtual File Name:  {0}", args.VirtualFile))
                .AppendLine(String.Format("Physical File Name:  {0}", args.PhysikalFile))
            End If
        End With

        Return New Utility.InvalidColorSpaceException(sTerse.ToString(), "RGB", "CMYK", exception)
    End Function
#End Region

    Private Shared mImageSection As Configuration.ImageHandlerSection
    ''' <summary>
    ''' Per-instance lock shared by both scaling paths in CreateOrRemapFile.
    ''' </summary>
    Private mImageScalingSyncObject As New Object

End Class
End Namespace
