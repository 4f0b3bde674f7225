' Reads column captions, each with an optional display-member reference, from the
' ndmColumnCaptions table. The public constructor looks up one caption by table and column name,
' and GetColumnCaptions loads every caption of one table at once. Both paths fill the fields
' through Read.
Namespace NDM
	Public Class ColumnCaption

		Private mbExists As Boolean
		Private mstrTableName, mstrColumnName, mstrCaption As String
		Private mID2DisplayMember As ID2DisplayMember

		Public Shared Function GetColumnCaptions(pstrTableName As String) As Dictionary(Of String, ColumnCaption)
			Dim ret As New Dictionary(Of String, ColumnCaption)

			Dim strSQL As String = "SELECT * FROM ndmColumnCaptions WHERE TableName = @TableName"
			Using objCommand As IDbCommand = Environment.Get.DataFactory.GetCommand(strSQL)
				' The length of 50 matches the nvarchar(50) Tablename column.
				Utility.DataFactory.AddParameter(objCommand, "@TableName", pstrTableName, 50)
				For Each objRow As DataRow In Environment.Get.DataFactory.GetDataTable(objCommand).Rows
					' Keyed by column name. Two rows with the same column name make Dictionary.Add
					' throw.
					ret.Add(Tools.N2Str(objRow.Item("ColumnName")), New ColumnCaption(objRow))
				Next
			End Using

			Return ret
		End Function

		Public Sub New(pstrTableName As String, pstrColumnName As String)
			mstrTableName = pstrTableName
			mstrColumnName = pstrColumnName

			' When no row matches, Exists is False, the names keep the values passed in and
			' Caption stays Nothing.
			Read(GetColumnCaption)
		End Sub

		Private Sub New(pRow As DataRow)
			Read(pRow)
		End Sub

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

		Public ReadOnly Property ColumnName As String
			Get
				Return mstrColumnName
			End Get
		End Property

		Public ReadOnly Property Caption As String
			Get
				Return mstrCaption
			End Get
		End Property

		Public ReadOnly Property ID2DisplayMember As ID2DisplayMember
			Get
				Return mID2DisplayMember
			End Get
		End Property

		Private Function GetColumnCaption() As DataRow
			Dim objCommand As IDbCommand = Nothing
			Try
				Dim strSQL As String = "SELECT * FROM ndmColumnCaptions WHERE TableName = @TableName AND ColumnName = @ColumnName"
				objCommand = Environment.Get.DataFactory.GetCommand(strSQL)
				Utility.DataFactory.AddParameter(objCommand, "@TableName", mstrTableName)
				Utility.DataFactory.AddParameter(objCommand, "@ColumnName", mstrColumnName)
				Return Environment.Get.DataFactory.GetFirstDataRow(objCommand)
			Catch ex As Exception
				Throw
			Finally
				' The command is disposed on success and on failure alike; the exception itself is
				' rethrown unchanged.
				Utility.DataFactory.Dispose(objCommand)
			End Try
		End Function

		Private Sub Read(pRow As DataRow)
			' A Nothing row marks the caption as absent and leaves the other fields untouched.
			If pRow Is Nothing Then
				mbExists = False
				Return
			End If
			mbExists = True
			mstrTableName = Tools.N2Str(pRow.Item("TableName"))
			mstrColumnName = Tools.N2Str(pRow.Item("ColumnName"))
			mstrCaption = Tools.N2Str(pRow.Item("Caption"))
			' ID2DisplayMember stays Nothing when the column is NULL.
			If pRow.Item("ID2DisplayMemberID") IsNot DBNull.Value Then mID2DisplayMember = New ID2DisplayMember(CInt(pRow.Item("ID2DisplayMemberID")))
		End Sub

	End Class
End Namespace
