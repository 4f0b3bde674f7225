' Maps the DBParameter table, keyed by ParameterID, and records a finished task's module version
' there.
Namespace DBUpdate.Dbo
<DBObject.DBMapping("DBParameter", "ParameterID", DBObject.DBMapping.MappingCheckID.Enabled)> _
Public Class DBParameter
  Inherits DBObject.DBObject

#Region "Code"

  ''' <summary>
  ''' Loads the rows for the task's module, updates only the first or appends one when none exists,
  ''' sets ModulName and Version, and hands the table to pFactory.Update along with an unfiltered
  ''' select on DBParameter.
  ''' </summary>
  Friend Shared Sub UpdateTask(ByVal pTask As BaseTask, ByVal pFactory As Utility.DataFactory)

    Dim pstrSQL As String = "SELECT * FROM DBParameter WHERE ModulName = @ModulName"

    Dim pDataTable As DataTable = pFactory.GetDataTable(pstrSQL, "@ModulName", pTask.ModulName)

    Dim pDataRow As System.Data.DataRow

    If pDataTable.Rows.Count > 0 Then
      pDataRow = pDataTable.Rows(0)
    Else
      pDataRow = pDataTable.NewRow
      pDataTable.Rows.Add(pDataRow)
    End If

    pDataRow("ModulName") = pTask.ModulName
    pDataRow("Version") = pTask.Version

    pFactory.Update("SELECT * FROM DBParameter", pDataTable)

  End Sub

#End Region ' Code

#Region "Constructor"

  Public Sub New()
    ' ----------------------------------------------------------------
    ' Procedure   : New
    ' DateTime    : 06.05.2006 14:45
    ' Purpose     : Standard Konstruktor
    ' Unit        : DBParameter
    ' ----------------------------------------------------------------

    MyBase.New()

  End Sub

  ''' <summary>
  ''' Both constructors only forward to DBObject.
  ''' </summary>
  Public Sub New(pDBObjectArgs As DBObject.DBObjectArgs)
    ' ----------------------------------------------------------------
    ' Procedure   : New
    ' DateTime    : 06.05.2006 14:45
    ' Purpose     : Standard Konstruktor
    ' Unit        : DBParameter
    ' ----------------------------------------------------------------

    MyBase.New(pDBObjectArgs)

  End Sub

#End Region ' Constructor

End Class
End Namespace
