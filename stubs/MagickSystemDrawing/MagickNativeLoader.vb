' Part of the stand-in for Magick.NET.SystemDrawing: under Mono on Linux, ImageMagick's native library
' carries its own GLib. Loaded the usual way, after libgdiplus (System.Drawing) has brought the system GLib,
' its symbols bind to that one and it aborts ("cannot register existing type 'gchar'"). Loaded first with
' RTLD_DEEPBIND it keeps its own; the later DllImport of Magick.NET then gets this already-loaded library.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.ImageMagick
    Public Module MagickNativeLoader
        Private Const RTLD_NOW As Integer = 2
        Private Const RTLD_DEEPBIND As Integer = 8
        Private loaded As Boolean

        <DllImport("libdl.so.2")>
        Private Function dlopen(file As String, mode As Integer) As IntPtr
        End Function

        ''' <summary>Loads ImageMagick's native library with its own symbols first; call before the first MagickImage.</summary>
        Public Sub Load()
            If loaded OrElse Environment.OSVersion.Platform <> PlatformID.Unix Then Return
            loaded = True
            Dim name = "libMagick.Native-Q8-" & If(RuntimeInformation.ProcessArchitecture = Architecture.Arm64, "arm64", "x64") & ".dll.so"
            For Each folder In {AppDomain.CurrentDomain.BaseDirectory, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bin")}
                If File.Exists(Path.Combine(folder, name)) Then dlopen(Path.Combine(folder, name), RTLD_NOW Or RTLD_DEEPBIND) : Return
            Next
        End Sub
    End Module
End Namespace
