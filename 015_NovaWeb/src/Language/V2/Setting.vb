' Holds one configuration element that says where language data lives and how it is cached: the
' table and key column, the per-column or per-row layout, connection details, create-date writing,
' caching and the SQL cache dependency. Every property reads and writes the base element's Item
' store under the same key that its ConfigurationProperty attribute names, so the attribute name
' and the key string must stay the same. The constructor puts the defaults into that store before
' any attributes are applied. Only the key-name getter adds logic on read.
Imports System.Configuration

Namespace Language.V2

    ''' <summary>
    ''' One language setting element read from the configuration. The constructor writes the
    ''' defaults through Item, and attributes present in the configuration replace them.
    ''' </summary>
    Public Class Setting
        Inherits ConfigurationElement

#Region "Constants"

        ''' <summary>
        ''' Also used by the SqlCacheDependencyKeyName getter when the configured value is empty.
        ''' </summary>
        Public Const DefaultSqlCacheDependencyKeyName As String = "NOVALanguage"

#End Region

#Region "Enumerators"

        ''' <summary>
        ''' Parsed from the dBStructure attribute. LanguagePerCol is the default set in the
        ''' constructor.
        ''' </summary>
        Public Enum DBStructureID
            ''' <summary>
            ''' The members start at 1, so a zero value matches neither layout.
            ''' </summary>
            LanguagePerCol = 1
            LanguagePerRow = 2
        End Enum

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Name, ConnectionString, ConnectionStringName, SqlCacheDependencyTableName and EditURL
        ''' get no default here. They stay unset unless configured.
        ''' </summary>
        Public Sub New()
            ' None of the ConfigurationProperty attributes declares a DefaultValue, so these
            ' assignments are the only place defaults come from.
            MyBase.Item("tableName") = "SprachCodes"
            MyBase.Item("primaryField") = "SprachCode"
            ' The default is stored as the enum member itself, which the DBStructure getter turns
            ' back into DBStructureID without parsing.
            MyBase.Item("dBStructure") = DBStructureID.LanguagePerCol
            ' Flags are stored as Boolean values so that the Boolean getters convert them without
            ' trouble.
            MyBase.Item("autoAddMissingSPC") = False
            MyBase.Item("writeCreateDate") = False
            MyBase.Item("cachingEnabled") = True
            MyBase.Item("enableSqlCacheDependency") = True
            MyBase.Item("createDateFieldName") = "CreateDate"
            ' The default and the getter's fallback come from the same constant, so they cannot
            ' drift apart.
            MyBase.Item("sqlCacheDependencyKeyName") = DefaultSqlCacheDependencyKeyName
        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' If this attribute name and the Item key differed, the configured value and the value
        ''' this property reads would be stored under different keys.
        ''' </summary>
        <ConfigurationProperty("name")>
        Public Property Name As String
            Get
                ' The getters convert from Object implicitly, so a stored value of the wrong type
                ' fails at read time.
                Return MyBase.Item("name")
            End Get
            Set(value As String)
                ' Setters write the given value as is, with no checks, including Nothing.
                MyBase.Item("name") = value
            End Set
        End Property

        ''' <summary>
        ''' ConnectionString and ConnectionStringName both stay unset by default, and nothing in
        ''' this class picks one over the other or requires either.
        ''' </summary>
        <ConfigurationProperty("connectionString")>
        Public Property ConnectionString As String
            Get
                Return MyBase.Item("connectionString")
            End Get
            Set(value As String)
                MyBase.Item("connectionString") = value
            End Set
        End Property

        <ConfigurationProperty("connectionStringName")>
        Public Property ConnectionStringName As String
            Get
                Return MyBase.Item("connectionStringName")
            End Get
            Set(value As String)
                MyBase.Item("connectionStringName") = value
            End Set
        End Property

        <ConfigurationProperty("tableName")>
        Public Property TableName As String
            Get
                Return MyBase.Item("tableName")
            End Get
            Set(value As String)
                MyBase.Item("tableName") = value
            End Set
        End Property

        <ConfigurationProperty("primaryField")>
        Public Property PrimaryField As String
            Get
                Return MyBase.Item("primaryField")
            End Get
            Set(value As String)
                MyBase.Item("primaryField") = value
            End Set
        End Property

        <ConfigurationProperty("dBStructure")>
        Public Property DBStructure As DBStructureID
            Get
                Return MyBase.Item("dBStructure")
            End Get
            Set(value As DBStructureID)
                MyBase.Item("dBStructure") = value
            End Set
        End Property

        ''' <summary>
        ''' The flag is only stored here. Nothing in this class acts on it.
        ''' </summary>
        <ConfigurationProperty("autoAddMissingSPC")>
        Public Property AutoAddMissingSPC As Boolean
            Get
                Return MyBase.Item("autoAddMissingSPC")
            End Get
            Set(value As Boolean)
                MyBase.Item("autoAddMissingSPC") = value
            End Set
        End Property

        <ConfigurationProperty("writeCreateDate")>
        Public Property WriteCreateDate As Boolean
            Get
                Return MyBase.Item("writeCreateDate")
            End Get
            Set(value As Boolean)
                MyBase.Item("writeCreateDate") = value
            End Set
        End Property

        ''' <summary>
        ''' The field name defaults to "CreateDate" even when WriteCreateDate is False. This class
        ''' doesn't link the two.
        ''' </summary>
        <ConfigurationProperty("createDateFieldName")>
        Public Property CreateDateFieldName As String
            Get
                Return MyBase.Item("createDateFieldName")
            End Get
            Set(value As String)
                MyBase.Item("createDateFieldName") = value
            End Set
        End Property

        <ConfigurationProperty("cachingEnabled")>
        Public Property CachingEnabled As Boolean
            Get
                Return MyBase.Item("cachingEnabled")
            End Get
            Set(value As Boolean)
                MyBase.Item("cachingEnabled") = value
            End Set
        End Property

        ''' <summary>
        ''' This flag is kept apart from CachingEnabled, and nothing here makes one depend on the
        ''' other.
        ''' </summary>
        <ConfigurationProperty("enableSqlCacheDependency")>
        Public Property EnableSqlCacheDependency As Boolean
            Get
                Return MyBase.Item("enableSqlCacheDependency")
            End Get
            Set(value As Boolean)
                MyBase.Item("enableSqlCacheDependency") = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the key name, the table name has no fallback, so an unconfigured value reaches
        ''' callers unchanged.
        ''' </summary>
        <ConfigurationProperty("sqlCacheDependencyTableName")>
        Public Property SqlCacheDependencyTableName As String
            Get
                Return MyBase.Item("sqlCacheDependencyTableName")
            End Get
            Set(value As String)
                MyBase.Item("sqlCacheDependencyTableName") = value
            End Set
        End Property

        <ConfigurationProperty("editURL")>
        Public Property EditURL As String
            Get
                Return MyBase.Item("editURL")
            End Get
            Set(value As String)
                MyBase.Item("editURL") = value
            End Set
        End Property

        <ConfigurationProperty("sqlCacheDependencyKeyName")>
        Public Property SqlCacheDependencyKeyName As String
            Get
                ' An empty attribute falls back to the default, just like a missing one, so
                ' callers never get an empty key name.
                Dim value As String = MyBase.Item("sqlCacheDependencyKeyName")

                ' For example, sqlCacheDependencyKeyName="" returns "NOVALanguage", while "Lang2"
                ' returns "Lang2".
                If String.IsNullOrEmpty(value) Then
                    Return DefaultSqlCacheDependencyKeyName
                Else
                    Return value
                End If
            End Get
            Set(value As String)
                ' The fallback is applied on read, not on write, so storing an empty string keeps
                ' it stored, yet the getter still returns the default.
                MyBase.Item("sqlCacheDependencyKeyName") = value
            End Set
        End Property

#End Region

    End Class

End Namespace
