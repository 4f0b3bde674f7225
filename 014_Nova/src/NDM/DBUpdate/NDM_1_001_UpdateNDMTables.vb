' Schema update NDM 1.001 re-keys ndmObjectTables and ndmObjects from the integer TableID to a
' GUID TableGuid. It works in three ordered phases: add nullable GUID columns, fill them and copy
' each table's GUID to its objects, then swap constraints and indexes and drop the old columns. It
' also removes the ObjectGUID and GenerationNr columns from ndmObjectPublications.
Namespace NDM.DBUpdate
Public Class NDM_1_001_UpdateNDMTables
    Inherits Nova.DBUpdate.BaseTask

    Public Sub New()
        MyBase.New("NDM", 1.001, "Replace numeric TableIDs with GUIDs.")
    End Sub

    Public Overrides Sub Update()
        ' The columns must exist before they can be filled, and be filled before StrukturAnpassen
        ' can make them NOT NULL and key on them.
        GuidColumnsHinzufuegen()
        GuidsErzeugen()
        StrukturAnpassen()
    End Sub

    Private Sub GuidColumnsHinzufuegen()
        ' ndmObjectTables und ndmObjects um GUID-Spalte zur Verknüpfung ergänzen
        Dim sql = "ALTER TABLE ndmObjectTables
                ADD TableGuid uniqueidentifier NULL;"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjects
                ADD TableGuid uniqueidentifier NULL;"
        DataFactory.Executer(sql).NonQuery()
    End Sub

    Private Sub GuidsErzeugen()
        ' Zwischenspalte mit GUIDs füllen
        Dim sql = "UPDATE ndmObjectTables
                SET TableGuid = NEWID();"
        DataFactory.Executer(sql).NonQuery()

        ' ndmObjects verknüpfen
        sql = "UPDATE ndmObjects
                SET TableGuid = (
                    SELECT TableGUID FROM ndmObjectTables
                    WHERE ndmObjects.TableID = ndmObjectTables.TableID);"
        DataFactory.Executer(sql).NonQuery()
    End Sub

    Private Sub StrukturAnpassen()
        ' ndmObjects: Constraint FK_ndmObjects_ndmObjectTables droppen
        Dim sql = "ALTER TABLE ndmObjects
                DROP CONSTRAINT FK_ndmObjects_ndmObjectTables;"
        DataFactory.Executer(sql).NonQuery()

        ' ndmObjectTables: PrimaryKey auf TableID droppen
        sql = "ALTER TABLE ndmObjectTables
                DROP CONSTRAINT PK_ndmObjectTables;"
        DataFactory.Executer(sql).NonQuery()

        ' ndmObjectTables: TableGUID als PK markieren
        sql = "ALTER TABLE ndmObjectTables
                ALTER COLUMN TableGuid uniqueidentifier NOT NULL;"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjectTables
                ADD CONSTRAINT [PK_ndmObjectTables] PRIMARY KEY CLUSTERED ( TableGuid ASC )
                    WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY];"
        DataFactory.Executer(sql).NonQuery()

        ' ndmObjects: CONSTRAINT FK_ndmObjects_ndmObjectTables mit TableGUID anlegen
        sql = "ALTER TABLE ndmObjects
                WITH CHECK ADD CONSTRAINT [FK_ndmObjects_ndmObjectTables] FOREIGN KEY([TableGuid])
                    REFERENCES [dbo].[ndmObjectTables] ([TableGuid]);"
        DataFactory.Executer(sql).NonQuery()

        ' ndmObjectTables und ndmObjects: TableID löschen
        sql = "ALTER TABLE ndmObjectTables
                DROP COLUMN TableId;"
        DataFactory.Executer(sql).NonQuery()

        ' The unique constraint on Tablename is dropped around the ALTER COLUMN and recreated
        ' afterwards, because a column used by a constraint cannot have its type changed.
        sql = "ALTER TABLE ndmObjectTables
                DROP CONSTRAINT IX_ndmObjectTables;"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjectTables
                ALTER COLUMN Tablename nvarchar(50) NOT NULL;"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjectTables
                ADD CONSTRAINT IX_ndmObjectTables UNIQUE NONCLUSTERED ( [TableName] ASC )
                    WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY];"
        DataFactory.Executer(sql).NonQuery()

        ' Spalte "IsLanguageDependent" nachtragen
        sql = "ALTER TABLE ndmObjectTables
                ADD IsLanguageDependent bit NOT NULL CONSTRAINT DF_ndmObjectTables_IsLanguageDependent DEFAULT (0);"
        DataFactory.Executer(sql).NonQuery()

        ' The index on TableID has to go before that column can be dropped below.
        sql = "DROP INDEX ix_ndmobjects_tableid ON ndmObjects;"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjects
                ALTER COLUMN TableGuid uniqueidentifier NOT NULL;"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjects
                DROP COLUMN TableId;"
        DataFactory.Executer(sql).NonQuery()

        sql = "CREATE NONCLUSTERED INDEX [IX_ndmObjects_TableGuid] ON [ndmObjects] ( [TableGuid] ASC )
                WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
        DataFactory.Executer(sql).NonQuery()

        ' The foreign key and index that use ObjectGUID are removed first, since columns
        ' referenced by them cannot be dropped.
        sql = "ALTER TABLE ndmObjectPublications
                DROP CONSTRAINT FK_ndmObjectPublications_ndmObjects;"
        DataFactory.Executer(sql).NonQuery()

        sql = "DROP INDEX IX_ndmObjectPublications_ObjectGUID_Generation ON ndmObjectPublications"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjectPublications
                DROP COLUMN ObjectGUID;"
        DataFactory.Executer(sql).NonQuery()

        sql = "ALTER TABLE ndmObjectPublications
                DROP COLUMN GenerationNr;"
        DataFactory.Executer(sql).NonQuery()
    End Sub
End Class
End Namespace
