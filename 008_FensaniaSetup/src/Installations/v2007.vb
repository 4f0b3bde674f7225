' Concrete installation for one version. The constructor builds the items: one copy task whose
' source is the temp folder, an exclusion when that folder has a setup subfolder, and three links.
' Refresh then fills in names from resources and paths from InstallLocation and the UI culture.
' Refresh looks items up by UniqueName, so LoadTasks must run first. Because the Base setter of
' InstallLocation calls Refresh again, task destinations and link targets follow any later change
' of folder.
Imports System.IO
Imports Nova.Setup

Namespace Installations
Public Class v2007
    Inherits Installations.Base
    'Instanz einer Applikation einer bestimmten Version inkl. Upgrades von älteren Versionen (2.1)

    Private Const HilfeVerzeichnisName As String = "Help"

    ''' <summary>
    ''' The Base constructor runs first and assigns MyBase.InstallLocation directly. Refresh is
    ''' therefore not triggered before the items exist, and the default folder is ready here.
    ''' </summary>
    Public Sub New()
        LoadTasks()
        Refresh()
    End Sub

    Public Overrides ReadOnly Property Version() As Integer
        Get
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' Called by the constructor and by every assignment to InstallLocation.
    ''' </summary>
    Public Overrides Sub Refresh()
        LoadLanguageCodes()
        LoadLocationSettings()
    End Sub

    Private Sub LoadTasks()
        'NORROVIO
        Dim programTask As SetupTask
        programTask = New SetupTask("program")
        ' Files are taken from the system temp folder. With Recursive False, only its top-level
        ' files are copied.
        programTask.Source = New DirectoryInfo(Nova.Tools.AddDirSep(Path.GetTempPath()))
        programTask.Install = True
        programTask.MustInstall = True
        programTask.Recursive = False
        Me.Items.Add(programTask)
        ' The setup_files exclusion is added only when the temp folder has a setup subfolder.
        If Directory.Exists(programTask.Source.FullName & "setup\") = True Then
            Dim exclusion As New SetupExclusion("setup_files")
            exclusion.Source = New DirectoryInfo(programTask.Source.FullName & "setup\")
            Me.Items.Add(exclusion)
        End If


        'Links

        Dim linkProgram, linkHelp, linkDesktop As SetupLink

        ' The program and help links go to the Programs menu and the desktop link goes to the
        ' desktop. Reference, Name and Path are filled in later by Refresh.
        linkProgram = New SetupLink("link_program")
        linkProgram.Location = Environment.SpecialFolder.Programs
        Me.Items.Add(linkProgram)


        linkHelp = New SetupLink("link_help")
        linkHelp.Location = Environment.SpecialFolder.Programs
        Me.Items.Add(linkHelp)

        linkDesktop = New SetupLink("link_desktop")
        linkDesktop.Location = Environment.SpecialFolder.DesktopDirectory
        Me.Items.Add(linkDesktop)

        Me.Items.Calculate()
    End Sub

    ''' <summary>
    ''' Paths are built by appending to InstallLocation, which ends with a separator, e.g.
    ''' "...\NORROVIO\" &amp; "NORROVIO.exe".
    ''' </summary>
    Private Sub LoadLocationSettings()
        Dim task As SetupTask
        Dim link As SetupLink

        'Pfade der Kopieraufgaben setzen
        For Each task In Me.Items.Tasks
            With task
                Select Case .UniqueName
                    Case "program"
                        .Destination = New DirectoryInfo(Me.InstallLocation)
                End Select
            End With
        Next

        'Pfade der Links setzen
        For Each link In Me.Items.Links
            With link
                Select Case .UniqueName
                    Case "link_desktop"
                        ' The desktop link and the program link both point at the exe, and
                        ' Base.UnInstall compares shortcut targets against this reference.
                        .Reference = New FileInfo(Me.InstallLocation & Me.ProgramExe)
                    Case "link_help"
                        ' The PDF is chosen from the UI culture at Refresh time. A later culture
                        ' change takes effect only after another Refresh.
                        .Reference = GetHilfePfad(gApp.UICulture.LCID)
                    Case "link_program"
                        .Reference = New FileInfo(Me.InstallLocation & Me.ProgramExe)
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' 1031 gives &lt;InstallLocation&gt;Help\NORROVIO_de.pdf, and any unlisted LCID gives NORROVIO_en.pdf.
    ''' The file's existence is not checked.
    ''' </summary>
    Private Function GetHilfePfad(ByVal lcid As Integer) As System.IO.FileInfo
        Dim strPath As String
        ' Gives "<InstallLocation>Help\". InstallLocation already ends with a separator.
        strPath = String.Format("{0}{1}{2}", Me.InstallLocation, HilfeVerzeichnisName, Path.DirectorySeparatorChar)

        Select Case lcid
            Case 1031
                Return New System.IO.FileInfo(String.Format("{0}NORROVIO_de.pdf", strPath))
            ' Both codes give the same file.
            Case 1034, 3082
                Return New System.IO.FileInfo(String.Format("{0}NORROVIO_es.pdf", strPath))
            Case 1036
                Return New System.IO.FileInfo(String.Format("{0}NORROVIO_fr.pdf", strPath))
            Case 1040
                Return New System.IO.FileInfo(String.Format("{0}NORROVIO_it.pdf", strPath))
            Case 4 ' gemeint ist hier 0x0804 !
                Return New System.IO.FileInfo(String.Format("{0}NORROVIO_cn.pdf", strPath))
            Case 1055
                Return New System.IO.FileInfo(String.Format("{0}NORROVIO_tr.pdf", strPath))
            ' For example, 1033 is not listed, so it falls through to the English file.
            Case Else
                Return New System.IO.FileInfo(String.Format("{0}NORROVIO_en.pdf", strPath))
        End Select

    End Function

    ''' <summary>
    ''' link_help and link_program take their Path from the same resource key, so they share one
    ''' folder in the Programs menu. The desktop link gets only a Name.
    ''' </summary>
    Private Sub LoadLanguageCodes()
        Dim task As SetupTask
        Dim link As SetupLink

        'Namen der Kopieraufgaben setzen
        For Each task In Me.Items.Tasks
            With task
                Select Case .UniqueName
                    Case "program"
                        .Name = WizardApplication.Resources.GetString("SetupTask0_Title")
                End Select
            End With
        Next

        'Namen der Links setzen
        For Each link In Me.Items.Links
            With link
                Select Case .UniqueName
                    Case "link_desktop"
                        .Name = WizardApplication.Resources.GetString("SetupLink3_Title")
                    Case "link_help"
                        .Path = WizardApplication.Resources.GetString("SetupLinkX_Path")
                        .Name = WizardApplication.Resources.GetString("SetupLink1_Title")
                    Case "link_program"
                        .Path = WizardApplication.Resources.GetString("SetupLinkX_Path")
                        .Name = WizardApplication.Resources.GetString("SetupLink0_Title")
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' Returns a suffix such as " 4.2" when ProductMajorPart is 4 and FileMinorPart is 2, with a
    ''' leading space. It returns "" when the file has no file version.
    ''' </summary>
    Private Function GetFileVersion(ByVal strFile As String) As String
        Dim fv As System.Diagnostics.FileVersionInfo
        fv = System.Diagnostics.FileVersionInfo.GetVersionInfo(strFile)
        If fv.FileVersion IsNot Nothing Then
            Return " " & fv.ProductMajorPart & "." & fv.FileMinorPart
        Else
            Return ""
        End If
    End Function
End Class
End Namespace
