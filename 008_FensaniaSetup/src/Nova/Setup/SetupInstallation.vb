Imports System.IO
Imports Nova.Setup.Events
Imports IWshRuntimeLibrary

Namespace Global.Nova.Setup
''' <summary>
''' An installation of a program: its tasks copy files into InstallLocation, its links are shortcuts to the
''' installed files. Install and UnInstall report each file through Progress; a failed file goes to
''' Exception, whose handler decides on retry, cancel (IsCancelled) or skip.
''' </summary>
Public MustInherit Class SetupInstallation
    Private mstrInstallLocation As String = ""
    Private ReadOnly mItems As New SetupItems
    Private mbCancelled As Boolean
    Private ReadOnly mShell As IWshShell3 = New IWshShell_ClassClass()

    Public Event Progress As EventHandler(Of SetupProgressEventArgs)
    Public Event Exception As EventHandler(Of SetupExceptionEventArgs)

    Public Property Name() As String = ""
    Public Property LinksOnAllUsers() As Boolean
    Public Property LinksOnDesktop() As Boolean

    Public Overridable Property InstallLocation() As String
        Get
            Return mstrInstallLocation
        End Get
        Set(ByVal value As String)
            mstrInstallLocation = value
        End Set
    End Property

    Public ReadOnly Property Items() As SetupItems
        Get
            Return mItems
        End Get
    End Property

    Public ReadOnly Property IsCancelled() As Boolean
        Get
            Return mbCancelled
        End Get
    End Property

    ''' <summary>
    ''' The bytes of the tasks chosen for install.
    ''' </summary>
    Public ReadOnly Property Required() As SetupSize
        Get
            Return New SetupSize(mItems.Tasks.Where(Function(t) t.Install).Sum(Function(t) t.Size.Byte))
        End Get
    End Property

    ''' <summary>
    ''' The root of the drive InstallLocation lies on (a relative location counts from the current folder).
    ''' </summary>
    Public ReadOnly Property Drive() As String
        Get
            Return Path.GetPathRoot(Path.GetFullPath(InstallLocation))
        End Get
    End Property

    Public ReadOnly Property Free() As SetupSize
        Get
            Return New SetupSize(New DriveInfo(Drive).AvailableFreeSpace)
        End Get
    End Property

    Public ReadOnly Property IsInstallable() As Boolean
        Get
            Return Required.Byte <= Free.Byte
        End Get
    End Property

    ''' <summary>
    ''' A program goes into a folder of its own: the location must be a full path and not a drive's root.
    ''' </summary>
    Public ReadOnly Property IsAllowed() As Boolean
        Get
            Return Path.IsPathRooted(InstallLocation) AndAlso _
                Path.GetFullPath(InstallLocation).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) <> _
                Drive.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        End Get
    End Property

    Public MustOverride Sub Refresh()
    Public MustOverride Sub Register()
    Public MustOverride Sub UnRegister()

    ''' <summary>
    ''' Copies the files of every task chosen for install into its Destination.
    ''' </summary>
    Public Overridable Sub Install()
        mbCancelled = False
        For Each task As SetupTask In mItems.Tasks.Where(Function(t) t.Install)
            Dim files As List(Of FileInfo) = task.Files(mItems.Exclusions)
            Dim sourceDir As String = Tools.AddDirSep(task.Source.FullName)
            Dim total As Double = files.Sum(Function(f) CDbl(f.Length)), done As Double
            For Each f As FileInfo In files
                Dim target As String = Path.Combine(task.Destination.FullName, f.FullName.Substring(sourceDir.Length))
                If Not RunFile(Sub()
                                   Directory.CreateDirectory(Path.GetDirectoryName(target))
                                   f.CopyTo(target, True)
                               End Sub) Then Exit Sub
                done += f.Length
                RaiseEvent Progress(Me, New SetupProgressEventArgs(task, f, Percent(done, total)))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Removes each task's Destination folder with all its files.
    ''' </summary>
    Public Overridable Sub UnInstall()
        mbCancelled = False
        For Each task As SetupTask In mItems.Tasks
            If task.Destination Is Nothing OrElse Not Directory.Exists(task.Destination.FullName) Then Continue For
            Dim files() As FileInfo = New DirectoryInfo(task.Destination.FullName).GetFiles("*", SearchOption.AllDirectories)
            For i As Integer = 0 To files.Length - 1
                Dim f As FileInfo = files(i)
                If Not RunFile(Sub() f.Delete()) Then Exit Sub
                RaiseEvent Progress(Me, New SetupProgressEventArgs(task, f, Percent(i + 1, files.Length)))
            Next
            If Not RunFile(Sub() Directory.Delete(task.Destination.FullName, True)) Then Exit Sub
        Next
    End Sub

    ''' <summary>
    ''' Creates the shortcut of every link chosen for install.
    ''' </summary>
    Public Overridable Sub InstallLinks()
        For Each link As SetupLink In mItems.Links.Where(Function(l) l.Install)
            Dim shortCut As IWshShortcut = DirectCast(mShell.CreateShortcut(link.FullName), IWshShortcut)
            shortCut.TargetPath = link.Reference.FullName
            shortCut.WorkingDirectory = link.Reference.DirectoryName
            shortCut.Description = link.Name
            shortCut.Save()
        Next
    End Sub

    ''' <summary>
    ''' Deletes every link's shortcut and its Path folder once that is empty.
    ''' </summary>
    Public Overridable Sub UnInstallLinks()
        For Each link As SetupLink In mItems.Links
            If link.Exists Then File.Delete(link.FullName)
            Dim folder As String = Path.GetDirectoryName(link.FullName)
            If link.Path <> "" AndAlso Directory.Exists(folder) AndAlso Not Directory.EnumerateFileSystemEntries(folder).Any() Then Directory.Delete(folder)
        Next
    End Sub

    ''' <summary>
    ''' Runs one file operation; a failure goes to Exception until the handler stops retrying. False when
    ''' the handler cancels.
    ''' </summary>
    Private Function RunFile(ByVal pAction As Action) As Boolean
        Do
            Try
                pAction()
                Return True
            Catch ex As System.Exception
                Dim e As New SetupExceptionEventArgs(ex)
                RaiseEvent Exception(Me, e)
                If e.Cancel Then
                    mbCancelled = True
                    Return False
                End If
                If Not e.Retry Then Return True
            End Try
        Loop
    End Function

    Private Shared Function Percent(ByVal pdblDone As Double, ByVal pdblTotal As Double) As Integer
        If pdblTotal <= 0 Then Return 100
        Return CInt(pdblDone / pdblTotal * 100)
    End Function
End Class
End Namespace
