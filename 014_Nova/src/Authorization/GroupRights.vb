' Loads the rights assigned to one group and answers questions about them. Setting ID joins the
' group-rights table with the rights table, whose names come from the authorization section, and
' fills a dictionary of allowed/denied flags keyed by trimmed right name. Allowed, Denied and
' Effective read only that dictionary. GetEffectiveRightsOverview walks every right in the rights
' table and looks each one up, so rights the group lacks appear with both flags false. ID must be
' set to a nonzero value before the right queries are used.
Imports Nova.Authorization

Namespace Authorization
Public Class GroupRights
    Implements Nova.Authorization.IAuthorized

#Region "members"

    Private mbExists As Boolean
    ''' <summary>
    ''' Raw result of the last load, returned by RightsTable; it also carries the rights table's
    ''' Description column.
    ''' </summary>
    Private _groupRights As DataTable
    Private _factory As Utility.DataFactory
    Private _members As New IAuthorizedCollection
    ''' <summary>
    ''' Keys are the rights-table names after Trim, so every lookup trims the requested name as
    ''' well.
    ''' </summary>
    Private _groupRightsDictionary As Dictionary(Of String, RightSet)
    Private _groupID As Integer
    Private _authorizationSection As AuthorizationSection
    ''' <summary>
    ''' Set True before a load and False only after it finishes, so a load that throws leaves it
    ''' True and the next ID assignment reloads even with the same value.
    ''' </summary>
    Private _loadIncomplete As Boolean

#End Region
#Region "methods"


    ''' <summary>
    ''' Wraps the connection in a new DataFactory; both constructors read the table names from the
    ''' authorization section once, at construction.
    ''' </summary>
    Public Sub New(ByRef pConnection As IDbConnection)
        Me.New(New Utility.DataFactory(pConnection))
    End Sub
    Public Sub New(ByVal dataFactory As Utility.DataFactory)
        Me._factory = dataFactory
        Me._authorizationSection = AuthorizationSection.GetAuthorizationSection
    End Sub


#End Region 'methods

#Region "properties"


    Public ReadOnly Property Exists As Boolean
        Get
            Return mbExists
        End Get
    End Property
    Public Property ID() As Integer
        Get
            Return Me._groupID
        End Get
        Set(ByVal value As Integer)
            Dim sSQL As String
            Dim groupRightsTable As String
            Dim rightsTable As String

            ' Rights are reloaded only when the ID changes or an earlier load did not finish. The
            ' field starts at 0, so assigning 0 to a new instance loads nothing, and Rights stays
            ' Nothing until a different ID is set.
            If Me._groupID <> value OrElse Me._loadIncomplete Then
                Me._loadIncomplete = True
                ' A fresh dictionary for each load keeps rights of the previous group from
                ' carrying over.
                Me._groupRightsDictionary = New Dictionary(Of String, RightSet)
                Me._groupID = value
                groupRightsTable = Me._authorizationSection.TableNames.GroupRights
                rightsTable = Me._authorizationSection.TableNames.Rights
                ' The LEFT JOIN keeps assignments whose right is missing from the rights table;
                ' such rows come back with a null RightName and are rejected below, and
                ' GroupRightName keeps the assigned name for the error message.
                sSQL = "SELECT [" & rightsTable & "].RightName As RightName, [" & rightsTable & "].Description, [" & groupRightsTable &
                     "].*, [" & groupRightsTable & "].RightName AS GroupRightName " &
                     "FROM [" & groupRightsTable & "] LEFT JOIN [" & rightsTable & "] ON [" & rightsTable &
                     "].RightName = [" & groupRightsTable & "].RightName " &
                     "WHERE [" & groupRightsTable & "].GroupID = " & value &
                     " ORDER BY [" & rightsTable & "].Description"
                Me._groupRights = Me._factory.GetDataTable(sSQL)
                For Each row As DataRow In Me._groupRights.Rows
                    If row.Item("RightName") Is DBNull.Value OrElse String.IsNullOrEmpty(CType(row.Item("RightName"), String)) Then
                        Throw New System.Exception("In der Tabelle [" & groupRightsTable & "] wurde der Gruppe [ID=" & ID & "] ein Recht [" & CType(row.Item("GroupRightName"), String) & "] zugewiesen, das nicht als Recht in der Tabelle [" & rightsTable & "] vorhanden ist.")
                    End If
                    ' Dictionary.Add throws when the same right is assigned twice after trimming,
                    ' and a null Allowed or Denied column fails the Boolean cast; either way the
                    ' load stays marked incomplete.
                    Me._groupRightsDictionary.Add(CType(row.Item("RightName"), String).Trim, New RightSet(CType(row.Item("Allowed"), Boolean), CType(row.Item("Denied"), Boolean)))
                Next
                Me._loadIncomplete = False
            End If
        End Set
    End Property
    Public ReadOnly Property RightsTable() As DataTable
        Get
            Return Me._groupRights
        End Get
    End Property
    Public ReadOnly Property Rights() As Dictionary(Of String, RightSet)
        Get
            Return Me._groupRightsDictionary
        End Get
    End Property
#End Region
#Region "Interface IAuthorized"

    ''' <summary>
    ''' Example: a right assigned with Allowed=True and Denied=True appears as (True, True), and one
    ''' never assigned appears as (False, False).
    ''' </summary>
    Public Function GetEffectiveRightsOverview() As Dictionary(Of String, RightSet)
        Dim effectiveOverview As New Dictionary(Of String, RightSet)
        For Each sRight As String In Me.GetAllRights
            effectiveOverview.Add(sRight, New RightSet(Me.Allowed(sRight), Me.Denied(sRight)))
        Next
        Return effectiveOverview
    End Function
    ''' <summary>
    ''' Queries the rights table on every call; the list is not cached.
    ''' </summary>
    Private Function GetAllRights() As List(Of String)
        Dim allRights As New List(Of String)

        Dim sSQL As String = "SELECT * FROM [" & Me._authorizationSection.TableNames.Rights & "] ORDER BY Description"
        For Each row As DataRow In Me._factory.GetDataTable(sSQL).Rows
            allRights.Add(CType(row("Rightname"), String))
        Next
        Return allRights
    End Function
    ''' <summary>
    ''' An unknown right answers False instead of throwing.
    ''' </summary>
    Public ReadOnly Property Allowed(ByVal pstrRight As String) As Boolean
        Get
            ' return Value from Dictionary
            If Me.Rights.ContainsKey(pstrRight.Trim) Then
                Return Me.Rights.Item(pstrRight.Trim).Allowed
            Else
                Return False
            End If
        End Get
    End Property
    Public ReadOnly Property Denied(ByVal pstrRight As String) As Boolean Implements IAuthorized.Denied
        Get
            If Me.Rights.ContainsKey(pstrRight.Trim) Then
                Return Me.Rights.Item(pstrRight.Trim).Denied
            Else
                Return False
            End If
        End Get
    End Property
    Public ReadOnly Property Effective(ByVal pstrRight As String) As Boolean Implements IAuthorized.Effective
        Get
            ' And evaluates both lookups; only allowed and not denied gives True, so a deny
            ' outweighs an allow, e.g. (True, True) gives False.
            Return Me.Allowed(pstrRight) And Not Me.Denied(pstrRight)
        End Get
    End Property
    Public ReadOnly Property Members() As IAuthorizedCollection Implements IAuthorized.Members
        Get
            Return Me._members
        End Get
    End Property

#End Region

End Class
End Namespace
