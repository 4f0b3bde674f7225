' A database update task at fixed version 1.01 that creates the language table with three columns:
' an auto-numbered SPCID key, the language-code column (unique, not null, of the given nvarchar
' length) and a nullable creation-date column. The DDL depends on the data provider. With OleDB it
' runs a table statement and then a separate unique index. With SqlClient it runs one statement
' with a clustered primary key and a unique nonclustered constraint. With any other provider it
' runs nothing.
Namespace Language.V2.DbUpdate

Public Class CreateTablesTask
    Inherits Global.Nova.DBUpdate.BaseTask

    Private ReadOnly _langugageCodeLength As String
    Private ReadOnly _languageSetting As Setting

    Public Sub New(languageSetting As Setting, langugageCodeLength As String)
        MyBase.New(LanguageDbUpdateHelper.DbUpdateModule, 1.01, String.Format("Erzeugt die Tabelle {0} für Nova.Language.V2.", languageSetting.TableName))
        Me._languageSetting = languageSetting
        Me._langugageCodeLength = langugageCodeLength
    End Sub

    Public Overrides Sub Update()

        ' Generelle Kontrollen (Null-Parameter, LanguagePerCol, Länge).
        LanguageDbUpdateHelper.CheckPreliminaries(Me._languageSetting, Me._langugageCodeLength)

        Dim strCommand As String
        If (DataFactory.IsOleDB) Then

            ' The OleDB form uses AUTOINCREMENT and declares the key inline, so uniqueness of the
            ' code needs the second statement.
            strCommand = "CREATE TABLE [" & Me._languageSetting.TableName & "] ( " _
                         & "[SPCID] AUTOINCREMENT NOT NULL PRIMARY KEY, " _
                         & "[" & Me._languageSetting.PrimaryField & "] nvarchar(" & Me._langugageCodeLength & ") NOT NULL, " _
                         & "[" & Me._languageSetting.CreateDateFieldName & "] datetime NULL" _
                         & ") "
            DataFactory.Executer(strCommand).NonQuery()

            ' The index name idx_languageCode is fixed and does not include the table name.
            strCommand = "CREATE UNIQUE INDEX idx_languageCode ON " & Me._languageSetting.TableName & " (" & Me._languageSetting.PrimaryField & ")"
            DataFactory.Executer(strCommand).NonQuery()

        ElseIf (DataFactory.IsSqlClient) Then

            ' The constraint names are built from the configuration. For example, table Lang and
            ' field Code give PK_Lang and IX_Lang_Code.
            strCommand = "CREATE TABLE [" & Me._languageSetting.TableName & "] ( " _
                         & "[SPCID] int IDENTITY(1,1) NOT NULL, " _
                         & "[" & Me._languageSetting.PrimaryField & "] nvarchar(" & Me._langugageCodeLength & ") NOT NULL, " _
                         & "[" & Me._languageSetting.CreateDateFieldName & "] datetime NULL, " _
                         & "CONSTRAINT [PK_" & Me._languageSetting.TableName & "] PRIMARY KEY CLUSTERED " _
                         & " ( [SPCID] ASC ) " _
                         & "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " _
                         & "ON [PRIMARY], " _
                         & "CONSTRAINT [IX_" & Me._languageSetting.TableName & "_" & Me._languageSetting.PrimaryField & "] UNIQUE NONCLUSTERED " _
                         & "([" & Me._languageSetting.PrimaryField & "] ASC ) " _
                         & "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " _
                         & "ON [PRIMARY]) " _
                         & "ON [PRIMARY] ;"
            DataFactory.Executer(strCommand).NonQuery()
        End If

    End Sub

End Class
End Namespace
