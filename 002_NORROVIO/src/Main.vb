' Starts the application. Main runs the interactive startup, and Init runs the same chain without
' the single-instance check, dialogs or main window, throwing where Main shows a message. Both
' follow the same order. First come the working directory, the theme and the database file checks.
' Then the customer database check and update, gApp.Init and ConnectToDatabase. After that come
' the repositories, the data factories and the grid localization, all built on the open
' connection. Exceptions from startup and from the UI thread's message loop end in
' HandleException, which logs each one and publishes all but a few known control errors.
Imports NORROVIO.DriveControl
Imports NORROVIO.Helpers
Imports NORROVIO.[Lib]
Imports NORROVIO.UI
Imports NORROVIO.UI.Common
Imports NLog
Imports NORROVIO.DriveControl.Manager
Imports Telerik.WinControls
Imports Telerik.WinControls.UI


Public Module Main

    ''' <summary>
    ''' Main creates this after CheckNorrovioDbs. It is created again when the license form reports
    ''' Expired, and its ActivationOK decides whether startup goes on.
    ''' </summary>
    Public ActivationManager As Activation.ActivationManager
    Public HilfePdfViewer As PdfViewerTelerik

    Private ReadOnly Logger As Logger = NLog.LogManager.GetCurrentClassLogger()

    ''' <summary>
    ''' Shared application object. Its Environment.Config supplies paths and language, and
    ''' ConnectToDatabase opens its DataFactory before the repositories and DBApplication are given
    ''' that factory.
    ''' </summary>
    Public ReadOnly gApp As New Application


    ''' <summary>
    ''' Throws InvalidOperationException when the customer database check fails. Here
    ''' CheckCustomerMdb runs before CheckNorrovioDbs, and the repositories are filled by individual
    ''' calls instead of Repositories.Init.
    ''' </summary>
    Public Sub Init()
        Try
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)

            ' Listens only while Init runs. The Finally block detaches the handler again, even
            ' when a step throws.
            AddHandler NORROVIO.Application.SpracheGeändert, AddressOf SetTranslations

            '#########################################################################################
            '# Nachfolgender Aufruf wird benötigt, um bestimmte "Nova.UI.DateTextBox.Mask"-Properties 
            '# zu lazy loaden, damit beim Ablegen eines ctrls vom Typ DateTextBox auf eine Form (Create)
            '# das ToolboxBitmap des DateTextBox-Controls im Designer richtig angezeigt wird.
            Using dateTextBox As New Nova.UI.DateTextBox : End Using
            Logger.Trace("Anwendung wird gestartet...")
            ' Must come before CheckCustomerMdb, which resolves its template file against the
            ' current directory.
            System.IO.Directory.SetCurrentDirectory(Nova.Tools.GetExePath)
            SetTheme()

            gApp.Environment.Config.Save()

            ActivationManager = New Activation.ActivationManager

            DesktopAlertManager.Instance.SetActiveScreen(gApp.Environment.Config.ZuletztVerwendeterMonitor)


            ' The Comment text becomes the exception message, so the caller sees why the customer
            ' database could not be prepared.
            Dim customerMdbUpdatedOK = CheckCustomerMdb()
            If Not customerMdbUpdatedOK.Value Then
                Throw New InvalidOperationException(customerMdbUpdatedOK.Comment)
            End If
            CheckNorrovioDbs()
            gApp.Init()
            ConnectToDatabase()


            Logger.Trace("Datenverbindung wurde aufgebaut.")

            DriveControl.Repositories.Repositories.UserVersion = Tools.CreateBenutzerversionObjekt()
            DriveControl.Repositories.Repositories.Current = New DriveControl.Repositories.Repositories(gApp.DataFactory, gApp.DataFactoryCustomer)

            ' Set after ConnectToDatabase, because its language loop leaves the last loaded
            ' language selected.
            gApp.Language.TwoLetterIsoLanguageName = gApp.Environment.Config.Sprache

            Nova.DbObject.DBApplication.Get.DataFactory = gApp.DataFactory
            SetTranslations()
            Logger.Trace("Laden der Repositories wird begonnen...")
            ' The flag is assigned before the loading calls below, so GetriebeInitialisieren and
            ' the following loads run with it already set.
            DriveControl.Repositories.Repositories.Current.GetriebeRepository.FensaniaGetriebeLaden = CommandLine.FensaniaGetriebeLaden
            DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetriebeInitialisieren()
            DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeBaureihen()
            DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe()
            DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotoren()
            DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheiten()
            DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenRitzel()
            DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenGetriebe()
            DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenMotor()
            Logger.Trace("Laden der Repositories abgeschlossen.")

        Finally
            RemoveHandler NORROVIO.Application.SpracheGeändert, AddressOf SetTranslations
        End Try
    End Sub

    ''' <summary>
    ''' Interactive entry point. STAThread gives the thread the single-threaded apartment that
    ''' WinForms dialogs need. Each failed check shows a message and leaves with Exit Sub; because
    ''' that happens inside Try, the Finally block still detaches both handlers.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)

        'EnterSingleInstanceMode today checks also that only one instance of NORROVIO is allowed to run 
        'on the same drive as the application
        If Not gApp.EnterSingleInstanceMode Then
            System.Windows.Forms.MessageBox.Show("NORROVIO is already running.", "NORROVIO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Try
            ' Unhandled exceptions on the UI thread's message loops, including the license form
            ' and the main window run below, are routed to OnThreadException instead of the
            ' default dialog.
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf OnThreadException
            AddHandler NORROVIO.Application.SpracheGeändert, AddressOf SetTranslations

            '#########################################################################################
            '# Nachfolgender Aufruf wird benötigt, um bestimmte "Nova.UI.DateTextBox.Mask"-Properties 
            '# zu lazy loaden, damit beim Ablegen eines ctrls vom Typ DateTextBox auf eine Form (Create)
            '# das ToolboxBitmap des DateTextBox-Controls im Designer richtig angezeigt wird.
            Using dateTextBox As New Nova.UI.DateTextBox : End Using
            Logger.Trace("Anwendung wird gestartet...")
            MessageBoxManager.MsgBoxAnzeigen = True
            MessageBoxHelper.MsgBoxAnzeigen = True

            ' From here on, relative paths resolve against the program folder. CheckCustomerMdb
            ' copies NORROVIOCustomer.mdb by its bare name.
            System.IO.Directory.SetCurrentDirectory(Nova.Tools.GetExePath)
            SetTheme()
            ' The virtual store warning is only shown when the install type is the program folder.
            Dim anwendungsPfad As String = GetAnwendungspfad()
            System.IO.Directory.GetDirectoryRoot(anwendungsPfad)
            Dim InstallType As NORROVIO.DriveControl.InstallType = Tools.GetInstallType()
            If InstallType = NORROVIO.DriveControl.InstallType.ProgrammeOrdner Then
                ShowVirtualStoreInfo(anwendungsPfad)
            End If

            gApp.Environment.Config.Save()

            CheckNorrovioDbs()

            ActivationManager = New Activation.ActivationManager()

            ' On failure the reason from CheckCustomerMdb is shown as is, and startup stops before
            ' gApp.Init.
            Dim customerMdbUpdatedOK = CheckCustomerMdb()
            If Not customerMdbUpdatedOK.Value Then
                MessageBoxHelper.Show(customerMdbUpdatedOK.Comment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "NORROVIO")
                Exit Sub
            End If

            ' ConnectToDatabase writes the header of NORROVIO.dat, so startup stops here when the file
            ' cannot be written.
            Dim hasDatabaseAccessToWrite = Tools.FileAccessToWrite(gApp.Environment.Config.ConnectionStringNORROVIO.DataSource)
            If Not hasDatabaseAccessToWrite.Value Then
                MessageBoxHelper.Show(GetNoDatabaseAccessErrorMessage(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "NORROVIO")
                Exit Sub
            End If

            gApp.Init()
            ConnectToDatabase()

            Logger.Trace("Datenverbindung wurde aufgebaut.")
            DriveControl.Repositories.Repositories.UserVersion = Tools.CreateBenutzerversionObjekt()
            DriveControl.Repositories.Repositories.Current = New DriveControl.Repositories.Repositories(gApp.DataFactory, gApp.DataFactoryCustomer)
            ' Overrides the language left selected by the language loop inside ConnectToDatabase.
            gApp.Language.TwoLetterIsoLanguageName = gApp.Environment.Config.Sprache

            Nova.DbObject.DBApplication.Get.DataFactory = gApp.DataFactory

            '#############################################################################################################
            '### Bei ungültigen Zahlenformat-Einstellungen (Dezimaltrennzeichen = Tausendertrennzeichen) sofort abbrechen
            If Not SystemNumberSettingsValid() Then
                MessageBoxHelper.Show(gApp.Language.Text("SYSNumberFormatErr"), MessageBoxButtons.OK, MessageBoxIcon.Error, "NORROVIO")
                Exit Sub
            End If

            ' Skipped entirely with the command-line switch. Otherwise the license form runs its
            ' own message loop. Only a form closing with status Expired leads to a fresh
            ' activation check, and startup continues only if that check passes. Every other
            ' outcome ends the process with End.
            If Not CommandLine.LizenzierungIgnorieren AndAlso Not ActivationManager.ActivationOK Then
                Using lizenzierungForm = New UI.Lizenzierung.Lizenzierung
                    System.Windows.Forms.Application.Run(lizenzierungForm)
                    If lizenzierungForm.Status = KeyGeneration.LicenseState.Expired Then
                        ActivationManager = New Activation.ActivationManager
                        If Not ActivationManager.ActivationOK Then
                            End
                        End If
                    Else
                        End
                    End If
                End Using
            End If

            Dim initialApplikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation? = Nothing
            Dim initialeRegelstreckendatei As String = String.Empty
            ' The start screen is shown only when it is not suppressed and no file was given on
            ' the command line. Cancelling it ends startup. When it is skipped, both initial
            ' values keep their defaults, Nothing and an empty string.
            If Not CommandLine.SkipStartBildschirm AndAlso String.IsNullOrEmpty(CommandLine.Regelstreckendatei) Then
                Using frm = New StartBildschirm()
                    If frm.ShowDialog() <> DialogResult.OK Then Exit Sub
                    ' Without a file path a new project starts with the chosen application, or
                    ' Allgemein when none was chosen.
                    If String.IsNullOrEmpty(frm.DateiPfad) Then
                        initialApplikation = frm.GewaehlteApplikation.GetValueOrDefault(NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein)
                    Else
                        initialeRegelstreckendatei = frm.DateiPfad
                    End If
                End Using
            End If

            ' Not topmost while a debugger is attached, so the splash does not cover other windows
            ' during debugging.
            RadSplashScreenManager.TopMost = Not Debugger.IsAttached()
            RadSplashScreenManager.Show(GetType(Splash))
            ' OnAnwendungHochgefahren closes the splash once startup reports completion and then
            ' detaches itself, so it reacts only once.
            AddHandler NORROVIO.Application.AnwendungHochgefahren, AddressOf OnAnwendungHochgefahren

            SetTranslations()

            Dim GetriebedatenLaden As Boolean = CommandLine.FensaniaGetriebeLaden
            Logger.Trace("Laden der Repositories wird begonnen...")
            DriveControl.Repositories.Repositories.Init(GetriebedatenLaden)
            Logger.Trace("Laden der Repositories abgeschlossen.")

            Dim f As New MainForm(initialApplikation, initialeRegelstreckendatei)

            Logger.Trace("Ausführung des Hauptfensters wird gestartet...")
            ' Blocks until the main window closes. Only then does the Finally block detach the
            ' exception and language handlers.
            System.Windows.Forms.Application.Run(f)
        Catch ex As Exception
            ' Any startup exception is logged and possibly published, and then End terminates the
            ' process.
            HandleException(ex)
            End

        Finally
            RemoveHandler System.Windows.Forms.Application.ThreadException, AddressOf OnThreadException
            RemoveHandler NORROVIO.Application.SpracheGeändert, AddressOf SetTranslations
        End Try
    End Sub

    ''' <summary>
    ''' Opens gApp.DataFactory on NORROVIO.dat. Unless KeepDatabaseHeader is set, it loads data
    ''' through LadeDaten while the file's leading bytes are held open and rewritten. When the file
    ''' does not exist, nothing is opened and the method returns without error.
    ''' </summary>
    Public Sub ConnectToDatabase()

        Dim dbFile As String = gApp.Environment.Config.ConnectionStringNORROVIO.DataSource

        If IO.File.Exists(dbFile) Then
            ' With this switch the header is neither read nor rewritten. LadeDaten is also
            ' skipped, so no language texts or help controls are loaded here.
            If CommandLine.KeepDatabaseHeader Then
                gApp.DataFactory.Connection.Open()
                Exit Sub
            End If

            ' Upper bound 158 gives 159 bytes, the length read and written below.
            Dim Database(158) As Byte

            Dim fileLastWriteTime As Date = IO.File.GetLastWriteTime(dbFile)

            ' FileShare.ReadWrite lets the connection opened inside LadeDaten open the same file
            ' while this stream is still held.
            Using fileStream = New IO.FileStream(dbFile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
                fileStream.Read(Database, 0, 159)
                ' If opening fails with the header as read, the header is transformed, written
                ' back and loading is tried once more. A second failure leaves this method with
                ' the exception.
                Try
                    LadeDaten()
                Catch e As Exception When gApp.DataFactory.Connection.State <> System.Data.ConnectionState.Open
                    Database = Calc.Core.LagerLebensdauerRechner.Encrypt(Database, "<DATABASE_HEADER_KEY>")
                    fileStream.Position = 0
                    fileStream.Write(Database, 0, 159)
                    fileStream.Flush()
                    LadeDaten()
                End Try
                ' Runs after a successful load in either case. If the first LadeDaten succeeded,
                ' the file ends with Encrypt applied once to the bytes read; after the retry, it
                ' ends with Encrypt applied twice. Disposing the stream at End Using flushes this
                ' write.
                Database = Calc.Core.LagerLebensdauerRechner.Encrypt(Database, "<DATABASE_HEADER_KEY>")
                fileStream.Position = 0
                fileStream.Write(Database, 0, 159)
            End Using
            ' Restores the timestamp taken before the header was rewritten. CheckNorrovioDbs copies
            ' NORROVIO.Dat by comparing last write times, so the rewrite must not make this file look
            ' newer.
            IO.File.SetLastWriteTime(dbFile, fileLastWriteTime)
        End If

    End Sub

    ''' <summary>
    ''' Opening comes first, because both following loads read through the open connection.
    ''' </summary>
    Private Sub LadeDaten()
        gApp.DataFactory.Connection.Open()
        LoadAllLanguageTexts()
        gApp.LadeHelpNaviControls()
    End Sub

    ''' <summary>
    ''' Selects each language returned by the repository in turn and performs one text lookup per
    ''' language. The loop leaves the last language selected.
    ''' </summary>
    Private Sub LoadAllLanguageTexts()

        Dim repo = New DriveControl.Repositories.DropDownsRepository(gApp.DataFactory)
        'Es müssen alle Sprachen geladen werden, auch wenn sie nicht als Default eingestellt ist
        For Each language In repo.GetLanguages().Select(Function(l) l.LngID)
            gApp.Language.TwoLetterIsoLanguageName = language
            ' The returned text is discarded; the lookup is made only for what it does right after
            ' a language switch.
            Dim unused = gApp.Language.Text("asdf")
        Next

    End Sub

    ''' <summary>
    ''' Maps the configured language code to the Telerik grid localization provider. The code is
    ''' read from Config.Sprache, not from gApp.Language.
    ''' </summary>
    Private Sub SetTranslations()
        Select Case gApp.Environment.Config.Sprache
            Case "DE"
                Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New Nova.WinForms.TelerikExt.RadGridLocalizationProviders.GermanRadGridLocalizationProvider
            Case "EN"
                ' English clears any custom provider instead of assigning one.
                Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = Nothing
            Case "IT"
                Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New Nova.WinForms.TelerikExt.RadGridLocalizationProviders.ItalianRadGridLocalizationProvider
            Case "FR"
                Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New Nova.WinForms.TelerikExt.RadGridLocalizationProviders.FrenchRadGridLocalizationProvider
            Case "ES"
                Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New Nova.WinForms.TelerikExt.RadGridLocalizationProviders.SpanishRadGridLocalizationProvider
            Case "TR"
                Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New Nova.WinForms.TelerikExt.RadGridLocalizationProviders.TurkishRadGridLocalizationProvider
            Case "CN"
                Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New Nova.WinForms.TelerikExt.RadGridLocalizationProviders.ChineseRadGridLocalizationProvider
            ' An unlisted code throws. In Main this reaches the Catch block, and startup ends
            ' through HandleException.
            Case Else
                Throw New InvalidOperationException($"Für die Sprache '{gApp.Environment.Config.Sprache}' wurde kein RadGridLocalizationProvider festgelegt!")
        End Select

    End Sub

    ''' <summary>
    ''' Overload with the event-handler shape, which the AddHandler and RemoveHandler calls for
    ''' SpracheGeändert bind to. It simply reapplies the provider from the configuration.
    ''' </summary>
    Private Sub SetTranslations(sender As Object, e As System.EventArgs)
        SetTranslations()
    End Sub

    ''' <summary>
    ''' The theme object is only needed for its name and is disposed right after the application
    ''' theme is set.
    ''' </summary>
    Private Sub SetTheme()
        Using theme = New NorrovioTheme()
            Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = theme.ThemeName
        End Using
    End Sub

    ''' <summary>
    ''' Uses the current culture. For example, "." as group and "," as decimal separator passes, but
    ''' "." for both returns False.
    ''' </summary>
    Private Function SystemNumberSettingsValid() As Boolean
        Dim groupSeparator As String = Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
        Dim decimalSeparator As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        If groupSeparator.Equals(decimalSeparator) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only for program-folder or network-folder installs. For each of NORROVIO.dat and
    ''' NORROVIO.mdw, the copy in the program folder overwrites the one in the user path when it is
    ''' newer.
    ''' </summary>
    Private Sub CheckNorrovioDbs()
        Dim ins As NORROVIO.DriveControl.InstallType = Tools.GetInstallType()
        If ins = NORROVIO.DriveControl.InstallType.ProgrammeOrdner OrElse ins = NORROVIO.DriveControl.InstallType.NetzwerkOrdner Then
            Dim NORROVIODataPath As String = IO.Path.Combine(Nova.Tools.GetExePath(), "NORROVIO.dat")
            Dim NORROVIOMdwPath As String = IO.Path.Combine(Nova.Tools.GetExePath(), "NORROVIO.mdw")
            Dim NORROVIODataMasterPath As String = IO.Path.Combine(Tools.GetUserPath(), "NORROVIO.dat")
            Dim NORROVIOMdwMasterPath As String = IO.Path.Combine(Tools.GetUserPath(), "NORROVIO.mdw")

            ' A missing file reports a fixed very early time. So a missing user copy is created
            ' whenever the program folder holds the file, while a missing program-folder copy
            ' never triggers a copy.
            If IO.File.GetLastWriteTime(NORROVIODataPath) > IO.File.GetLastWriteTime(NORROVIODataMasterPath) Then
                IO.File.Copy(NORROVIODataPath, NORROVIODataMasterPath, True)
            End If

            If IO.File.GetLastWriteTime(NORROVIOMdwPath) > IO.File.GetLastWriteTime(NORROVIOMdwMasterPath) Then
                IO.File.Copy(NORROVIOMdwPath, NORROVIOMdwMasterPath, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reports failures as a False value with a message instead of throwing, so Main can display
    ''' the text and Init can throw it. The template is copied only when no customer database exists
    ''' yet, so existing data is not overwritten; pending database updates run afterwards.
    ''' </summary>
    Private Function CheckCustomerMdb() As Nova.Types.CommentedValue(Of Boolean)
        Dim customerDbPath As String = Tools.GetUserPath() & "Customer\"
        Dim customerDbName = "NORROVIOCustomer.mdb"
        Dim customerDbFullyQualifiedFileName = customerDbPath & customerDbName
        If Not IO.Directory.Exists(customerDbPath) Then
            Try
                IO.Directory.CreateDirectory(customerDbPath)
            Catch ex As Exception
                Return New Nova.Types.CommentedValue(Of Boolean)(False, $"Unexpected exception trying to create the directory [{customerDbPath}]: {vbCrLf}{ex.Message}")
            End Try
        End If

        Dim hasFileAccessToWrite = Tools.FileAccessToWrite(customerDbFullyQualifiedFileName)
        If Not hasFileAccessToWrite.Value Then
            'Wichtig: Raus hier, bevor etwas Unwiderrufliches passiert, falls NORROVIOCustomer.mdb noch durch eine andere NORROVIO-Instanz benutzt wird
            Return hasFileAccessToWrite
        End If

        If Not IO.File.Exists(customerDbFullyQualifiedFileName) Then
            IO.File.Copy(customerDbName, customerDbFullyQualifiedFileName)
        End If

        If DBUpdate.Base.UpdateFramework.UpdatesAvailable Then
            DBUpdate.Base.UpdateFramework.Update()
        End If

        Return New Nova.Types.CommentedValue(Of Boolean)(True)
    End Function

    ''' <summary>
    ''' Chosen by the operating-system culture rather than gApp.Language, because Main shows it
    ''' before ConnectToDatabase loads the language texts. Only LCID 1031 gets German; other German
    ''' cultures have different LCIDs and get English.
    ''' </summary>
    Private Function GetNoDatabaseAccessErrorMessage() As String
        Const LCID_DE As Integer = 1031
        Select Case System.Globalization.CultureInfo.CurrentCulture.LCID
            Case LCID_DE
                Return "NORROVIO kann nicht gestartet werden, da eine andere Instanz von NORROVIO oder eine fremde Anwendung bereits Zugriff auf die Datenbank (NORROVIO.dat) hat!"
            Case Else
                Return "NORROVIO cannot be run because the database (NORROVIO.dat) is used by another NORROVIO instance or another application!"
        End Select
    End Function

    Private Function GetDriveSerialNumberErrorMessage(laufwerksbuchstabe As String) As String
        Const LCID_DE As Integer = 1031
        Select Case System.Globalization.CultureInfo.CurrentCulture.LCID
            Case LCID_DE
                Return $"NORROVIO kann auf dem Laufwerk '{laufwerksbuchstabe}:\' nicht ausgeführt werden, da die Seriennummer des Laufwerks ungültig ist."
            Case Else
                Return $"NORROVIO cannot be run on drive '{laufwerksbuchstabe}:\' because drive's serial number is invalid."
        End Select
    End Function

    Private Function GetVirtualStoreInfoMessage(anwendungsPfad As String, virtualStorePfad As String) As String
        Return $"You are working with the virtual store folder! {vbCrLf}{vbCrLf}. " &
            $"Please grant write permissions on folder '{anwendungsPfad}' and delete the entire virtual store folder ({virtualStorePfad})."
    End Function

    ''' <summary>
    ''' Warns only when the virtual store for the application path is active, naming both folders in
    ''' the message.
    ''' </summary>
    Private Sub ShowVirtualStoreInfo(anwendungspfad As String)
        Dim virtualStore As Nova.Utility.VirtualStore = New Nova.Utility.VirtualStore(anwendungspfad)
        If virtualStore.IsVirtualStoreActive() Then
            MessageBoxHelper.Show(GetVirtualStoreInfoMessage(anwendungspfad, virtualStore.GetMyApplicationVirtualStorePath()),
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "NORROVIO Warning!")
        End If
    End Sub

    Private Function GetAnwendungspfad() As String
        Return Nova.Tools.AddDirSep(Nova.Tools.GetExePath())
    End Function

    ''' <summary>
    ''' The splash instance may already be gone, hence the null-conditional Dispose.
    ''' </summary>
    Private Sub OnAnwendungHochgefahren(sender As Object, e As System.EventArgs)
        RadSplashScreenManager.Close()
        RadSplashScreenManager.SplashInstance?.Dispose()
        RemoveHandler NORROVIO.Application.AnwendungHochgefahren, AddressOf OnAnwendungHochgefahren
    End Sub

    ''' <summary>
    ''' The wait cursor is set before the exception is handled.
    ''' </summary>
    Private Sub OnThreadException(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
        Cursor.Current = Cursors.WaitCursor
        HandleException(e.Exception)
    End Sub

    ''' <summary>
    ''' Logs every exception first. Three stack-trace patterns are then dropped without publishing,
    ''' and everything else goes to ExceptionHandler.Publish.
    ''' </summary>
    Public Sub HandleException(e As Exception)
        Logger.Error(e)

        ' Frame 0 is the method that threw. An ObjectDisposedException raised inside
        ' VerifyDispatch is ignored.
        If TypeOf (e) Is ObjectDisposedException Then
            Dim trace As StackTrace = New StackTrace(e)
            If trace.GetFrame(0).GetMethod().Name = "VerifyDispatch" Then
                Exit Sub
            End If
        End If

        ' The same test on the throwing method, here for NullReferenceException against the names
        ' listed in methodNames.
        If TypeOf (e) Is NullReferenceException Then
            Dim trace As StackTrace = New StackTrace(e)
            Dim methodNames As String() = New String() {"OnLostFocus", "i"}
            If methodNames.Contains(trace.GetFrame(0).GetMethod().Name) Then
                Exit Sub
            End If
        End If

        ' Here frame 1, the caller of the throwing method, is tested. An out-of-range argument
        ' thrown from a method called by ProcessMouseWheel or ScrollTo is logged but not shown.
        If TypeOf (e) Is ArgumentOutOfRangeException Then
            Dim trace As StackTrace = New StackTrace(e)
            Dim methodName As String = trace.GetFrame(1).GetMethod().Name
            If methodName = "ProcessMouseWheel" OrElse methodName = "ScrollTo" Then
                Exit Sub
            End If
        End If

        Dim exhandler = New ExceptionHandler(e)
        exhandler.Publish()
    End Sub

End Module
