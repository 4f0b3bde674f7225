''' <summary>
''' Klasse für die schnelle Prüfung auf Updates und deren Durchführung. 
''' </summary>
Public Class InternetUpdate

	Private mAssembly As System.Reflection.Assembly
	Private mContext As Context
	''' <summary>
	''' Initialisiert ein IntErneKourzstart Object mit einer PermissionCheck
	''' </summary>  
	''' 
	Public Sub New()
		Me.New(True)
	End Sub

	''' <summary>
	''' Initialisiert ein IntErneKourzstart Object mit einer spezifischen PermissionCheck
	''' </summary>
	''' <param name="pbCheckPermissions">Legt fest, ob die Rechteprüfung ausgeführt wird</param>
	Public Sub New(ByVal pbCheckPermissions As Boolean)
		Me.New(Reflection.Assembly.GetEntryAssembly, pbCheckPermissions)
	End Sub

	''' <summary>
	''' Initialisiert ein IntErneKourzstart Object mit einer spezifischen PermissionCheck
	''' </summary>
	''' <param name="pAssembly">Das Executable Objekt</param> 
	''' <param name="pbCheckPermissions">Legt fest, ob die Rechteprüfung ausgeführt wird</param>
	Public Sub New(ByVal pAssembly As Reflection.Assembly, ByVal pbCheckPermissions As Boolean)
		Dim lContext As New Context
		lContext.ApplicationDirectory = System.IO.Path.GetDirectoryName(pAssembly.Location)
		lContext.ApplicationName = System.IO.Path.GetFileName(pAssembly.Location)
		lContext.CheckPermissions = pbCheckPermissions
		lContext.Restart = True
		mContext = lContext
		Me.mAssembly = pAssembly
	End Sub


	''' <summary>
	''' Führt die Updates durch.
	''' </summary>
	Public Sub UpdatesExecute()
		Dim lProcessInfo As New Diagnostics.ProcessStartInfo
		lProcessInfo.FileName = Reflection.Assembly.GetAssembly(Me.GetType()).Location
		lProcessInfo.Arguments = mContext.ToString
		lProcessInfo.WorkingDirectory = System.IO.Path.GetDirectoryName(mContext.ApplicationPath)
		lProcessInfo.Verb = "open"
		lProcessInfo.UseShellExecute = False
		lProcessInfo.ErrorDialog = True
		Tools.WriteLogInfo("UpdatesExecute: " & lProcessInfo.FileName & vbNewLine & "Parameter: " & mContext.ToString)
		Diagnostics.Process.Start(lProcessInfo)
	End Sub

	''' <summary>
	''' Ermittelt, ob Updates vorhanden sind.<br/>
	''' Es wird die Filelistweb verwendet.
	''' </summary>
	Public ReadOnly Property UpdatesAvailable() As Integer
		Get
			Dim lReader As New Model.FileListWebReader(mContext)
			Return lReader.Read.Count
		End Get
	End Property

	''' <summary>
	''' Gibt an ob Updates durchgeführt werden können. Es wird geprüft ob die dafür benötigten Schreibrechte vorhanden sind.
	''' </summary>
	''' <value>TRUE/FALSE</value>
	Public ReadOnly Property UpdatesPossible() As Boolean
		Get
			Dim lUserInstallAccess As New UserInstallAccess(mContext.ApplicationDirectory)
			Return lUserInstallAccess.CanInstall
		End Get
	End Property

	''' <summary>
	''' Context of initial processing - only for analysis reasons!!!
	''' </summary>
	''' <value>Current processing context.</value>
	Public ReadOnly Property Context() As Context
		Get
			Return mContext
		End Get
	End Property

	''' <summary>
	''' Startet MivoTro aus der Applikation. 
	''' <example> C#:
	''' <code>InternetUpdate.Start(new System.Uri("http://localhost:14035/MivoTro_Web/Update.aspx"));</code>
	''' </example>
	''' </summary>
	''' <param name="pUrl">uri-Objekt Ihrer Update-Seite</param>
	Public Shared Sub Start(ByVal pUrl As System.Uri)
		Dim lMivoTro As New InternetUpdate
		lMivoTro.Context.Url = pUrl.ToString
		If lMivoTro.UpdatesAvailable = 0 Then
			Windows.Forms.MessageBox.Show(Application.Current().Customization.GetString("QuickLaunch_MsgBoxStartWithNoUpdatesAvailable").Replace("{prg}", lMivoTro.mContext.ApplicationDisplayName))
		Else
			lMivoTro.UpdatesExecute()
		End If
	End Sub

End Class
