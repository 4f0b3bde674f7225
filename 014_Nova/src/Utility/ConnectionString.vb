Imports System.IO
Imports Nova.Extensions.Configuration

Namespace Utility
  ''' <summary>
  ''' Represents the content of a connection string
  ''' </summary>
  ''' <remarks>
  ''' Die ursprüngliche Philosophie der ConnectionString-Schlüsselwörter war etwa folgende: Schreib die ConnectionString so, daß
  ''' sie entweder nach altem oder nach neuem Provider verwendet werden kann. Daher wurden alle Schlüsselwörter als Konstante
  ''' nach oben geholt, die in mindestens einer der beiden Verwendungen vorkommen.
  ''' Mittlerweile wurde mit der Einführung des SqlConnectionStringBuilders ein Objekt geschaffen, das die richtigen Schlüsselwörter
  ''' je nach Provider verwendet.
  ''' </remarks>
  <Obsolete("Die ConnectionString-Klasse ist nicht mehr zu verwenden, da mittlerweile nicht mehr alle Schlüsselwörter des ConnectionString abgebildet werden." & _
    "Stattdessen ist mit der .NET-Klasse System.Configuration.ConnectionStringSettings zu arbeiten.")> _
  Public Class ConnectionString
    Inherits NameValueCollection

    '-----------------------------------------------------------------------------------------------------------------
    'Member-Variables
    '-----------------------------------------------------------------------------------------------------------------
    Private mServer As ConnectionStringParameter
    Private mDatabase As ConnectionStringParameter
    Private mIntegratedSecurity As ConnectionStringParameter
    Private mUserID As ConnectionStringParameter
    Private mPassword As ConnectionStringParameter

    '-----------------------------------------------------------------------------------------------------------------
    'Konstruktor
    '-----------------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal pstrConnectionstring As String)

      'Unterklassen instanziieren
      MyBase.New(pstrConnectionstring, ";")

      'Parameter instanzieren
      mServer = New ConnectionStringParameter(New String() {"server", "Data Source"})
      mDatabase = New ConnectionStringParameter(New String() {"database", "Initial Catalog"})
      mIntegratedSecurity = New ConnectionStringParameter(New String() {"Trusted_Connection", "Integrated Security"})
      mUserID = New ConnectionStringParameter(New String() {"uid", "User ID"})
      mPassword = New ConnectionStringParameter(New String() {"pwd", "Password"})

    End Sub

    '-----------------------------------------------------------------------------------------------------------------
    'Eigenschaften
    '-----------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Provider() As String
      Get
        Return Item("Provider")
      End Get
    End Property

    Public Property DataSource() As String
      Get
        Return mServer(Me)
      End Get
      Set(ByVal Value As String)
        mServer(Me) = Value
      End Set
    End Property

    Public Property Password() As String
      Get
        Return mPassword(Me)
      End Get
      Set(ByVal Value As String)
        mPassword(Me) = Value
      End Set
    End Property

    Public Property UserID() As String
      Get
        Return mUserID(Me)
      End Get
      Set(ByVal Value As String)
        mUserID(Me) = Value
      End Set
    End Property

    Public Property InitialCatalog() As String
      Get
        Return mDatabase(Me)
      End Get
      Set(ByVal Value As String)
        mDatabase(Me) = Value
      End Set
    End Property

    Public Property IntegratedSecurity() As Boolean?
      Get
        Return ConfigurationTools.GetConvertedConfigurationSetting(Of Boolean)(mIntegratedSecurity(Me))
      End Get
      Set(ByVal Value As Boolean?)
        mIntegratedSecurity(Me) = ConfigurationTools.GetStringConfigurationSetting(Of Boolean)(Value)
      End Set
    End Property

    '-----------------------------------------------------------------------------------------------------------------
    'Sonstiges
    '-----------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Gets the directory the referenced data source
    ''' </summary>
    Public ReadOnly Property DataSourcePath() As String
      Get
        ' A SQL source is a server name rather than a file, so it has no directory. For a Jet file
        ' such as C:\Data\app.mdb the result is built from C:\Data.
        If IsSql Then
          Return Nothing
        ElseIf DataSource Is Nothing Then
          Return Nothing
        Else
          Return Tools.AddDirSep(Path.GetDirectoryName(DataSource))
        End If
      End Get
    End Property

    Public ReadOnly Property IsJet() As Boolean
      Get
        ' Without a Provider keyword the string is never treated as Jet. The prefix test ignores
        ' case, so Microsoft.Jet.OLEDB.4.0 matches.
        If Provider Is Nothing Then
          Return False
        Else
          Return Item("provider").ToLower.StartsWith("microsoft.jet")
        End If
      End Get
    End Property

    ''' <summary>
    ''' Gets if the ConnectionString represents a connection to a Sql-compatible datasource
    ''' </summary>
    ''' <remarks>
    ''' If no provider or an empty string is specified, the .NET-Provider is the SQL-Server-Provider System.Data.SqlClient,
    ''' so the answer True will be given in this cases.
    ''' </remarks>
    Public ReadOnly Property IsSql() As Boolean
      Get
        ' A missing Provider keyword means SqlClient will be used. Any SQLOLEDB or SQLNCLI
        ' provider, including versioned names such as SQLNCLI10, also counts as SQL.
        If Provider Is Nothing Then
          Return True
        Else
          Select Case True
            Case Item("provider").ToLower.StartsWith("sqloledb")
              Return True
            Case Item("provider").ToLower.StartsWith("sqlncli")
              Return True
            Case Else
              Return False
          End Select
        End If
      End Get
    End Property

    Public Overrides Function Copy() As NameValueCollection
      Try
        ' The copy is a plain NameValueCollection built from the current text, so the
        ' ConnectionString properties are not available on it.
        Return New NameValueCollection(MyBase.ToString, ";")

      Catch ex As Exception
        Throw

      End Try
    End Function

    Public Function CreateConnection() As IDbConnection
      Try
        Dim providerFactory = DataFactory.GetRegisteredProviderFactory(ToString)
        If providerFactory IsNot Nothing Then
          ' A provider registered in DbProviderFactories gets the string unchanged.
          Dim connection As IDbConnection = providerFactory.CreateConnection()
          connection.ConnectionString = ToString
          Return connection
        ElseIf Provider Is Nothing Then
          Return New System.Data.SqlClient.SqlConnection(ToString)
        ElseIf IsSql Then
          ' SqlClient does not accept the OLE DB Provider keyword, so its value is cleared on this
          ' instance before the string is passed on.
          Modify("provider", "")
          Return New System.Data.SqlClient.SqlConnection(ToString)
        ElseIf IsJet Then
          ' This is the default workgroup file in the Windows system folder. It is used only if
          ' the string names no system database.
          Dim strFilePath As String = Tools.AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.System)) & "system.mdw"

          If Item("Jet OLEDB:Engine Type") Is Nothing Then
            ' Added only when the string sets no engine type; a value already present is kept.
            Modify("Jet OLEDB:Engine Type", "5")
          End If

          If Item("Jet OLEDB:System database") Is Nothing Then
            Modify("Jet OLEDB:System database", strFilePath)
          End If

          Return New System.Data.OleDb.OleDbConnection(ToString)

        Else
          ' Any other provider is handed to OleDb with the string unchanged.
          Return New System.Data.OleDb.OleDbConnection(ToString)

        End If

      Catch ex As Exception
        Throw

      End Try
    End Function

  End Class

End Namespace
