Imports System.Runtime.CompilerServices
Imports Nova.DBObject


Namespace Extensions
''' <summary>
''' MIT EXTENSION ARBEITEN UND DAHER NICHT GEIGNET IMPORTS ZU VERWENDEN
''' </summary>
Public Module DBObjectExtension

    ''' <summary>
    ''' Nothing or an object that IsNullOrNotExists rejects becomes DBNull, so it can be written as
    ''' a SQL NULL key.
    ''' </summary>
    <Extension()> Public Function ToIDOrDbNull([value] As DBObject.DBObject) As Object
        If DBObject.DBObject.IsNullOrNotExists([value]) Then
            Return DBNull.Value
        Else
            Return [value].ID
        End If
    End Function

    ''' <summary>
    ''' Convertiert eine DBObject in ein DBObjectPk
    ''' </summary>
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' No Nothing check here, unlike ToIDOrDbNull: reading ID on Nothing throws.
    ''' </summary>
    <Extension()> Public Function GetId(Of T As DBObject.DBObject)(dbObject As T) As DbObjectPk(Of T)
#Enable Warning IDE1006 ' Naming Styles
        Return New DbObjectPk(Of T)(dbObject.ID)
    End Function

End Module
End Namespace
