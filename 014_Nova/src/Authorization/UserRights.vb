' Loads the rights assigned directly to one user and, on demand, the groups that user belongs to.
' Setting ID joins the user-rights table with the rights table and fills a dictionary of
' allowed/denied flags keyed by trimmed right name. Allowed, Denied, Effective and
' GetEffectiveRightsOverview read only that dictionary. Members reads the user's group IDs from
' the group-users table and builds a GroupRights for each over the same DataFactory, so group
' rights are reached through Members and are not folded into Effective.
Namespace Authorization
Public Class UserRights
    Implements Nova.Authorization.IAuthorized

#Region "members"

    Private _userRights As DataTable
    Private _factory As Utility.DataFactory
    ''' <summary>
    ''' Nothing means the group list has not been read yet; Members fills it on first access.
    ''' </summary>
    Private _members As IAuthorizedCollection
    Private _userID As Integer
    Private _userRightDictionary As Dictionary(Of String, RightSet)
    Private _authorizationSection As AuthorizationSection
    ''' <summary>
    ''' Set True before a load and False only after it finishes, so a failed load is retried on the
    ''' next ID assignment.
    ''' </summary>
    Private _loadIncomplete As Boolean
#End Region
#Region "methods"

    ''' <summary>
    ''' Wraps the connection in a new DataFactory, which the group objects built by Members reuse.
    ''' </summary>
    Public Sub New(ByRef connection As IDbConnection)
        Me.New(New Utility.DataFactory(connection))
    End Sub
    Public Sub New(ByVal dataFactory As Utility.DataFactory)
        Me._factory = dataFactory
        Me._authorizationSection = AuthorizationSection.GetAuthorizationSection
    End Sub

#End Region
#Region "properties"

    Public Property ID() As Integer
        Get
            Return Me._userID
        End Get
        Set(ByVal value As Integer)
            Dim sSQL As String
            Dim userRightsTable As String
            Dim rightsTable As String
            ' As for groups, only a changed ID or an unfinished earlier load reloads, and the initial 0
            ' loads nothing. Members is cleared so the group list is read again for the new user.
            If Me._userID <> value OrElse Me._loadIncomplete Then
                Me._loadIncomplete = True
                Me._userRightDictionary = New Dictionary(Of String, RightSet)
                Me._userID = value
                Me._members = Nothing
                userRightsTable = Me._authorizationSection.TableNames.UserRights
                rightsTable = Me._authorizationSection.TableNames.Rights
                ' The LEFT JOIN keeps assignments to rights missing from the rights table; those
                ' rows have a null RightName and raise the exception below, which names the
                ' assigned right through UserRightName.
                sSQL = "SELECT [" & rightsTable & "].RightName AS RightName, [" & rightsTable & "].Description, [" & userRightsTable &
                    "].*, [" & userRightsTable & "].RightName AS UserRightName FROM [" & userRightsTable & "] LEFT JOIN [" & rightsTable & "] ON [" & _
                    rightsTable & "].RightName = [" & userRightsTable & "].RightName WHERE [" & userRightsTable & "].UserID = " & value &
                     " ORDER BY [" & rightsTable & "].Description"
                Me._userRights = Me._factory.GetDataTable(sSQL)
                For Each row As DataRow In Me._userRights.Rows
                    If row.Item("RightName") Is DBNull.Value OrElse String.IsNullOrEmpty(CType(row.Item("RightName"), String)) Then
                        Throw New System.Exception("In der Tabelle [" & userRightsTable & "] wurde dem Benutzer [ID=" & ID & "] ein Recht [" & CType(row.Item("UserRightName"), String) & "] zugewiesen, das nicht als Recht in der Tabelle [" & rightsTable & "] vorhanden ist.")
                    End If
                    ' A right assigned twice after trimming makes Dictionary.Add throw, and null
                    ' Allowed or Denied values fail the Boolean cast, leaving the load incomplete.
                    Me._userRightDictionary.Add(CType(row.Item("RightName"), String).Trim, New RightSet(CType(row.Item("Allowed"), Boolean), CType(row.Item("Denied"), Boolean)))
                Next
                Me._loadIncomplete = False
            End If
        End Set
    End Property
    Public ReadOnly Property RightsTable() As DataTable
        Get
            Return Me._userRights
        End Get
    End Property
    Public ReadOnly Property Rights() As Dictionary(Of String, RightSet)
        Get
            Return Me._userRightDictionary
        End Get
    End Property

#End Region
#Region "Interface IAuthorized"

    ''' <summary>
    ''' Example: for a right the user holds with Allowed=True and Denied=False the entry is (True,
    ''' False); rights not assigned to the user appear as (False, False).
    ''' </summary>
    Public Function GetEffectiveRightsOverview() As Dictionary(Of String, RightSet)
        Dim effectiveOverview As New Dictionary(Of String, RightSet)
        For Each sRight As String In Me.GetAllRights()
            effectiveOverview.Add(sRight, New RightSet(Me.Allowed(sRight), Me.Denied(sRight)))
        Next
        Return effectiveOverview
    End Function
    ''' <summary>
    ''' Reads the whole rights table each time it is called.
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
    ''' The lookup trims the requested name to match the trimmed keys; an unknown right answers
    ''' False.
    ''' </summary>
    Public ReadOnly Property Allowed(ByVal pstrRight As String) As Boolean
        Get
            ' rückgabe des Wertes aus dem Dictionary

            If Me.Rights.ContainsKey(pstrRight.Trim) Then
                Return Me.Rights.Item(pstrRight.Trim).Allowed
            Else
                Return False
            End If
        End Get
    End Property
    Public ReadOnly Property Denied(ByVal pstrRight As String) As Boolean Implements Nova.Authorization.IAuthorized.Denied
        Get
            If Me.Rights.ContainsKey(pstrRight.Trim) Then
                Return Me.Rights.Item(pstrRight.Trim).Denied
            Else
                Return False
            End If

        End Get
    End Property
    ''' <summary>
    ''' Both lookups run; a right counts only if allowed and not denied, e.g. (True, True) gives
    ''' False.
    ''' </summary>
    Public ReadOnly Property Effective(ByVal pstrRight As String) As Boolean Implements Nova.Authorization.IAuthorized.Effective
        Get
            Return Me.Allowed(pstrRight) And Not Me.Denied(pstrRight)
        End Get
    End Property
    ReadOnly Property Members() As IAuthorizedCollection Implements Nova.Authorization.IAuthorized.Members
        Get
            Dim oGroupRight As GroupRights
            Dim sSQL As String

            ' Loaded once per user ID; the ID setter resets the field so a changed ID triggers a
            ' new query here.
            If Me._members Is Nothing Then
                Me._members = New IAuthorizedCollection
                ' Uses the current ID, so ID should be set first; with the initial 0 the query
                ' asks for user 0.
                sSQL = "SELECT GroupID FROM [" & Me._authorizationSection.TableNames.GroupUsers & "] WHERE UserID = " & Me.ID
                ' Each GroupRights loads its rights as soon as its ID is set, so this costs one
                ' query for the group list plus one per group; a group ID of 0 loads nothing,
                ' because GroupRights skips an ID equal to its initial 0.
                For Each iGroupID As Integer In Me._factory.Executer(sSQL).ToArrayList(Nothing)
                    oGroupRight = New GroupRights(Me._factory)
                    oGroupRight.ID = iGroupID
                    Me._members.Add(oGroupRight)
                Next
            End If
            Return Me._members
        End Get
    End Property
#End Region

End Class
End Namespace
