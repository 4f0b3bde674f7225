' Looks up one row of ndmID2DisplayMember, by table name or by its own ID, and uses it to turn an
' ID of that table into display text. Both constructors load the row through Read and then build a
' SELECT from the stored display expression and the table's primary key. GetDisplayValue runs that
' SELECT for a given ID. When no row matches, Exists is False and the ID's own text is returned
' instead. Building the SELECT throws for tables whose key has no columns or several columns, so
' construction itself can fail.
Imports Nova.Utility

Namespace NDM
Public Class ID2DisplayMember

  Private mbExists As Boolean
  Private mintID2DisplayMemberID As Integer
  Private mstrTableName As String

  Private mstrDisplayExpression As String
  Private mstrExpressionSQL As String

  Public Sub New(pstrTableName As String)
    Dim Row As DataRow
    Dim strSQL As String

    strSQL = "SELECT * FROM ndmID2DisplayMember WHERE TableName = @Table"
    Using hCom As IDbCommand = Environment.Get.DataFactory.GetCommand(strSQL)
      ' The table name is bound as a parameter declared with size 50.
      DataFactory.AddParameter(hCom, "@Table", pstrTableName, 50)
      Row = Environment.Get.DataFactory.GetFirstDataRow(hCom)
    End Using

    If Row Is Nothing Then
      mbExists = False
    Else
      mbExists = True
      Read(Row)
      ' Read has to run first, because GetExpressionSQL builds the query from the table name and
      ' expression that Read fills in.
      mstrExpressionSQL = GetExpressionSQL()
    End If
  End Sub

  Public Sub New(pintID2DisplayMemberID As Integer)
    Dim Row As DataRow
    Dim strSQL As String

    strSQL = "SELECT * FROM ndmID2DisplayMember WHERE ID2DisplayMemberID = @ID"
    Row = Environment.Get.DataFactory.GetFirstDataRow(strSQL, "@ID", pintID2DisplayMemberID)

    If Row Is Nothing Then
      mbExists = False
    Else
      mbExists = True
      Read(Row)
      mstrExpressionSQL = GetExpressionSQL()
    End If
  End Sub

  Public ReadOnly Property ID2DisplayMemberID As Integer
    Get
      Return mintID2DisplayMemberID
    End Get
  End Property

  Public ReadOnly Property Exists As Boolean
    Get
      Return mbExists
    End Get
  End Property

  Public ReadOnly Property TableName As String
    Get
      Return mstrTableName
    End Get
  End Property

  Public ReadOnly Property DisplayExpression As String
    Get
      Return mstrDisplayExpression
    End Get
  End Property

  Public Function GetDisplayValue(pID As Object) As String
    If mbExists Then
      Return Environment.Get.DataFactory.Executer(mstrExpressionSQL, "@ID", pID).ToString
    Else
      Return pID.ToString
    End If
  End Function

  Private Sub Read(pRow As DataRow)
    With pRow
      mintID2DisplayMemberID = Tools.N2Int(.Item("ID2DisplayMemberID"))
      mstrTableName = Tools.N2Str(.Item("TableName"))
      mstrDisplayExpression = Tools.N2Str(.Item("DisplayExpression"))
    End With
  End Sub

  Private Function GetExpressionSQL() As String
    Dim CC() As DataColumn
    Dim lngC As Integer

    ' The key columns come from the data factory for the stored table name, and their count
    ' decides the two checks below.
    CC = Environment.Get.DataFactory.GetPrimaryKey(mstrTableName)

    lngC = CC.Length
    If lngC = 0 Then Throw New Exception("Für die Tabelle [" & mstrTableName & "] ist kein PK definiert")
    If lngC > 1 Then Throw New Exception("Für die Tabelle [" & mstrTableName & "] ist der PK aus mehreren Feldern zusammengesetzt." & vbNewLine & "Es werden nur Tabellen mit einem ""Einfeld-PK"" unterstützt.")

    ' The column's Caption is used as the key column name. For example, table T with key column
    ' TID and expression Name gives "SELECT Name FROM T WHERE TID = @ID".
    Return "SELECT " & mstrDisplayExpression & " FROM " & mstrTableName & " WHERE " & CC(0).Caption & " = @ID"
  End Function
End Class
End Namespace
