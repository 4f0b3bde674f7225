' Summarizes who created a record and who last changed it, taken from the first and last
' generations of its NDM object.
Namespace NDM
	Public Class DataRecordInfo
		Public Shared Function FromDbObject(dbo As DBObject.DBObject) As DataRecordInfo
			' Nothing, unsaved rows and tables outside NDM get only HandledByNdm, which is Nothing
			' when there is no object.
			If dbo Is Nothing OrElse dbo.IsNewRow OrElse Not dbo.TableSchema.HandledByNDM Then
				Return New DataRecordInfo With {.HandledByNdm = dbo?.TableSchema?.HandledByNDM}
			End If

			Dim dataRecordInfo As New DataRecordInfo With {.HandledByNdm = True}
			Dim didGetAddInfo = False
			Dim firstGeneration = GetFirstGeneration(dbo)
			' Creation data is taken only when the first generation is an Insert.
			If firstGeneration IsNot Nothing AndAlso firstGeneration.ActionType = Generation.ActionTypeID.Insert Then
				dataRecordInfo.CreatedAt = firstGeneration.ModifiedDate
				dataRecordInfo.CreatedBy = firstGeneration.ModifiedUser
				didGetAddInfo = True
			End If


			Dim lastGeneration = GetLastGeneration(dbo)
			' With generations 10 (Insert) and 12, Created comes from 10 and Modified from 12;
			' with only 10, NoChanges is set instead. If the first generation is not an Insert,
			' the last generation fills Modified even when it is the same one.
			If lastGeneration IsNot Nothing AndAlso (Not didGetAddInfo OrElse firstGeneration.GenerationID <> lastGeneration.GenerationID) Then
				dataRecordInfo.ModifiedAt = lastGeneration.ModifiedDate
				dataRecordInfo.ModifiedBy = lastGeneration.ModifiedUser
			ElseIf didGetAddInfo AndAlso firstGeneration IsNot Nothing AndAlso lastGeneration.GenerationID = firstGeneration.GenerationID Then
				dataRecordInfo.NoChanges = True
			End If

			dataRecordInfo.ObjectGuid = dbo.NDMObject.GUID

			Return dataRecordInfo
		End Function

		Private Shared Function GetFirstGeneration(ByVal dbo As DBObject.DBObject) As Generation
			' An object that implements IDbObjectDataRecordInfo supplies its own generations;
			' otherwise they come from its NDMObject.
			Dim dboInterface = TryCast(dbo, IDbObjectDataRecordInfo)
			If dboInterface IsNot Nothing Then Return dboInterface.GetFirstGeneration()
			Return dbo.NDMObject.FirstGeneration
		End Function

		Private Shared Function GetLastGeneration(ByVal dbo As DBObject.DBObject) As Generation
			Dim dboInterface = TryCast(dbo, IDbObjectDataRecordInfo)
			If dboInterface IsNot Nothing Then Return dboInterface.GetLastGeneration()
			Return dbo.NDMObject.LastGeneration
		End Function

		Public Property ObjectGuid As Guid
		Public Property CreatedAt As Date?
		Public Property CreatedBy As String
		Public Property ModifiedAt As Date?
		Public Property ModifiedBy As String
		Public Property HandledByNdm As Boolean?
		Public Property NoChanges As Boolean
	End Class

End Namespace
