' Writes the changed rows of a DataTable back to the database through DBObjects of a chosen type.
' The caller sets DBObjectType and DataTable, and optionally UpdateContext, before calling Update.
' Update ends pending edits and takes the changed rows from GetChanges. For each of them it
' creates a DBObject through the constructor that takes a DBObjectArgs and passes the row to
' UpdateImportedRow. This all runs inside a transaction, which Update opens only if the data
' factory has none active.
Imports System.Data

Namespace DBObject
    Public Class DBObjectDataTableUpdater

        ''' <summary>
        ''' Default-Constructor
        ''' </summary>
        Public Sub New()
            Me.New(New DBObjectArgs)
        End Sub

        ''' <summary>
        ''' Initializer-Constructor
        ''' </summary>
        ''' <param name="pDBObjectArgs">Incoming <see cref="DBObjectArgs"/>-object.</param>
        Public Sub New(pDBObjectArgs As DBObjectArgs)

            ' Without a DataFactory in the args, the application's default factory is used; the
            ' args' DBDataFactory is not consulted here.
            If pDBObjectArgs.DataFactory Is Nothing Then
                mDataFactory = DBApplication.Get.DataFactory
            Else
                mDataFactory = pDBObjectArgs.DataFactory
            End If

            mDBObjectArgs = pDBObjectArgs

        End Sub

        ''' <summary>
        ''' ProxyClass to DBObjectClass to be updated
        ''' </summary>
        Public Property DBObjectType() As Type
            Get
                Return mDBObjectType
            End Get
            Set(value As Type)
                ' Only types accepted by DBObject.IsDBObjectClass are stored, so Update can cast
                ' each created instance to DBObject.
                If DBObject.IsDBObjectClass(value) Then
                    mDBObjectType = value
                Else
                    Throw New Exception("Es werden nur DBObject-Klassen unterstützt")
                End If
            End Set
        End Property

        ''' <summary>
        ''' DataTable to be updated
        ''' </summary>
        Public Property DataTable() As DataTable
            Get
                Return mDataTable
            End Get
            Set(value As DataTable)
                mDataTable = value
            End Set
        End Property

        Public Sub Update()

            Dim lActiveTransaction As Boolean

            Try

                ' Records whether the caller already owns a transaction; Update begins, commits or
                ' rolls back only when it did not, leaving an outer transaction under the caller's
                ' control.
                lActiveTransaction = mDataFactory.Transaction IsNot Nothing

                ' make sure, we have an active transaction while updating
                If lActiveTransaction = False Then mDataFactory.TransactionBegin()

                Dim ldr As DataRow

                ' end any edit event
                For Each ldr In mDataTable.Rows
                    ' EndEdit makes proposed values current, so rows still in edit mode are
                    ' included in GetChanges.
                    ldr.EndEdit()
                Next

                ' The one-element array makes Activator.CreateInstance pick the constructor of
                ' mDBObjectType that takes a single DBObjectArgs.
                Dim lParams(0) As Object
                lParams(0) = Me.mDBObjectArgs

                Dim ldbo As DBObject
                ' GetChanges returns Nothing when no row is added, modified or deleted, and then
                ' nothing is written.
                If mDataTable.GetChanges() IsNot Nothing Then
                    For Each ldr In mDataTable.GetChanges().Rows
                        ' A new DBObject is created for every changed row; the row passed on
                        ' belongs to the table returned by GetChanges.
                        ldbo = CType(Activator.CreateInstance(mDBObjectType, lParams), DBObject)
                        If Me.UpdateContext Is Nothing Then
                            ldbo.UpdateImportedRow(ldr)
                        Else
                            ldbo.UpdateImportedRow(ldr, Me.UpdateContext)
                        End If
                    Next
                End If

                If lActiveTransaction = False Then mDataFactory.TransactionCommit()

            Catch ex As Exception
                ' The rollback only touches a transaction opened here, and the exception is
                ' rethrown either way.
                If lActiveTransaction = False Then mDataFactory.TransactionRollback()
                Throw
            End Try

        End Sub

        Private mDataFactory As DataFactory

        Private mDBObjectArgs As DBObjectArgs

        Private mDBObjectType As Type

        Private mDataTable As DataTable

        ''' <summary>
        ''' When Nothing, the UpdateImportedRow overload without a context is used.
        ''' </summary>
        Public Property UpdateContext As Context.IUpdateContext

    End Class
End Namespace
