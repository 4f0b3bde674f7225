' A database update task in the "Nova.Language.V2" module that adds one nullable nvarchar column,
' named by a two-letter language code, to the configured language table, at a version chosen by
' the caller.
Namespace Language.V2.DbUpdate

Public Class AddLanguageTask
    Inherits Global.Nova.DBUpdate.BaseTask

    Private ReadOnly _twoLetterIsoLanguageCode As String
    Private ReadOnly _fieldLength As String
    Private ReadOnly _languageSetting As Setting

    Public Sub New(languageSetting As Setting, twoLetterIsoLanguageCode As String, fieldLength As String, version As Double)
        MyBase.New(LanguageDbUpdateHelper.DbUpdateModule, version, String.Format("Fügt die Spalte {0} in die Tabelle {1} ein.", twoLetterIsoLanguageCode, languageSetting.TableName))

        Me._twoLetterIsoLanguageCode = twoLetterIsoLanguageCode
        Me._fieldLength = fieldLength
        Me._languageSetting = languageSetting
    End Sub

    Public Overrides Sub Update()

        ' Generelle Kontrollen (Null-Parameter, LanguagePerCol, Länge).
        LanguageDbUpdateHelper.CheckPreliminaries(Me._languageSetting, Me._fieldLength)

        ' Konkrete Kontrollen.
        If Me._twoLetterIsoLanguageCode.Length <> 2 Then Throw New ArgumentException(String.Format("Länge ist nicht gleich zwei für die Sprache {0}.", Me._twoLetterIsoLanguageCode))

        ' The column name is bracket-quoted with "]" doubled. For example, for table T, code "de"
        ' and length "50", the command is "ALTER TABLE T ADD [de] nvarchar(50) NULL ;". The length
        ' has already passed CheckPreliminaries.
        Dim command As String = "ALTER TABLE " & Me._languageSetting.TableName & " ADD [" & Me._twoLetterIsoLanguageCode.Replace("]", "]]") & "] nvarchar(" & Me._fieldLength & ") NULL ;"
        DataFactory.Executer(command).NonQuery()

    End Sub

End Class

End Namespace
