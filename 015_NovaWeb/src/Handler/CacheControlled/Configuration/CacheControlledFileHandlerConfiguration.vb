' Defines the configuration that the file handler reads. Each VirtualDirectory entry holds a
' directory name, subdirectory permission, allowed extensions, cache policy and max age. The
' entries sit in a collection keyed by name. The handler searches it by name and applies the
' chosen entry's policy and extension list to each request.
Imports System.Configuration

Imports Nova.Web.Handler.CacheControlled.Configuration

Namespace Handler.CacheControlled.Configuration

  Public Class VirtualDirectory
    Inherits ConfigurationElement

    ''' <summary>
    ''' These defaults are set before configuration values are read, so an omitted attribute means
    ''' no subdirectories, any extension and PublicMustRevalidate.
    ''' </summary>
    Public Sub New()
      Me("allowSubDirectories") = False
      Me("fileExtensions") = ".*"
      Me("cachePolicy") = CachePolicyID.PublicMustRevalidate
    End Sub

    <ConfigurationProperty("name")>
    Public Property Name As String
      Get
        Return Me("name")
      End Get
      Set(ByVal value As String)
        Me("name") = value
      End Set
    End Property

    <ConfigurationProperty("allowSubDirectories")>
    Public Property AllowSubDirectories As Boolean
      Get
        Return Me("allowSubDirectories")
      End Get
      Set(ByVal value As Boolean)
        Me("allowSubDirectories") = value
      End Set
    End Property

    <ConfigurationProperty("fileExtensions")>
    Public Property FileExtensions As String
      Get
        Return Me("fileExtensions")
      End Get
      Set(ByVal value As String)
        Me("fileExtensions") = value
      End Set
    End Property

    <ConfigurationProperty("cachePolicy")>
    Public Property CachePolicy As CachePolicyID
      Get
        Return CType(Me("cachePolicy"), CachePolicyID)
      End Get
      Set(ByVal value As CachePolicyID)
        Me("cachePolicy") = value
      End Set
    End Property

    ''' <summary>
    ''' In seconds; SetCacheHeader uses it only for PublicWithMaxAge.
    ''' </summary>
    <ConfigurationProperty("maxAge")>
    Public Property MaxAge As Integer
      Get
        Return Me("maxAge")
      End Get
      Set(ByVal value As Integer)
        Me("maxAge") = value
      End Set
    End Property

    ''' <summary>
    ''' FileExtensions is a semicolon list in which ".*" anywhere accepts everything; matches ignore
    ''' case, e.g. ".png;.JPG" accepts ".jpg". Entries are not trimmed, so in ".png; .jpg" the
    ''' second entry never matches.
    ''' </summary>
    Public Function IsValidFileExtension(ByVal pstrFileExtension As String) As Boolean
      For Each strFileExtension As String In Me.FileExtensions.Split(";")
        If strFileExtension = ".*" Then Return True
        If String.Compare(strFileExtension, pstrFileExtension, True) = 0 Then
          Return True
        End If
      Next
      Return False
    End Function

  End Class

  ''' <summary>
  ''' AddRemoveClearMap lets configuration add, remove and clear entries, with Name as each entry's
  ''' key.
  ''' </summary>
  <ConfigurationCollection(GetType(VirtualDirectory), CollectionType:=ConfigurationElementCollectionType.AddRemoveClearMap)>
  Public Class VirtualDirectoryElementCollection
    Inherits ConfigurationElementCollection

    Private mProperties As ConfigurationPropertyCollection

    Public Sub New()
      ' Empty, so the collection itself has no attributes.
      mProperties = New ConfigurationPropertyCollection()
    End Sub

    Protected Overrides ReadOnly Property Properties As ConfigurationPropertyCollection
      Get
        Return mProperties
      End Get
    End Property

    Public Overrides ReadOnly Property CollectionType As ConfigurationElementCollectionType
      Get
        Return ConfigurationElementCollectionType.AddRemoveClearMap
      End Get
    End Property

    Default Public Overloads Property VirtualDirectory(ByVal pintIndex As Integer) As VirtualDirectory
      Get
        Return DirectCast(BaseGet(pintIndex), VirtualDirectory)
      End Get
      Set(ByVal value As VirtualDirectory)

        ' The index setter replaces any existing element at that position.
        If BaseGet(pintIndex) IsNot Nothing Then
          BaseRemoveAt(pintIndex)
        End If
        BaseAdd(pintIndex, value)
      End Set
    End Property

    Default Public Overloads ReadOnly Property VirtualDirectory(ByVal pstrName As String) As VirtualDirectory
      Get
        Return DirectCast(BaseGet(pstrName), VirtualDirectory)
      End Get
    End Property

    Protected Overrides Function CreateNewElement() As ConfigurationElement
      Return New VirtualDirectory()
    End Function

    ''' <summary>
    ''' Name is the key, which the string indexer uses for lookups.
    ''' </summary>
    Protected Overrides Function GetElementKey(ByVal element As ConfigurationElement) As Object
      Return DirectCast(element, VirtualDirectory).Name
    End Function


  End Class

End Namespace
