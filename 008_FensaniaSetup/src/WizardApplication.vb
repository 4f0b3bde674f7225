' Builds the setup wizard and the helpers it relies on. The constructor adds a single uninstall
' step when the command line has "-u", or the five install steps otherwise, and then sets the UI
' culture, which translates every step window. The shared helpers pick the resource set and the
' terms file by the thread's UI culture, and return the embedded zip. SelfCopy copies the
' program's assemblies into a per-user folder and restarts from there with "-u". IsSelfCopy tells
' whether the running assembly lives in that folder.
Imports Nova
Imports Nova.InstallWizard
Imports System.Reflection
Imports System.IO
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.Dialoge
Imports System.Globalization
Imports System.Threading

Public Class WizardApplication
    Private _wizard As Wizard
    Private _InstallType As InstallType

    Public Sub New()
        If IsUninstall() Then
            _wizard = New Wizard
            _wizard.Steps.Add(New WizardStep(New frmSetupUnInstall))
        Else
            _wizard = New Wizard
            _wizard.Steps.Add(New WizardStep(New frmSetupWelcome))
            _wizard.Steps.Add(New WizardStep(New frmSetupAGBs))
            _wizard.Steps.Add(New WizardStep(New frmSetupOptions))
            _wizard.Steps.Add(New WizardStep(New frmSetupProgress))
            _wizard.Steps.Add(New WizardStep(New frmSetupShellLinks))
        End If
        ' This must run after the steps are added, because the UICulture setter retranslates each
        ' step. Any LCID not listed, for example 2057, becomes 1031, so Resources then returns the
        ' DE set.
        Select Case Thread.CurrentThread.CurrentUICulture.LCID
            Case 4, 1031, 1033, 1034, 3082, 1036, 1040
                UICulture = Thread.CurrentThread.CurrentUICulture
            Case Else
                UICulture = New CultureInfo(1031)
        End Select
    End Sub

    Public ReadOnly Property Wizard() As Wizard
        Get
            Return _wizard
        End Get
    End Property

    Public Property InstallType() As InstallType
        Get
            Return _InstallType
        End Get
        Set(ByVal Value As InstallType)
            _InstallType = Value
        End Set
    End Property

    Public Property UICulture() As Globalization.CultureInfo
        Get
            Return Thread.CurrentThread.CurrentUICulture
        End Get
        Set(ByVal Value As Globalization.CultureInfo)
            ' The thread culture must be set before SetTexte, because Resources() reads it. Every
            ' step window must be a frmNorrovioBaseDialog, or DirectCast throws.
            Thread.CurrentThread.CurrentUICulture = Value
            For Each Schritt As WizardStep In _wizard.Steps
                DirectCast(Schritt.Window, frmNorrovioBaseDialog).SetTexte()
            Next
        End Set
    End Property

    ''' <summary>
    ''' Maps the thread's UI culture to a resource set. Both 1034 and 3082 give Spanish. Any other
    ''' LCID, including 1033, gives English.
    ''' </summary>
    Public Shared Function Resources() As Resources.ResourceManager
        Select Case Thread.CurrentThread.CurrentUICulture.LCID
            Case 1031
                Return My.Resources.DE.ResourceManager
            Case 1034, 3082
                Return My.Resources.ES.ResourceManager
            Case 1036
                Return My.Resources.FR.ResourceManager
            Case 1040
                Return My.Resources.IT.ResourceManager
            Case 4
                Return My.Resources.CN.ResourceManager
            Case 1055
                Return My.Resources.TR.ResourceManager
            Case Else
                Return My.Resources.EN.ResourceManager
        End Select
    End Function

    Public Shared Function AgbFileName() As String
        ' The file name comes from the two-letter language name, so 1031 gives "de" and
        ' "AGB\NORROVIO_de.txt".
        Return Tools.GetExePath & "AGB\NORROVIO_" & Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName & ".txt"
    End Function

    Public Shared Function SelfCopyPath() As String
        ' Only the LocalApplicationData part needs lowercasing, because the rest is already
        ' lowercase, and IsSelfCopy compares it with a lowercased location. The trailing separator
        ' lets callers append file names directly.
        Return Tools.AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).ToLower & "fensania" & Path.DirectorySeparatorChar & "uninst" & Path.DirectorySeparatorChar
    End Function

    Public Shared Function IsUninstall() As Boolean
        For Each s As String In Environment.GetCommandLineArgs
            ' Argument 0, the program path, is checked too. Matching ignores case, so "-U" also
            ' selects uninstall.
            If s.ToLower.Equals("-u") Then Return True
        Next
        Return False
    End Function

    Public Shared Function IsSelfCopy() As Boolean
        Return Assembly.GetExecutingAssembly.Location.ToLower.StartsWith(SelfCopyPath)
    End Function

    Public Sub SelfCopy()
        Dim ExePath As String, SelfCopyPath As String, LoadedAssembly As Assembly
        ExePath = Tools.GetExePath.ToLower
        SelfCopyPath = WizardApplication.SelfCopyPath
        If Not Directory.Exists(SelfCopyPath) Then Directory.CreateDirectory(SelfCopyPath)
        For Each LoadedAssembly In AppDomain.CurrentDomain.GetAssemblies
            ' Assemblies loaded from outside the program folder, such as framework assemblies, are
            ' skipped. Existing copies are overwritten.
            If LoadedAssembly.Location.ToLower.StartsWith(ExePath) Then File.Copy(LoadedAssembly.Location, SelfCopyPath & Path.GetFileName(LoadedAssembly.Location), True)
        Next
        ' The entry assembly's file name is reused, so the copied program is started from the
        ' uninstall folder.
        Dim StartInfo As New ProcessStartInfo With {
            .FileName = SelfCopyPath & Path.GetFileName(Assembly.GetEntryAssembly.Location),
            .WorkingDirectory = SelfCopyPath,
            .Arguments = "-u",
            .UseShellExecute = False
        }
        ' The child only receives this variable because UseShellExecute is False. The "-u" copy
        ' can read the original install folder from it after it leaves that folder.
        StartInfo.EnvironmentVariables.Add("norrovio_installpath", Tools.GetExePath)
        Process.Start(StartInfo)
    End Sub

    Public Shared Function GetZipStream() As Stream
        ' The stream comes from the assembly containing Main. GetManifestResourceStream returns
        ' Nothing if no resource has this name.
        Return GetType(Main).Assembly.GetManifestResourceStream("Fensania.Setup.NORROVIO_Setup.zip")
    End Function
End Class
