' Schema update NDM 1.002 adds the bit column ShareToDosWithParents to ndmObjectTables; NOT NULL
' with DEFAULT(0) lets it be added to existing rows, which get 0.
Namespace NDM.DBUpdate
Public Class NDM_1_002_NdmObjectTablesSpalteHinzufuegen
    Inherits Nova.DBUpdate.BaseTask

    Public Sub New()
        MyBase.New("NDM", 1.002, "Add Column ShareToDosWithParents to ndmObjectTables.")
    End Sub

    Public Overrides Sub Update()
        AddColumnShareToDosWithParents()
    End Sub

    Private Sub AddColumnShareToDosWithParents()
        Dim sql = "ALTER TABLE ndmObjectTables ADD ShareToDosWithParents bit NOT NULL DEFAULT(0)"
        DataFactory.Executer(sql).NonQuery()
    End Sub
End Class
End Namespace
