' Update task for the DBUPDATE module at version 1.002 that adds a nullable Protocol column to
' DBUpdateLog, typed nvarchar(MAX) on SQL Server and MEMO elsewhere.
Namespace DBUpdate
  Public Class AddProtokollSpalteFuerDBUpdateLog : Inherits BaseTask

    Public Sub New()
      MyBase.New("DBUPDATE", 1.002, "Protokoll-Spalte hinzufügen")
    End Sub

    Public Overrides Sub Update()
      Dim mcmdSql As String
      If DataFactory.IsSqlServer Then
        mcmdSql = "ALTER TABLE DBUpdateLog ADD Protocol nvarchar(MAX) NULL"
      Else
        mcmdSql = "ALTER TABLE DBUpdateLog ADD Protocol MEMO NULL"
      End If
      DataFactory.Executer(mcmdSql).NonQuery()
    End Sub

    Public Overrides ReadOnly Property IsSystem As Boolean
      Get
        Return True
      End Get
    End Property

    ''' <summary>
    ''' Reports not done while the DBParameter table is missing; once that table exists, the base
    ''' class decides.
    ''' </summary>
    Public Overrides ReadOnly Property IsDone As Boolean
      Get
        If Not DataFactory.Exists("DBParameter") Then Return False
        Return MyBase.IsDone
      End Get
    End Property
  End Class
End Namespace
