Imports System.IO
Imports System.Collections.ObjectModel

Namespace Global.Nova.Setup
''' <summary>
''' Something an installation does, known by its unique name.
''' </summary>
Public MustInherit Class SetupItem
    Private ReadOnly mstrUniqueName As String

    Protected Sub New(ByVal pstrUniqueName As String)
        mstrUniqueName = pstrUniqueName
    End Sub

    Public ReadOnly Property UniqueName() As String
        Get
            Return mstrUniqueName
        End Get
    End Property

    Public Property Name() As String = ""
    Public Property Description() As String = ""
    Public Property Install() As Boolean = True
End Class

''' <summary>
''' Copies the files of Source (with its subfolders when Recursive) into Destination.
''' </summary>
Public Class SetupTask
    Inherits SetupItem

    Public Sub New(ByVal pstrUniqueName As String)
        MyBase.New(pstrUniqueName)
    End Sub

    Public Property Source() As DirectoryInfo
    Public Property Destination() As DirectoryInfo
    Public Property MustInstall() As Boolean
    Public Property Recursive() As Boolean
    Public Property Visible() As Boolean = True
    Public ReadOnly Property Size() As New SetupSize(0)

    ''' <summary>
    ''' The files the task copies: those of Source, less those under an exclusion's folder.
    ''' </summary>
    Friend Function Files(ByVal pExclusions As IEnumerable(Of SetupExclusion)) As List(Of FileInfo)
        Dim result As New List(Of FileInfo)
        If Source Is Nothing OrElse Not Source.Exists Then Return result
        For Each f As FileInfo In Source.GetFiles("*", If(Recursive, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly))
            If Not pExclusions.Any(Function(x) f.FullName.StartsWith(Tools.AddDirSep(x.Source.FullName))) Then result.Add(f)
        Next
        Return result
    End Function
End Class

''' <summary>
''' A folder whose files no task copies.
''' </summary>
Public Class SetupExclusion
    Inherits SetupItem

    Public Sub New(ByVal pstrUniqueName As String)
        MyBase.New(pstrUniqueName)
    End Sub

    Public Property Source() As DirectoryInfo
End Class

''' <summary>
''' A shortcut named Name to Reference in the folder Path of the special folder Location, for the current
''' user or, with AllUsers, for all users.
''' </summary>
Public Class SetupLink
    Inherits SetupItem

    Public Sub New(ByVal pstrUniqueName As String)
        MyBase.New(pstrUniqueName)
    End Sub

    Public Property Location() As Environment.SpecialFolder
    Public Property Path() As String = ""
    Public Property Reference() As FileInfo
    Public Property AllUsers() As Boolean

    Public ReadOnly Property FullName() As String
        Get
            Dim folder As Environment.SpecialFolder = Location
            If AllUsers Then
                Select Case Location
                    Case Environment.SpecialFolder.Programs : folder = Environment.SpecialFolder.CommonPrograms
                    Case Environment.SpecialFolder.StartMenu : folder = Environment.SpecialFolder.CommonStartMenu
                    Case Environment.SpecialFolder.DesktopDirectory, Environment.SpecialFolder.Desktop : folder = Environment.SpecialFolder.CommonDesktopDirectory
                End Select
            End If
            Dim folderPath As String = Environment.GetFolderPath(folder)
            ' Mono names no (common) start menu folder on Linux: the links go to the user's applications folder.
            If folderPath = "" Then folderPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "applications")
            Return IO.Path.Combine(folderPath, Path, Name & ".lnk")
        End Get
    End Property

    Public ReadOnly Property Exists() As Boolean
        Get
            Return File.Exists(FullName)
        End Get
    End Property
End Class

''' <summary>
''' Items of one kind, reachable by their unique names.
''' </summary>
Public Class SetupItemList(Of T As SetupItem)
    Inherits KeyedCollection(Of String, T)

    Protected Overrides Function GetKeyForItem(ByVal item As T) As String
        Return item.UniqueName
    End Function
End Class

''' <summary>
''' The tasks, links and exclusions of an installation.
''' </summary>
Public Class SetupItems
    Public ReadOnly Property Tasks() As New SetupItemList(Of SetupTask)
    Public ReadOnly Property Links() As New SetupItemList(Of SetupLink)
    Public ReadOnly Property Exclusions() As New SetupItemList(Of SetupExclusion)

    Public Sub Add(ByVal pItem As SetupItem)
        If TypeOf pItem Is SetupTask Then
            Tasks.Add(DirectCast(pItem, SetupTask))
        ElseIf TypeOf pItem Is SetupLink Then
            Links.Add(DirectCast(pItem, SetupLink))
        Else
            Exclusions.Add(DirectCast(pItem, SetupExclusion))
        End If
    End Sub

    ''' <summary>
    ''' Sets each task's size to the bytes of the files it copies.
    ''' </summary>
    Public Sub Calculate()
        For Each task As SetupTask In Tasks
            task.Size.Byte = task.Files(Exclusions).Sum(Function(f) CDbl(f.Length))
        Next
    End Sub
End Class

''' <summary>
''' A size in bytes, shown as "12.3 MB".
''' </summary>
Public Class SetupSize
    Private mdblByte As Double

    Public Sub New(ByVal pdblByte As Double)
        mdblByte = pdblByte
    End Sub

    Public Property [Byte]() As Double
        Get
            Return mdblByte
        End Get
        Set(ByVal value As Double)
            mdblByte = value
        End Set
    End Property

    Public Property KiloByte() As Double
        Get
            Return mdblByte / 1024
        End Get
        Set(ByVal value As Double)
            mdblByte = value * 1024
        End Set
    End Property

    Public Overrides Function ToString() As String
        Dim units() As String = {"Byte", "KB", "MB", "GB", "TB"}
        Dim value As Double = mdblByte
        Dim unit As Integer = 0
        Do While value >= 1024 AndAlso unit < units.Length - 1
            value /= 1024
            unit += 1
        Loop
        Return value.ToString(If(unit = 0, "#,##0", "#,##0.0")) & " " & units(unit)
    End Function
End Class
End Namespace
