Imports PELNOVAN.Tools

Namespace Todo.Dbo
''' <summary>
''' <para>Übersetzung: Todo</para>
''' <para>Ort im Schema: Nova.Todo</para>
''' </summary>
Public Class Todo
    Inherits DBObject.DBObject
    Implements DBObject.IIdentification

    ''' <summary>
    ''' <para>Übersetzung: Id</para>
    ''' <para>Datentyp in der Datenbank: int identity</para>
    ''' </summary>
    Public Property Id() As Integer
        Get
            ' The database fills this identity column, so a new row has no meaningful Id until it
            ' is saved.
            Return pId
        End Get
        Set(ByVal Value As Integer)
            SetProperty(pId, Value, "Id")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: TodoTypeId</para>
    ''' <para>Datentyp in der Datenbank: smallint</para>
    ''' </summary>
    Public Property TodoTypeId() As Short
        Get
            Return pTodoTypeId
        End Get
        Set(ByVal Value As Short)
            SetProperty(pTodoTypeId, Value, "TodoTypeId")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: ReferenceObjectGuid</para>
    ''' <para>Datentyp in der Datenbank: uniqueidentifier</para>
    ''' </summary>
    Public Property ReferenceObjectGuid() As System.Guid
        Get
            Return pReferenceObjectGuid
        End Get
        Set(ByVal Value As System.Guid)
            SetProperty(pReferenceObjectGuid, Value, "ReferenceObjectGuid")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: ClientGuid</para>
    ''' <para>Datentyp in der Datenbank: uniqueidentifier</para>
    ''' </summary>
    Public Property ClientGuid() As System.Nullable(Of System.Guid)
        Get
            Return pClientGuid
        End Get
        Set(ByVal Value As System.Nullable(Of System.Guid))
            SetProperty(pClientGuid, Value, "ClientGuid")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: Language</para>
    ''' <para>Datentyp in der Datenbank: uniqueidentifier</para>
    ''' </summary>
    Public Property Language() As System.Nullable(Of System.Guid)
        Get
            ' Holds a Guid, not a language code. Nothing is a valid stored value.
            Return pLanguage
        End Get
        Set(ByVal Value As System.Nullable(Of System.Guid))
            SetProperty(pLanguage, Value, "Language")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: Beschreibung</para>
    ''' <para>Datentyp in der Datenbank: varchar</para>
    ''' </summary>
    Public Property Beschreibung() As String
        Get
            Return pBeschreibung
        End Get
        Set(ByVal Value As String)
            SetProperty(pBeschreibung, Value, "Beschreibung")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: FinishedUser</para>
    ''' <para>Datentyp in der Datenbank: int</para>
    ''' </summary>
    Public Property FinishedUser() As System.Nullable(Of Integer)
        Get
            Return pFinishedUser
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            SetProperty(pFinishedUser, Value, "FinishedUser")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: FinishedDate</para>
    ''' <para>Datentyp in der Datenbank: datetime</para>
    ''' </summary>
    Public Property FinishedDate() As System.Nullable(Of Date)
        Get
            Return pFinishedDate
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            SetProperty(pFinishedDate, Value, "FinishedDate")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: EditUser</para>
    ''' <para>Datentyp in der Datenbank: int</para>
    ''' </summary>
    Public Property EditUser() As Integer
        Get
            Return pEditUser
        End Get
        Set(ByVal Value As Integer)
            SetProperty(pEditUser, Value, "EditUser")
        End Set
    End Property
    ''' <summary>
    ''' <para>Übersetzung: EditDate</para>
    ''' <para>Datentyp in der Datenbank: datetime</para>
    ''' </summary>
    Public Property EditDate() As Date
        Get
            Return pEditDate
        End Get
        Set(ByVal Value As Date)
            SetProperty(pEditDate, Value, "EditDate")
        End Set
    End Property

#Region "Declarations"
    ''' <summary>
    ''' Each setter passes its own property name as a string, and that string must stay equal to the
    ''' property name.
    ''' </summary>
    Private pId As Integer
    Private pTodoTypeId As Short
    Private pReferenceObjectGuid As System.Guid
    Private pClientGuid As System.Nullable(Of System.Guid)
    Private pLanguage As System.Nullable(Of System.Guid)
    Private pBeschreibung As String
    Private pFinishedUser As System.Nullable(Of Integer)
    Private pFinishedDate As System.Nullable(Of Date)
    Private pEditUser As Integer
    Private pEditDate As Date

    Private myDBA As IDBAccessV1
    Private Shared myDBAFactory As IDBAccessV1Factory

    Private myIsNew As Boolean = False
#End Region
End Class


End Namespace
