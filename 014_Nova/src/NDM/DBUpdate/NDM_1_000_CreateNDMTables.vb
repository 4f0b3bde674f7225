' Creates the NDM schema in SQL Server: a registry of tracked tables, the tracked objects, their
' numbered generations and publications, column captions and display expressions. Update runs one
' DDL statement at a time through DataFactory: first all tables and secondary indexes, then
' default constraints, then foreign keys. The foreign keys come last because each one needs both
' of its tables to exist; ndmObjects, for instance, is created before its key to ndmObjectTables
' can be added. Every statement is a plain CREATE or ADD, so running the task against a database
' that already holds these objects fails at the first statement.
Imports Nova.NDM

Namespace NDM.DBUpdate
	Public Class NDM_1_000_CreateNDMTables
		Inherits Nova.DBUpdate.BaseTask

		Public Sub New()
			MyBase.New("NDM", 1, "Creates all necessary NDM tables.")
		End Sub

		Public Overrides Sub Update()
			Dim strSQL As String

			' Tablename is unique, so each table can be registered only once. ChangeManagement
			' gets its default of 0 from a constraint added further down.
			strSQL = "CREATE TABLE [dbo].[ndmObjectTables]( " & vbTab & "[TableId] [int] IDENTITY(1,1) NOT NULL, " & _
							vbTab & "[Tablename] [nvarchar](100) NOT NULL, " & _
							vbTab & "[ChangeManagement] [tinyint] NULL, " & _
							" CONSTRAINT [PK_ndmObjectTables] PRIMARY KEY CLUSTERED  ( " & _
							vbTab & "[TableId] ASC " & _
							")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY], " & _
							" CONSTRAINT [IX_ndmObjectTables] UNIQUE NONCLUSTERED ( " & _
							vbTab & "[Tablename] ASC " & _
							")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
							") ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()


			' The ntext column is why this statement carries TEXTIMAGE_ON. Tablename here allows
			' 50 characters, against 100 in ndmObjectTables.
			strSQL = "CREATE TABLE [dbo].[ndmId2DisplayMember]( " & _
						vbTab & "[Id2DisplayMemberId] [int] IDENTITY(1,1) NOT NULL, " & _
						vbTab & "[Tablename] [nvarchar](50) NOT NULL, " & _
						vbTab & "[DisplayExpression] [ntext] NOT NULL, " & _
					" CONSTRAINT [PK_ndmId2DisplayMember] PRIMARY KEY CLUSTERED ( " & _
					vbTab & "[Id2DisplayMemberId] ASC " & _
					")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
					") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()


			' ObjectGuid is the key and later gets newid() as its default, so rows inserted
			' without a GUID still receive one. TableId ties each object to its ndmObjectTables
			' entry once the foreign key below exists.
			strSQL = "CREATE TABLE [dbo].[ndmObjects]( " & _
					vbTab & "[ObjectGuid] [uniqueidentifier] ROWGUIDCOL  NOT NULL, " & _
					vbTab & "[TableId] [int] NOT NULL, " & _
					vbTab & "[ChildrenInfo] [ntext] NULL, " & _
			 " CONSTRAINT [PK_ndmObject] PRIMARY KEY CLUSTERED ( " & _
			vbTab & "[ObjectGuid] ASC " & _
			")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
			") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()

			' A secondary index on TableId supports looking up all objects of one table.
			strSQL = "CREATE NONCLUSTERED INDEX [IX_ndmObjects_TableId] ON [dbo].[ndmObjects] ( " & _
	vbTab & "[TableId] ASC " & _
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()

			' Nothing here makes the pair ObjectGuid and GenerationNr unique, so several
			' publications may share one pair, unlike in ndmObjectGenerations.
			strSQL = "CREATE TABLE [dbo].[ndmObjectPublications]( " & _
vbTab & "[PublicationId] [int] IDENTITY(1,1) NOT NULL, " & _
vbTab & "[ObjectGuid] [uniqueidentifier] NOT NULL, " & _
vbTab & "[GenerationNr] [int] NOT NULL, " & _
vbTab & "[PublicationUser] [nvarchar](50) NULL, " & _
vbTab & "[PublicationDate] [datetime] NOT NULL, " & _
" CONSTRAINT [PK_ndmObjectPublications] PRIMARY KEY CLUSTERED ( " & _
vbTab & "[PublicationId] ASC " & _
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
") ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()

			' The index is ordered by ObjectGuid and then GenerationNr.
			strSQL = "CREATE NONCLUSTERED INDEX [IX_ndmObjectPublications_ObjectGuid_Generation] ON [dbo].[ndmObjectPublications] ( " & _
vbTab & "[ObjectGuid] ASC, " & _
vbTab & "[GenerationNr] ASC " & _
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()

			' The unique constraint on ObjectGuid plus GenerationNr lets an object hold each
			' generation number only once; a second row with number 3 for the same GUID is
			' rejected. ActionType is tinyint, 0 to 255, the same range ChildrenInfo writes with
			' CByte.
			strSQL = "CREATE TABLE [dbo].[ndmObjectGenerations]( " & _
						vbTab & "[GenerationId] [int] IDENTITY(1,1) NOT NULL, " & _
						vbTab & "[ObjectGuid] [uniqueidentifier] NOT NULL, " & _
						vbTab & "[GenerationNr] [int] NOT NULL, " & _
						vbTab & "[ModifiedUser] [nvarchar](50) NULL, " & _
						vbTab & "[ModifiedDate] [datetime] NOT NULL, " & _
						vbTab & "[ActionType] [tinyint] NOT NULL, " & _
						vbTab & "[ChangeLog] [ntext] NULL, " & _
						vbTab & "[PubChecked] [bit] NOT NULL, " & _
				" CONSTRAINT [PK_ndmObjectGenerations] PRIMARY KEY CLUSTERED ( " & _
				vbTab & "[GenerationId] ASC " & _
				")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY], " & _
				" CONSTRAINT [IX_ndmObjectGenerations] UNIQUE NONCLUSTERED ( " & _
				vbTab & "[ObjectGuid] ASC, " & _
				vbTab & "[GenerationNr] ASC " & _
				")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
						") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()

			' With ObjectGuid first and ActionType second, the index serves lookups by object
			' alone and by object plus action.
			strSQL = "CREATE NONCLUSTERED INDEX [IX_ndmObjectGenerations_ObjectGuid_ActionType] ON [dbo].[ndmObjectGenerations] ( " & _
