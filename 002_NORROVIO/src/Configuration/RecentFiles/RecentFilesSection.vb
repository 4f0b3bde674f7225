' Declares the recentFiles configuration section, whose default collection holds one element per
' remembered file, with the file name in its dateiname attribute. The collection keys its elements
' by that file name, so removal works by name. The entries sit directly inside the section tag as
' add, remove and clear items. Callers get the section from a loaded Configuration through Get,
' which throws when the section is not declared there.
Imports System.Configuration

Namespace Configuration.RecentFiles
    Public Class RecentFileElement
        Inherits ConfigurationElement

        <ConfigurationProperty("dateiname")>
        Public Property Dateiname As String
            Get
                Return Me("dateiname").ToString
            End Get
            Set(value As String)
                Me("dateiname") = value
            End Set
        End Property

    End Class

    <ConfigurationCollection(GetType(RecentFileElement), CollectionType:=ConfigurationElementCollectionType.AddRemoveClearMap)>
    Public Class RecentFilesCollection
        Inherits ConfigurationElementCollection

        Default Public ReadOnly Property Item(ByVal massID As Short) As RecentFileElement
            Get
                Return CType(Me.BaseGet(massID.ToString), RecentFileElement)
            End Get
        End Property


        Public Sub Add(ByVal item As RecentFileElement)
            BaseAdd(item)
        End Sub
        Public Sub AddRange(enumerable As IEnumerable(Of RecentFileElement))
            For Each item As RecentFileElement In enumerable
                BaseAdd(item)
            Next
        End Sub
        Public Sub Remove(ByVal item As RecentFileElement)
            ' The key comes from the element's file name, so whichever element has that name is
            ' removed, not only this exact instance.
            BaseRemove(GetElementKey(item))
        End Sub
        Public Sub Clear()
            BaseClear()
        End Sub
        Public Function AsList() As List(Of RecentFileElement)
            ' Returns a new list, so adding to or removing from it leaves the collection
            ' unchanged.
            Return Me.OfType(Of RecentFileElement)().ToList()
        End Function

        Protected Overrides Function CreateNewElement() As ConfigurationElement
            Return New RecentFileElement
        End Function

        Protected Overrides Function GetElementKey(element As ConfigurationElement) As Object
            ' File names are the collection keys, so two entries with the same name share one key.
            Return CType(element, RecentFileElement).Dateiname
        End Function

        Public Overrides ReadOnly Property CollectionType As ConfigurationElementCollectionType
            Get
                Return ConfigurationElementCollectionType.AddRemoveClearMap
            End Get
        End Property
    End Class


    Public Class RecentFilesSection
        Inherits ConfigurationSection

        Private Const SectionName As String = "recentFiles"

        Public Shared Function [Get](ByVal config As System.Configuration.Configuration) As RecentFilesSection
            Dim section As RecentFilesSection = CType(config.GetSection(SectionName), RecentFilesSection)
            If section Is Nothing Then
                Throw New ConfigurationErrorsException(String.Format("Die Section '{0}' wurde nicht definiert. Bitte prüfen Sie die Konfiguration.", SectionName))
            Else
                Return section
            End If
        End Function

        Public Sub New()
            ' Records the type as full name plus assembly name, the form in which a saved
            ' configuration declares the section so that it can be loaded back as this class.
            Me.SectionInformation.Type = String.Format("{0}, {1}", Me.GetType.FullName, Me.GetType.Assembly.GetName.Name)
        End Sub


        ''' <summary>
        ''' The empty name together with IsDefaultCollection puts the entries straight under the
        ''' section element, with no wrapper tag.
        ''' </summary>
        <ConfigurationProperty("", IsDefaultCollection:=True)>
        Public Property Elements As RecentFilesCollection
            Get
                Return CType(MyBase.Item(""), RecentFilesCollection)
            End Get
            Set(ByVal value As RecentFilesCollection)
                MyBase.Item("") = value
            End Set
        End Property

    End Class
End Namespace
