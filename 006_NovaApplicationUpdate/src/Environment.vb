Public Class UpdateEnvironment
    Private mAssembly As Reflection.Assembly
    Private mVersion As Diagnostics.FileVersionInfo
    ''' <summary>
    ''' The original assembly location.
    ''' </summary>
    Private mstrLocation As String
    ''' <summary>
    ''' The assembly location when a copy is started due to an update.
    ''' </summary>
    Private mstrTempLocation As String

    Friend Sub New()
        mAssembly = Me.GetType().Assembly
        ' reflection: not more File.Open as before
        mVersion = Diagnostics.FileVersionInfo.GetVersionInfo(mAssembly.Location)
        mstrLocation = mAssembly.Location
    End Sub

    Public ReadOnly Property Assembly As Reflection.Assembly
        Get
            Return mAssembly
        End Get
    End Property

    Public ReadOnly Property Location As String
        Get
            Return mstrLocation
        End Get
    End Property

    Public Function LocationTemporaryCopy() As String
        Return mstrTempLocation
    End Function

    Public Function IsTemporaryCopy() As Boolean
        ' Vergleich ohne Groß- und Kleinschreibung
        Dim lstrTrue As String = Tools.AddDirSep(System.IO.Path.GetDirectoryName(Location.ToLower()))
        Return LocationTemporaryCopy().ToLower().Equals(lstrTrue)
    End Function

    Public Sub InitTempFolder(ByVal applicationName As String)
        ' Temp path definition
        ' Kopie der ausführbaren Datei
        Me.mstrTempLocation = System.IO.Path.GetTempPath & mVersion.ProductName & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(mstrLocation) & System.IO.Path.DirectorySeparatorChar & applicationName & System.IO.Path.DirectorySeparatorChar
    End Sub

    Public ReadOnly Property HelpFile As String
        Get
            Return "file:///" & System.IO.Path.GetDirectoryName(mstrLocation).Replace("\", "/") & "/mivotro.chm"
        End Get
    End Property

End Class
