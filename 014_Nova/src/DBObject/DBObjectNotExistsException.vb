Imports Nova.Utility
Imports Nova.Log

Namespace DBObject

    ''' <summary>
    ''' Is thrown, when a <see cref="DBObject"/> has to be updated but not yet exists within 
    ''' a given table.
    ''' </summary>
    Public Class DBObjectNotExistsException
        Inherits DBObjectException

        Public Sub New(dbObject As DBObject)

            ' Checked here because Message dereferences the object only when it is read.
            If dbObject Is Nothing Then Throw New ArgumentNullException("dbObject")

            mDBObject = dbObject

        End Sub

        Public Overrides ReadOnly Property Message As String
            Get
                ' Read on each access, so it shows the object's current ID. Example: table Orders,
                ' key OrderID, ID 42 gives "[Orders, OrderID: 42]".
                Return "The db-object " &
                    "[" & mDBObject.Mapping.TableName & ", " & mDBObject.Mapping.PrimaryKey & ": " & CStr(mDBObject.ID) & "] " &
                    "does not exist in the database."
            End Get
        End Property

        Private mDBObject As DBObject

    End Class

End Namespace
