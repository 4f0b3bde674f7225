Imports Nova.Utility
Imports Nova.Log
Imports PELNOVAN.Tools

Namespace DBObject
    ''' <summary>
    ''' Carries the optional factory, mapping and settings source handed to DBObject constructors.
    ''' Any of them may stay Nothing and is resolved later.
    ''' </summary>
    Public Class DBObjectArgs

        ''' <summary>
        ''' Implicit conversion from <see cref="DataFactory"/> into <see cref="DBObjectArgs"/>.
        ''' </summary>
        Public Shared Widening Operator CType(pFactory As DataFactory) As DBObjectArgs
            ' Lets a DataFactory be passed wherever DBObjectArgs is expected. DBMapping and
            ' DBDataFactory stay Nothing.
            Return New DBObjectArgs(pFactory)
        End Operator

        Public Sub New()
        End Sub

        Public Sub New(
            pDataFactory As DataFactory
            )
            mDataFactory = pDataFactory
        End Sub

        Public Sub New(
            pDBMapping As DBMapping
        )
            mDBMapping = pDBMapping
        End Sub

        Public Sub New(
            pDataFactory As DataFactory,
            pDBMapping As DBMapping
        )
            mDataFactory = pDataFactory
            mDBMapping = pDBMapping
        End Sub

        Public Sub New(
            pDataFactory As DataFactory,
            pDBMapping As DBMapping,
            pDBDataFactory As DBDataFactory
        )
            mDataFactory = pDataFactory
            mDBMapping = pDBMapping
            mDBDataFactory = pDBDataFactory
        End Sub

        ''' <summary>
        ''' This <see cref="DataFactory"/>-object will be used to load this DBObject. 
        ''' </summary>
        Public Property DataFactory() As DataFactory
            Get
                Return mDataFactory
            End Get
            Set(value As DataFactory)
                mDataFactory = value
            End Set
        End Property

        ''' <summary>
        ''' The <see cref="DBMapping"/>-object for the datatype containing the structure of the table and the corresponding class.
        ''' </summary>
        Public Property DBMapping() As DBMapping
            Get
                Return mDBMapping
            End Get
            Set(value As DBMapping)
                mDBMapping = value
            End Set
        End Property

        ''' <summary>
        ''' <see cref="DBDataFactory"/> is used to provide access to respective <see cref="My.Settings"/>-values.
        ''' </summary>
        Public Property DBDataFactory() As DBDataFactory
            Get
                Return mDBDataFactory
            End Get
            Set(value As DBDataFactory)
                mDBDataFactory = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the effective <b>DataFactory</b> to use, which is either member <see cref="DataFactory"/> or
        ''' the factory provided by member <see cref="DBDataFactory"/>.
        ''' </summary>
        ''' <param name="pDBObjectType">DBObject-type to use, if member <see cref="DBDataFactory"/> is undefined.</param>
        Public Function GetEffectiveDataFactory(pDBObjectType As Type) As DataFactory

            Dim ldbDataFactory As DBDataFactory
            ' The settings source is chosen in this order: an explicit DBDataFactory, then the one
            ' registered for pDBObjectType, then the default section.
            If Me.mDBDataFactory Is Nothing Then
                ' Utilize the default type associated with the materialized type 
                ' to get the default DBConfigSection and the full settingsgroup-path
                ldbDataFactory = Nova.DBObject.DBDataFactory.GetDBDataFactory(pDBObjectType)

                ' If default type is not registered or does not exist, 
                ' use the DBconfigsection "Default" as best guess
                If ldbDataFactory Is Nothing Then
                    ldbDataFactory = Nova.DBObject.DBDataFactory.GetDefaultDBDataFactory()
                End If
            Else
                ldbDataFactory = Me.mDBDataFactory
            End If

            Dim lDataFactory As DataFactory
            ' An explicit DataFactory wins over the settings lookup, although ldbDataFactory is
            ' still resolved above.
            If Me.mDataFactory Is Nothing Then ' If custom data factory is not specified, use default
                ' Relies on the lookups above having produced a DBDataFactory. If both returned
                ' Nothing, this dereference throws.
                lDataFactory = DBApplication.Get().DataFactory(ldbDataFactory.DataFactoryName)
            Else
                lDataFactory = Me.mDataFactory
            End If

            Return lDataFactory

        End Function

        Private mDataFactory As DataFactory
        Private mDBMapping As DBMapping
        Private mDBDataFactory As DBDataFactory
    End Class

End Namespace
