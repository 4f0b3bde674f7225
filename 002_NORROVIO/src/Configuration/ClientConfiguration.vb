' Exposes the program's settings as typed properties over one layered configuration store, filling
' in defaults whenever a stored value is missing or empty. Simple settings are kept as strings:
' GetSetting and SetSetting pick the configuration level from the install type and give the key a
' level-specific name through GetConfigKey. Unit choices and recent files are kept in their own
' configuration sections; their setters edit the section and then report the changed level to the
' store. CadFilePath is the only setter that saves right away; otherwise Save writes the
' configuration on demand. Some defaults are looked up from the repositories on every read.
Imports NORROVIO.Configuration.RecentFiles
Imports NORROVIO.Configuration.UserUnitSettings
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Helpers
Imports NORROVIO.Lib.Enums
Imports Nova.Configuration
Imports Nova.Utility.Encryption
Imports PELNOVAN.Tools.Extensions

Namespace Configuration
	''' <summary>
	''' Konfiguration
	''' </summary>
	Public Class ClientConfiguration
		#Region "Konstanten und private statische Felder und Methoden"

		''' <summary>
		''' Winkelbeschleunigung in Grad pro Sekunde²
		''' </summary>
		Private Const WinkelbeschleunigungInGradProSekundeQuadrat As Double = 5729.577951
		''' <summary>
		''' Zusatz der bei den Userlocal Einträgen anghängt wird
		''' </summary>
		Private Const UserLocalConfigZusatz As String = "UserLocal"

		''' <summary>
		''' Zugriffsschlüssel für die Proxy Einstellungen.
		''' </summary>
		Private Const ProxySettingsEncryptionKey As String = "YOUR_PROXY_SETTINGS_KEY"

		''' <summary>
		''' Both connection-string fallbacks below use this provider name, so changing it affects
		''' the product database and the customer database alike.
		''' </summary>
		Private Shared Function GetOleDbProvider() As String
			Return "Microsoft.Jet.OLEDB.4.0"
		End Function

