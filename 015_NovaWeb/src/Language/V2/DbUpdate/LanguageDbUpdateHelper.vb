' Holds what the language update tasks share: the module name they register under and
' CheckPreliminaries, which they call at the start of Update before building any SQL.
Imports System.Configuration

Namespace Language.V2.DbUpdate

Public Module LanguageDbUpdateHelper

    ''' <summary>
    ''' Passed by AddLanguageTask and CreateTablesTask to the BaseTask constructor as their module.
    ''' </summary>
    Public Const DbUpdateModule = "Nova.Language.V2"

    Public Sub CheckPreliminaries(configEntry As Setting, fieldLength As String)

        ' A missing setting is treated as a configuration error. Only the column-per-language
        ' structure is accepted after that.
        If configEntry Is Nothing Then
            Throw New ConfigurationErrorsException("Es wurde kein Language-Setting übergeben.")
        End If
        If configEntry.DBStructure <> Setting.DBStructureID.LanguagePerCol Then
            Throw New NotSupportedException("Bisher werden nur Sprachen pro Spalte unterstützt.")
        End If

        ' Kontrolle, ob die Datenfelder "SPCID", "Language" und "CreateDatum" unterschiedliche Namen haben.
        If String.Equals(configEntry.PrimaryField, "SPCID", StringComparison.OrdinalIgnoreCase) _
                OrElse String.Equals(configEntry.CreateDateFieldName, "SPCID", StringComparison.OrdinalIgnoreCase) _
                OrElse String.Equals(configEntry.PrimaryField, configEntry.CreateDateFieldName, StringComparison.OrdinalIgnoreCase) Then
            Throw New InvalidOperationException(String.Format("Die Datenbankfelder müssen unterschiedliche Namen haben: SPCID (nicht änderbar!), {0}, {1}.", configEntry.PrimaryField, configEntry.CreateDateFieldName))
        End If

        ' Max. Länge kontrollieren.
        Dim isSpecial = False
        Dim intFieldLength As Integer
        ' The length must be a whole number from 1 to 255 or "max" in any case. For example, "50"
        ' and "MAX" pass, while "0", "256" and "abc" are rejected.
        If Integer.TryParse(fieldLength, intFieldLength) Then
            If intFieldLength <= 0 OrElse intFieldLength >= 256 Then
                isSpecial = True
            End If
        ElseIf Not fieldLength.Equals("max", StringComparison.OrdinalIgnoreCase) Then
            isSpecial = True
        End If

        If (isSpecial) Then
            ' All rejected forms end in the same ArgumentException for the "fieldLength"
            ' parameter.
            Throw New ArgumentException("Ungültige Sprachcode-Länge, erlaubt sind ""max"" oder eine Zahl zwischen 1 und 255.", "fieldLength")
        End If

    End Sub

End Module

End Namespace
