' Abstract base for the application's installation on top of SetupInstallation. The shared Get
' factory picks the concrete version class. The constructor sets the display name and a default
' folder under Program Files that always ends with a separator. The overrides share Items.Links:
' links are deleted and recreated on install, their AllUsers flag is re-detected before uninstall,
' and uninstall also removes matching desktop shortcuts. Assigning InstallLocation calls the
' overridable Refresh so derived classes can rebuild their paths. The Progress handler keeps the
' latest event for CurrentEvent.
Imports System.IO
Imports Nova.Setup
Imports Nova.Setup.Base
Imports Microsoft.Win32
Imports IWshRuntimeLibrary

Namespace Installations
Public MustInherit Class Base
    Inherits SetupInstallation

    ''' <summary>
    ''' Starts False, so uninstall keeps the settings folder unless RemoveSettings was set to True.
    ''' </summary>
    Private mbRemoveSettings As Boolean
    ''' <summary>
    ''' The path to the PDF Catalogue  
    ''' </summary>
    Protected mTaskPDFCatalog As SetupTask
    ''' <summary>
    ''' The path to the PDF User Manual
    ''' </summary>
    Protected mTaskPDFInstructions As SetupTask
    ''' <summary>
    ''' Overwritten on every Progress event. CurrentEvent therefore shows only the most recent one.
    ''' </summary>
    Private mCurrentEvent As Events.SetupProgressEventArgs


    Public MustOverride ReadOnly Property Version() As Integer

    Protected Sub New()
        ' Register also uses Name as the registry ProgID.
        Name = "Fensania NORROVIO"

        ' The location ends with a separator because ProgramExe, NORROVIO.ico and Help are appended
        ' directly.
        MyBase.InstallLocation = _
         Nova.Tools.AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) & _
         "Fensania\NORROVIO\"
    End Sub


    ''' <summary>
    ''' Only 2007 maps to a class. Every other number gives Nothing, so callers must check the
    ''' result.
    ''' </summary>
    Public Shared Function [Get](ByVal pintVersion As Integer) As Base
        Select Case pintVersion
            Case 2007 : Return New v2007
            Case Else : Return Nothing
        End Select
    End Function