#End Region

		''' <summary>
		''' Every read and write in this class goes through this one store. The level used is worked
		''' out again on every call, so a change in install type takes effect at once.
		''' </summary>
		Private ReadOnly _config As New Nova.Configuration.Configuration(True)


		''' <summary>
		''' Gibt die Serviceurl zurück, die kopiert und eingefügt werden kann.
		''' </summary>
		Public ReadOnly Property ServiceUrl() As String
			Get


				' Admin mode picks the test server. The appSettings lookup below replaces that
				' choice whenever the key is present, because If(...) only falls back on Nothing,
				' so even an empty value would be used as it is.
				Dim serverAddress = ""
				If CommandLine.Adminmodus Then serverAddress = "http://test.norrovio-service.example" Else serverAddress = "https://www.norrovio-service.example"
				' An appSettings key ServiceUrl (without trailing slash) points it elsewhere, e.g. at a local server.
				serverAddress = If(System.Configuration.ConfigurationManager.AppSettings("ServiceUrl"), serverAddress)
				' A single "/" is always added, and ServiceUrlWithLng depends on it when it
				' appends the language code directly.
				Return $"{serverAddress}/"
			End Get
		End Property
		''' <summary>
		''' Gibt die Service-Url inklusive Sprache zurück.
		''' </summary>
		Public ReadOnly Property ServiceUrlWithLng() As String
			Get
				Dim spracheKurz As String
				' Lower-cases the two-letter code of the application's current language, for
				' example "DE" becomes "de".
				spracheKurz = Main.gApp.Language.TwoLetterIsoLanguageName.ToLower()
				' Turns every "cn" in the code into "zh-cn" without regard to case, so "cn" gives
				' "zh-cn" and "de" stays "de". The result is appended with no separator, for
				' example ServiceUrl + "de".
				spracheKurz = System.Text.RegularExpressions.Regex.Replace(spracheKurz, "cn", "zh-cn", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
				Return $"{ServiceUrl}{spracheKurz}"
			End Get
		End Property

		Public ReadOnly Property ConnectionStringNORROVIO() As Nova.Utility.ConnectionString
			Get
				Dim connectionString As String

				' ConnectionString aus der app.config lesen bzw. erzeugen 
				' Dokumentation https://www.connectionstrings.com/microsoft-jet-oledb-4-0/
				connectionString = GetSetting("ConnectionStringNORROVIO")
				' With no stored connection string, a Jet connection string is built in read-only
				' mode. It points to the data file and the workgroup file in the user path.
				' Tools.GetUserPath is joined straight to the file names, so it has to end with a
				' path separator.
				If String.IsNullOrEmpty(connectionString) Then
					connectionString = $"Provider={GetOleDbProvider()}; Data Source={Tools.GetUserPath()}NORROVIO.dat; Jet OLEDB:Database Password=YOUR_DATABASE_PASSWORD; Jet OLEDB:System Database={Tools.GetUserPath()}NORROVIO.mdw; User ID=NCPuser; Password=YOUR_USER_PASSWORD; Mode=Read;"
					Return New Nova.Utility.ConnectionString(connectionString)
				Else
					Return New Nova.Utility.ConnectionString(connectionString)
				End If
			End Get
		End Property
		Public ReadOnly Property ConnectionStringCustomer() As Nova.Utility.ConnectionString
			Get
				Dim cs As String

				' ConnectionString aus der app.config lesen bzw. erzeugen 
				cs = GetSetting("ConnectionStringCustomer")
				' The customer database is looked for in a Customer subfolder of the user path
				' and, unlike the product database, is opened read-write.
				If String.IsNullOrEmpty(cs) Then
					Return New Nova.Utility.ConnectionString($"Provider={GetOleDbProvider()}; Data Source={Tools.GetUserPath()}Customer\NORROVIOCustomer.mdb; Jet OLEDB:Database Password=YOUR_CUSTOMER_DATABASE_PASSWORD; Mode=ReadWrite;")
				Else
					Return New Nova.Utility.ConnectionString(cs)
				End If
			End Get
		End Property

		''' <summary>
		''' Max Lambdawert im gültigen Bereich ( gelber Bereich )
		''' </summary>
		Public Property LambdaWertGruen() As Integer
			Get
				Dim erg As Integer
				Dim st As String = GetSetting("LambdaWertGruen")
				' With no stored value the default is 10, which is below LambdaWertGelb's default
				' of 15. Nothing enforces that order when either value is set.
				If String.IsNullOrEmpty(st) Then
					erg = 10
				Else
					' CInt throws InvalidCastException if the stored text is not numeric.
					erg = CInt(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Integer)
				SetSetting("LambdaWertGruen", CStr(value))
			End Set
		End Property


		''' <summary>
		''' Max Lambdawert im zulässigen Bereich ( orangener Bereich )
		''' </summary>
		Public Property LambdaWertGelb() As Integer
			Get
				Dim erg As Integer
				Dim st As String = GetSetting("LambdaWertGelb")
				' Default 15. The value is stored as the text CStr produces and read back with
				' CInt.
				If String.IsNullOrEmpty(st) Then
					erg = 15
				Else
					erg = CInt(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Integer)
				SetSetting("LambdaWertGelb", CStr(value))
			End Set
		End Property

		Public Property MessuhrenAnzeigen() As Boolean
			Get
				Dim erg As Boolean
				Const Key As String = "MessuhrenAnzeigen"
				Dim st As String = GetSetting(Key)
				' Default True. CStr writes "True" or "False", and CBool reads these back.
				If String.IsNullOrEmpty(st) Then
					erg = True
				Else
					erg = CBool(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Boolean)
				SetSetting("MessuhrenAnzeigen", CStr(value))
			End Set
		End Property

		' Neue Version 3.5.7.0
		''' <summary>
		''' Der Pfad zu den Help Templates, Standardwert "Templates"
		''' </summary>
		Public Property HelpTemplatePath() As String
			Get
				Dim erg As String
				Dim st As String = GetSetting("HelpTemplatePath")
				' The default "Templates" is a relative path, so it resolves against whatever base
				' the caller uses.
				If String.IsNullOrEmpty(st) Then
					erg = "Templates"
				Else
					erg = st
				End If
				Return erg
			End Get
			Set(ByVal value As String)
				SetSetting("HelpTemplatePath", value)
			End Set
		End Property

		''' <summary>
		''' Sprache im 2-stelligen-ISO-Format (z.B. "EN" oder "DE")
		''' </summary>
		Public Property Sprache() As String
			Get
				Dim erg As String
				Dim st As String = GetSetting("Sprache")
				' The default is not written back, so the language list is fetched again from the
				' repository on every read until a value is set.
				If String.IsNullOrEmpty(st) Then
					Dim alleSprachen As List(Of Language) = Repositories.Current.DropDownsRepository.GetLanguages()
					' The operating system's UI language is upper-cased so that it can be compared
					' with LngID. For example, "fr" becomes "FR" and is used only if the
					' repository lists "FR"; otherwise the result is "EN".
					Dim se As String = System.Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName.ToUpper
					Dim alleSprachenKurz = alleSprachen.Select(Function(lng) lng.LngID).ToArray
					If alleSprachenKurz.Contains(se) Then
						erg = se
					Else
						erg = "EN"
					End If
				Else
					erg = st
				End If
				Return erg
			End Get
			Set(ByVal value As String)
				SetSetting("Sprache", value)
			End Set
		End Property

		Public Property AnzeigeRitzelspalten() As String()
			Get
				Dim erg As String()
				Dim st As String = GetSetting("AnzeigeRitzelspalten")
				' An empty stored string also gives the defaults, so setting an empty array makes
				' the next read return the standard pinion columns again.
				If String.IsNullOrEmpty(st) Then
					Dim standardspalten As List(Of Tabellenspalte) = GridColumnsHelper.GetStandardRitzelspalten()
					Return standardspalten.Select(Function(col) col.FeldnameDB).ToArray
				Else
					' Column field names are kept as one ";"-joined string, so a name that itself
					' contains ";" would come back as two entries.
					erg = st.Split(CChar(";"))
					Return (erg)
				End If
			End Get
			Set(ByVal value As String())
				' String.Join throws ArgumentNullException when value is Nothing.
				SetSetting("AnzeigeRitzelspalten", String.Join(";", value))
			End Set
		End Property
		Public Property AnzeigeGetriebespalten() As String()
			Get
				Dim erg As String()
				Dim st As String = GetSetting("AnzeigeGetriebespalten")
				' Same scheme as the pinion columns, with the standard gearbox columns as the
				' default.
				If String.IsNullOrEmpty(st) Then
					Dim standardspalten As List(Of Tabellenspalte) = GridColumnsHelper.GetStandardGetriebespalten()
					Return standardspalten.Select(Function(col) col.FeldnameDB).ToArray
				Else
					erg = st.Split(CChar(";"))
					Return (erg)
				End If
			End Get
			Set(ByVal value As String())
				SetSetting("AnzeigeGetriebespalten", String.Join(";", value))
			End Set
		End Property
		Public Property AnzeigeMotorspalten() As String()
			Get
				Dim erg As String()
				Dim st As String = GetSetting("AnzeigeMotorspalten")
				' Same scheme again, with the standard motor columns as the default.
				If String.IsNullOrEmpty(st) Then
					Dim standardspalten As List(Of Tabellenspalte) = GridColumnsHelper.GetStandardMotorspalten()
					Return standardspalten.Select(Function(col) col.FeldnameDB).ToArray
				Else
					erg = st.Split(CChar(";"))
					Return (erg)
				End If
			End Get
			Set(ByVal value As String())
				SetSetting("AnzeigeMotorspalten", String.Join(";", value))
			End Set
		End Property

		''' <summary>
		''' Einheitensystem ( metrisch = 1 oder imperial = 2 ) 
		''' </summary>
		Public Property Einheitensystem() As Einheitensystem
			Get
				' The unit section stores 0 when nothing is chosen, and that reads as Metrisch.
				If (UserUnitSettings.Einheitensystem <> 0) Then
					Return UserUnitSettings.Einheitensystem
				Else
					Return Einheitensystem.Metrisch
				End If
			End Get
			Set(ByVal value As Einheitensystem)
				' The section is changed in memory first. LevelChanged is then told which level
				' was modified, so that the store can treat it as changed.
				UserUnitSettings.Einheitensystem = value
				_config.LevelChanged(GetConfigurationLevelId())
			End Set
		End Property

		''' <summary>
		''' Die ausgewählten Benutzereinheiten <see cref="NORROVIO.DriveControl.Einheiten.Maß" />
		''' </summary>
		Public Property Benutzereinheiten() As Dictionary(Of NORROVIO.DriveControl.Einheiten.Maß, Short)
			Get
				' Benutzereinheiten im Configfile
				Dim b As Dictionary(Of NORROVIO.DriveControl.Einheiten.Maß, Short) = UserUnitSettings.Elements.AsList.ToDictionary(Function(unit) unit.MassID, Function(unit) unit.EinheitenID)

				' Fehlende Einheiten in der Config(z.B.Kraft, Mit xxx neu erscheinenden Einheiten). => Default Einheiten aus Datenbank herausfinden und hinzufügen.
				Dim allDbUnits As List(Of Maß) = Repositories.Current.EinheitRepository.GetMaße

				For Each alleDbMaß As Maß In allDbUnits
					' Only measures that are missing from the section are added, always with their
					' metric default unit, whatever Einheitensystem says. These additions are not
					' written back. ToDictionary on the line above throws if the section holds the
					' same MassID twice.
					b.AddIfNotContainsKey(alleDbMaß.MassID, alleDbMaß.DefaultEinheitenIDMetrisch)
				Next alleDbMaß

				Return b
			End Get
			Set(ByVal value As Dictionary(Of NORROVIO.DriveControl.Einheiten.Maß, Short))
				' The section is replaced as a whole. Passing Nothing leaves it empty, so the
				' getter then returns only the database defaults.
				UserUnitSettings.Elements.Clear()
				If value IsNot Nothing Then
					For Each unit In value
						UserUnitSettings.Elements.Add(New UserUnitElement() With {.MassID = unit.Key, .EinheitenID = unit.Value})
					Next unit
				End If
				_config.LevelChanged(GetConfigurationLevelId())
			End Set
		End Property

		''' <summary>
		''' Liste mit den zuletzt verwendeten Dateien
		''' </summary>
		Public Property ZuletztVerwendeteDateien() As NORROVIO.Lib.Queue(Of String)
			Get
				Dim dateinamen As IEnumerable(Of String) = Me.RecentFiles.Elements.AsList().Select(Function(element) element.Dateiname)
				' The stored file names, in section order, are passed to the library queue
				' together with 10 and True.
				Dim theQueue As New NORROVIO.Lib.Queue(Of String)(dateinamen, 10, True)
				Return theQueue
			End Get
			Set(ByVal value As NORROVIO.Lib.Queue(Of String))
				RecentFiles.Elements.Clear()
				If value IsNot Nothing Then
					' The file names are written back in the order that the queue's ToArray
					' returns them.
					RecentFiles.Elements.AddRange(From dateiName In value.ToArray() Select New RecentFileElement() With {.Dateiname = dateiName})
				End If
				_config.LevelChanged(GetConfigurationLevelId())
			End Set
		End Property

		''' <summary>
		''' Repräsentiert den Expertenmodus in der Anwendung
		''' </summary>
		Public Property Expertenmodus() As Boolean
			Get
				Const Key As String = "Expertenmodus"
				Dim erg As Boolean
				Dim st As String = GetSetting(Key)
				' Default False, so expert mode is off until it is stored explicitly.
				If String.IsNullOrEmpty(st) Then
					erg = False
				Else
					erg = CBool(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Boolean)
				SetSetting("Expertenmodus", CStr(value))
			End Set
		End Property
		''' <summary>
		''' Anstatt von Komma oder Punkt wird das MS-Trennzeichen verwendet (Punkt: Englisch; Komma: Deutsch)
		''' </summary>
		Public Property TrennzeichenVomBetriebsSystemVerwenden() As Boolean
			Get
				Dim erg As Boolean
				Const Key As String = "TrennzeichenVomBetriebsSystemVerwenden"
				Dim st As String = GetSetting(Key)
				' Default True, so the operating system's separators apply until this is turned
				' off.
				If String.IsNullOrEmpty(st) Then
					erg = True
				Else
					erg = CBool(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Boolean)
				SetSetting("TrennzeichenVomBetriebsSystemVerwenden", CStr(value))
			End Set
		End Property
		''' <summary>
		''' Dezimal-Trennzeichen
		''' </summary>
		Public Property DezimalTrennzeichen() As Char
			Get
				Dim erg As Char
				Const Key As String = "DezimalTrennzeichen"
				Dim st As String = GetSetting(Key)
				' Missing gives Nothing, which is the character with code 0. CChar keeps only the
				' first character of a stored string.
				If String.IsNullOrEmpty(st) Then
					erg = Nothing
				Else
					erg = CChar(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Char)
				SetSetting("DezimalTrennzeichen", CStr(value))
			End Set
		End Property

		''' <summary>
		''' Der Grenzwert für Sprungbeschleunigung aus der app.config lesen ( Bei Vorgabe keine Darstellung in der Kurve )
		''' </summary>
		Public Property GrenzwertSprungbeschleunigung() As Double
			Get
				Dim st As String = GetSetting("GrenzwertSprungbeschleunigung")
				If String.IsNullOrEmpty(st) Then
					' Falls back to the class constant when nothing is stored.
					Return (WinkelbeschleunigungInGradProSekundeQuadrat)
				Else
					' CStr in the setter and CDbl here both use the current culture, so the value
					' round-trips only if the culture has not changed in between.
					Return CDbl(st)
				End If
			End Get
			Set(ByVal value As Double)
				SetSetting("GrenzwertSprungbeschleunigung", CStr(value))
			End Set
		End Property

		''' <summary>
		''' TausenderTrennzeichen ;
		''' </summary>
		Public Property TausenderTrennzeichen() As Char
			Get
				Dim erg As Char
				Const Key As String = "TausenderTrennzeichen"
				Dim st As String = GetSetting(Key)
				' Handled like DezimalTrennzeichen: missing gives the character with code 0, and
				' only the first character of a stored string is used.
				If String.IsNullOrEmpty(st) Then
					erg = Nothing
				Else
					erg = CChar(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Char)
				SetSetting("TausenderTrennzeichen", CStr(value))
			End Set
		End Property
		''' <summary>
		''' Eingabe Werte bei Einheitenumrechnung umrechnen, zB. bei 5mm = Ja umrechnen in Meter, =Nein => nur Label umbenennen
		''' </summary>
		Public Property EingabeWerteUmrechnenBeiEinheitenAenderung() As Boolean
			Get
				Dim erg As Boolean
				Const Key As String = "EingabeWerteUmrechnenBeiEinheitenAenderung"
				Dim st As String = GetSetting(Key)
				' Default True, so input values are converted when the unit changes, not just
				' relabelled.
				If String.IsNullOrEmpty(st) Then
					erg = True
				Else
					erg = CBool(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Boolean)
				SetSetting("EingabeWerteUmrechnenBeiEinheitenAenderung", CStr(value))
			End Set
		End Property

#Region "Neue Konfig Settings V5.0.2.0 "

		Public Property AutoTracing() As Boolean
			Get
				Dim erg As Boolean
				Const Key As String = "AutoTracing"
				Dim st As String = GetSetting(Key)
				' Default False.
				If String.IsNullOrEmpty(st) Then
					erg = False
				Else
					erg = CBool(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Boolean)
				SetSetting("AutoTracing", CStr(value))
			End Set
		End Property

		'Angemeldeter Benutzer in der NORROVIO Prod DB
		Public Property Benutzerversion() As Benutzerversion
			Get
				Const Key As String = "Benutzerversion"
				Dim erg As Benutzerversion
				Dim st As String = GetSetting(Key)
				' Missing gives Kunde. Otherwise the stored integer is cast straight to the enum,
				' and a number that matches no member still gets through as that number.
				If String.IsNullOrEmpty(st) Then
					erg = NORROVIO.DriveControl.Entities.Benutzerversion.Kunde
				Else
					Dim dbUserVersion As Integer = CInt(st)
					erg = CType(dbUserVersion, Benutzerversion)
				End If
				Return erg
			End Get
			Set(value As Benutzerversion)
				' The value is stored as its underlying integer, not its name, so it matches the
				' CInt parse in the getter.
				SetSetting("Benutzerversion", CStr(CInt(value)))
			End Set
		End Property

		Public Property ReleaseinformationenAnzeigen() As Boolean
			Get
				Dim erg As Boolean
				Const Key As String = "ReleaseinformationenAnzeigen"
				Dim st As String = GetSetting(Key)
				' Default True.
				If String.IsNullOrEmpty(st) Then
					erg = True
				Else
					erg = CBool(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Boolean)
				SetSetting("ReleaseinformationenAnzeigen", CStr(value))
			End Set
		End Property


#End Region

		Private ReadOnly Property UserUnitSettings() As UserUnitSettingsSection
			Get
				' The section is fetched from the configuration of the current level every time,
				' so it always belongs to the same level that GetSetting uses.
				Return UserUnitSettingsSection.Get(GetConfiguration())
			End Get
		End Property

		Private ReadOnly Property RecentFiles As RecentFilesSection
			Get
				' Same lookup for the recent-files section.
				Return RecentFilesSection.Get(GetConfiguration())
			End Get
		End Property


		Public ReadOnly Property UserLocalFilePath() As String
			Get
				' Unlike most members here, this always uses the UserLocal level, whatever the
				' install type, and returns only the folder of that file.
				Return System.IO.Path.GetDirectoryName(_config.Configurations(ConfigurationLevelID.UserLocal).FilePath)
			End Get
		End Property
		Public ReadOnly Property UserRoamingFilePath() As String
			Get
				' Always uses the UserRoaming level's file folder.
				Return System.IO.Path.GetDirectoryName(_config.Configurations(ConfigurationLevelID.UserRoaming).FilePath)
			End Get
		End Property

		''' <summary>
		''' Die Url für die Onlineaktualisierung
		''' </summary>
		Public ReadOnly Property UpdateUrl As String
			Get
				Dim url As String
				' Admin mode picks the test update address.
				If CommandLine.Adminmodus Then url = "https://onlineupdate.vendor.example/norrovio4/update.aspx?app=YOUR_UPDATE_APP_ID_TEST" Else url = "https://onlineupdate.vendor.example/norrovio4/update.aspx?app=YOUR_UPDATE_APP_ID"
				' An appSettings key UpdateUrl replaces the whole address, e.g. with a local server's.
				url = If(System.Configuration.ConfigurationManager.AppSettings("UpdateUrl"), url)
				Return url
			End Get
		End Property

		''' <summary>
		''' files.txt und Maßhilfe PDF wird aus diesem Verzeichnis gelesen.
		''' </summary>
		Public Property CadFilePath() As String
			Get
				Dim res As String

				Dim erg As String = GetSetting("CadFilePath")
				' With no stored path, the user's Documents folder is used.
				If String.IsNullOrEmpty(erg) Then
					res = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
				Else
					res = erg
				End If
				Return res
			End Get
			Set(ByVal value As String)
				SetSetting("CadFilePath", value)
				' Unlike the other setters, this one writes the configuration at once.
				_config.SaveConfiguration()
			End Set
		End Property


		''' <summary>
		''' Die Authentifizierung für Proxy <see cref="ProxyAuthentifizierung" /> 
		''' </summary>
		Public Property ProxyAuthentifizierung() As ProxyAuthentifizierung
			Get

				Dim erg As ProxyAuthentifizierung
				Dim st As String = GetSetting("ProxyAuthentifizierung")
				' Missing gives Keine. Otherwise the stored integer is cast to the enum without
				' checking that it is a defined member.
				If String.IsNullOrEmpty(st) Then
					erg = ProxyAuthentifizierung.Keine
				Else
					erg = CType(CInt(st), ProxyAuthentifizierung)
				End If
				Return erg

			End Get
			Set(value As ProxyAuthentifizierung)
				SetSetting("ProxyAuthentifizierung", CStr(CInt(value)))
			End Set
		End Property

		''' <summary>
		''' Proxy Benutzer
		''' </summary>
		Public Property ProxyBenutzer() As String
			Get
				' There is no default, so callers get whatever the store returns for a missing
				' key.
				Return GetSetting("ProxyBenutzer")
			End Get
			Set(ByVal value As String)
				SetSetting("ProxyBenutzer", value)
			End Set
		End Property

		''' <summary>
		''' Proxy Passwort wird verschlüsselt in der Config gespeichert.
		''' </summary>
		Public Property ProxyPasswort() As String
			Get
				Const Key As String = "ProxyPasswort"
				Dim erg As String
				Dim st As String = GetSetting(Key)
				' A value made only of whitespace counts as missing and gives Nothing. Anything
				' else goes through Decrypt with the class key.
				If String.IsNullOrWhiteSpace(st) Then
					erg = Nothing
				Else
					erg = Decrypt(st, ProxySettingsEncryptionKey)
				End If
				Return erg
			End Get
			Set(ByVal value As String)
				' Only the encrypted form is stored. The getter reverses it with the same key, so
				' changing ProxySettingsEncryptionKey makes earlier stored passwords unreadable.
				Dim encryptedPassword As String = Encrypt(value, ProxySettingsEncryptionKey)

				SetSetting("ProxyPasswort", encryptedPassword)
			End Set
		End Property

		''' <summary>
		''' Proxy Domäne
		''' </summary>
		Public Property ProxyDomäne() As String
			Get
				' Raw stored value, with no default.
				Return GetSetting("ProxyDomäne")
			End Get
			Set(ByVal value As String)
				SetSetting("ProxyDomäne", value)
			End Set
		End Property


		''' <summary>
		''' ComboListe für die Auswahl des Herstellers für Suchen Abfrage im Teil Motorprio
		''' </summary>
		Public Property MotorenHerstellerAuswahl() As List(Of String)
			Get
				Const Key As String = "MotorenHerstellerAuswahl"
				Dim erg As List(Of String)
				Dim st As String = GetSetting(Key)
				' An empty stored string means no selection was saved, and every distinct
				' manufacturer in the motor repository is offered. Setting an empty list stores
				' "", which brings that default back.
				If String.IsNullOrEmpty(st) Then
					Dim packages = Repositories.Current.MotorRepository.GetMotoren()
					erg = packages.Select(Function(m) m.Hersteller).Distinct().ToList()

				Else
					erg = st.Split(CChar(";")).ToList()
				End If
				Return erg
			End Get
			Set(ByVal value As List(Of String))
				SetSetting("MotorenHerstellerAuswahl", String.Join(";", value))
			End Set
		End Property

		Public Property GetriebeserieAuswahl As String()
			Get
				Const key = "GetriebeserieAuswahl"
				Dim erg As String()
				Dim st As String = GetSetting(key)
				If String.IsNullOrEmpty(st) Then
					' Works like MotorenHerstellerAuswahl, using the distinct series of all
					' gearboxes.
					Dim gear = Repositories.Current.GetriebeRepository.GetGetriebe()
					erg = gear.Select(Function(m) m.Serie).Distinct().ToArray()
				Else
					erg = st.Split(CChar(";"))
				End If
				Return erg
			End Get
			Set(ByVal value As String())
				SetSetting("GetriebeserieAuswahl", String.Join(";", value))
			End Set
		End Property

		''' <summary>
		''' Für die Fensteranordnung wiederherstellen
		''' </summary>
		Public Property ZuletztVerwendeterMonitor() As Screen
			Get
				' The stored device name is compared with each connected screen. If that monitor
				' is gone or no name is stored, the primary screen is returned.
				Dim erg As Screen = Screen.AllScreens.FirstOrDefault(Function(monitor) monitor.DeviceName.Equals(GetSetting("ZuletztVerwendeterMonitor")))
				Return If(erg, Screen.PrimaryScreen)
			End Get
			Set(ByVal value As Screen)
				' value must not be Nothing, because its DeviceName is read directly.
				SetSetting("ZuletztVerwendeterMonitor", value.DeviceName)
			End Set
		End Property

		''' <summary>
		''' Die letzte bekannte Bildschirmposition des Hauptfensters
		''' </summary>
		Public Property LetzteFensterposition() As Point
			Get
				Dim positionString As String = GetSetting("LetzteFensterposition")
				' Point.Empty, that is (0, 0), means no position has been stored.
				If String.IsNullOrEmpty(positionString) Then Return Point.Empty

				' Expects the "x,y" text that the setter writes, for example "-1920,35".
				Dim pos = PointRegex.Match(positionString).Groups

				' If the text does not match, the groups are empty and Integer.Parse throws
				' FormatException. A match with a fractional part such as "10.5" throws as well.
				Dim x As Integer = Integer.Parse(pos(1).Value)
				Dim y As Integer = Integer.Parse(pos(2).Value)

				Return New Point(x, y)
			End Get
			Set(value As Point)
				SetSetting("LetzteFensterposition", $"{value.X},{value.Y}")
			End Set
		End Property

		''' <summary>
		''' Matches two numbers separated by a comma. Each may have a leading minus and a "."
		''' decimal part. For "96,120" group 1 is "96" and group 2 is "120". The comma acts as the
		''' separator, so the numbers must not use a decimal comma.
		''' </summary>
		Private Shared ReadOnly PointRegex As New System.Text.RegularExpressions.Regex("(-?\d+\.?\d*),(-?\d+\.?\d*)", System.Text.RegularExpressions.RegexOptions.Compiled)

		''' <summary>
		''' Die letzte bekannte DPI-Einstellung des zuletzt verwendeten Monitors
		''' </summary>
		Public Property ZuletztVerwendeterMonitorDpi() As SizeF
			Get
				Dim dpiString As String = GetSetting("ZuletztVerwendeterMonitorDpi")
				' 100 by 100 is the default both when nothing is stored and when the stored text
				' does not match.
				If String.IsNullOrEmpty(dpiString) Then Return New SizeF(100, 100)

				Dim res = PointRegex.Match(dpiString).Groups

				If Not (res(1).Success AndAlso res(2).Success) Then
					Return New SizeF(100, 100)
				End If

				Try
					' The invariant culture matches the setter's formatting, so "1.5" reads as 1.5
					' whatever the user's culture is.
					Dim x As Single = Single.Parse(res(1).Value, System.Globalization.CultureInfo.InvariantCulture)
					Dim y As Single = Single.Parse(res(2).Value, System.Globalization.CultureInfo.InvariantCulture)

					Return New SizeF(x, y)

				Catch ex As Exception
					' Any parse failure is rethrown as a plain Exception whose message holds both
					' group values and the original message.
					Throw New Exception($"Parsing did not work: {res(1).Value}, {res(2).Value} {vbCrLf} {ex.Message}")

				End Try
			End Get
			Set(value As SizeF)
				' The invariant culture is used so that a culture with a decimal comma, such as
				' "1,5", cannot add a second comma that would break PointRegex.
				Dim xString = value.Width.ToString(System.Globalization.CultureInfo.InvariantCulture)
				Dim yString = value.Height.ToString(System.Globalization.CultureInfo.InvariantCulture)

				SetSetting("ZuletztVerwendeterMonitorDpi", $"{xString},{yString}")
			End Set
		End Property

		''' <summary>
		''' Soll die Fensteranordnung wiederhergestellt werden
		''' </summary>
		Public Property FensteranordnungWiederherstellen() As Boolean
			Get
				Dim res = GetSetting("FensteranordnungWiederherstellen")

				' Default True. Boolean.Parse accepts only "True" or "False", ignoring case, and
				' throws on any other text.
				If String.IsNullOrEmpty(res) Then
					Return True
				Else
					Return Boolean.Parse(res)
				End If

			End Get
			Set(ByVal value As Boolean)
				SetSetting("FensteranordnungWiederherstellen", CStr(value))
			End Set
		End Property


		Public Property ErgebnisseEingabefelderMarkieren() As Boolean
			Get
				Const Key As String = "ErgebnisseEingabefelderMarkieren"
				Dim erg As Boolean
				Dim st As String = GetSetting(Key)
				' Default True.
				If String.IsNullOrEmpty(st) Then
					erg = True
				Else
					erg = CBool(st)
				End If
				Return (erg)
			End Get
			Set(ByVal value As Boolean)
				SetSetting("ErgebnisseEingabefelderMarkieren", CStr(value))
			End Set
		End Property

		Public Property RegelstreckenErgebnisUnitTestPfad() As String
			Get
				Const Key As String = "RegelstreckenErgebnisUnitTestPfad"
				' Raw stored value, with no default.
				Return GetSetting(Key)
			End Get
			Set(ByVal value As String)
				SetSetting("RegelstreckenErgebnisUnitTestPfad", value)
			End Set
		End Property

		Public ReadOnly Property InstallationType() As NORROVIO.DriveControl.InstallType?
			Get
				Const Key As String = "InstallationType"

				' This overload reads the plain key at the AppAllUser level, with no suffix,
				' whatever the current install type is.
				Dim enumString = GetSetting(Key, ConfigurationLevelID.AppAllUser)
				Dim inst As NORROVIO.DriveControl.InstallType
				' Enum.TryParse infers InstallType from inst. Text that is missing or unparsable
				' gives Nothing rather than an exception.
				If [Enum].TryParse(enumString, inst) Then
					Return inst
				Else
					Return Nothing
				End If
			End Get
		End Property

		Public Sub Save()
			' Writes the whole store, including string settings changed through SetSetting and
			' sections edited in memory.
			_config.SaveConfiguration()
		End Sub

		Private Function GetConfigurationLevelId() As ConfigurationLevelID
			' Maps the install type to the level every setting uses. A freely chosen folder keeps
			' settings for all users of the application. The program folder and network folder
			' keep them per user and local. Any other install type throws, so every setting access
			' fails in that case.
			Select Case Tools.GetInstallType()
				Case NORROVIO.DriveControl.InstallType.FreiWaehlbarerOrdner
					Return ConfigurationLevelID.AppAllUser
				Case NORROVIO.DriveControl.InstallType.ProgrammeOrdner, NORROVIO.DriveControl.InstallType.NetzwerkOrdner
					Return ConfigurationLevelID.UserLocal
				Case Else
					Throw New PELNOVAN.Tools.UnhandledEnumValueException(Tools.GetInstallType())
			End Select
		End Function

		Private Function GetConfiguration() As System.Configuration.Configuration
			' Resolved on each call, so the sections always follow the current install type.
			Dim configLevel = GetConfigurationLevelId()
			Return _config.Configurations(configLevel)
		End Function

		Private Function GetSetting(ByVal key As String) As String
			' The key first goes through GetConfigKey, so reads and writes address the same
			' level-specific name.
			Return _config.Setting(GetConfigKey(key), GetConfigurationLevelId())
		End Function

		Private Function GetSetting(ByVal key As String, configurationLevel As ConfigurationLevelID) As String
			' Skips GetConfigKey, so the key is used exactly as given.
			Return _config.Setting(key, configurationLevel)
		End Function
		''' <summary>
		''' SetSetting für die Values
		''' </summary>
		''' <param name="key"></param>
		''' <param name="value"></param>
		Private Sub SetSetting(ByVal key As String, ByVal value As String)
			' Uses the same key and level as GetSetting, which is why a value set here is what the
			' matching getter reads back.
			_config.Setting(GetConfigKey(key), GetConfigurationLevelId()) = value
		End Sub

		''' <summary>
		''' Liefert den Configkey für ein Setting
		''' </summary>
		''' <param name="key"></param>
		Private Function GetConfigKey(key As String) As String
			' At the UserLocal level a suffix is appended, so "Sprache" becomes
			' "SpracheUserLocal". At AppAllUser the key stays as it is, which means values stored
			' under one install type are not seen under the other.
			Dim configLevel = GetConfigurationLevelId()

			If (configLevel = ConfigurationLevelID.UserLocal) Then key = key & UserLocalConfigZusatz

			Return key
		End Function

	End Class
End Namespace
