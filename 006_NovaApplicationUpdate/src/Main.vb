' Starts the updater. It reads the command-line arguments into a Context, sets the UI culture from
' it and validates the parameters. It then either hands over to SelfCopy or creates and starts the
' global Application. For example, an argument Key=some value is passed on as Key='some value'
' before Context.FromString parses it. Any exception reaching Main is shown in a message box and
' logged.
Imports Nova.ApplicationUpdate.Utility
Imports System.Threading
Imports System.Globalization

Friend Module Main
	''' <summary>
	''' Set only after the self-copy check declines, so it stays Nothing when the process leaves
	''' early.
	''' </summary>
	Public gApp As Nova.ApplicationUpdate.Application

	<STAThread()>
	Public Sub Main()
		Dim startContext As Context
		Dim InvalidParameters As InvalidParameterCollection
		Dim targetFilesStr As String

		Try
			AddHandler System.Windows.Forms.Application.ThreadException, AddressOf OnThreadException
			System.Windows.Forms.Application.EnableVisualStyles()

			System.Windows.Forms.Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)

			' Mono hands the arguments over without their quotes (Environment.CommandLine then splits a value at "="), so each KEY=value is quoted again.
			startContext = Context.FromString(String.Join(" ", Environment.GetCommandLineArgs().Skip(1).Select(Function(arg) If(arg.Contains("="), arg.Substring(0, arg.IndexOf("="c)) & "='" & arg.Substring(arg.IndexOf("="c) + 1).Trim("'"c) & "'", arg))))
			' The UI culture is switched before validation and logging, so later dialogs on this
			' thread use the requested LCID.
			Thread.CurrentThread.CurrentUICulture = New CultureInfo(startContext.LCID)

			InvalidParameters = startContext.CheckParameters()

			Tools.WriteLogInfo("Start mit URL: " & startContext.UrlStringKomplett & vbCrLf & "CommandLine: " & Environment.CommandLine)
			' Any invalid parameter shows the collected messages and ends the process before any
			' file is copied.
			If InvalidParameters.Count > 0 Then
				MsgBox(InvalidParameters.GetResult(), MsgBoxStyle.Critical)
				End
			End If


			' Semicolon-separated names handed to SelfCopy.Execute; the last entry carries no
			' trailing separator.
			targetFilesStr = "C1.C1Zip.4.dll;" &
								 "System.Buffers.dll;" &
								 "System.Memory.dll;" &
								 "System.Numerics.Vectors.dll;" &
								 "System.Resources.Extensions.dll;" &
								 "System.Runtime.CompilerServices.Unsafe.dll;" &
								 "Update.DE.resx;Update.resx;MivoTro.exe.config"
			' A True result ends Main here without creating the Application.
			If SelfCopy.Execute(startContext, targetFilesStr) Then
				Tools.WriteLogInfo("Anwendung wird beendet und im Temp-Ordner neu gestartet.")
				Return
			End If

			Tools.WriteLogInfo("Anwendung wird im Update-Dialogmodus fortgeführt.")
			gApp = New Application(startContext)
			Tools.WriteLogInfo("mivotro.exe: gapp erfolgreich erstellt; gapp.Start() folgt jetzt!")
			gApp.Start()

		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical)
			Tools.WriteLogInfo(ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Wraps the exception in ExceptionHandler and calls Publish on it.
	''' </summary>
	Private Sub OnThreadException(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
		Dim xhandler As Utility.ExceptionHandler

		xhandler = New Utility.ExceptionHandler(e.Exception)
		xhandler.Publish()
	End Sub

End Module