#Region "Public Properties"
    Public ReadOnly Property ProgramExe() As String
        Get
            Return "NORROVIO.exe"
        End Get
    End Property

    Public ReadOnly Property CurrentEvent() As Events.SetupProgressEventArgs
        Get
            Return Me.mCurrentEvent
        End Get
    End Property

    Public ReadOnly Property CanInstall() As Boolean
        Get
            ' Every read builds a new access check for the current location, so the answer follows
            ' later changes to InstallLocation.
            Return New Nova.ApplicationUpdate.UserInstallAccess(MyBase.InstallLocation).CanInstall
        End Get
    End Property

    Public ReadOnly Property CanUninstall() As Boolean
        Get
            Return New Nova.ApplicationUpdate.UserInstallAccess(MyBase.InstallLocation).CanUninstall
        End Get
    End Property

    Public Overrides Sub UnInstallLinks()

        ' Each link's AllUsers flag is recomputed before the base removes links, so removal
        ' targets wherever each link actually exists.
        DetermineAllUserShellLinks()

        MyBase.UnInstallLinks()
    End Sub

    Public Sub UnInstallSettings()
        Try
            ' Deletes the folder recursively. Any exception, such as a missing folder or a locked
            ' file, is swallowed so uninstall goes on.
            Directory.Delete(Me.SettingsLocation, True)
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub InstallLinks()

        ' AllUsers must be set before FullName is read below, because it decides which Programs
        ' folder the link path points into.
        SetShellLinkLocations(LinksOnAllUsers)

        'Zuerst mal löschen, falls die Links vorher schon installiert wurden:
        Dim delDir As DirectoryInfo = New FileInfo(Me.Items.Links("link_program").FullName).Directory
        If delDir.Exists Then
            delDir.Delete(True)
        End If
        delDir = Nothing

        ' The desktop link is installed only when LinksOnDesktop is set. The other links keep
        ' their own Install flag.
        Me.Items.Links("link_desktop").Install = LinksOnDesktop

        MyBase.InstallLinks()
    End Sub

    Public Overrides Sub UnInstall()
        ' The base uninstall runs first. The settings folder is removed afterwards, and only when
        ' requested.
        MyBase.UnInstall()
        If (mbRemoveSettings = True) Then UnInstallSettings()

        Dim linkDesktop As SetupLink = Me.Items.Links("link_desktop")
        Dim shortCut As IWshRuntimeLibrary.IWshShortcut
        Dim WSHShell As IWshRuntimeLibrary.IWshShell3 = New IWshShell_ClassClass()
        ' Key passed to SpecialFolders.Item to get the all-users desktop folder.
        Dim Prop As Object = "AllUsersDesktop"
        'Alle Desktopshortcuts vom NORROVIO überprüfen
        ' Mono names ~/Desktop even where it does not exist.
        Dim desktopDir As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' Shortcuts are matched by target, not by file name, so renamed copies that point at the
        ' program's exe are removed too. The comparison is an exact, case-sensitive string match.
        For Each strFile As String In If(Directory.Exists(desktopDir), Directory.GetFiles(desktopDir, "*.lnk"), New String() {})
            shortCut = WSHShell.CreateShortcut(strFile)
            If shortCut.TargetPath = linkDesktop.Reference.FullName Then File.Delete(shortCut.FullName)
        Next
        ' Any failure while scanning the all-users desktop is ignored, so uninstall still
        ' completes.
        Try
            For Each strFile As String In Directory.GetFiles(WSHShell.SpecialFolders.Item(Prop).ToString(), "*.lnk")
                shortCut = WSHShell.CreateShortcut(strFile)
                If shortCut.TargetPath = linkDesktop.Reference.FullName Then File.Delete(shortCut.FullName)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Links .rsd to the ProgID Name under HKCR. The open command is
    ''' "&lt;InstallLocation&gt;NORROVIO.exe "%1"" and the icon is the first one in NORROVIO.ico. Any failure
    ''' is ignored so setup is not stopped.
    ''' </summary>
    Public Overrides Sub Register()
        Dim ProgramPath As String = _
         MyBase.InstallLocation
        Dim ProgID As String = _
         Name
        Dim ProgramName As String = _
         "NORROVIO controlled system"
        Dim DocType As String = _
         ".rsd"
        Dim IconName As String = _
         "NORROVIO.ico"

        Try
            Dim oSubKeyCR As RegistryKey
            ' CreateSubKey opens keys that already exist, so a rerun overwrites the values. If a
            ' step fails, the keys written before it stay in place.
            Dim classesRoot As RegistryKey = Registry.ClassesRoot

            'SubKey mit Programmname erstellen
            oSubKeyCR = classesRoot.CreateSubKey(ProgID)

            'Programmname als SubKey-Value eintragen
            oSubKeyCR.SetValue("", ProgramName)

            'Als SubKey anlegen und Programmaufruf eitragen
            oSubKeyCR.CreateSubKey("shell\open\command").SetValue("", ProgramPath & ProgramExe & " " & """%1""")

            'Icon festlegen
            oSubKeyCR.CreateSubKey("DefaultIcon").SetValue("", ProgramPath & IconName & ",0")

            'Dokumenttyp als Schlüssel anlegen und auf das jeweilige Programm verlinken
            classesRoot.CreateSubKey(DocType).SetValue("", ProgID)

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub UnRegister()
    End Sub

#End Region

    Public Overrides Property InstallLocation() As String
        Get
            Return MyBase.InstallLocation
        End Get
        Set(ByVal value As String)
            ' AddDirSep keeps the trailing-separator invariant that path concatenation relies on.
            ' Refresh then rebuilds the paths that depend on the location.
            MyBase.InstallLocation = Nova.Tools.AddDirSep(value)
            Me.Refresh()
        End Set
    End Property

#Region "Own"
    Public ReadOnly Property SettingsLocation() As String
        Get
            ' A per-user folder with no trailing separator. UnInstallSettings deletes the whole
            ' folder.
            Return Nova.Tools.AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "Fensania\NORROVIO"
        End Get
    End Property

    Public Property RemoveSettings() As Boolean
        Get
            Return mbRemoveSettings
        End Get
        Set(ByVal value As Boolean)
            mbRemoveSettings = value
        End Set
    End Property

    Private Sub DetermineAllUserShellLinks()
        ' AllUsers is set to True first so that Exists checks the all-users location. The flag
        ' stays True only if the link is found there. For example, a link that exists only per
        ' user gives Exists = False, so AllUsers becomes False.
        For Each link As SetupLink In Me.Items.Links
            link.AllUsers = True
            link.AllUsers = link.Exists
        Next
    End Sub

    Private Sub SetShellLinkLocations(ByVal pbAllUsers As Boolean)
        For Each sLink As SetupLink In Me.Items.Links
            sLink.AllUsers = pbAllUsers
        Next
    End Sub

    ''' <summary>
    ''' Handles Me.Progress wires this up automatically, and no explicit AddHandler is needed.
    ''' </summary>
    Private Sub Base_Progress(ByVal sender As Object, ByVal e As Events.SetupProgressEventArgs) Handles Me.Progress
        mCurrentEvent = e
    End Sub
#End Region

End Class
End Namespace
