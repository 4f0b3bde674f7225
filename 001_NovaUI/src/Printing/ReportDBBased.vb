' Keeps, per report name, which printer and paper source to use. The mapping is stored either in
' the SQL table ReportPrinterMapping, keyed by report and computer name, or as serialized settings
' in an AppSettings-style configuration section named printerSettings. ReportBase holds the name
' and the current PrinterSettings; assigning Report makes the subclass's GetPrinterSettings load
' them, and Refresh simply reassigns the name. Reports picks the subclass by save mode, hands out
' one object per name, attaches a shared paper-source cache and creates missing stored entries in
' Check. DBUpdate_10 creates the table.
Option Strict On
Option Explicit On 

Imports Nova.Utility
Imports System
Imports System.Data
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Printing

   ''' <summary>
   ''' Subclasses decide where settings are loaded from (GetPrinterSettings), stored (Save) and
   ''' first created (Create).
   ''' </summary>
   Public MustInherit Class ReportBase

      Protected Sub New()
      End Sub

      ''' <summary>
      ''' Raised by GetPaperSources so a listener can supply a printer's paper sources instead of
      ''' querying the printer again.
      ''' </summary>
      Public Delegate Sub PaperSourceCollectionEventHandler(ByVal sender As Object, ByVal e As PaperSourceEventArgs)
      Public Event PaperSourceCollection As PaperSourceCollectionEventHandler
      Public Event PrinterSettingsChanged As EventHandler

      ''' <summary>
      ''' Gives text such as "Laser1 (Tray 2)".
      ''' </summary>
      Public Shared Function PrinterSettings2String(ByVal pPrinter As PrinterSettings) As String

         Return pPrinter.PrinterName & " (" & pPrinter.DefaultPageSettings.PaperSource.SourceName & ")"

      End Function

      ''' <summary>
      ''' True only for an exact IReportMapping match among all the type's interfaces, including
      ''' inherited ones.
      ''' </summary>
      Public Shared Function ImplementsIReportMapping(ByVal pType As Type) As Boolean

         Dim lobjTypes As Type()
         lobjTypes = pType.GetInterfaces()
         For Each lobjType As Type In lobjTypes
            If lobjType.Equals(GetType(IReportMapping)) Then
               Return True
            End If
         Next

         Return False

      End Function

      ''' <summary>
      ''' Every assignment, even of the same name, reloads the settings. The name is stored first
      ''' because GetPrinterSettings reads Report.
      ''' </summary>
      Public Property Report() As String
         Get
            Return mstrReport
         End Get
         Set(ByVal Value As String)
            mstrReport = Value
            mPrinterSettings = GetPrinterSettings()
         End Set
      End Property
      ''' <summary>
      ''' Requires Report to have been assigned, since mPrinterSettings stays Nothing until then.
      ''' </summary>
      Public ReadOnly Property PrinterName() As String
         Get
            Return mPrinterSettings.PrinterName
         End Get
      End Property
      Public Property PrinterSettings() As PrinterSettings
         Get
            Return mPrinterSettings
         End Get
         Set(ByVal Value As PrinterSettings)
            ' Config-based reports are saved and reloaded at once; DB-based ones keep the new
            ' settings in memory only, until Save. Listeners are notified in both cases.
            mPrinterSettings = Value
            If TypeOf Me Is ReportConfigBased Then
               Save()
               Me.Refresh()
            End If
            RaiseEvent PrinterSettingsChanged(Me, New EventArgs)
         End Set
      End Property
      Public MustOverride ReadOnly Property Exists() As Boolean

      ''' <summary>
      ''' Reloads the settings by sending the current name back through the Report setter.
      ''' </summary>
      Public Sub Refresh()
         Report = Report
      End Sub

      ''' <summary>
      ''' Writes a new stored entry; Reports.Check calls it for entries that do not exist yet.
      ''' </summary>
      Friend MustOverride Sub Create()

      Protected MustOverride Function GetPrinterSettings() As PrinterSettings

      ''' <summary>
      ''' Uses the sources a handler put into the event args, and falls back to the printer's own
      ''' list when none were set.
      ''' </summary>
      Protected Function GetPaperSources(ByVal pPrinter As PrinterSettings) As PrinterSettings.PaperSourceCollection
         Dim lobjE As PaperSourceEventArgs = New PaperSourceEventArgs(pPrinter.PrinterName)
         RaiseEvent PaperSourceCollection(Me, lobjE)
         If lobjE.PaperSources Is Nothing Then
            Return pPrinter.PaperSources
         Else
            Return lobjE.PaperSources
         End If
      End Function

      ''' <summary>
      ''' Returns the first source whose RawKind matches, or Nothing when the printer offers no such
      ''' source.
      ''' </summary>
      Protected Function GetPaperSource(ByVal pPaperSources As PrinterSettings.PaperSourceCollection, ByVal pintRawKind As Integer) As PaperSource
         Dim lPaperSource As PaperSource
         For Each lPaperSource In pPaperSources
            If lPaperSource.RawKind = pintRawKind Then
               Return lPaperSource
            End If
         Next
         Return Nothing
      End Function

      ''' <summary>
      ''' Gives text such as "Laser1 (Tray 2) [Invoice]"; PrinterSettings must already be loaded.
      ''' </summary>
      Public Overrides Function ToString() As String
         Return PrinterName & " (" & PrinterSettings.DefaultPageSettings.PaperSource.SourceName & ") [" & mstrReport & "]"
      End Function

      Public Overloads Function ToString(ByVal pPrinter As PrinterSettings) As String
         Return PrinterSettings2String(pPrinter) & " [" & mstrReport & "]"
      End Function

      Public MustOverride Sub Save()

      Private mstrReport As String
      Private mPrinterSettings As PrinterSettings

   End Class

   ''' <summary>
   ''' Stores each report's serialized settings under the report name as key.
   ''' </summary>
   Public Class ReportConfigBased
      Inherits ReportBase

      ''' <summary>
      ''' Fails unless the configuration declares a printerSettings section of type
      ''' AppSettingsSection.
      ''' </summary>
      Public Sub New(ByVal pConfig As System.Configuration.Configuration)
         mConfiguration = pConfig
         Dim lSection = mConfiguration.GetSection("printerSettings")
         If lSection Is Nothing Then
            Throw New System.Configuration.ConfigurationErrorsException("In der übergebenene Configuration [" + pConfig.FilePath + "]" + vbNewLine + "Ist keine <printerSettings /> Section definiert.")
         End If
         If TypeOf lSection Is System.Configuration.AppSettingsSection Then
            mSection = DirectCast(lSection, System.Configuration.AppSettingsSection)
         Else
            Throw New System.Configuration.ConfigurationErrorsException("Unbekannter Section-Typ [" + lSection.GetType.FullName + "]" + vbNewLine + "Die Section <printerSettings /> muss als Typ [System.Configuration.AppSettingsSection] deklariert werden.")
         End If
      End Sub

      ''' <summary>
      ''' Assigning Report loads the stored settings, or defaults when the key is missing.
      ''' </summary>
      Public Sub New(ByVal pConfig As System.Configuration.Configuration, ByVal pstrReport As String)
         Me.New(pConfig)
         Report = pstrReport
      End Sub

      ''' <summary>
      ''' Adds the key with the current settings and writes the configuration file immediately.
      ''' </summary>
      Friend Overrides Sub Create()
         Dim lstrPrinterSettings As String
         lstrPrinterSettings = PrinterSettingSerializer.ToBase64String(Me.PrinterSettings)
         mSection.Settings.Add(Report, lstrPrinterSettings)
         mConfiguration.Save(System.Configuration.ConfigurationSaveMode.Minimal)
      End Sub

      ''' <summary>
      ''' True when the key exists, even if its value is empty.
      ''' </summary>
      Public Overrides ReadOnly Property Exists() As Boolean
         Get
            Return mSection.Settings(Report) IsNot Nothing
         End Get
      End Property

      ''' <summary>
      ''' Returns new defaults when the key is missing or empty. An invalid stored printer also
      ''' comes back from the serializer as defaults.
      ''' </summary>
      Protected Overrides Function GetPrinterSettings() As PrinterSettings

         Dim lstrPrinterSettings As String
         If Exists() Then
            lstrPrinterSettings = mSection.Settings(Me.Report).Value
            If lstrPrinterSettings <> "" Then
               Return PrinterSettingSerializer.FromBase64String(lstrPrinterSettings)
            End If
         End If
         Return New PrinterSettings

      End Function

      ''' <summary>
      ''' Updates the existing key or creates it; the file is written in both cases.
      ''' </summary>
      Public Overrides Sub Save()
         Dim lstrPrinterSettings As String
         If Exists() Then
            lstrPrinterSettings = PrinterSettingSerializer.ToBase64String(Me.PrinterSettings)
            mSection.Settings(Report).Value = lstrPrinterSettings
            mConfiguration.Save(System.Configuration.ConfigurationSaveMode.Minimal)
         Else
            Create()
         End If
      End Sub

      Private mConfiguration As System.Configuration.Configuration
      Private mSection As System.Configuration.AppSettingsSection
   End Class

   ''' <summary>
   ''' Keeps one row per report and computer holding the printer name and the paper source raw kind.
   ''' The row is read into mRow on every load.
   ''' </summary>
   Public Class ReportDBBased
      Inherits ReportBase

      ''' <summary>
      ''' Sets only the factory and machine name, without a report, so no query runs; Reports.Add
      ''' assigns the name afterwards.
      ''' </summary>
      Public Shared Function GetReport(ByVal pFactory As DataFactory, ByVal pstrMachineName As String) As ReportDBBased
         Dim lobjReport As New ReportDBBased(pFactory)
         lobjReport.mstrMachineName = pstrMachineName
         Return lobjReport
      End Function

      Public Sub New(ByVal pFactory As DataFactory)
         mFactory = pFactory
         ' Name des Computers ermitteln
         mstrMachineName = System.Environment.MachineName
      End Sub

      Public Sub New(ByVal pFactory As DataFactory, ByVal pstrReport As String)
         Me.New(pFactory)

         Me.Report = pstrReport
         ' Der Report kann mit der Prüfmethode (Exists) auf existenz, in der ReportPrinterMapping Tabelle, überprüft werden.

      End Sub

      ''' <summary>
      ''' The machine name is replaced before Report is assigned, because that assignment already
      ''' queries the row for the machine.
      ''' </summary>
      Public Sub New(ByVal pFactory As DataFactory, ByVal pstrReport As String, ByVal pstrMachineName As String)
         Me.New(pFactory)

         If String.IsNullOrEmpty(pstrMachineName) Then
            Throw New ArgumentNullException("pstrMachineName")
         End If
         mstrMachineName = pstrMachineName
         Me.Report = pstrReport
         ' Der Report kann mit der Prüfmethode (Exists) auf existenz, in der ReportPrinterMapping Tabelle, überprüft werden.
      End Sub

      Public ReadOnly Property Factory() As DataFactory
         Get
            Return mFactory
         End Get
      End Property

      Public ReadOnly Property MachineName() As String
         Get
            Return mstrMachineName
         End Get
      End Property

      ''' <summary>
      ''' Reflects the row read by the last load, not a live check; Create and Save reload it.
      ''' </summary>
      Public Overrides ReadOnly Property Exists() As Boolean
         Get
            Return mRow IsNot Nothing
         End Get
      End Property

      Private _defaultPrinterSettingsUsed As Boolean
      ''' <summary>
      '''Ermittelt ob es sich bei den zurückgelieferten Einstellungen
      '''um Default-PrinterSettings handelt oder ob diese aus der DB stammen
      ''' </summary>
      Public ReadOnly Property DefaultPrinterSettingsUsed As Boolean
         Get
            Return _defaultPrinterSettingsUsed
         End Get
      End Property

      ''' <summary>
      ''' Inserts the current in-memory settings, which are defaults when no row was found, then
      ''' reloads so that Exists becomes True.
      ''' </summary>
      Friend Overrides Sub Create()
         Dim lstrSQL As String
         Dim lobjCommand As IDbCommand

         ' A second row for the same report and computer would break the unique constraint on
         ' those columns.
         If Exists() Then Exit Sub
         If Nova.Tools.N2Str(Me.Report).Length = 0 Then Exit Sub

         Try
            lstrSQL = "INSERT INTO ReportPrinterMapping (Report, ComputerName, PrinterName, PaperSource) VALUES (@Report, @ComputerName, @PrinterName, @PaperSource)"
            lobjCommand = mFactory.GetCommand(lstrSQL)
            DataFactory.AddParameter(lobjCommand, "@Report", Me.Report)
            DataFactory.AddParameter(lobjCommand, "@ComputerName", mstrMachineName)
            DataFactory.AddParameter(lobjCommand, "@PrinterName", Me.PrinterSettings.PrinterName)
            DataFactory.AddParameter(lobjCommand, "@PaperSource", Me.PrinterSettings.DefaultPageSettings.PaperSource.RawKind)
            lobjCommand.ExecuteNonQuery()

            Me.Refresh()
         Catch e As Exception
            Throw
         Finally
            DataFactory.Dispose(lobjCommand)
         End Try

      End Sub

      ''' <summary>
      ''' The unique constraint allows at most one matching row; Exists treats a Nothing result as
      ''' no row.
      ''' </summary>
      Private Function GetDataRow() As DataRow
         Dim lobjCommand As IDbCommand
         Dim lstrSQL As String

         Try
            lstrSQL = "SELECT * FROM ReportPrinterMapping WHERE ComputerName = @ComputerName AND Report = @Report"
            lobjCommand = mFactory.GetCommand(lstrSQL)
            DataFactory.AddParameter(lobjCommand, "@ComputerName", mstrMachineName)
            DataFactory.AddParameter(lobjCommand, "@Report", Me.Report)

            Return mFactory.GetFirstDataRow(lobjCommand)
         Catch e As Exception
            Throw
         Finally
            DataFactory.Dispose(lobjCommand)
         End Try
      End Function

      ''' <summary>
      ''' Uses the row's printer and source when IsValid accepts them, otherwise fresh defaults with
      ''' their own default source. In both cases the PaperSource is looked up again by raw kind in
      ''' the possibly cached source list.
      ''' </summary>
      Protected Overrides Function GetPrinterSettings() As PrinterSettings
         Dim lintPaperSource As Integer
         Dim lPrinterSettings As PrinterSettings

         mRow = GetDataRow()
         ' AndAlso stops IsValid, which reads mRow, from running without a row. IsValid also fills
         ' lPrinterSettings through its ByRef parameter.
         If Exists() AndAlso IsValid(lPrinterSettings) Then
            lintPaperSource = Nova.Tools.N2Int(mRow("PaperSource"))
            _defaultPrinterSettingsUsed = False
         Else
            lPrinterSettings = New PrinterSettings
            lintPaperSource = lPrinterSettings.DefaultPageSettings.PaperSource.RawKind
            ' Reached when the row is missing or rejected, for example when its printer is not
            ' installed here.
            _defaultPrinterSettingsUsed = True
         End If
         lPrinterSettings.DefaultPageSettings.PaperSource = Me.GetPaperSource(Me.GetPaperSources(lPrinterSettings), lintPaperSource)
         Return lPrinterSettings
      End Function

      ''' <summary>
      ''' Rejects null columns, printers not installed here, invalid settings and raw kinds the
      ''' printer lacks. For example, PaperSource 7 fails on a printer offering only kinds 1 and 15.
      ''' </summary>
      Private Function IsValid(ByRef printer As PrinterSettings) As Boolean
         If mRow("PrinterName") Is DBNull.Value Then Return False
         If mRow("PaperSource") Is DBNull.Value Then Return False
         printer = New PrinterSettings
         ' Mono's PrinterName setter throws for a printer that is not installed, where .NET leaves IsValid False.
         If Not Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String)().Contains(Nova.Tools.N2Str(mRow("PrinterName"))) Then Return False
         printer.PrinterName = Nova.Tools.N2Str(mRow("PrinterName"))
         If Not printer.IsValid Then Return False
         If Me.GetPaperSource(Me.GetPaperSources(printer), Nova.Tools.N2Int(mRow("PaperSource"))) Is Nothing Then Return False
         Return True
      End Function

      ''' <summary>
      ''' Changes only an existing row; a report without one gets it from Create, which Check calls.
      ''' Refresh then reloads the row.
      ''' </summary>
      Public Overrides Sub Save()
         Dim lobjCommand As IDbCommand
         Dim lstrSQL As String

         Try
            lstrSQL = "UPDATE ReportPrinterMapping SET PrinterName = @PrinterName, PaperSource = @PaperSource WHERE ComputerName = @ComputerName AND Report = @Report"
            lobjCommand = mFactory.GetCommand(lstrSQL)
            DataFactory.AddParameter(lobjCommand, "@Report", Me.Report)
            DataFactory.AddParameter(lobjCommand, "@ComputerName", mstrMachineName)
            DataFactory.AddParameter(lobjCommand, "@PrinterName", Me.PrinterSettings.PrinterName)
            DataFactory.AddParameter(lobjCommand, "@PaperSource", Me.PrinterSettings.DefaultPageSettings.PaperSource.RawKind)
            lobjCommand.ExecuteNonQuery()

            Me.Refresh()
         Catch e As Exception
            Throw
         Finally
            DataFactory.Dispose(lobjCommand)
         End Try

      End Sub

      Private mstrMachineName As String
      Private mRow As DataRow
      Private mFactory As DataFactory

   End Class

   ''' <summary>
   ''' The reports share one save mode, one factory or configuration, one machine name and one
   ''' paper-source cache.
   ''' </summary>
   Public Class Reports
      Inherits CollectionBase

      ''' <summary>
      ''' The unique constraint on Report and ComputerName allows one row per report and computer.
      ''' </summary>
      Public Class DBUpdate_10
         Inherits Nova.DBUpdate.BaseTask

         Public Sub New()
            MyBase.New("REPORTPRINTERMAPPING", 1, "Erzeugt die Tabelle [ReportPrinterMapping] für das Zuordnen von Ausdrucken (formularen) zu Druckern")
         End Sub

         Public Overrides Sub Update()
            Dim lstrSQL As String

            lstrSQL = "CREATE TABLE dbo.ReportPrinterMapping ( " & _
               "    ReportPrinterMappingID int NOT NULL IDENTITY (1, 1), " & _
               "    Report nvarchar(50) NOT NULL, " & _
               "    ComputerName nvarchar(50) NOT NULL, " & _
               "    PrinterName nvarchar(50) NULL, " & _
               "    PaperSource int NULL " & _
               ")  ON [PRIMARY]" & _
               "; ALTER TABLE dbo.ReportPrinterMapping ADD CONSTRAINT PK_ReportPrinterMapping PRIMARY KEY CLUSTERED ( " & _
               "    ReportPrinterMappingID " & _
               ") ON [PRIMARY]" & _
               "; ALTER TABLE dbo.ReportPrinterMapping ADD CONSTRAINT IX_ReportPrinterMapping_Report_ComputerName UNIQUE NONCLUSTERED ( " & _
               "    Report, " & _
               "    ComputerName " & _
               ") ON [PRIMARY]"

            DataFactory.Executer(lstrSQL).NonQuery()
         End Sub

      End Class

      Public Enum SaveModeID
         DBBased = 1
         ConfigBased = 2
      End Enum

      ''' <summary>
      ''' Uses this computer's name for the database lookups.
      ''' </summary>
      Public Sub New(ByVal pFactory As DataFactory)
         Me.New(pFactory, System.Environment.MachineName)
      End Sub

      Public Sub New(ByVal pFactory As DataFactory, ByVal pstrMachineName As String)
         mFactory = pFactory
         mstrMachineName = pstrMachineName
         menSaveModeID = SaveModeID.DBBased
      End Sub

      ''' <summary>
      ''' In configuration mode the factory and the machine name stay unset.
      ''' </summary>
      Public Sub New(ByVal pConfig As System.Configuration.Configuration)
         mConfiguration = pConfig
         menSaveModeID = SaveModeID.ConfigBased
      End Sub

      Public ReadOnly Property Factory() As DataFactory
         Get
            Return mFactory
         End Get
      End Property

      Public ReadOnly Property SaveMode() As SaveModeID
         Get
            Return menSaveModeID
         End Get
      End Property

      ''' <summary>
      ''' Case-insensitive linear search by report name; returns Nothing when no name matches.
      ''' </summary>
      Default Public ReadOnly Property Item(ByVal pstrReport As String) As ReportBase
         Get

            Dim lReport As ReportBase
            For Each lReport In InnerList
               If lReport.Report.ToUpper = pstrReport.ToUpper Then
                  Return lReport
               End If
            Next
            Return Nothing

         End Get
      End Property

      ''' <summary>
      ''' Returns the existing object for a name already listed, so each name appears once. The
      ''' handler is attached before Report is assigned, because for database reports that
      ''' assignment already raises PaperSourceCollection.
      ''' </summary>
      Public Function Add(ByVal pstrReport As String) As ReportBase
         Dim lReport As ReportBase

         lReport = Item(pstrReport)
         If lReport IsNot Nothing Then
            Return lReport
         End If

         Select Case menSaveModeID
            Case SaveModeID.DBBased
               lReport = ReportDBBased.GetReport(mFactory, mstrMachineName)
            Case SaveModeID.ConfigBased
               lReport = New ReportConfigBased(mConfiguration)
            Case Else
               Throw New Exception("Unbekannte SaveModeID [" + System.Enum.GetName(GetType(SaveModeID), menSaveModeID) + "]")
         End Select

         AddHandler lReport.PaperSourceCollection, AddressOf OnPaperSourceCollection
         lReport.Report = pstrReport
         InnerList.Add(lReport)
         Return lReport
      End Function

      ''' <summary>
      ''' The label is repainted for each report so its text shows while the loop runs.
      ''' </summary>
      Public Sub Check(Optional ByVal infoLabel As System.Windows.Forms.Label = Nothing)
         Dim lReport As ReportBase
         For Each lReport In InnerList
            If infoLabel IsNot Nothing Then
               infoLabel.Text = "Checking " & lReport.Report & "..."
               infoLabel.Refresh()
            End If
            If Not lReport.Exists() Then
               lReport.Create()
            End If
         Next
      End Sub

      Public Sub Refresh()
         Dim lReport As ReportBase
         For Each lReport In InnerList
            lReport.Refresh()
         Next
      End Sub

      ''' <summary>
      ''' On the first request for a printer name, builds PrinterSettings for it and caches its
      ''' sources. Later requests from any report reuse them.
      ''' </summary>
      Public Sub OnPaperSourceCollection(ByVal sender As Object, ByVal e As PaperSourceEventArgs)
         Dim lPrinterSettings As PrinterSettings
         If mPaperSources.Item(e.PrinterName) Is Nothing Then
            lPrinterSettings = New PrinterSettings
            lPrinterSettings.PrinterName = e.PrinterName
            mPaperSources.Item(e.PrinterName) = lPrinterSettings.PaperSources
         End If
         e.PaperSources = CType(mPaperSources.Item(e.PrinterName), PrinterSettings.PaperSourceCollection)
      End Sub

      Private mFactory As DataFactory
      Private mstrMachineName As String
      Private mConfiguration As System.Configuration.Configuration
      Private menSaveModeID As SaveModeID
      Private mPaperSources As New System.Collections.Hashtable

   End Class

End Namespace
