' Holds the foreign-key relations of one table. Each Relation stores the foreign and primary table
' and column plus the constraint name. FromDataTable fills the list from rows with FK_Table,
' FK_Column, PK_Table, PK_Column and Constraint_Name columns. HasRelation and GetRelation then
' look a relation up by its foreign-key column, and HasRelation lets callers avoid the exception
' GetRelation throws when nothing matches.
Option Explicit On
Option Strict On

#If NETSTANDARD2_0 = False Then
Namespace Utility
Public Class Relations

#Region " Members "

    Private mstrTableName As String
    ''' <summary>
    ''' The list is created empty in the constructor and exposed directly by the Relations property,
    ''' so callers who modify that list modify this object.
    ''' </summary>
    Private mRelations As List(Of Relation)

#End Region

    Public Class Relation

#Region " Members "

        Private mstrFKTableName As String
        Private mstrFKColumn As String
        Private mstrPKTableName As String
        Private mstrPKColumn As String
        Private mstrConstraintName As String

#End Region

#Region " Constructor "

        Friend Sub New(ByVal pstrFKTableName As String,
                       ByVal pstrFKColumn As String,
                       ByVal pstrPKTableName As String,
                       ByVal pstrPKColumn As String,
                       ByVal pstrConstraintName As String)

            MyBase.New()

            mstrFKTableName = pstrFKTableName
            mstrFKColumn = pstrFKColumn
            mstrPKTableName = pstrPKTableName
            mstrPKColumn = pstrPKColumn
            mstrConstraintName = pstrConstraintName
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Returns Nothing for any TableID value other than Primary or Foreign, for example
        ''' CType(0, TableID).
        ''' </summary>
        Default Public ReadOnly Property TableName(ByVal penTable As TableID) As String
            Get
                Select Case penTable
                    Case TableID.Primary
                        Return mstrPKTableName
                    Case TableID.Foreign
                        Return mstrFKTableName
                End Select
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Column(ByVal penTable As TableID) As String
            Get
                Select Case penTable
                    Case TableID.Primary
                        Return mstrPKColumn
                    Case TableID.Foreign
                        Return mstrFKColumn
                End Select
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property ConstraintName() As String
            Get
                Return mstrConstraintName
            End Get
        End Property

#End Region

#Region " Enums "

        Public Enum TableID As Integer
            ''' <summary>
            ''' The enum starts at 1, so an uninitialised TableID variable holds 0 and matches
            ''' neither case in the properties above.
            ''' </summary>
            Primary = 1
            Foreign
        End Enum

#End Region
    End Class

#Region " Create "

    Friend Shared Function FromDataTable(ByVal pstrTableName As String, ByVal pTable As DataTable) As Relations
        Dim loRelations As Relations
        Dim loRow As DataRow
        Dim loRel As Relation

        loRelations = New Relations(pstrTableName)

        ' Every row is added. pstrTableName only names the result and does not filter rows.
        For Each loRow In pTable.Rows
            ' CStr throws InvalidCastException on a DBNull field, so all five columns must be
            ' non-null in every row.
            loRel = New Relation(CStr(loRow("FK_Table")), CStr(loRow("FK_Column")),
                                 CStr(loRow("PK_Table")), CStr(loRow("PK_Column")),
                                 CStr(loRow("Constraint_Name")))

            loRelations.mRelations.Add(loRel)
        Next

        Return loRelations
    End Function

#End Region

#Region " Constructor "

    Public Sub New(ByVal pstrTableName As String)
        MyBase.New()

        mRelations = New List(Of Relation)
        mstrTableName = pstrTableName
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property TableName() As String
        Get
            Return mstrTableName
        End Get
    End Property

    Public ReadOnly Property Relations() As List(Of Relation)
        Get
            Return mRelations
        End Get
    End Property

#End Region

#Region " Methods "

    Public Function HasRelation(ByVal pstrColumnName As String) As Boolean
        Dim loRel As Relation

        For Each loRel In mRelations
            ' Matches only on the foreign-key column name, not the table name. The first match in
            ' list order decides, the same as in GetRelation.
            If loRel.Column(Relation.TableID.Foreign) = pstrColumnName Then
                Return True
            End If
        Next

        Return False
    End Function

    Public Function GetRelation(ByVal pstrColumnName As String) As Relation
        Dim loRel As Relation

        For Each loRel In mRelations
            If loRel.Column(Relation.TableID.Foreign) = pstrColumnName Then
                Return loRel
            End If
        Next

        ' A plain Exception is raised when no foreign-key column matches. Duplicate column names
        ' never reach here, because the first match is returned.
        Throw New Exception("Für die Spalte [" & pstrColumnName & "] ist keine Beziehung definiert.")
    End Function

#End Region

End Class
End Namespace
#End If
