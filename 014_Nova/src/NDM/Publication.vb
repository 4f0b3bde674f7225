Imports Nova.Utility

Namespace NDM

''' <summary>
''' Stellt eine Publikation eines NDM-Objekts dar.
''' </summary>
Public Class Publication
  Private mObjectGUID As Guid
  Private mintPublicationID As Integer
  Private mintGenerationNr As Integer
  Private mstrPublicationUser As String
  Private mPublicationDate As DateTime

  ''' <summary>
  ''' Gibt die letzte Publikation eines Objekts zurück (oder Nothing, wenn dieses nicht publiziert worden ist).
  ''' Wird nicht unterstützt, wenn die GenerationNr nicht in ndmObjectGenerations existiert (Environment.GenerationNrColumnExists).
  ''' </summary>
  Public Shared Function GetLastPublication(pObjectGUID As Guid) As Publication
    Dim Row As DataRow

    If Not Environment.GenerationNrColumnExists Then Throw New NotSupportedException("Ndm-Object Publications werden nicht unterstützt, wenn die GenerationNr in den Generationen nicht vorhanden ist (siehe Environment.GenerationNrColumnExists).")

    ' The subquery finds the highest published GenerationNr for this GUID. The outer ObjectGUID
    ' filter keeps other objects with the same number out. Example: publications at generations 3
    ' and 7 return the row for 7.
    Row = Environment.Get.DataFactory.GetFirstDataRow(
      "SELECT * FROM ndmObjectPublications WHERE GenerationNr = (SELECT MAX(GenerationNr) FROM ndmObjectPublications                     WHERE ObjectGUID = @GUID) AND ObjectGUID = @GUID", "@GUID", pObjectGUID)
    If Row Is Nothing Then Return Nothing
    Return New Publication(Row)
  End Function

  ''' <summary>
  ''' Veröffentlicht eine Generation eines Objekts.
  ''' Wird nicht unterstützt, wenn die GenerationNr nicht in ndmObjectGenerations existiert (Environment.GenerationNrColumnExists).
  ''' </summary>
  ''' <param name="pObjectGUID">Die GUID des veröffentlichten Objekts.</param>
  ''' <param name="pintGenerationNr">Die veröffentlichte GenerationNr.</param>
  Public Shared Function Published(pObjectGUID As Guid, pintGenerationNr As Integer) As Publication
    Return Published(pObjectGUID, pintGenerationNr, Environment.Get.User)
  End Function

  ''' <summary>
  ''' Veröffentlicht eine Generation eines Objekts.
  ''' Wird nicht unterstützt, wenn die GenerationNr nicht in ndmObjectGenerations existiert (Environment.GenerationNrColumnExists).
  ''' </summary>
  ''' <param name="pObjectGUID">Die GUID des veröffentlichten Objekts.</param>
  ''' <param name="pintGenerationNr">Die veröffentlichte GenerationNr.</param>
  ''' <param name="pstrPublicationUser">Der Benutzer, der das Objekt veröffentlicht hat.</param>
  Public Shared Function Published(pObjectGUID As Guid, pintGenerationNr As Integer, pstrPublicationUser As String) As Publication
    ' DateTime.Now is local time, and it is what gets stored as PublicationDate.
    Return Published(pObjectGUID, pintGenerationNr, pstrPublicationUser, DateTime.Now)
  End Function

  ''' <summary>
  ''' Veröffentlicht eine Generation eines Objekts.
  ''' Wird nicht unterstützt, wenn die GenerationNr nicht in ndmObjectGenerations existiert (Environment.GenerationNrColumnExists).
  ''' </summary>
  ''' <param name="pObjectGUID">Die GUID des veröffentlichten Objekts.</param>
  ''' <param name="pintGenerationNr">Die veröffentlichte GenerationNr.</param>
  ''' <param name="pPublicationDate">Das Veröffentlichungsdatum.</param>
  Public Shared Function Published(pObjectGUID As Guid, pintGenerationNr As Integer, pPublicationDate As DateTime) As Publication
    ' The user defaults to Environment.Get.User, just as the date defaults to DateTime.Now in the
    ' other overloads.
    Return Published(pObjectGUID, pintGenerationNr, Environment.Get.User, pPublicationDate)
  End Function

  ''' <summary>
  ''' Veröffentlicht eine Generation eines Objekts.
  ''' Wird nicht unterstützt, wenn die GenerationNr nicht in ndmObjectGenerations existiert (Environment.GenerationNrColumnExists).
  ''' </summary>
  ''' <param name="pObjectGUID">Die GUID des veröffentlichten Objekts.</param>
  ''' <param name="pintGenerationNr">Die veröffentlichte GenerationNr.</param>
  ''' <param name="pstrPublicationUser">Der Benutzer, der das Objekt veröffentlicht hat.</param>
  ''' <param name="pPublicationDate">Das Veröffentlichungsdatum.</param>
  Public Shared Function Published(pObjectGUID As Guid, pintGenerationNr As Integer, pstrPublicationUser As String, pPublicationDate As DateTime) As Publication
    Dim strSQL As String
    Dim PubTable As DataTable
    Dim NewRow As DataRow

    ' Both checks run before anything is written, so an unsupported setup stores neither the
    ' publication nor any PubChecked change.
    If Environment.UseNdmObjectGenerationsArchiveTable Then Throw New NotSupportedException("Ndm-Object Publications werden nicht unterstützt, wenn die NdmObjectGenerations-Archivfunktion aktiviert ist.")
    If Not Environment.GenerationNrColumnExists Then Throw New NotSupportedException("Ndm-Object Publications werden nicht unterstützt, wenn die GenerationNr in den Generationen nicht vorhanden ist (siehe Environment.GenerationNrColumnExists).")

    If Environment.Get.DataFactory.IsSqlServer Then
      ' Only the schema is fetched: TOP 0 on SQL Server, an always-false WHERE elsewhere. The
      ' result is an empty table with the right columns to add the new row to.
      strSQL = "SELECT TOP 0 * FROM ndmObjectPublications"
    Else
      strSQL = "SELECT * FROM ndmObjectPublications WHERE 0=1"
    End If
    PubTable = Environment.Get.DataFactory.GetDataTable(strSQL)
    ' PublicationID is not set here. The returned instance reads it from the stored row.
    NewRow = PubTable.NewRow()
    NewRow("ObjectGUID") = pObjectGUID
    NewRow("GenerationNr") = pintGenerationNr
    NewRow("PublicationUser") = pstrPublicationUser
    NewRow("PublicationDate") = pPublicationDate
    PubTable.Rows.Add(NewRow)
    Environment.Get.DataFactory.Update(strSQL, PubTable)

    ' Marks every generation not yet checked, up to and including the published one. Example:
    ' publishing generation 5 flags generations 1 to 5 and leaves 6 unchanged. The number is an
    ' Integer, so only digits enter the text.
    strSQL = "UPDATE ndmObjectGenerations SET PubChecked = 1 WHERE PubChecked = 0 AND ObjectGUID = @GUID AND GenerationNr <= " & pintGenerationNr
    Environment.Get.DataFactory.Executer(strSQL, "@GUID", pObjectGUID).NonQuery()

    ' The instance is re-read from the database rather than built from the arguments, so it
    ' carries the stored PublicationID.
    Return New Publication(pObjectGUID, pintGenerationNr)
  End Function

  Public Sub New(pObjectGUID As Guid, pintGenerationNr As Integer)
    Dim strSQL As String
    Dim Com As IDbCommand = Nothing

    If Environment.UseNdmObjectGenerationsArchiveTable Then Throw New NotSupportedException("Ndm-Object Publications werden nicht unterstützt, wenn die NdmObjectGenerations-Archivfunktion aktiviert ist.")
    If Not Environment.GenerationNrColumnExists Then Throw New NotSupportedException("Ndm-Object Publications werden nicht unterstützt, wenn die GenerationNr in den Generationen nicht vorhanden ist (siehe Environment.GenerationNrColumnExists).")

    Try
      strSQL = "SELECT * FROM ndmObjectPublications WHERE GenerationNr = @GenNr AND ObjectGUID = @GUID"
      Com = Environment.Get.DataFactory.GetCommand(strSQL)

      DataFactory.AddParameter(Com, "@GenNr", pintGenerationNr)
      DataFactory.AddParameter(Com, "@GUID", pObjectGUID)
      ' When nothing matches, GetFirstDataRow can return Nothing, as GetLastPublication checks,
      ' and Read then throws on the missing row.
      Read(Environment.Get.DataFactory.GetFirstDataRow(Com))
    Catch ex As Exception
      Throw
    Finally
      DataFactory.Dispose(Com)
    End Try
  End Sub

  ''' <summary>
  ''' Friend, so only rows already loaded inside this assembly are wrapped this way.
  ''' </summary>
  Friend Sub New(pRow As DataRow)
    Read(pRow)
  End Sub

  Public ReadOnly Property PublicationID As Integer
    Get
      Return mintPublicationID
    End Get
  End Property

  Public ReadOnly Property GenerationNr As Integer
    Get
      Return mintGenerationNr
    End Get
  End Property

  Public ReadOnly Property ObjectGUID As Guid
    Get
      Return mObjectGUID
    End Get
  End Property

  Public ReadOnly Property PublicationUser As String
    Get
      Return mstrPublicationUser
    End Get
  End Property

  Public ReadOnly Property PublicationDate As DateTime
    Get
      Return mPublicationDate
    End Get
  End Property

  Private Sub Read(pRow As DataRow)
    With pRow
      Try
        mintPublicationID = Tools.N2Int(.Item("PublicationID"))
        mObjectGUID = Tools.N2Guid(.Item("ObjectGUID"))
        mintGenerationNr = Tools.N2Int(.Item("GenerationNr"))
        mstrPublicationUser = Tools.N2Str(.Item("PublicationUser"))
        mPublicationDate = Tools.N2Date(.Item("PublicationDate"))
      Catch ex As Exception
        Throw
      End Try
    End With
  End Sub
End Class
End Namespace
