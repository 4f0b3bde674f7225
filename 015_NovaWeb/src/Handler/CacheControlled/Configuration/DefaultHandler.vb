Imports System.Configuration

Namespace Handler.CacheControlled.Configuration

  ''' <summary>
  ''' Konfigurations-Seciton [nova.web/cacheControlledFileHandler]
  ''' </summary>
  Public Class FileHandlerSection : Inherits ConfigurationSection


    ''' <summary>
    '''  Ermittlung der bearbeiteten [FileHandlerSection]
    ''' </summary>
    ''' <returns>
    ''' cacheControlledFileHandler
    ''' </returns>
    Public Shared Function GetCacheControlledFileHandlerSection() As FileHandlerSection
      ' GetSection returns Nothing when the section is not declared in the configuration. A new
      ' instance with default values is returned instead, so callers never receive Nothing.
      Dim sc As FileHandlerSection = CType(ConfigurationManager.GetSection(mcstrSectionName), FileHandlerSection)
      If sc Is Nothing Then
        Return New FileHandlerSection
      Else
        Return sc
      End If
    End Function

    ''' <summary>
    ''' Name der Std. Section
    ''' </summary>
    Private Const mcstrSectionName As String = "nova.web/cacheControlledFileHandler"


    ''' <summary>
    ''' Instanzierung eines neuen FileHandlerSection-Objekts
    ''' </summary>
    Public Sub New()
      ' Sets the section type to the full type name, a comma and the assembly's simple name, e.g.
      ' "Nova.Web.Handler.CacheControlled.Configuration.FileHandlerSection, AssemblyName".
      Me.SectionInformation.Type = Me.GetType().FullName & ", " & Me.GetType().Assembly.GetName().Name
    End Sub

    ''' <summary>
    ''' virtualDirectories
    ''' </summary>
    ''' <returns>VirtualDirectoryElementCollection</returns>
    <ConfigurationProperty("virtualDirectories")> _
    Public Property VirtualDirectories() As VirtualDirectoryElementCollection
      Get
        Return CType(Me("virtualDirectories"), VirtualDirectoryElementCollection)
      End Get
      Set(ByVal value As VirtualDirectoryElementCollection)
        Me.Item("virtualDirectories") = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Konfigurations-Section [cacheControlledImageHandler]
  ''' </summary>
  Public Class ImageHandlerSection : Inherits ConfigurationSection


    ''' <summary>
    ''' Same fallback as the file handler section: a missing section yields a default
    ''' ImageHandlerSection, never Nothing.
    ''' </summary>
    Public Shared Function GetImageHandlerSection() As ImageHandlerSection
      Dim sc As ImageHandlerSection = CType(ConfigurationManager.GetSection(mcstrSectionName), ImageHandlerSection)
      If sc Is Nothing Then
        Return New ImageHandlerSection
      Else
        Return sc
      End If
    End Function

    ''' <summary>
    ''' Name der Std. Section
    ''' </summary>
    Private Const mcstrSectionName As String = "nova.web/cacheControlledImageHandler"


    ''' <summary>
    ''' Instanzierung eines neuen ImageHandlerSection-Objekts
    ''' </summary>
    Public Sub New()
      ' Same type registration as FileHandlerSection: the full type name, a comma and the
      ' assembly's simple name.
      Me.SectionInformation.Type = Me.GetType().FullName & ", " & Me.GetType().Assembly.GetName().Name
    End Sub

    ''' <summary>
    ''' Ist der Show "Image-not available" aktiv?
    ''' </summary>
    <ConfigurationProperty("showNoImageAvailable")> _
    Public Property ShowNoImageAvailable() As Boolean
      Get
        Return CType(Me("showNoImageAvailable"), Boolean)
      End Get
      Set(ByVal Value As Boolean)
        Me.Item("showNoImageAvailable") = Value
      End Set
    End Property

    <ConfigurationProperty("noImageAvailableFileName")> _
    Public Property NoImageAvailableFileName() As String
      Get
        Return CType(Me("noImageAvailableFileName"), String)
      End Get
      Set(ByVal Value As String)
        Me.Item("noImageAvailableFileName") = Value
      End Set
    End Property

    ''' <summary>
    ''' An absent useFileSystemCache attribute reads as True.
    ''' </summary>
    <ConfigurationProperty("useFileSystemCache", DefaultValue:=True)> _
    Public Property UseFileSystemCache() As Boolean
      Get
        Return CType(Me("useFileSystemCache"), Boolean)
      End Get
      Set(ByVal thevalue As Boolean)
        Me.Item("useFileSystemCache") = thevalue
      End Set
    End Property

    <ConfigurationProperty("scalings")> _
    Public Property Scalings() As ScalingElementCollection
      Get
        Return CType(Me("scalings"), ScalingElementCollection)
      End Get
      Set(ByVal Value As ScalingElementCollection)
        Me.Item("scalings") = Value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Scaling-Konfigurationselement 
  ''' </summary>
  Public Class Scaling : Inherits ConfigurationElement

    ''' <summary>
    ''' Instanzierung eines neuen Scalings
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Name des Scalings
    ''' </summary>
    <ConfigurationProperty("name")> _
    Public Property Name() As String
      Get
        Return CType(Me("name"), String)
      End Get
      Set(ByVal Value As String)
        Me.Item("name") = Value
      End Set
    End Property

    ''' <summary>
    ''' Breite in px
    ''' </summary>
    <ConfigurationProperty("width")> _
    Public Property Width() As Integer

      Get
        Return Me("width")
      End Get
      Set(ByVal Value As Integer)
        Me("width") = Value
      End Set
    End Property

    ''' <summary>
    ''' Höhe in px
    ''' </summary>
    <ConfigurationProperty("height")> _
    Public Property Height() As Integer
      Get
        Return Me("height")
      End Get
      Set(ByVal Value As Integer)
        Me("height") = Value
      End Set
    End Property

    ''' <summary>
    ''' Maximale Breite auch übersteigbar durch Verhältnis
    ''' </summary>
    <ConfigurationProperty("maxWidth")> _
    Public Property MaxWidth() As Integer
      Get
        Return Me("maxWidth")
      End Get
      Set(ByVal Value As Integer)
        Me("maxWidth") = Value
      End Set
    End Property

    ''' <summary>
    ''' Maximale Höhe auch übersteigbar durch Verhältnis
    ''' </summary>
    <ConfigurationProperty("maxHeight")> _
    Public Property MaxHeight() As Integer
      Get
        Return CType(Me("maxHeight"), Integer)
      End Get
      Set(ByVal Value As Integer)
        Me("maxHeight") = Value
      End Set
    End Property


  End Class

  ''' <summary>
  ''' Collection für Scaling
  ''' </summary>
  <ConfigurationCollection(GetType(Scaling), CollectionType:=ConfigurationElementCollectionType.AddRemoveClearMap)> _
  Public Class ScalingElementCollection : Inherits ConfigurationElementCollection

    ''' <summary>
    ''' The collection declares no attributes of its own, only its child elements.
    ''' </summary>
    Private mProperties As New ConfigurationPropertyCollection

    Protected Overrides ReadOnly Property Properties() As System.Configuration.ConfigurationPropertyCollection
      Get
        Return mProperties
      End Get
    End Property

    Public Overrides ReadOnly Property CollectionType() As System.Configuration.ConfigurationElementCollectionType
      Get
        ' Entries are managed with add, remove and clear elements and are keyed by the scaling
        ' name (see GetElementKey).
        Return ConfigurationElementCollectionType.AddRemoveClearMap
      End Get
    End Property

    Public Default Property Scaling(ByVal pintIndex As Integer) As Scaling
      Get
        Return CType(BaseGet(pintIndex), Scaling)
      End Get
      Set(ByVal Value As Scaling)
        ' Assigning to an occupied index removes that element first, then BaseAdd inserts the new
        ' one at the same position.
        If BaseGet(pintIndex) IsNot Nothing Then
          BaseRemoveAt(pintIndex)
        End If
        BaseAdd(pintIndex, Value)
      End Set
    End Property

    ''' <summary>
    ''' Looks up by the name key. Returns Nothing when no scaling has that name.
    ''' </summary>
    Public Default ReadOnly Property Scaling(ByVal pstrName As String) As Scaling
      Get
        Return CType(BaseGet(pstrName), Scaling)
      End Get
    End Property

    ''' <summary>
    ''' Get für die Eigenschaft Scaling, wodurch konkrete Höhe und Breite als Schlüssel verwendet werden können.
    ''' </summary>
    ''' <value>Konkrete Höhe und Breite als Schlüssel</value>
    ''' <returns>Das gefundene Scaling-Objekt</returns>
    Public ReadOnly Property Skaling(ByVal pintWidth As Integer, ByVal pintHeight As Integer) As Scaling
      Get
        ' Linear search for an exact width and height match; MaxWidth and MaxHeight are not
        ' considered. If several scalings share a size, the first in collection order wins.
        ' Example: 200 x 150 finds only an entry with width 200 and height 150, not one with 200 x
        ' 151. Returns Nothing when nothing matches.
        Dim scaling As Scaling
        For Each key As String In BaseGetAllKeys()
          ' A String argument selects the name-based default property.
          scaling = Me(key)
          If scaling.Width = pintWidth AndAlso scaling.Height = pintHeight Then
            Return scaling
          End If
        Next
        Return Nothing
      End Get

    End Property


    ''' <summary>
    ''' Handelt es sich bei der Scaling um einen valides/gültiges Scaling?
    ''' </summary>
    ''' <returns>False, wenn keine Scaling mit den definierten Werten(Höhe, Breite) vorhanden ist</returns>
    Public ReadOnly Property IsValidScaling(ByVal pintWidth As Integer, ByVal pintHeight As Integer) As Boolean
      Get
        ' True only for a width and height pair configured exactly under scalings.
        Return Me.Skaling(pintWidth, pintHeight) IsNot Nothing
      End Get
    End Property


    ''' <summary>
    ''' Erstellt ein neues Element (Override)
    ''' </summary>
    ''' <returns>Ein neues Scaling</returns>
    Protected Overrides Function CreateNewElement() As System.Configuration.ConfigurationElement
      Return New Scaling
    End Function

    ''' <summary>
    ''' Hier wird als Key der Name des Scalings verwendet
    ''' </summary>
    ''' <param name="element">Element</param>
    ''' <returns>
    ''' Name des konkreten Scalings
    ''' </returns>
    Protected Overrides Function GetElementKey(ByVal element As System.Configuration.ConfigurationElement) As Object
      ' The name is the element key, so each scaling needs its own name. Name lookup and remove
      ' rely on it.
      Return CType(element, Scaling).Name
    End Function

  End Class


End Namespace
