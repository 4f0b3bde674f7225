Imports PELNOVAN.Tools
Imports System.Data

Namespace DBObject

    ''' <summary>
    ''' Represents a Dictionary-class to indicate whether pk-value will be kept during BulkCopy-Method. Boolean value ([]) indicates the behavior.
    ''' </summary>
    Public Class DBObjectCopyMapping
        Inherits Dictionary(Of String, Boolean)

        ''' <summary>
        ''' Checks whether this CopyMapping contains all column-names in data of DataTable.
        ''' </summary>
        ''' <param name="pSchema">Data-schema of the source-data-table</param>
        Public Function IsValidMapping(pSchema As DataTable) As Boolean
            ' Every source column needs a key. Extra keys are allowed, and a schema without
            ' columns counts as valid. Keys compare with the default string comparer, so names are
            ' case-sensitive.
            For Each lColumn As DataColumn In pSchema.Columns
                If Me.ContainsKey(lColumn.ColumnName) = False Then
                    Return False
                End If
            Next
            Return True
        End Function

    End Class
  
End Namespace