vbTab & "[ObjectGuid] ASC, " & _
vbTab & "[ActionType] ASC " & _
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()

			' Id2DisplayMemberId is nullable, which matches the DBNull check ColumnCaption makes
			' before building a display member. Names and captions are limited to 50 characters.
			strSQL = "CREATE TABLE [dbo].[ndmColumnCaptions]( " & _
vbTab & "[ColumnCaptionId] [int] IDENTITY(1,1) NOT NULL, " & _
vbTab & "[Tablename] [nvarchar](50) NOT NULL, " & _
vbTab & "[ColumnName] [nvarchar](50) NOT NULL, " & _
vbTab & "[Caption] [nvarchar](50) NOT NULL, " & _
vbTab & "[Id2DisplayMemberId] [int] NULL, " & _
" CONSTRAINT [PK_ndmFieldCaptions] PRIMARY KEY CLUSTERED ( " & _
vbTab & "[ColumnCaptionId] ASC " & _
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
") ON [PRIMARY]"

			DataFactory.Executer(strSQL).NonQuery()

			' Defaults are added once all tables exist: PubChecked starts at 0, ObjectGuid gets
			' newid() and ChangeManagement starts at 0.
			strSQL = "ALTER TABLE [dbo].[ndmObjectGenerations] ADD  CONSTRAINT [DF_ndmObjectGenerations_PubChecked]  DEFAULT ((0)) FOR [PubChecked]"

			DataFactory.Executer(strSQL).NonQuery()

			strSQL = "ALTER TABLE [dbo].[ndmObjects] ADD  CONSTRAINT [DF_ndmObjects_GUID]  DEFAULT (newid()) FOR [ObjectGuid]"

			DataFactory.Executer(strSQL).NonQuery()

			strSQL = "ALTER TABLE [dbo].[ndmObjectTables] ADD  CONSTRAINT [DF_ndmObjectTables_LogChangeMode]  DEFAULT ((0)) FOR [ChangeManagement]"

			DataFactory.Executer(strSQL).NonQuery()

			' WITH CHECK validates existing rows when the key is added, and the separate CHECK
			' CONSTRAINT statement that follows enables it explicitly.
			strSQL = "ALTER TABLE [dbo].[ndmColumnCaptions]  WITH CHECK ADD  CONSTRAINT [FK_ndmFieldCaptions_ndmId2DisplayMember] FOREIGN KEY([Id2DisplayMemberId]) " &
"REFERENCES [dbo].[ndmId2DisplayMember] ([Id2DisplayMemberId])"

			DataFactory.Executer(strSQL).NonQuery()

			strSQL = "ALTER TABLE [dbo].[ndmColumnCaptions] CHECK CONSTRAINT [FK_ndmFieldCaptions_ndmId2DisplayMember]"

			DataFactory.Executer(strSQL).NonQuery()

			' Generations and publications both point at ndmObjects, so an object row must exist
			' before either kind of row can be inserted for its GUID.
			strSQL = "ALTER TABLE [dbo].[ndmObjectGenerations]  WITH CHECK ADD  CONSTRAINT [FK_ndmObjectGenerations_ndmObjects] FOREIGN KEY([ObjectGuid]) " &
"REFERENCES [dbo].[ndmObjects] ([ObjectGuid])"

			DataFactory.Executer(strSQL).NonQuery()

			strSQL = "ALTER TABLE [dbo].[ndmObjectGenerations] CHECK CONSTRAINT [FK_ndmObjectGenerations_ndmObjects]"

			DataFactory.Executer(strSQL).NonQuery()

			strSQL = "ALTER TABLE [dbo].[ndmObjectPublications]  WITH CHECK ADD  CONSTRAINT [FK_ndmObjectPublications_ndmObjects] FOREIGN KEY([ObjectGuid]) " &
"REFERENCES [dbo].[ndmObjects] ([ObjectGuid])"

			DataFactory.Executer(strSQL).NonQuery()

			strSQL = "ALTER TABLE [dbo].[ndmObjectPublications] CHECK CONSTRAINT [FK_ndmObjectPublications_ndmObjects]"

			DataFactory.Executer(strSQL).NonQuery()

			' Added last; from here on every row in ndmObjects needs a registered TableId.
			strSQL = "ALTER TABLE [dbo].[ndmObjects]  WITH CHECK ADD  CONSTRAINT [FK_ndmObjects_ndmObjectTables] FOREIGN KEY([TableId]) " &
"REFERENCES [dbo].[ndmObjectTables] ([TableId])"

			DataFactory.Executer(strSQL).NonQuery()

			strSQL = "ALTER TABLE [dbo].[ndmObjects] CHECK CONSTRAINT [FK_ndmObjects_ndmObjectTables]"

			DataFactory.Executer(strSQL).NonQuery()


		End Sub


	End Class

End Namespace
