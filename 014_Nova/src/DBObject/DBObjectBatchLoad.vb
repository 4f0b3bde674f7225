Imports Nova.Utility
Imports Nova.Log
Imports System.Reflection
Imports System.Data

Namespace DBObject

#Region "DBObjectBatchLoad<T>"

    ''' <summary>
    ''' Represents a general batch-load of a DBObject using incoming SQL (<see cref="DBObjectBatchLoad(Of DBObjectType, CollectionType).SQL"/>-property) 
    ''' or an incoming <see cref="IDbCommand"/>-object (<see cref="DBObjectBatchLoad(Of DBObjectType, CollectionType).Command"/>-property)
    ''' into a collection of DBObjects of type <typeparamref name="DBObjectType"/>.
    ''' </summary>
    ''' <remarks>This class solves the allways reappearing "None Existend Key"-problem</remarks>
    ''' <typeparam name="DBObjectType">Type of DBObject</typeparam>
    Public Class DBObjectBatchLoad(Of DBObjectType As DBObject)
        Inherits DBObjectBatchLoad(Of DBObjectType, List(Of DBObject))

        ''' <summary>
        ''' Default constructor
        ''' </summary>
        Public Sub New()
            ' Uses List(Of DBObject), so BatchLoad returns elements typed as DBObject rather than
            ' DBObjectType.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Initializer constructor.
        ''' </summary>
        ''' <param name="pDBObjectArgs">Incoming <see cref="DBObjectArgs"/>-object.</param>
        Public Sub New(pDBObjectArgs As DBObjectArgs)
            MyBase.New(pDBObjectArgs)
        End Sub

    End Class

    ''' <summary>
    ''' Represents a general batch-load of a DBObject using incoming SQL (<see cref="DBObjectBatchLoad(Of DBObjectType, CollectionType).SQL"/>-property) 
    ''' or an incoming <see cref="IDbCommand"/>-object (<see cref="DBObjectBatchLoad(Of DBObjectType, CollectionType).Command"/>-property)
    ''' into a collection of DBObjects of type <typeparamref name="CollectionType"/>.
    ''' </summary>
    ''' <remarks>This class solves the allways reappearing "None Existend Key"-problem</remarks>
    ''' <typeparam name="DBObjectType">Type of DBObject</typeparam>
    ''' <typeparam name="CollectionType">Type of Collection</typeparam>
    Public Class DBObjectBatchLoad(Of DBObjectType As DBObject, CollectionType As IList)
        Implements IDisposable
        ''' <summary>
        ''' Current data factory. Useful for transactional stuff.
        ''' </summary>
        Private mDataFactory As DataFactory

        ''' <summary>
        ''' Incoming DBObjectArgs
        ''' </summary>
        Private mDBObjectArgs As DBObjectArgs

        ''' <summary>
        ''' Resulting DBCommand
        ''' </summary>
        Private mCommand As IDbCommand

        ''' <summary>
        ''' Default constructor
        ''' </summary>
        Public Sub New()
            Me.New(New DBObjectArgs)
        End Sub

        ''' <summary>
        ''' Initializer constructor.
        ''' </summary>
        ''' <param name="pDBObjectArgs">Incoming <see cref="DBObjectArgs"/>-object.</param>
        Public Sub New(pDBObjectArgs As DBObjectArgs)

            ' Unlike DBObjectArgs.GetEffectiveDataFactory, this falls back to the application's
            ' DataFactory when no DBDataFactory is registered, not to the default settings
            ' section.
            If pDBObjectArgs.DataFactory Is Nothing Then
                Dim ldbDataFactory As DBDataFactory = pDBObjectArgs.DBDataFactory

                If ldbDataFactory Is Nothing Then
                    ldbDataFactory = DBDataFactory.GetDBDataFactory(GetType(DBObjectType))
                End If

                If ldbDataFactory Is Nothing Then
                    mDataFactory = DBApplication.Get.DataFactory
                Else
                    mDataFactory = DBApplication.Get().DataFactory(ldbDataFactory.DataFactoryName)
                End If
            Else
                mDataFactory = pDBObjectArgs.DataFactory
            End If

            ' The args are kept as given, so their DataFactory may still be Nothing. They are
            ' passed unchanged to every constructed object; the resolved factory lives only in
            ' mDataFactory.
            mDBObjectArgs = pDBObjectArgs

        End Sub

        ''' <summary>
        ''' Incoming SQL. Used to initialize <see cref="Command"/>.
        ''' Make sure you have proper Parameter-Prefixes in the SQL-query.
        ''' </summary>
        Public Property SQL() As String
            Get
                If mCommand Is Nothing Then Return Nothing

                Return mCommand.CommandText
            End Get
            Set(value As String)
                ' Builds the command on the resolved factory and replaces any earlier Command.
                ' Parameter prefixes in the SQL must suit that factory.
                mCommand = mDataFactory.GetCommand(value)
            End Set
        End Property

        ''' <summary>
        ''' Incoming <see cref="IDbCommand"/>-object.
        ''' </summary>
        Public Property Command() As IDbCommand
            Get
                Return mCommand
            End Get
            Set(value As IDbCommand)
                mCommand = value
            End Set
        End Property

        ''' <summary>
        ''' SQL or Command must be set first. The query runs once, and one object is built per row
        ''' in table order. An empty result gives an empty collection.
        ''' </summary>
        Public Function BatchLoad() As CollectionType

            ' Create a new collection as specified by DBCollectionType
            Dim lColl As CollectionType = CType(Activator.CreateInstance(GetType(CollectionType)), CollectionType)
            ' Prepare Constructor-Lookup
            Dim lParameterTypes(0) As Type
            Dim lParameters(0) As Object
            lParameterTypes(0) = GetType(DBObjectArgs)
            lParameters(0) = Me.mDBObjectArgs
            ' DBObjectType must declare a public constructor taking exactly one DBObjectArgs.
            ' Otherwise this is Nothing and Invoke fails on the first row.
            Dim lConstructor As ConstructorInfo = GetType(DBObjectType).GetConstructor(lParameterTypes)

            ' Start generating DBObjects
            For Each lDataRow As DataRow In mDataFactory.GetDataTable(mCommand).Rows
                ' Every object built here receives the same DBObjectArgs instance.
                Dim ldbo As DBObject = CType(lConstructor.Invoke(lParameters), DBObject)
                ldbo.ReadFromDataRow(lDataRow) ' could break if SELECT retrieves a subset
                lColl.Add(ldbo)
            Next

            Return lColl

        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean = False ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not Me.disposedValue Then

                ' The command is handed over whether it came from SQL or from the Command
                ' property.
                DataFactory.Dispose(mCommand)

            End If

            ' Set regardless of disposing, so later calls do nothing.
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

#End Region

    End Class

#End Region

End Namespace
